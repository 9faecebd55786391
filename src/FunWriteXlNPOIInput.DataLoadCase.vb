' Builds the "DataLoadCaseInfo" worksheet in the workbook wb as a printable summary of the load
' case: tire type, measurement device, tire pressure, speed, tire load, friction, and axle
' spacings L1, L2 and S1 next to an axle picture. The single method reads its values from shared
' fields and from GlobVar_frm07_1. Most rows follow one layout: a label in column 1, a colon or
' equals sign in column 11, the value from column 12 and the unit in column 16. The axle rows
' shift this layout to columns 16, 18, 19 and 23. Before most steps it checks iCANCELBG; when that
' equals 1000 it sets iCANCELWRITEXLINPUT to 1 and returns, which can leave the sheet partly
' filled.
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Strings
Imports System
Imports System.Math
Imports NPOI.HSSF.Util
Imports NPOI.HSSF.UserModel


Partial Public Class FunWriteXlNPOIInput


    ''' <summary>
    ''' Needs wb to exist already. A second call on the same workbook would ask for another sheet
    ''' named "DataLoadCaseInfo", which NPOI refuses with an exception.
    ''' </summary>
    Public Sub WriteXLNP_DataLoadcaseInfo()
        Dim sImageFilePath, sTEXT As String
        Dim rngImageRange As HSSFClientAnchor
        Dim cell As HSSFCell
        Dim Worksheetsheet As HSSFSheet

        ' A cancel at this point leaves wb with no DataLoadCaseInfo sheet. Any later cancel leaves
        ' the sheet in place with only the rows written so far.
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        'DataLoadCaseInfo
        Worksheetsheet = wb.CreateSheet("DataLoadCaseInfo")
        Worksheetsheet.DisplayGridlines = False
        Worksheetsheet.Footer.Left = "3D-Move Analysis"
        ' "&P" is the header/footer code that Excel replaces with the page number on each printed
        ' page.
        Worksheetsheet.Footer.Center = "&P"
        Worksheetsheet.Footer.Right = "Input Summary"
        Worksheetsheet.PrintSetup.FooterMargin = 0.3 'inch
        Worksheetsheet.SetMargin(MarginType.TopMargin, 0.75)
        Worksheetsheet.SetMargin(MarginType.BottomMargin, 0.6)
        Worksheetsheet.SetMargin(MarginType.LeftMargin, 0.7)
        Worksheetsheet.SetMargin(MarginType.RightMargin, 0.5)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        ' Creates every cell in rows 0–60 and columns 0–60, so later plain GetRow/GetCell lookups
        ' inside that grid find an existing cell. The row height is set once per cell, which has
        ' the same result as setting it once per row.
        For i As Integer = 0 To 60
            For j As Integer = 0 To 60
                Worksheetsheet.GetOrCreateRow(i).CreateCell(j)
                Worksheetsheet.GetOrCreateRow(i).HeightInPoints = 15
            Next
        Next

        ' Must come after the loop, which would otherwise set row 1 back to 15 points; the taller
        ' row holds the main heading.
        Worksheetsheet.GetOrCreateRow(1).HeightInPoints = 18

        ' Widths are in 1/256 of a character, so 512 makes column 0 two characters wide and 717
        ' makes columns 1–50 about 2.8 characters each. Text in this narrow grid runs across
        ' several columns.
        Worksheetsheet.SetColumnWidth(0, 512)
        For n As Integer = 1 To 50
            Worksheetsheet.SetColumnWidth(n, 717)
        Next n

        ''Load Case Information
        sXLLOADSHEET = "DataLoadCaseInfo"


        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        'Heading
        cell = Worksheetsheet.GetOrCreateRow(1).CreateCell(1)
        cell.SetCellValue("Axle Configuration and Contact Pressure Distribution")
        MainHeadingFont(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        '----------------------------------------------------------------------------------------
        'Result from 4. Vehicle Configuration
        cell = Worksheetsheet.GetOrCreateRow(3).CreateCell(1)
        cell.SetCellValue("Selected Axle Configuration")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        ' Column 11 holds ":" before text values and "=" before numbers on rows 3–13, so the
        ' separators line up.
        cell = Worksheetsheet.GetOrCreateRow(3).CreateCell(11)
        cell.SetCellValue(":")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        cell = Worksheetsheet.GetOrCreateRow(3).CreateCell(12)
        cell.SetCellValue("User-Selected Tire Configuration and Contact Pressure ")
        NormalTextFontL(wb, cell)

        ' The long value text is split between rows 3 and 4 of column 12.
        cell = Worksheetsheet.GetOrCreateRow(4).CreateCell(12)
        cell.SetCellValue("Distribution from Database")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = Worksheetsheet.GetOrCreateRow(6).CreateCell(1)
        cell.SetCellValue("User-Selected Tire Configuration and Contact Pressure Distribution from Database")
        SubHeadingFont(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = Worksheetsheet.GetOrCreateRow(7).CreateCell(1)
        cell.SetCellValue("Tire Type")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        cell = Worksheetsheet.GetOrCreateRow(7).CreateCell(11)
        cell.SetCellValue(":")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        cell = Worksheetsheet.GetOrCreateRow(7).CreateCell(12)
        ' sTIRETYPE and sMEASDEVICE are written as they stand, with no unit stripping.
        cell.SetCellValue(GlobVar_frm07_1.sTIRETYPE)
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        cell = Worksheetsheet.GetOrCreateRow(8).CreateCell(1)
        cell.SetCellValue("Measurement Device")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        cell = Worksheetsheet.GetOrCreateRow(8).CreateCell(11)
        cell.SetCellValue(":")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        cell = Worksheetsheet.GetOrCreateRow(8).CreateCell(12)
        cell.SetCellValue(GlobVar_frm07_1.sMEASDEVICE)
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        cell = Worksheetsheet.GetOrCreateRow(9).CreateCell(1)
        cell.SetCellValue("Tire Pressure")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        cell = Worksheetsheet.GetOrCreateRow(9).CreateCell(11)
        cell.SetCellValue("=")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        ' NMergeCellsCAlign is given row 9 and columns 12 to 15. The numeric values on rows 9–13
        ' all use this 12–15 span, with the unit right after it in column 16.
        NMergeCellsCAlign(Worksheetsheet, 9, 12, 9, 15)
        cell = Worksheetsheet.GetOrCreateRow(9).CreateCell(12)
        sTEXT = GlobVar_frm07_1.sTIREPRESSURE
        ' Strips unit letters so only the number is left. For example, "100 psi" loses p, s and i,
        ' becoming "100 ", which CDbl reads as 100. Any other character left behind makes CDbl
        ' throw.
        sTEXT = sTEXT.Replace("p", "")
        sTEXT = sTEXT.Replace("s", "")
        sTEXT = sTEXT.Replace("i", "")
        sTEXT = sTEXT.Replace("k", "")
        sTEXT = sTEXT.Replace("N", "")
        ' Stored as a number rather than text, so Excel can calculate with it.
        cell.SetCellValue(CDbl(sTEXT))
        NormalTextFontC(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        cell = Worksheetsheet.GetOrCreateRow(9).CreateCell(16)
        cell.SetCellValue(sSTRESSUNIT)
        NormalTextFontL(wb, cell)

        '----------------------------------
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        cell = Worksheetsheet.GetOrCreateRow(10).CreateCell(1)
        cell.SetCellValue("Speed")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        cell = Worksheetsheet.GetOrCreateRow(10).CreateCell(11)
        cell.SetCellValue("=")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        NMergeCellsCAlign(Worksheetsheet, 10, 12, 10, 15)
        ' Plain GetRow/GetCell works only because the loop above created row 10 and cell 12.
        ' Outside that grid it would return Nothing.
        cell = Worksheetsheet.GetRow(10).GetCell(12)
        ' Both "60 mph" and "100 km/h" reduce to their number plus a trailing space. The second m
        ' and h removals find nothing left to remove.
        sTEXT = sSPEED.Replace("m", "")
        sTEXT = sTEXT.Replace("p", "")
        sTEXT = sTEXT.Replace("h", "")
        sTEXT = sTEXT.Replace("k", "")
        sTEXT = sTEXT.Replace("m", "")
        sTEXT = sTEXT.Replace("h", "")
        sTEXT = sTEXT.Replace("/", "")
        cell.SetCellValue(CDbl(sTEXT))
        NormalTextFontC(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        cell = Worksheetsheet.GetOrCreateRow(10).CreateCell(16)
        cell.SetCellValue(sSPEEDUNIT)
        NormalTextFontL(wb, cell)

        'Result from 5A.4.2. Tire Interaction Forces
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        cell = Worksheetsheet.GetOrCreateRow(11).CreateCell(1)
        cell.SetCellValue("Tire Load")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        cell = Worksheetsheet.GetOrCreateRow(11).CreateCell(11)
        cell.SetCellValue("=")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        NMergeCellsCAlign(Worksheetsheet, 11, 12, 11, 15)
        cell = Worksheetsheet.GetOrCreateRow(11).CreateCell(12)
        ' With iLOADTYPE 0, the load comes from the text sTIRELOAD stripped of k, N, l and b, so
        ' "40 kN" becomes "40 ". Otherwise the numeric dTIREINTERLOAD is used. Both pass through
        ' FormatNumber with one decimal, giving "40.0", and are stored as text, unlike the
        ' pressure and speed.
        If iLOADTYPE = 0 Then
            sTEXT = sTIRELOAD
            sTEXT = sTEXT.Replace("k", "")
            sTEXT = sTEXT.Replace("N", "")
            sTEXT = sTEXT.Replace("l", "")
            sTEXT = sTEXT.Replace("b", "")
            cell.SetCellValue(FormatNumber(sTEXT, 1))
        Else
            cell.SetCellValue(FormatNumber(dTIREINTERLOAD, 1))
        End If

        NormalTextFontC(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        cell = Worksheetsheet.GetOrCreateRow(11).CreateCell(16)
        cell.SetCellValue(sFORCEUNIT)
        NormalTextFontL(wb, cell)

        '--------------------------
        'Result from 5A.4.5.Tire Friction Coefficient
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        cell = Worksheetsheet.GetOrCreateRow(12).CreateCell(1)
        cell.SetCellValue("Friction Type")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        cell = Worksheetsheet.GetOrCreateRow(12).CreateCell(11)
        cell.SetCellValue(":")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        NMergeCellsCAlign(Worksheetsheet, 12, 12, 12, 15)
        cell = Worksheetsheet.GetOrCreateRow(12).CreateCell(12)
        ' A value of iTYPREFRIC outside 0–3 writes nothing, leaving the cell blank but still
        ' styled.
        If iTYPREFRIC = 0 Then
            cell.SetCellValue("No Friction")
        ElseIf iTYPREFRIC = 1 Then
            cell.SetCellValue("Default")
        ElseIf iTYPREFRIC = 2 Then
            cell.SetCellValue("Rolling")
        ElseIf iTYPREFRIC = 3 Then
            cell.SetCellValue("Braking")
        End If
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        cell = Worksheetsheet.GetOrCreateRow(13).CreateCell(1)
        cell.SetCellValue("Friction")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        cell = Worksheetsheet.GetOrCreateRow(13).CreateCell(11)
        cell.SetCellValue("=")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        NMergeCellsCAlign(Worksheetsheet, 13, 12, 13, 15)
        cell = Worksheetsheet.GetOrCreateRow(13).CreateCell(12)
        ' Only types 2 and 3 show the actual coefficient, to two decimals (for example, 0.3
        ' becomes "0.30"). Type 0 writes an empty string and type 1 repeats "Default".
        If iTYPREFRIC = 0 Then
            cell.SetCellValue("")
        ElseIf iTYPREFRIC = 1 Then
            cell.SetCellValue("Default")
        ElseIf iTYPREFRIC = 2 Then
            cell.SetCellValue(FormatNumber(dFRICCOEFF, 2))
        ElseIf iTYPREFRIC = 3 Then
            cell.SetCellValue(FormatNumber(dFRICCOEFF, 2))
        End If
        NormalTextFontC(wb, cell)

        'Result from 5A.2. Axle Configuration
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        ' Rows 14–17 stay empty as a gap before the axle section.
        cell = Worksheetsheet.GetOrCreateRow(18).CreateCell(1)
        cell.SetCellValue("Axle Configuration")
        SubHeadingFont(wb, cell)

        'left
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        ' The axle spacings sit in columns 16–23, to the right of the picture anchored over
        ' columns 1–12. The label is in 16, "=" in 18, the value from 19 and the unit in 23.
        cell = Worksheetsheet.GetOrCreateRow(20).CreateCell(16)
        cell.SetCellValue("L1")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        cell = Worksheetsheet.GetOrCreateRow(20).CreateCell(18)
        cell.SetCellValue("=")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        NMergeCellsCAlign(Worksheetsheet, 20, 19, 20, 22)
        cell = Worksheetsheet.GetOrCreateRow(20).CreateCell(19)
        ' iUNITS 0 shows one decimal and any other value shows three, so 1.8 appears as "1.8" or
        ' "1.800". The same rule applies to L2 and S1.
        If iUNITS = 0 Then
            cell.SetCellValue(FormatNumber(dUL1, 1))
        Else
            cell.SetCellValue(FormatNumber(dUL1, 3))
        End If
        NormalTextFontC(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        cell = Worksheetsheet.GetOrCreateRow(20).CreateCell(23)
        cell.SetCellValue(sLENGTHUNIT)
        NormalTextFontC(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        '-------------------------------------------------------
        cell = Worksheetsheet.GetOrCreateRow(21).CreateCell(16)
        cell.SetCellValue("L2")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        cell = Worksheetsheet.GetOrCreateRow(21).CreateCell(18)
        cell.SetCellValue("=")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        NMergeCellsCAlign(Worksheetsheet, 21, 19, 21, 22)
        cell = Worksheetsheet.GetOrCreateRow(21).CreateCell(19)
        If iUNITS = 0 Then
            cell.SetCellValue(FormatNumber(dUL2, 1))
        Else
            cell.SetCellValue(FormatNumber(dUL2, 3))
        End If
        NormalTextFontC(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        cell = Worksheetsheet.GetOrCreateRow(21).CreateCell(23)
        cell.SetCellValue(sLENGTHUNIT)
        NormalTextFontC(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        '--------------------------------------------------------
        'Right

        cell = Worksheetsheet.GetOrCreateRow(22).CreateCell(16)
        ' S1 uses the same layout as L1 and L2. It sits on row 22, inside rows 19–23, which the
        ' picture anchor covers.
        cell.SetCellValue("S1")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        cell = Worksheetsheet.GetOrCreateRow(22).CreateCell(18)
        cell.SetCellValue("=")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        NMergeCellsCAlign(Worksheetsheet, 22, 19, 22, 22)
        cell = Worksheetsheet.GetOrCreateRow(22).CreateCell(19)
        If iUNITS = 0 Then
            cell.SetCellValue(FormatNumber(dUS1, 1))
        Else
            cell.SetCellValue(FormatNumber(dUS1, 3))
        End If
        NormalTextFontC(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        cell = Worksheetsheet.GetOrCreateRow(22).CreateCell(23)
        cell.SetCellValue(sLENGTHUNIT)
        NormalTextFontC(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        sImageFilePath = ""
        ' The file name is appended directly to sIMAGESFOLDER, so that folder path must already
        ' end with a path separator.
        sImageFilePath = sIMAGESFOLDER & "LOAD AXLECIR.jpg"

        ' The patriarch is the sheet's drawing layer, and the picture below is attached to it.
        Dim patriarch As HSSFPatriarch = Worksheetsheet.CreateDrawingPatriarch()
        ' The arguments are dx1, dy1, dx2, dy2, then the top-left corner (column 1, row 19) and
        ' the bottom-right corner (column 12, row 23). HSSF row offsets run from 0 to 255, so a
        ' dy2 of 255 places the lower edge at the bottom of row 23.
        rngImageRange = New HSSFClientAnchor(0, 0, 0, 255, 1, 19, 12, 23)
        rngImageRange.AnchorType = 2
        ' CreatePicture takes a picture index, so LoadImage must add the file's bytes to wb and
        ' return their index there.
        Dim pict As HSSFPicture = patriarch.CreatePicture(rngImageRange, (LoadImage(sImageFilePath, wb)))
        ' Resize() recomputes the lower-right corner from the image's own size, so only the
        ' top-left corner (column 1, row 19) stays as given.
        pict.Resize()
        ' Gives the picture a solid outline. The sheet border call that follows runs last, after
        ' every cell has been written and styled.
        pict.LineStyle = HSSFShape.LINESTYLE_SOLID

        'Borders Outline
        OutLineBorder(Worksheetsheet, 0, 0, 46, 32)

    End Sub

End Class
