' Writes material property files (".3DUM") that list, per frequency, a modulus, a Poisson ratio
' and a damping value. Each writer opens a staging file in sPRORUNINPUTFOLDER named from sPRONAME
' and MatNo. It writes the same four header lines, a blank line, then tab-separated rows. The
' first three writers then replace the project-folder copy unless iCANCELBG is 1000, which they
' check again after writing. Their rows come from shared arrays or from jagged arrays passed in.
' WriteWitzackMatDataFile1 instead computes its 21 rows with CalcWitzackEStar and writes only the
' staging file.
Imports System.IO

Public Class FunWriteMatfiles

	''' <summary>
	''' The row count is iASPUMNO(iAspMatNo - 1), so iAspMatNo is 1-based and must be at least 1.
	''' MatNo only shapes the two file names.
	''' </summary>
	Public Shared Sub WriteUserMatDataFile(ByVal MatNo As Integer, ByVal iAspMatNo As Integer)
		Dim ii As Integer

		Dim sMatFilePath As String = ""
		Dim sUMFilepath As String
		Dim sMatLine As String = ""
		Dim swMatFile As StreamWriter

		' For MatNo 3, the project copy is sPROJECTFOLDER & "\UserMat3.3DUM".
		sUMFilepath = sPRORUNINPUTFOLDER + "\" + sPRONAME + "_UserMat" + CStr(MatNo) + ".3DUM"
		sMatFilePath = sPROJECTFOLDER + "\UserMat" & MatNo & ".3DUM"
		' StreamWriter creates the file, or truncates it if it already exists.
		swMatFile = New StreamWriter(sUMFilepath)
		Using swMatFile
		' iCANCELBG = 1000 means the user cancelled, so iCANCELLOADMAT is set to 1. The writer is
		' already open here, so a cancel before the header still leaves an empty file, but that
		' file is not copied.
		If iCANCELBG = 1000 Then
			iCANCELLOADMAT = 1
		ElseIf iCANCELBG = 1000 Then
			iCANCELLOADMAT = 1
		ElseIf iCANCELBG = 1000 Then
			iCANCELLOADMAT = 1
		Else
			With swMatFile
				.WriteLine("!" + sPRONAME + "MatNo" + CStr(MatNo) + "-UserMat")
				.WriteLine("!Unit Systems Data Line")
				' The unit line holds the force unit code, a tab, then the length unit code.
				.WriteLine(CStr(iTFUNIT) + vbTab + CStr(iTLUNIT))
				.WriteLine()
				.WriteLine("!Materials Properties Data Block")
				If iCANCELBG = 1000 Then
					iCANCELLOADMAT = 1
				Else
					' If iASPUMNO for this material is 0, the loop does not run and only the
					' header is written.
					For ii = 0 To iASPUMNO(iAspMatNo - 1) - 1
						sMatLine = CStr(dASPUMESTAR(iAspMatNo - 1)(ii))
						' Columns are in the order frequency, modulus, Poisson ratio, damping.
						sMatLine = CStr(dASPUMFREQ(iAspMatNo - 1)(ii)) + vbTab + sMatLine + vbTab + CStr(dASPUMPOISS(iAspMatNo - 1)(ii)) + vbTab + CStr(dASPUMDAMP(iAspMatNo - 1)(ii))
						.WriteLine(sMatLine)
						' Cancel is checked after each row, so a cancel mid-loop leaves a partial
						' staging file; the copy steps below re-test iCANCELBG, so that file is
						' never copied.
						If iCANCELBG = 1000 Then
							iCANCELLOADMAT = 1
							Exit For
						End If
					Next ii
				End If
			End With
		End If
		swMatFile.Close()
		End Using
		' The old copy is deleted first because File.Copy without the overwrite flag throws when
		' the target exists.
		If iCANCELBG <> 1000 AndAlso File.Exists(sMatFilePath) Then
			File.Delete(sMatFilePath)
		End If
		If iCANCELBG <> 1000 AndAlso File.Exists(sUMFilepath) Then
			File.Copy(sUMFilepath, sMatFilePath)
		End If
	End Sub

	''' <summary>
	''' Each inner array used here must hold at least 21 values (indices 0 to 20), or the loop
	''' throws. The unit codes come from the parameters rather than the shared ones.
	''' </summary>
	Public Shared Sub WriteEstarMatDataFile(ByVal iLayerNo As Integer, ByVal MatNo As Integer, ByVal iAspmatno As Integer, ByVal d_estarfreq As Double()(), ByVal d_estar As Double()(), ByVal d_estardamp As Double()(), ByVal d_estarpoiss As Double()(), ByVal iTLUnit As Integer, ByVal iTFUnit As Integer)
		Dim ii As Integer
		Dim swMatFile As StreamWriter
		Dim sUMFilepath As String
		Dim sMatFilePath As String
		sUMFilepath = sPRORUNINPUTFOLDER + "\" + sPRONAME + "_UserMat" + CStr(MatNo) + ".3DUM"
		swMatFile = New StreamWriter(sUMFilepath)
		Using swMatFile
		sMatFilePath = sPROJECTFOLDER + "\UserMat" & MatNo & ".3DUM"
		Dim sMatLine As String = ""
		If iCANCELBG = 1000 Then
			iCANCELLOADMAT = 1
		ElseIf iCANCELBG = 1000 Then
			iCANCELLOADMAT = 1
		Else
			With swMatFile
				.WriteLine("!-EStar Materials -" + CStr(iLayerNo) + ", AspMat No -" + CStr(iAspmatno))
				.WriteLine("!-Unit Systems data Line")
				.WriteLine(CStr(iTFUnit) + vbTab + CStr(iTLUnit))
				.WriteLine()
				.WriteLine("!-Materials Properties Data Block")
				If iCANCELBG = 1000 Then
					iCANCELLOADMAT = 1
				Else
					' The row count is fixed at 21, whatever the array lengths.
					For ii = 0 To 20
						sMatLine = CStr(d_estarfreq(iAspmatno - 1)(ii)) + vbTab + CStr(d_estar(iAspmatno - 1)(ii)) + vbTab + CStr(d_estarpoiss(iAspmatno - 1)(ii)) + vbTab + CStr(d_estardamp(iAspmatno - 1)(ii))
						.WriteLine(sMatLine)
						If iCANCELBG = 1000 Then
							iCANCELLOADMAT = 1
							Exit For
						End If
					Next ii
				End If
			End With
		End If
		swMatFile.Close()
		End Using
		If iCANCELBG <> 1000 AndAlso File.Exists(sMatFilePath) Then
			File.Delete(sMatFilePath)
		End If
		If iCANCELBG <> 1000 AndAlso File.Exists(sUMFilepath) Then
			File.Copy(sUMFilepath, sMatFilePath)
		End If
	End Sub

	''' <summary>
	''' Cancel is checked before the writer opens, so a cancel here neither creates nor truncates
	''' the staging file.
	''' </summary>
	Public Shared Sub WriteWitzackMatDataFile(ByVal iLayerNo As Integer, ByVal MatNo As Integer, ByVal iAspmatno As Integer, _
		ByVal d_Dampratio As Double()(), ByVal d_Poiss As Double()(), ByVal d_freq As Double()(), ByVal d_estar As Double()(), _
		 ByVal iTLUnit As Integer, ByVal iTFUnit As Integer)
		Dim ii As Integer
		Dim swMatFile As StreamWriter
		Dim sUMFilepath As String
		Dim sMatFilePath As String

		If iCANCELBG = 1000 Then
			iCANCELLOADMAT = 1
			Exit Sub
		End If
		sUMFilepath = sPRORUNINPUTFOLDER + "\" + sPRONAME + "_UserMat" + CStr(MatNo) + ".3DUM"
		sMatFilePath = sPROJECTFOLDER + "\UserMat" & MatNo & ".3DUM"
		swMatFile = New StreamWriter(sUMFilepath)
		Using swMatFile
		Dim sPoiss As String = ""
		Dim sEstar As String = ""
		Dim sDampratio As String = ""
		Dim sfreq As String = ""
		Dim sMatLine As String = ""
		Dim dFac As Double = 0.0
		If iCANCELBG = 1000 Then
			iCANCELLOADMAT = 1
		Else
			If iUNITS = 0 Then
				dFac = 1000
			Else
				dFac = 6894.75728
			End If
			If iCANCELBG = 1000 Then
				iCANCELLOADMAT = 1
			Else
				With swMatFile
					.WriteLine("!-EStar Materials -" + CStr(iLayerNo) + ",Mat No -" + CStr(MatNo))
					.WriteLine("!-Unit Systems data Line")
					.WriteLine(CStr(iTFUnit) + vbTab + CStr(iTLUnit))
					.WriteLine()
					.WriteLine("!-Materials Properties Data Block")
					If iCANCELBG = 1000 Then
						iCANCELLOADMAT = 1
					Else
						Dim dAnaTemp As Double = 0.0
						If iCANCELBG = 1000 Then
							iCANCELLOADMAT = 1
						Else
							For ii = 0 To 20
								sPoiss = CStr(d_Poiss(iAspmatno - 1)(ii))
								sDampratio = CStr(d_Dampratio(iAspmatno - 1)(ii))
								sfreq = CStr(d_freq(iAspmatno - 1)(ii))
								sEstar = CStr(d_estar(iAspmatno - 1)(ii))
								' Columns are separated by two tabs here, unlike the single tab
								' used by the other writers.
								sMatLine = sfreq + vbTab + vbTab + sEstar + vbTab + vbTab + sPoiss + vbTab + vbTab + sDampratio
								.WriteLine(sMatLine)
							Next ii
							' This check runs only after all 21 rows are written.
							If iCANCELBG = 1000 Then
								iCANCELLOADMAT = 1
							End If
						End If
					End If
				End With
			End If
		End If
		swMatFile.Close()
		End Using
		If iCANCELBG <> 1000 AndAlso File.Exists(sMatFilePath) Then
			File.Delete(sMatFilePath)
		End If
		If iCANCELBG <> 1000 AndAlso File.Exists(sUMFilepath) Then
			File.Copy(sUMFilepath, sMatFilePath)
		End If
	End Sub

	''' <summary>
	''' The factor applied to each row comes from the shared iUNITS, while CalcWitzackEStar receives
	''' i_Units, so the two unit settings can differ.
	''' </summary>
	Public Shared Sub WriteWitzackMatDataFile1(ByVal iLayerNo As Integer, ByVal MatNo As Integer, ByVal iAspmatno As Integer, ByVal i_Units As Integer, _
ByVal d_p200 As Double, ByVal d_p4 As Double, ByVal d_p34 As Double, ByVal d_p38 As Double, _
ByVal d_Vbeff As Double, ByVal d_Va As Double, ByVal d_A As Double, ByVal d_VTS As Double, _
ByVal d_AnaTemp As Double, ByVal i_poisstype As Integer, ByVal d_Poiss As Double, ByVal d_aa As Double, _
ByVal d_bb As Double, ByVal d_DampRatio As Double, _
ByVal iTLUnit As Integer, ByVal iTFUnit As Integer)
		Dim ii As Integer
		Dim swMatFile As StreamWriter

		Dim sUMFilepath As String

		sUMFilepath = sPRORUNINPUTFOLDER + "\" + sPRONAME + "_UserMat" + CStr(MatNo) + ".3DUM"

		swMatFile = New StreamWriter(sUMFilepath)
		Using swMatFile
		Dim dF As Double = 0.0
		Dim dEstar As Double = 0.0
		Dim sEstar As String = ""
		Dim sPoiss As String = ""
		Dim sdamp As String = CStr(d_DampRatio)
		Dim sMatLine As String = ""
		Dim dFac As Double = 0.0
		If iUNITS = 0 Then
			dFac = 1000
		Else
			dFac = 6894.75728
		End If
		With swMatFile
			.WriteLine("!-EStar Materials -" + CStr(iLayerNo) + ",Mat No -" + CStr(MatNo))
			.WriteLine("!-Unit Systems data Line")
			.WriteLine(CStr(iTFUnit) + vbTab + CStr(iTLUnit))
			.WriteLine()
			.WriteLine("!-Materials Properties Data Block")
			Dim dAnaTemp As Double = 0.0
			' Poisson ratio type 1 is evaluated from the modulus at frequency 10.
			Dim td As Double = 10.0
			Dim dPoiss As Double = d_Poiss
			dEstar = CalcWitzackEStar(i_Units, d_p200, d_p4, d_p34, d_p38, d_Vbeff, d_Va, td, d_A, d_VTS, d_AnaTemp)
			If i_poisstype = 1 Then
				' This gives a value between 0.15 and 0.5. For example, if d_aa + d_bb*dEstar is
				' 0, dPoiss = 0.15 + 0.35/2 = 0.325.
				dPoiss = 0.15 + (0.35 / (1.0 + Math.Exp(d_aa + d_bb * dEstar)))
				sPoiss = CStr(dPoiss)
			Else
				' dPoiss already holds d_Poiss, so the row divisor below uses the same value as
				' the written column.
				sPoiss = CStr(d_Poiss)
			End If

			For ii = 0 To 20
				' ii = 0 gives 1E-10 and ii = 20 gives 1E+10, one decade per row.
				dF = Math.Pow(10.0, -10 + ii)
				dEstar = CalcWitzackEStar(i_Units, d_p200, d_p4, d_p34, d_p38, d_Vbeff, d_Va, dF, d_A, d_VTS, d_AnaTemp)
				' For dEstar 500, dFac 1000 and dPoiss 0.25, the written value is 500*1000/2/1.25
				' = 200000.
				sEstar = CStr(dEstar * dFac / 2.0 / (1.0 + dPoiss))
				sMatLine = CStr(dF) + vbTab + sEstar + vbTab + sPoiss + vbTab + sdamp
				.WriteLine(sMatLine)
			Next ii
		End With
		swMatFile.Close()
		End Using
	End Sub

	''' <summary>
	''' Converts the temperature, derives dEta from d_A and d_VTS, then forms the base-10 logarithm
	''' of the modulus as d1 + d2 + d3/d4. The result is 10 raised to that sum, times the unit
	''' factor. For any i_Units other than 0 or 1, d_temp stays 0 and d_Units stays 1.
	''' </summary>
	Public Shared Function CalcWitzackEStar(ByVal i_Units As Integer, ByVal d_p200 As Double, ByVal d_p4 As Double, ByVal d_p34 As Double, _
   ByVal d_p38 As Double, ByVal d_Vbeff As Double, ByVal d_Va As Double, ByVal d_f As Double, ByVal d_A As Double, _
   ByVal d_VTS As Double, ByVal d_AnaTemp As Double) As Double
		Dim d1 As Double = 0.0
		Dim d2 As Double = 0.0
		Dim d3 As Double = 0.0
		Dim d4 As Double = 0.0
		Dim dEta As Double
		Dim d_eta As Double = 0.0
		Dim dEstar As Double = 0.0
		Dim d_temp As Double = 0.0
		Dim d_Units As Double = 1.0

		If i_Units = 0 Then '/ English
			d_temp = d_AnaTemp + 459.67
			d_Units = 1.0
		ElseIf i_Units = 1 Then '/ metric
			' For example, d_AnaTemp 25 gives 25*1.8 + 32 + 459.67 = 536.67.
			d_temp = d_AnaTemp * 1.8 + 459.67 + 32
			d_Units = 6.894757
		End If

		' dEta = 10^(10^(d_A + d_VTS*log10(d_temp))) / 1E8. d_temp must be positive for the log.
		dEta = (10.0 ^ (10.0 ^ (d_A + d_VTS * Math.Log10(d_temp)))) / 100000000.0
		d1 = 3.750063 + 0.02932 * d_p200 - 0.001767 * d_p200 * d_p200 - 0.002841 * d_p4 - 0.058097 * d_Va
		d2 = (-d_Vbeff / (d_Vbeff + d_Va)) * 0.802208
		d3 = 3.871977 - 0.0021 * d_p4 + 0.003958 * d_p38 - 0.000017 * d_p38 * d_p38 + 0.00547 * d_p34
		' d_f and dEta must be positive. A higher frequency makes the exponent more negative, so
		' d4 shrinks and the modulus rises.
		d4 = 1.0 + Math.Exp(-0.603313 - 0.313351 * Math.Log10(d_f) - 0.393532 * Math.Log10(dEta))
		d_eta = d1 + d2 + d3 / d4
		' The unit factor multiplies the result only after exponentiation.
		dEstar = (10.0 ^ d_eta) * d_Units
		Return dEstar
	End Function

End Class
