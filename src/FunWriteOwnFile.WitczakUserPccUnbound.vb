' Writes the input files for one run into sPRORUNINPUTSUBFOLDER, one plain-text file per call,
' covering asphalt, PCC and unbound materials and the static response points. Each method reads
' the imported global arrays at the slot it is given, so the file reflects whatever values are in
' those arrays at call time. Material files start with a 1-based "MatNo" line and a title line.
' Scalars then follow one per line, and list data is written as comma-joined rows. Every method
' opens, writes and closes its own file and shares no state with the others, so they can be called
' in any order.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.PowerPacks
Imports SmartMathLibrary
Imports TabControlC
Imports NPOI.HSSF.UserModel
Imports TableauSpace
Imports System.IO
Imports ThreeDMoveAnalysis.GlobVar_Tab3
Imports System.Data.OleDb
Imports ThreeDMoveAnalysis.GlobalVariables
Imports ThreeDMoveAnalysis.GlobVar_frm1b
Imports ThreeDMoveAnalysis.GlobVar_frm01_1
Imports ThreeDMoveAnalysis.GlobVar_frm10
Imports ThreeDMoveAnalysis.GlobVar_frm10_1
Imports ThreeDMoveAnalysis.GlobVar_frm11
Imports ThreeDMoveAnalysis.GlobVar_frm12
Imports ThreeDMoveAnalysis.FunWriteOwnFile
Partial Public Class FunWriteOwnFile

    ''' <summary>
    ''' Writes the asphalt property file: header, the 1-based asphalt number, then the done flag,
    ''' the load count, the material type and seven mix values, one per line. CStr formats these
    ''' with the current culture, unlike the invariant-culture rows in the later writers.
    ''' </summary>
    Public Sub WriteAspVMatWitProp(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal AspMatIndex As Integer)
        Dim backWriter As StreamWriter
        Dim InputFile As String
        ' The path is the folder plus a backslash plus txtFile, so txtFile must be a bare file
        ' name. StreamWriter(String) creates the file or overwrites it, so writing again replaces
        ' the earlier content.
        InputFile = sPRORUNINPUTSUBFOLDER & "\" & txtFile
        backWriter = New StreamWriter(InputFile)
        ' In VB "+" binds tighter than "&", so the index is added before concatenation: MatIndex 0
        ' gives "MatNo 1". Every material writer uses this line.
        backWriter.WriteLine("MatNo " & MatIndex + 1)
        backWriter.WriteLine("Visco Elastic Materials - Witczak Model")
        ' MatIndex numbers the material among all materials, while AspMatIndex numbers it among
        ' asphalt materials only. Both are 0-based in the arrays and 1-based in the file.
        backWriter.WriteLine(CStr(AspMatIndex + 1))
        backWriter.WriteLine(CStr(iFRM10DONE(AspMatIndex)))
        backWriter.WriteLine(CStr(iFRM10NOOFLOAD(AspMatIndex)))
        backWriter.WriteLine(CStr(iASPMATTYPE(AspMatIndex)))
        backWriter.WriteLine(CStr(dASPWMAGG34(AspMatIndex)))
        backWriter.WriteLine(CStr(dASPWMAGG38(AspMatIndex)))
        backWriter.WriteLine(CStr(dASPWMAGG4(AspMatIndex)))
        backWriter.WriteLine(CStr(dASPWMAGG200(AspMatIndex)))
        backWriter.WriteLine(CStr(dASPWMVPVBEFF(AspMatIndex)))
        backWriter.WriteLine(CStr(dASPWMVPVA(AspMatIndex)))
        ' Write rather than WriteLine leaves the last value without a line break, a layout every
        ' writer here keeps.
        backWriter.Write(CStr(dASPWMVPUW(AspMatIndex)))
        backWriter.Close()
    End Sub


    ''' <summary>
    ''' The Poisson type line is always written, but the constant Poisson value follows only when
    ''' the type is 0. For any other type the file ends after the type line, including its line
    ''' break.
    ''' </summary>
    Public Sub WriteAspVMatWitConstPoiss(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal AspMatIndex As Integer)
        Dim backWriter As StreamWriter
        Dim InputFile As String
        InputFile = sPRORUNINPUTSUBFOLDER & "\" & txtFile
        backWriter = New StreamWriter(InputFile)
        backWriter.WriteLine("MatNo " & MatIndex + 1)
        backWriter.WriteLine("Visco Elastic Materials -Witczak Model - ConstPoiss")
        backWriter.WriteLine(CStr(iASPWMPOISSTYPE(AspMatIndex)))
        If iASPWMPOISSTYPE(AspMatIndex) = 0 Then
            backWriter.WriteLine("Constant Poission Ratio")
            backWriter.Write(CStr(dASPWMECONSTPOISS(AspMatIndex)))
        End If
        backWriter.Close()
    End Sub


    ''' <summary>
    ''' Mirrors the constant writer for type 1: a label line, then the model value, a and b on a
    ''' single comma-joined line. For other types only the header and type line are written.
    ''' </summary>
    Public Sub WriteAspVMatWitModelPoiss(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal AspMatIndex As Integer)
        Dim backWriter As StreamWriter
        Dim InputFile As String
        InputFile = sPRORUNINPUTSUBFOLDER & "\" & txtFile
        backWriter = New StreamWriter(InputFile)
        backWriter.WriteLine("MatNo " & MatIndex + 1)
        backWriter.WriteLine("Visco Elastic Materials -Witczak Model- Damp and Poiss")
        backWriter.WriteLine(CStr(iASPWMPOISSTYPE(AspMatIndex)))
        ' The model value, a and b share one comma-joined line with no trailing newline.
        If iASPWMPOISSTYPE(AspMatIndex) = 1 Then
            backWriter.WriteLine("Model Poission Ratio")
            ' A zero or negative model value is written as the literal "0", so -0.1 with a = 2 and
            ' b = 3 gives "0,2,3". Positive values use the invariant culture, so 0.35 stays "0.35"
            ' even where the decimal separator is a comma.
            If dASPWMMODELPOISS(AspMatIndex) <= 0.0# Or dASPWMMODELPOISS(AspMatIndex) = 0 Then
                backWriter.Write("0")
                backWriter.Write(",")
            Else
                backWriter.Write(dASPWMMODELPOISS(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
                backWriter.Write(",")
            End If
            backWriter.Write(dASPWMMODELPOISSa(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
            backWriter.Write(",")
            backWriter.Write(dASPWMMODELPOISSb(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        End If
        backWriter.Close()
    End Sub


    ''' <summary>
    ''' Unlike the constant and model writers, this one writes the frequency table whatever the
    ''' Poisson type value is.
    ''' </summary>
    Public Sub WriteAspVMatWitFreqPoiss(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal AspMatIndex As Integer)
        Dim backWriter As StreamWriter
        Dim InputFile As String
        InputFile = sPRORUNINPUTSUBFOLDER & "\" & txtFile
        backWriter = New StreamWriter(InputFile)
        backWriter.WriteLine("MatNo " & MatIndex + 1)
        backWriter.WriteLine("Visco Elastic Materials -Witczak Model- Damp and Poiss(Freq)")
        backWriter.WriteLine(CStr(iASPWMPOISSTYPE(AspMatIndex)))
        ' ReadAspVMatWitfreqPoiss takes the last index, then the Poisson row, then the frequency row.
        backWriter.WriteLine("Poission's Ratio vs Frequency")
        ' This is the upper bound, not the count: five entries give 4, and an empty array gives -1
        ' followed by two empty rows. Only the Poisson array's bound is written, so the number
        ' matches the frequency row only when both arrays are the same length.
        backWriter.WriteLine(CStr(dASPWMFREQPOISS(AspMatIndex).GetUpperBound(0)))
        ' String.Join puts commas only between values, and ConvertAll formats each one in the
        ' invariant culture, so no trailing comma appears.
        backWriter.WriteLine(String.Join(",", Array.ConvertAll(dASPWMFREQPOISS(AspMatIndex), Function(v) v.ToString(Globalization.CultureInfo.InvariantCulture))))
        backWriter.Write(String.Join(",", Array.ConvertAll(dASPWMFREQFREQ(AspMatIndex), Function(v) v.ToString(Globalization.CultureInfo.InvariantCulture))))
        backWriter.Close()
    End Sub

    ''' <summary>
    ''' The third line is the fixed text "0" rather than a value read from an array. The constant
    ''' damping value follows only when iASPDTDAMPTYPE is 0; otherwise the file ends after the type
    ''' line.
    ''' </summary>
    Public Sub WriteAspVMatWitConstDamp(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal AspMatIndex As Integer)
        Dim backWriter As StreamWriter
        Dim InputFile As String
        InputFile = sPRORUNINPUTSUBFOLDER & "\" & txtFile
        backWriter = New StreamWriter(InputFile)
        backWriter.WriteLine("MatNo " & MatIndex + 1)
        backWriter.WriteLine("Visco Elastic Materials Witczak Model- Damp ")
        backWriter.WriteLine("0")
        If iASPDTDAMPTYPE(AspMatIndex) = 0 Then
            backWriter.WriteLine("Constant Damping Ratio")
            backWriter.Write(CStr(dASPWMCONSTDAMP(AspMatIndex)))
        End If
        backWriter.Close()
    End Sub

    ''' <summary>
    ''' Writes the "SuperPave Binder Data" form: the data type, the temperature count, then three
    ''' rows of that length from the 2-D arrays at (AspMatIndex, i). The rows are the temperatures,
    ''' then dASPWMSUPERTG, then dASPWMSUPERTPANGLE, followed by the shared closing line.
    ''' </summary>
    Public Sub WriteAspVmatWitBinderL11(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal AspMatIndex As Integer)
        Dim backWriter As StreamWriter
        Dim InputFile As String
        InputFile = sPRORUNINPUTSUBFOLDER & "\" & txtFile
        backWriter = New StreamWriter(InputFile)
        backWriter.WriteLine("MatNo " & MatIndex + 1)
        backWriter.WriteLine("Visco Elastic Materials-Witczak Model - SPBT")
        backWriter.WriteLine("SuperPave Binder Data")
        backWriter.WriteLine(CStr(iASPWMBINDERDATATYPE(AspMatIndex)))
        backWriter.WriteLine(CStr(iASPWMSUPERTNOTEMP(AspMatIndex)))
        ' A comma is written after every entry except the last, so a count of 3 gives "t0,t1,t2".
        ' A count of 0 skips the loop and leaves an empty row.
        For iLayNo = 0 To iASPWMSUPERTNOTEMP(AspMatIndex) - 1
            backWriter.Write(dASPWMSUPERTTEMP(AspMatIndex, iLayNo).ToString(Globalization.CultureInfo.InvariantCulture))
            If iLayNo <> iASPWMSUPERTNOTEMP(AspMatIndex) - 1 Then
                backWriter.Write(",")
            End If
        Next

        ' Ends the temperature row so the next row starts on its own line. Without it the two rows
        ' would run together into one comma-less field.
        backWriter.WriteLine()

        For iLayNo = 0 To iASPWMSUPERTNOTEMP(AspMatIndex) - 1
            backWriter.Write(dASPWMSUPERTG(AspMatIndex, iLayNo).ToString(Globalization.CultureInfo.InvariantCulture))
            If iLayNo <> iASPWMSUPERTNOTEMP(AspMatIndex) - 1 Then
                backWriter.Write(",")
            End If
        Next

        backWriter.WriteLine()

        For iLayNo = 0 To iASPWMSUPERTNOTEMP(AspMatIndex) - 1
            backWriter.Write(dASPWMSUPERTPANGLE(AspMatIndex, iLayNo).ToString(Globalization.CultureInfo.InvariantCulture))
            If iLayNo <> iASPWMSUPERTNOTEMP(AspMatIndex) - 1 Then
                backWriter.Write(",")
            End If
        Next
        backWriter.WriteLine()

        ' This closing line is shared by all binder writers: dA, dVTS, analysis temperature and
        ' analysis viscosity, comma-joined, with no trailing newline, in the invariant culture so
        ' that a decimal comma adds no fields.
        backWriter.Write(dA(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        backWriter.Write(",")
        backWriter.Write(dVTS(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        backWriter.Write(",")
        backWriter.Write(dWMASPANATEMP(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        backWriter.Write(",")
        backWriter.Write(dWMASPANAVISCO(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        backWriter.Close()
    End Sub

    ''' <summary>
    ''' Writes the conventional binder form: the data type and then twelve binder test values, one
    ''' per line in the current culture via CStr. The shared invariant-culture closing line comes
    ''' last.
    ''' </summary>
    Public Sub WriteAspVmatWitBinderL12(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal AspMatIndex As Integer)
        Dim backWriter As StreamWriter
        Dim InputFile As String
        InputFile = sPRORUNINPUTSUBFOLDER & "\" & txtFile
        backWriter = New StreamWriter(InputFile)
        backWriter.WriteLine("MatNo " & MatIndex + 1)
        backWriter.WriteLine("Visco Elastic Materials - CBT")
        backWriter.WriteLine("Conventioal Binder Grade")
        backWriter.WriteLine(CStr(iASPWMBINDERDATATYPE(AspMatIndex)))

        backWriter.WriteLine(CStr(dASPWMCONVBTSPT(AspMatIndex)))
        backWriter.WriteLine(CStr(dASPWMCONVBTSPBP(AspMatIndex)))
        backWriter.WriteLine(CStr(dASPWMCONVBTAVT(AspMatIndex)))
        backWriter.WriteLine(CStr(dASPWMCONVBTAVBP(AspMatIndex)))
        backWriter.WriteLine(CStr(dASPWMCONVBTKVT(AspMatIndex)))
        backWriter.WriteLine(CStr(dASPWMCONVBTKVBP(AspMatIndex)))
        backWriter.WriteLine(CStr(dASPWMCONVBTPT(AspMatIndex)))
        backWriter.WriteLine(CStr(dASPWMCONVBTPBP(AspMatIndex)))
        backWriter.WriteLine(CStr(dASPWMCONVBTBVT(AspMatIndex)))
        backWriter.WriteLine(CStr(dASPWMCONVBTBVBP(AspMatIndex)))
        backWriter.WriteLine(CStr(dASPWMCONVBTSGT(AspMatIndex)))
        backWriter.WriteLine(CStr(dASPWMCONVBTSGBP(AspMatIndex)))

        backWriter.Write(dA(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        backWriter.Write(",")
        backWriter.Write(dVTS(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        backWriter.Write(",")
        backWriter.Write(dWMASPANATEMP(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        backWriter.Write(",")
        backWriter.Write(dWMASPANAVISCO(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        backWriter.Close()
    End Sub

    ''' <summary>
    ''' Writes the SuperPave grade form: the two index values on one comma-joined line, then the two
    ''' temperature strings on the next line, then the closing line. The strings are written as
    ''' stored, so a comma inside either one would add an extra field.
    ''' </summary>
    Public Sub WriteAspVmatWitBinderL21(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal AspMatIndex As Integer)
        Dim backWriter As StreamWriter
        Dim InputFile As String
        InputFile = sPRORUNINPUTSUBFOLDER & "\" & txtFile
        backWriter = New StreamWriter(InputFile)
        backWriter.WriteLine("MatNo " & MatIndex + 1)
        backWriter.WriteLine("Visco Elastic Materials -Witczak Model- SBG")
        backWriter.WriteLine("SuperPave Binder Grade")
        backWriter.WriteLine(CStr(iASPWMBINDERDATATYPE(AspMatIndex)))
        ' Write followed by WriteLine keeps both indices on one line, high first and low second.
        backWriter.Write(CStr(iWMHTEMPINDEX(AspMatIndex)))
        backWriter.Write(",")
        backWriter.WriteLine(CStr(iWMLTEMPINDEX(AspMatIndex)))

        backWriter.Write(sWMHTEMP(AspMatIndex))
        backWriter.Write(",")
        backWriter.WriteLine(sWMLTEMP(AspMatIndex))

        backWriter.Write(dA(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        backWriter.Write(",")
        backWriter.Write(dVTS(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        backWriter.Write(",")
        backWriter.Write(dWMASPANATEMP(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        backWriter.Write(",")
        backWriter.Write(dWMASPANAVISCO(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        backWriter.Close()
    End Sub

    ''' <summary>
    ''' Writes the AC grade form: the data type line, the grade string sWMCONVBG on its own line,
    ''' then the shared closing line.
    ''' </summary>
    Public Sub WriteAspVmatWitBinderL22(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal AspMatIndex As Integer)
        Dim backWriter As StreamWriter
        Dim InputFile As String
        InputFile = sPRORUNINPUTSUBFOLDER & "\" & txtFile
        backWriter = New StreamWriter(InputFile)
        backWriter.WriteLine("MatNo " & MatIndex + 1)
        backWriter.WriteLine("Visco Elastic Materials -Witczak Model- AC")
        backWriter.WriteLine("AC Binder Grade")
        backWriter.WriteLine(CStr(iASPWMBINDERDATATYPE(AspMatIndex)))

        backWriter.WriteLine(sWMCONVBG(AspMatIndex))

        backWriter.Write(dA(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        backWriter.Write(",")
        backWriter.Write(dVTS(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        backWriter.Write(",")
        backWriter.Write(dWMASPANATEMP(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        backWriter.Write(",")
        backWriter.Write(dWMASPANAVISCO(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        backWriter.Close()
    End Sub

    ''' <summary>
    ''' Writes the PG grade form in the same way as the AC writer, with sWMPENG as the single grade
    ''' line.
    ''' </summary>
    Public Sub WriteAspVmatWitBinderL23(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal AspMatIndex As Integer)
        Dim backWriter As StreamWriter
        Dim InputFile As String
        InputFile = sPRORUNINPUTSUBFOLDER & "\" & txtFile
        backWriter = New StreamWriter(InputFile)
        backWriter.WriteLine("MatNo " & MatIndex + 1)
        backWriter.WriteLine("Visco Elastic Materials - PG")
        backWriter.WriteLine("PG Binder Grade")
        backWriter.WriteLine(CStr(iASPWMBINDERDATATYPE(AspMatIndex)))
        backWriter.WriteLine(sWMPENG(AspMatIndex))

        backWriter.Write(dA(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        backWriter.Write(",")
        backWriter.Write(dVTS(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        backWriter.Write(",")
        backWriter.Write(dWMASPANATEMP(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        backWriter.Write(",")
        backWriter.Write(dWMASPANAVISCO(AspMatIndex).ToString(Globalization.CultureInfo.InvariantCulture))
        backWriter.Close()
    End Sub

    ''' <summary>
    ''' Writes a labelled layout in which each value is preceded by its own label line. The
    ''' reference temperature value is the fixed text "No need", and the 21-row curve table comes
    ''' last.
    ''' </summary>
    Public Sub WriteAspVmatWitEstarCurve(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal AspMatIndex As Integer)
        Dim backWriter As StreamWriter
        Dim InputFile As String
        InputFile = sPRORUNINPUTSUBFOLDER & "\" & txtFile
        backWriter = New StreamWriter(InputFile)
        backWriter.WriteLine("MatNo " & MatIndex + 1)
        backWriter.WriteLine("Visco Elastic Materials - Estar Curve -Wit")
        backWriter.WriteLine("Ref Temp")
        backWriter.WriteLine("No need")
        backWriter.WriteLine("Ana Temp")
        ' WriteLine(Double) formats through the writer's culture, which is the current culture,
        ' unlike the invariant-culture table rows below.
        backWriter.WriteLine(dWMASPANATEMP(AspMatIndex))
        backWriter.WriteLine("Ana Visco")
        ' A zero viscosity is written as the literal "0"; any other value goes through the same
        ' current-culture formatting as the temperature.
        If dWMASPANAVISCO(AspMatIndex) <> 0 Then
            backWriter.WriteLine(dWMASPANAVISCO(AspMatIndex))
        Else
            backWriter.WriteLine("0")
        End If
        backWriter.WriteLine("Estar Curve - Ana Temp")

        Dim MYLINE As String = ""
        ' The table always has exactly 21 rows, indices 0 to 20. Each of the four jagged arrays
        ' needs at least 21 entries for this material, or an IndexOutOfRangeException is thrown
        ' partway through the file.
        For iRow = 0 To 20
            ' Each row holds four fields, in this order: dMESTARE, the analysis frequency, damping
            ' and Poisson, all in the invariant culture.
            MYLINE = dMESTARE(AspMatIndex)(iRow).ToString(Globalization.CultureInfo.InvariantCulture) & "," & _
                     dMESTARANAFREQ(AspMatIndex)(iRow).ToString(Globalization.CultureInfo.InvariantCulture) & "," & _
                     dMESTAERDAMP(AspMatIndex)(iRow).ToString(Globalization.CultureInfo.InvariantCulture) & "," & _
                     dMESTAERPOISS(AspMatIndex)(iRow).ToString(Globalization.CultureInfo.InvariantCulture)
            backWriter.Write(MYLINE)
            ' A line break is written only between rows, so row 20 ends the file without one.
            If iRow < 20 Then
                backWriter.WriteLine()
            End If
        Next

        backWriter.Close()
    End Sub

    ''' <summary>
    ''' Writes the user-defined table: the load count, then the done flag (the reverse of the order
    ''' in WriteAspVMatWitProp), then the point count and four rows. Each row holds iASPUMNO values,
    ''' in this order: E*, frequency, damping and Poisson.
    ''' </summary>
    Public Sub WriteAspVMatUserMat(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal AspMatIndex As Integer)
        Dim backWriter As StreamWriter
        Dim InputFile As String
        InputFile = sPRORUNINPUTSUBFOLDER & "\" & txtFile
        backWriter = New StreamWriter(InputFile)
        backWriter.WriteLine("MatNo " & MatIndex + 1)
        backWriter.WriteLine("Visco Elastic Materials - User Defined Materials")
        backWriter.WriteLine(CStr(iFRM10NOOFLOAD(AspMatIndex)))
        backWriter.WriteLine(CStr(iFRM10DONE(AspMatIndex)))
        backWriter.WriteLine(CStr(iASPUMNO(AspMatIndex)))
        ' A count of 0 leaves every row empty, so the file ends with three empty lines after the
        ' count line.
        For index = 0 To iASPUMNO(AspMatIndex) - 1
            backWriter.Write(dASPUMESTAR(AspMatIndex)(index).ToString(Globalization.CultureInfo.InvariantCulture))
            If index < iASPUMNO(AspMatIndex) - 1 Then
                backWriter.Write(",")
            End If
        Next
        backWriter.WriteLine()
        For index = 0 To iASPUMNO(AspMatIndex) - 1
            backWriter.Write(dASPUMFREQ(AspMatIndex)(index).ToString(Globalization.CultureInfo.InvariantCulture))
            If index < iASPUMNO(AspMatIndex) - 1 Then
                backWriter.Write(",")
            End If
        Next
        backWriter.WriteLine()
        For index = 0 To iASPUMNO(AspMatIndex) - 1
            backWriter.Write(dASPUMDAMP(AspMatIndex)(index).ToString(Globalization.CultureInfo.InvariantCulture))
            If index < iASPUMNO(AspMatIndex) - 1 Then
                backWriter.Write(",")
            End If
        Next
        backWriter.WriteLine()
        For index = 0 To iASPUMNO(AspMatIndex) - 1
            backWriter.Write(dASPUMPOISS(AspMatIndex)(index).ToString(Globalization.CultureInfo.InvariantCulture))
            If index < iASPUMNO(AspMatIndex) - 1 Then
                backWriter.Write(",")
            End If
        Next

        ' The Poisson row gets no trailing line break because the file closes straight after it.
        backWriter.Close()
    End Sub

    ''' <summary>
    ''' Writes the PCC file: the 1-based overall number, which repeats the number in the header,
    ''' then the 1-based PCC number, the load count, the done flag, E, and Poisson's ratio last.
    ''' </summary>
    Public Sub WritePCCMat(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal PCCMatIndex As Integer)
        Dim backWriter As StreamWriter
        Dim InputFile As String
        InputFile = sPRORUNINPUTSUBFOLDER & "\" & txtFile
        backWriter = New StreamWriter(InputFile)
        backWriter.WriteLine("MatNo " & MatIndex + 1)
        backWriter.WriteLine("PCC Elastic Materials ")
        backWriter.WriteLine(CStr(MatIndex + 1))
        backWriter.WriteLine(CStr(PCCMatIndex + 1))
        backWriter.WriteLine(CStr(iFRM10_1NOOFLOAD(PCCMatIndex)))
        backWriter.WriteLine(CStr(iFRM10_1DONE(PCCMatIndex)))
        backWriter.WriteLine(CStr(dPCCE(PCCMatIndex)))
        backWriter.Write(CStr(dPCCPOISS(PCCMatIndex)))
        backWriter.Close()
    End Sub
    ''' <summary>
    ''' Writes the unbound file. The fields shared by all input types come first, and the tail
    ''' depends on iMATEIDENTIFIER.
    ''' </summary>
    Public Sub WriteUMat(ByVal txtFile As String, ByVal MatIndex As Integer, ByVal UMatIndex As Integer)
        Dim backWriter As StreamWriter
        Dim InputFile As String
        InputFile = sPRORUNINPUTSUBFOLDER & "\" & txtFile
        backWriter = New StreamWriter(InputFile)
        backWriter.WriteLine("MatNo " & MatIndex + 1)
        backWriter.WriteLine("Unbound Elastic Materials ")
        backWriter.WriteLine(CStr(MatIndex + 1))
        backWriter.WriteLine(CStr(UMatIndex + 1))
        ' iTMTYPE is indexed by the overall MatIndex, while every other array in this method uses
        ' UMatIndex.
        backWriter.WriteLine(CStr(iTMTYPE(MatIndex)))
        backWriter.WriteLine(CStr(iMATEIDENTIFIER(UMatIndex)))
        backWriter.WriteLine(CStr(iFRM11NOOFLOAD(UMatIndex)))
        backWriter.WriteLine(CStr(iFRM11DONE(UMatIndex)))
        ' The type is written twice, first as its string from sUMATSTTYPE and then as its integer
        ' from iUMATSTTYPE.
        backWriter.WriteLine(sUMATSTTYPE(UMatIndex))
        backWriter.WriteLine(CStr(iUMATSTTYPE(UMatIndex)))
        backWriter.WriteLine(CStr(dUMATPOISS(UMatIndex)))
        backWriter.WriteLine(CStr(dUMATDAMP(UMatIndex)))
        ' Identifier 1 writes only E. Identifier 2 writes the dUMATCBR line and then E, and
        ' identifier 3 writes the dUMATR line and then E. Any other identifier writes no tail, so
        ' the file ends after the damping line with its line break.
        If iMATEIDENTIFIER(UMatIndex) = 1 Then
            backWriter.Write(CStr(dUMATE(UMatIndex)))
        Else
            If iMATEIDENTIFIER(UMatIndex) = 2 Then
                backWriter.WriteLine(CStr(dUMATCBR(UMatIndex)))
                backWriter.Write(CStr(dUMATE(UMatIndex)))
            Else
                If iMATEIDENTIFIER(UMatIndex) = 3 Then
                    backWriter.WriteLine(CStr(dUMATR(UMatIndex)))
                    backWriter.Write(CStr(dUMATE(UMatIndex)))
                End If
            End If
        End If

        backWriter.Close()
    End Sub

    ''' <summary>
    ''' Writes the static response-point file, which has no "MatNo" header. It reads scalar globals
    ''' and one-dimensional arrays rather than per-material slots, so there is a single such file
    ''' per run.
    ''' </summary>
    Public Sub WriteStaticIndi(ByVal txtFile As String)
        Dim backWriter As StreamWriter
        Dim InputFile As String
        InputFile = sPRORUNINPUTSUBFOLDER & "\" & txtFile
        backWriter = New StreamWriter(InputFile)
        backWriter.WriteLine("Individual Response Points -Static")
        ' The two counts come before the rows, so a reader knows the row lengths in advance:
        ' iRESSTATICINO sizes the first three rows and iSTATICNOOFPOINTS sizes the last three.
        ' Note that the done flag comes before the load count here.
        backWriter.WriteLine(CStr(iRESSTATICINO))
        backWriter.WriteLine(CStr(iSTATICNOOFPOINTS))
        backWriter.WriteLine(CStr(iFRM12DONE))
        backWriter.WriteLine(CStr(iFRM12NOOFLOAD))
        ' IX
        For iPoiIndex = 0 To iRESSTATICINO - 1
            backWriter.Write(dRESSTATICIX(iPoiIndex).ToString(Globalization.CultureInfo.InvariantCulture))
            If iPoiIndex < iRESSTATICINO - 1 Then
                backWriter.Write(",")
            End If
        Next

        backWriter.WriteLine()
        ' IY
        For iPoiIndex = 0 To iRESSTATICINO - 1
            backWriter.Write(dRESSTATICIY(iPoiIndex).ToString(Globalization.CultureInfo.InvariantCulture))
            If iPoiIndex < iRESSTATICINO - 1 Then
                backWriter.Write(",")
            End If
        Next
        backWriter.WriteLine()

        ' IZ
        For iPoiIndex = 0 To iRESSTATICINO - 1
            backWriter.Write(dRESSTATICIZ(iPoiIndex).ToString(Globalization.CultureInfo.InvariantCulture))
            If iPoiIndex < iRESSTATICINO - 1 Then
                backWriter.Write(",")
            End If
        Next
        backWriter.WriteLine()


        ' X
        For iPoiIndex = 0 To iSTATICNOOFPOINTS - 1
            backWriter.Write(dRESSTATICX(iPoiIndex).ToString(Globalization.CultureInfo.InvariantCulture))
            If iPoiIndex < iSTATICNOOFPOINTS - 1 Then
                backWriter.Write(",")
            End If
        Next

        backWriter.WriteLine()

        ' Y
        For iPoiIndex = 0 To iSTATICNOOFPOINTS - 1
            backWriter.Write(dRESSTATICY(iPoiIndex).ToString(Globalization.CultureInfo.InvariantCulture))
            If iPoiIndex < iSTATICNOOFPOINTS - 1 Then
                backWriter.Write(",")
            End If
        Next
        backWriter.WriteLine()


        ' Z
        For iPoiIndex = 0 To iSTATICNOOFPOINTS - 1
            ' The Z row is the last one and gets no line break before Close.
            backWriter.Write(dRESSTATICZ(iPoiIndex).ToString(Globalization.CultureInfo.InvariantCulture))
            If iPoiIndex < iSTATICNOOFPOINTS - 1 Then
                backWriter.Write(",")
            End If
        Next

        backWriter.Close()
    End Sub

End Class
