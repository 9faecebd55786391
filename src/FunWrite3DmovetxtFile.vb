' Builds two plain-text input files from shared project variables declared outside this class.
' Write3DmoveFile writes a sectioned file in a fixed order: system data, units, load case, one
' material record per layer, layer thickness and unit weight, then response point coordinates.
' Each section has a "!-" label line and comma-joined values. iANATYPE picks the static or the
' nested dynamic point arrays. WriteWaveFile writes one scaled option value to a .ANA file named
' after the project.
Option Strict Off
Imports System.Math
Imports SmartMathLibrary.SMath


Public Class FunWrite3DmovetxtFile
    Public Shared Sub Write3DmoveFile()
        Dim sLINE As String
        Dim iFL As Integer
        ' The StreamWriter(path) constructor overwrites any existing file, and Using disposes the
        ' writer even if a later line throws.
        Using sw As New System.IO.StreamWriter(sPRO3DTEXTFILENAMEPATH)
        sw.WriteLine(sPRONAME)
        sw.WriteLine()
        sw.WriteLine("!- SYSTEM DATA LINE")
        sw.WriteLine()
        ' When iANATYPE is neither 0 nor 1, this section gets no record, only its blank lines.
        If iANATYPE = 0 Then
            sLINE = iNLAYERS & "," & iNLAYERS & ",1," & iSTATICNOOFPOINTS & ",0"
            sw.WriteLine(sLINE)
        ElseIf iANATYPE = 1 Then
            sLINE = iNLAYERS & "," & iNLAYERS & ",1," & iRESDYTOTALPOINTS & ",0"
            sw.WriteLine(sLINE)
        End If
        sw.WriteLine()
        sw.WriteLine("!- UNITS DATA LINE")
        sw.WriteLine()
        sLINE = iTLUNIT & "," & iTFUNIT & "," & iTVLUNIT & "," & iTVTUNIT
        sw.WriteLine(sLINE)
        sw.WriteLine()
        sw.WriteLine("!- LOAD CASES INFORMATION")
        sw.WriteLine()
        ' Case 1 writes the case number itself. Cases 2 to 6 write the same lines: iTLTYPE, the
        ' speed, then the path of Userload.3DUL in the project folder. A value outside 1 to 6
        ' leaves the section empty.
        If iLCASENO = 1 Then
            sLINE = iLCASENO & "," & dVSPEED
            sw.WriteLine(sLINE)
            ' Only when iANATYPE is 1 is the extra "0.0,0.0" line appended.
            If iANATYPE = 1 Then
                sLINE = "0.0" & "," & "0.0"
                sw.WriteLine(sLINE)
            End If
            sw.WriteLine()
        ElseIf iLCASENO = 2 Then
            sLINE = iTLTYPE & "," & dVSPEED
            sw.WriteLine(sLINE)
            sw.WriteLine(sPROJECTFOLDER & "\" & "Userload.3DUL")
            If iANATYPE = 1 Then
                sLINE = "0.0" & "," & "0.0"
                sw.WriteLine(sLINE)
            End If
        ElseIf iLCASENO = 3 Then
            sLINE = iTLTYPE & "," & dVSPEED
            sw.WriteLine(sLINE)
            sw.WriteLine(sPROJECTFOLDER & "\" & "Userload.3DUL")
            If iANATYPE = 1 Then
                sLINE = "0.0" & "," & "0.0"
                sw.WriteLine(sLINE)
            End If
        ElseIf iLCASENO = 4 Then
            sLINE = iTLTYPE & "," & dVSPEED
            sw.WriteLine(sLINE)
            sw.WriteLine(sPROJECTFOLDER & "\" & "Userload.3DUL")
            If iANATYPE = 1 Then
                sLINE = "0.0" & "," & "0.0"
                sw.WriteLine(sLINE)
            End If
        ElseIf iLCASENO = 5 Then
            sLINE = iTLTYPE & "," & dVSPEED
            sw.WriteLine(sLINE)
            sw.WriteLine(sPROJECTFOLDER & "\" & "Userload.3DUL")
            If iANATYPE = 1 Then
                sLINE = "0.0" & "," & "0.0"
                sw.WriteLine(sLINE)
            End If
        ElseIf iLCASENO = 6 Then
            sLINE = iTLTYPE & "," & dVSPEED
            sw.WriteLine(sLINE)
            sw.WriteLine(sPROJECTFOLDER & "\" & "Userload.3DUL")
            If iANATYPE = 1 Then
                sLINE = "0.0" & "," & "0.0"
                sw.WriteLine(sLINE)
            End If
        End If
        sw.WriteLine()
        sw.WriteLine("!- MATERIAL TYPES")
        sw.WriteLine()
        Dim j, k, l, m, n, p, r As Integer
        ' Each layer yields one line, two for a non-constant asphalt material, or none when its
        ' type matches no branch.
        For iFL = 0 To iNLAYERS - 1
            If sLAYERTYPE(iFL) = "Asphalt" Then
                ' The index is the count of asphalt layers up to and including this one, minus
                ' one. For layer types Asphalt, PCC, Asphalt, the third layer counts 2 and gets
                ' index 1.
                iASPMATINDEX = -1
                For l = 1 To iFL + 1
                    If sLAYERTYPE(l - 1) = "Asphalt" Then
                        iASPMATINDEX += 1
                    End If
                Next l
                If iASPMATTYPE(iASPMATINDEX) = 0 Then
                    sLINE = "0" & "," & dASPLMATE(iASPMATINDEX) & "," & dASPLMATCONSTPOISS(iASPMATINDEX) & "," & dASPLMATDAMP(iASPMATINDEX)
                    sw.WriteLine(sLINE)
                ElseIf iASPMATTYPE(iASPMATINDEX) <> 0 Then
                    ' The file name uses the layer number, not the asphalt index, so the third
                    ' layer gives UserMat3.3DUM.
                    sLINE = sPROJECTFOLDER & "\" & "UserMat" & iFL + 1 & ".3DUM"
                    sw.WriteLine("1,0")
                    sw.WriteLine(sLINE)
                End If
            ElseIf sLAYERTYPE(iFL) = "PCC" Then
                iPCCMATINDEX = -1
                For m = 0 To iFL
                    If sLAYERTYPE(m) = "PCC" Then
                        iPCCMATINDEX += 1
                    End If
                Next m
                sLINE = "0" & "," & dPCCE(iPCCMATINDEX) & "," & dPCCPOISS(iPCCMATINDEX) & "," & "0.0"
                sw.WriteLine(sLINE)
            ElseIf sLAYERTYPE(iFL) = "Base" Or sLAYERTYPE(iFL) = "Subbase" Or sLAYERTYPE(iFL) = "Subgrade" Then
                iUMATINDEX = -1
                For n = 0 To iFL
                    If sLAYERTYPE(n) = "Base" Or sLAYERTYPE(n) = "Subbase" Or sLAYERTYPE(n) = "Subgrade" Then
                        iUMATINDEX += 1
                    End If
                Next n
                sLINE = "0" & "," & dUMATE(iUMATINDEX) & "," & dUMATPOISS(iUMATINDEX) & "," & dUMATDAMP(iUMATINDEX)
                sw.WriteLine(sLINE)
            End If
        Next iFL
        sw.WriteLine()
        sw.WriteLine()
        sw.WriteLine("!- LAYER INFORMATION")
        sw.WriteLine()
        For j = 0 To iNLAYERS - 1
            ' The & operator binds more loosely than +, so j + 1 is added first and layers are
            ' numbered from 1.
            sLINE = j + 1 & "," & dLAYERTHICKNESS(j) & "," & dMATUNITWEIGHT(j)
            sw.WriteLine(sLINE)
        Next j
        sw.WriteLine()
        sw.WriteLine("!- INDIVIDUAL RESPONSE DATA POINTS")
        sw.WriteLine()
        If iANATYPE = 0 Then
            For k = 0 To iSTATICNOOFPOINTS - 1
                sLINE = dRESSTATICX(k) & "," & dRESSTATICY(k) & "," & dRESSTATICZ(k)
                sw.WriteLine(sLINE)
            Next k
        ElseIf iANATYPE = 1 Then
            ' The same dRESDYX value starts every line. The Y and Z values come from jagged arrays
            ' walked row by row, then point by point.
            For r = 0 To dRESDYY.GetUpperBound(0)
                For p = 0 To dRESDYY(r).GetUpperBound(0)
                    sLINE = dRESDYX & "," & dRESDYY(r)(p) & "," & dRESDYZ(r)(p)
                    sw.WriteLine(sLINE)
                Next p
            Next r
        End If
        sw.Close()
        End Using
    End Sub
    ''' <summary>
    ''' The file is written to the run input folder as the project name plus ".ANA".
    ''' </summary>
    Public Shared Sub WriteWaveFile()
        Dim sw As System.IO.StreamWriter
        Dim sPROANAFILEPATH As String = sPRORUNINPUTFOLDER & "\" & sPRONAME & ".ANA"
        sw = New System.IO.StreamWriter(sPROANAFILEPATH)

        ' The / operator always divides as floating point, so 250 becomes 2.5.
        sw.WriteLine(i3DMOVEOPT / 100)
        sw.Close()
    End Sub
End Class
