' Writes sections of the project input as small comma-separated text files, one file per call, in
' the run input subfolder. Each public sub joins the given file name to
' GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER, opens a new StreamWriter that replaces any existing file,
' writes a fixed heading line, and then writes values copied from the shared GlobVar_frm12,
' GlobVar_frm13, GlobVar_frm14 and Globvar_frm01 state. Counts are written before the lists they
' size, so a reader going line by line can size its arrays before reading the values. Doubles are
' formatted with InvariantCulture, so the decimal mark is always a period and never clashes with
' the comma separator. The subs keep no state of their own, so they depend only on the globals
' being filled beforehand.
Partial Public Class FunWriteOwnFile

    Public Sub WriteStaticArray(ByVal txtFile As String)
        '===================================================================================
        'This Function writes Project.txt input file 
        'Static[data from Form--#####_staticResArray1.txt]
        '===================================================================================
        'this is array type response
        Dim outfile As String = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & txtFile
        ' The writer uses the StreamWriter default UTF-8 encoding, and its text only reaches the
        ' disk when Close runs at the end of the sub.
        Dim objWriter As New System.IO.StreamWriter(outfile)
        ' The layout is the heading, then the number of arrays, then the number of points; these
        ' two counts bound the two loops below.
        objWriter.WriteLine("Data Array Response Points -Static")
        objWriter.WriteLine(CStr(GlobVar_frm12.iRESSTATICNOOFARRAY))
        objWriter.WriteLine(CStr(GlobVar_frm12.iSTATICNOOFPOINTS))

        Dim i As Integer
        ' Writes one line per array: the name, then DYMIN, DYMAX, DZMIN, DZMAX, DM, DN and DXOFF,
        ' for example "A1,0,1.5,0,0.3,4,3,0.25". Names are written unquoted, so they must not
        ' contain a comma or the fields after them would shift.
        For i = 0 To GlobVar_frm12.iRESSTATICNOOFARRAY - 1
            objWriter.Write(GlobVar_frm12.sRESSTATICARRAYNAME(i))
            objWriter.Write(",")
            objWriter.Write(GlobVar_frm12.dRESSTATICDYMIN(i).ToString(Globalization.CultureInfo.InvariantCulture))
            objWriter.Write(",")
            objWriter.Write(GlobVar_frm12.dRESSTATICDYMAX(i).ToString(Globalization.CultureInfo.InvariantCulture))
            objWriter.Write(",")
            objWriter.Write(GlobVar_frm12.dRESSTATICDZMIN(i).ToString(Globalization.CultureInfo.InvariantCulture))
            objWriter.Write(",")
            objWriter.Write(GlobVar_frm12.dRESSTATICDZMAX(i).ToString(Globalization.CultureInfo.InvariantCulture))
            objWriter.Write(",")
            objWriter.Write(CStr(GlobVar_frm12.iRESSTATICDM(i)))
            objWriter.Write(",")
            objWriter.Write(CStr(GlobVar_frm12.iRESSTATICDN(i)))
            objWriter.Write(",")
            objWriter.WriteLine(GlobVar_frm12.dRESSTATICDXOFF(i).ToString(Globalization.CultureInfo.InvariantCulture))
        Next
        'Line1:x-coordinate
        For i = 0 To GlobVar_frm12.iSTATICNOOFPOINTS - 1
            objWriter.Write(GlobVar_frm12.dRESSTATICX(i).ToString(Globalization.CultureInfo.InvariantCulture))
            If i < GlobVar_frm12.iSTATICNOOFPOINTS - 1 Then
                objWriter.Write(",")
            End If
        Next
        objWriter.WriteLine() 'Need to give to the start of the next line
        'Line2:y-coordinate
        For i = 0 To GlobVar_frm12.iSTATICNOOFPOINTS - 1
            objWriter.Write(GlobVar_frm12.dRESSTATICY(i).ToString(Globalization.CultureInfo.InvariantCulture))
            If i < GlobVar_frm12.iSTATICNOOFPOINTS - 1 Then
                objWriter.Write(",")
            End If
        Next
        objWriter.WriteLine() 'Need to give to the start of the next line
        'Line3: z-coordinate
        For i = 0 To GlobVar_frm12.iSTATICNOOFPOINTS - 1
            objWriter.Write(GlobVar_frm12.dRESSTATICZ(i).ToString(Globalization.CultureInfo.InvariantCulture))
            If i < GlobVar_frm12.iSTATICNOOFPOINTS - 1 Then
                objWriter.Write(",")
            End If
        Next

        ' Closing flushes the buffered text and releases the file; if this call were skipped, the
        ' file could be left short or locked.
        objWriter.Close()
    End Sub

    Public Sub WriteDynamicIndi(ByVal txtFile As String)
        '===================================================================================
        ' This subroutine write Project.txt input file from the Form---Dynamic Individual
        '===================================================================================
        'this is individual point response
        Dim outfile As String = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & txtFile
        Dim objWriter As New System.IO.StreamWriter(outfile)
        ' After the heading come six single-value lines in a fixed order: load count, done flag,
        ' individual point count, total points, the last row index iRESDYYDIM0, and the upper
        ' bound of iRESDYLAYERNO.
        objWriter.WriteLine("Individual Response Points - Dynamic")
        objWriter.WriteLine(CStr(GlobVar_frm13.iFRM13NOOFLOAD))
        objWriter.WriteLine(CStr(GlobVar_frm13.iFRM13DONE))
        objWriter.WriteLine(CStr(GlobVar_frm13.iRESDYINO))
        objWriter.WriteLine(CStr(GlobVar_frm13.iRESDYTOTALPOINTS))
        objWriter.WriteLine(CStr(GlobVar_frm13.iRESDYYDIM0))
        ' GetUpperBound gives the last index, not the length, so a four-element array writes 3
        ' here, and the loop below writes four values.
        objWriter.WriteLine(CStr(GlobVar_frm13.iRESDYLAYERNO.GetUpperBound(0)))

        Dim i As Integer

        For i = 0 To GlobVar_frm13.iRESDYLAYERNO.GetUpperBound(0)
            objWriter.Write(CStr(GlobVar_frm13.iRESDYLAYERNO(i)))
            If i < GlobVar_frm13.iRESDYLAYERNO.GetUpperBound(0) Then
                objWriter.Write(",")
            End If
        Next
        objWriter.WriteLine() 'Need to give to the start of the next line

        ' iRESDYYDIM0 is an inclusive upper index, so this line holds iRESDYYDIM0 + 1 row lengths.
        ' Each length is the number of values on the matching row of the jagged blocks further
        ' down.
        For i = 0 To GlobVar_frm13.iRESDYYDIM0
            objWriter.Write(CStr(GlobVar_frm13.iRESDYYDIM1(i)))
            If i < GlobVar_frm13.iRESDYYDIM0 Then
                objWriter.Write(",")
            End If
        Next
        objWriter.WriteLine() 'Need to give to the start of the next line

        ' The y and z coordinates of the individual points go on two lines with iRESDYINO values
        ' each. Index i in one line pairs with index i in the other.
        For i = 0 To GlobVar_frm13.iRESDYINO - 1
            objWriter.Write(GlobVar_frm13.dRESDYIY(i).ToString(Globalization.CultureInfo.InvariantCulture))
            If i < GlobVar_frm13.iRESDYINO - 1 Then
                objWriter.Write(",")
            End If
        Next
        objWriter.WriteLine() 'Need to give to the start of the next line

        For i = 0 To GlobVar_frm13.iRESDYINO - 1
            objWriter.Write(GlobVar_frm13.dRESDYIZ(i).ToString(Globalization.CultureInfo.InvariantCulture))
            If i < GlobVar_frm13.iRESDYINO - 1 Then
                objWriter.Write(",")
            End If
        Next
        objWriter.WriteLine() 'Need to give to the start of the next line
        'dRESDYX
        objWriter.WriteLine(GlobVar_frm13.dRESDYX)

        Dim j, m As Integer

        ' Writes one row per line with iRESDYYDIM1(i) values. A newline is written only between
        ' rows, so the last row is left open and the WriteLine after the loop ends it. For
        ' example, with iRESDYYDIM0 = 1 and lengths {2,3}, this gives "y00,y01" and then
        ' "y10,y11,y12". A row of length zero gives an empty line.
        For i = 0 To GlobVar_frm13.iRESDYYDIM0
            For m = 0 To GlobVar_frm13.iRESDYYDIM1(i) - 1
                objWriter.Write(GlobVar_frm13.dRESDYY(i)(m).ToString(Globalization.CultureInfo.InvariantCulture))
                If m < GlobVar_frm13.iRESDYYDIM1(i) - 1 Then
                    objWriter.Write(",")
                End If
            Next
            If i < GlobVar_frm13.iRESDYYDIM0 Then
                objWriter.WriteLine() 'Need to give to the start of the next line
            End If
        Next

        objWriter.WriteLine() 'Need to give to the start of the next line

        ' The z block has the same row shape as the y block, so value (j, m) here belongs to the
        ' same point as dRESDYY(j)(m).
        For j = 0 To GlobVar_frm13.iRESDYYDIM0
            For m = 0 To GlobVar_frm13.iRESDYYDIM1(j) - 1
                objWriter.Write(GlobVar_frm13.dRESDYZ(j)(m).ToString(Globalization.CultureInfo.InvariantCulture))
                If m < GlobVar_frm13.iRESDYYDIM1(j) - 1 Then
                    objWriter.Write(",")
                End If
            Next
            If j < GlobVar_frm13.iRESDYYDIM0 Then
                objWriter.WriteLine() 'Need to give to the start of the next line
            End If
        Next

        objWriter.WriteLine() 'Need to give to the start of the next line
        Dim k As Integer
        ' Point numbers use the same jagged shape and use CStr because they are integers.
        For k = 0 To GlobVar_frm13.iRESDYYDIM0
            For m = 0 To GlobVar_frm13.iRESDYYDIM1(k) - 1
                objWriter.Write(CStr(GlobVar_frm13.iPOINTNO(k)(m)))
                If m < GlobVar_frm13.iRESDYYDIM1(k) - 1 Then objWriter.Write(",")
            Next
            If k < GlobVar_frm13.iRESDYYDIM0 Then
                objWriter.WriteLine()
            End If
        Next

        objWriter.WriteLine()

        ' Layer numbers per point, in the same jagged shape as the y, z and point-number blocks.
        For i = 0 To GlobVar_frm13.iRESDYYDIM0
            For m = 0 To GlobVar_frm13.iRESDYYDIM1(i) - 1
                objWriter.Write(CStr(GlobVar_frm13.iLAYERNO(i)(m)))
                If m < GlobVar_frm13.iRESDYYDIM1(i) - 1 Then
                    objWriter.Write(",")
                End If
            Next
            If i < GlobVar_frm13.iRESDYYDIM0 Then
                objWriter.WriteLine() 'Need to give to the start of the next line
            End If
        Next
        objWriter.WriteLine()
        ' The length of the layer list comes before its values. The values line is not ended with
        ' a newline, so the file stops after the last entry.
        objWriter.WriteLine(CStr(GlobVar_frm13.iLAYERLISTNO))
        For i = 0 To GlobVar_frm13.iLAYERLISTNO - 1
            objWriter.Write(CStr(GlobVar_frm13.iLAYERLIST(i)))
            If i < GlobVar_frm13.iLAYERLISTNO - 1 Then
                objWriter.Write(",")
            End If
        Next
        objWriter.Close()
    End Sub

    Public Sub WriteDynamicArray(ByVal txtFile As String)
        '===================================================================================
        ' This subroutine write Project.txt input file from the Form---Dynamic Big Array Response Point
        '===================================================================================
        'this part is for array type 
        Dim outfile As String = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & txtFile
        Dim objWriter As New System.IO.StreamWriter(outfile)
        ' After the heading come the array count, the total points and the last row index. Unlike
        ' WriteDynamicIndi, there is no load count or done flag here.
        objWriter.WriteLine("Data Array Response Points -Static")
        objWriter.WriteLine(CStr(GlobVar_frm13.iNOOFARRAY))
        objWriter.WriteLine(CStr(GlobVar_frm13.iRESDYTOTALPOINTS))
        objWriter.WriteLine(CStr(GlobVar_frm13.iRESDYYDIM0))

        Dim i As Integer

        For i = 0 To GlobVar_frm13.iRESDYYDIM0
            objWriter.Write((CStr(GlobVar_frm13.iRESDYYDIM1(i))))
            ' The test i <= iRESDYYDIM0 - 1 is the same as i < iRESDYYDIM0, so commas go only
            ' between the iRESDYYDIM0 + 1 row lengths.
            If i <= GlobVar_frm13.iRESDYYDIM0 - 1 Then
                objWriter.Write(",")
            End If
        Next
        objWriter.WriteLine()

        ' Each array line has the name and then six fields, DYMIN, DYMAX, DZMIN, DZMAX, DM and DN.
        ' This is one field fewer than the static array lines, since no x offset is written.
        For i = 0 To GlobVar_frm13.iNOOFARRAY - 1
            objWriter.Write(GlobVar_frm13.sRESDYARRAYNAME(i))
            objWriter.Write(",")
            objWriter.Write(GlobVar_frm13.dRESDYDYMIN(i).ToString(Globalization.CultureInfo.InvariantCulture))
            objWriter.Write(",")
            objWriter.Write(GlobVar_frm13.dRESDYDYMAX(i).ToString(Globalization.CultureInfo.InvariantCulture))
            objWriter.Write(",")
            objWriter.Write(GlobVar_frm13.dRESDYDZMIN(i).ToString(Globalization.CultureInfo.InvariantCulture))
            objWriter.Write(",")
            objWriter.Write(GlobVar_frm13.dRESDYDZMAX(i).ToString(Globalization.CultureInfo.InvariantCulture))
            objWriter.Write(",")
            objWriter.Write(CStr(GlobVar_frm13.iRESDYDM(i)))
            objWriter.Write(",")
            objWriter.WriteLine(CStr(GlobVar_frm13.iRESDYDN(i)))
        Next

        objWriter.WriteLine(GlobVar_frm13.dRESDYX)


        Dim j, m As Integer

        ' Here every y row, including the last, ends with its own WriteLine, so the z block can
        ' start directly without the extra separator that WriteDynamicIndi writes.
        For i = 0 To GlobVar_frm13.iRESDYYDIM0
            For m = 0 To GlobVar_frm13.iRESDYYDIM1(i) - 1
                objWriter.Write(GlobVar_frm13.dRESDYY(i)(m).ToString(Globalization.CultureInfo.InvariantCulture))
                If m < GlobVar_frm13.iRESDYYDIM1(i) - 1 Then
                    objWriter.Write(",")
                End If
            Next
            objWriter.WriteLine() 'Need to give to the start of the next line
        Next

        For j = 0 To GlobVar_frm13.iRESDYYDIM0
            For m = 0 To GlobVar_frm13.iRESDYYDIM1(j) - 1
                objWriter.Write(GlobVar_frm13.dRESDYZ(j)(m).ToString(Globalization.CultureInfo.InvariantCulture))
                If m < GlobVar_frm13.iRESDYYDIM1(j) - 1 Then
                    objWriter.Write(",")
                End If
            Next
            objWriter.WriteLine() 'Need to give to the start of the next line
        Next
        Dim k As Integer
        ' Point-number rows are split only between rows, so the WriteLine after this loop is
        ' needed to end the last row before the layer block starts.
        For k = 0 To GlobVar_frm13.iRESDYYDIM0
            For m = 0 To GlobVar_frm13.iRESDYYDIM1(k) - 1
                objWriter.Write(CStr(GlobVar_frm13.iPOINTNO(k)(m)))
                If m < GlobVar_frm13.iRESDYYDIM1(k) - 1 Then objWriter.Write(",")
            Next
            If k < GlobVar_frm13.iRESDYYDIM0 Then
                objWriter.WriteLine()
            End If
        Next
        objWriter.WriteLine() 'Need to give to the start of the next line

        ' Layer numbers use the same jagged shape, and the line after the loop ends their last row
        ' before the layer-list count.
        For i = 0 To GlobVar_frm13.iRESDYYDIM0
            For m = 0 To GlobVar_frm13.iRESDYYDIM1(i) - 1
                objWriter.Write(CStr(GlobVar_frm13.iLAYERNO(i)(m)))
                If m < GlobVar_frm13.iRESDYYDIM1(i) - 1 Then
                    objWriter.Write(",")
                End If
            Next
            If i < GlobVar_frm13.iRESDYYDIM0 Then
                objWriter.WriteLine() 'Need to give to the start of the next line
            End If
        Next
        objWriter.WriteLine() 'Need to give to the start of the next line
        objWriter.WriteLine(CStr(GlobVar_frm13.iLAYERLISTNO))
        For i = 0 To GlobVar_frm13.iLAYERLISTNO - 1
            objWriter.Write(CStr(GlobVar_frm13.iLAYERLIST(i)))
            If i < GlobVar_frm13.iLAYERLISTNO - 1 Then
                objWriter.Write(",")
            End If
        Next
        objWriter.Close()
    End Sub

    Public Sub WriteOutputResSelection(ByVal txtFile As String)
        '===================================================================================
        ' This Function writes into Project.txt input file from Form---"Output--response selection"
        '===================================================================================

        Dim outfile As String = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & txtFile
        Dim objWriter As New System.IO.StreamWriter(outfile)
        ' Writes the heading and then four integer lines in a fixed order: the stress selection,
        ' the strain selection, the done flag and the load count. Any reader that takes the lines
        ' by position depends on this order.
        objWriter.WriteLine("Output-Response selection")
        objWriter.WriteLine(CStr(GlobVar_frm14.iPSTRESS))
        objWriter.WriteLine(CStr(GlobVar_frm14.iPSTRAIN))
        objWriter.WriteLine(CStr(GlobVar_frm14.iFRM14DONE))
        objWriter.WriteLine(CStr(GlobVar_frm14.iFRM14NOOFLOAD))
        objWriter.Close()
    End Sub

    Public Sub WriteXlInputSelection(ByVal txtFile As String)
        '===================================================================================
        ' This Function writes into Project.txt input file from Form---"Input-Excel Sheet"
        '===================================================================================

        Dim outfile As String = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & txtFile
        Dim objWriter As New System.IO.StreamWriter(outfile)
        ' The six sheet names follow the heading, one per line, in a fixed order: project, load,
        ' vehicle, pavement layer, layer property and response.
        objWriter.WriteLine("InputExcel Sheet selection")
        objWriter.WriteLine(Globvar_frm01.sXLPROSHEET)
        objWriter.WriteLine(Globvar_frm01.sXLLOADSHEET)
        objWriter.WriteLine(Globvar_frm01.sXLVEHICLESHEET)
        objWriter.WriteLine(Globvar_frm01.sXLPAVLAYERSHEET)
        objWriter.WriteLine(Globvar_frm01.sXLPAVLAYERPROPSHEET)
        objWriter.WriteLine(Globvar_frm01.sXLRESPONSE)
        objWriter.Close()
    End Sub

    Public Sub WriteAnalysisOption(ByVal txtFile As String)
        '===================================================================================
        'this subroutine is used to do the project save from the Form---
        '===================================================================================

        Dim outfile As String = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & txtFile
        Dim objWriter As New System.IO.StreamWriter(outfile)
        ' Only the heading and a single line holding the analysis choice are written.
        objWriter.WriteLine("AnalysisOption")
        objWriter.WriteLine(CStr(Globvar_frm01.iANALYSIS))
        objWriter.Close()
    End Sub


End Class
