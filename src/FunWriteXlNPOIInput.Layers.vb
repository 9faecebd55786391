' Builds a print-ready "Layer Info" worksheet in the shared workbook wb. It summarizes vehicle
' speed, the suspension and road roughness inputs, and the pavement layer table, reading every
' value from the form-level GlobVar holders. The sheet is first filled with a fixed 61 by 61 grid
' of blank cells, so that later GetRow and GetCell lookups find existing objects. Labels and
' values are then written at fixed row and column positions and styled through the font, merge and
' border helpers. Between most writes Globvar_frm01.iCANCELBG is polled; a value of 1000 sets
' iCANCELWRITEXLINPUT to 1 and returns, leaving the sheet partly written.
Partial Public Class FunWriteXlNPOIInput
    'INCLUDE LAYER DATA
#Region "N Layer Info"
    ''' <summary>
    ''' Lays the sheet out top to bottom: title in row 1, speed in row 3, suspension block in rows 5
    ''' to 9, pavement title in row 12, table header in row 14 and one row per layer from row 15.
    ''' The four numbers passed to the merge and border helpers read as first row, first column,
    ''' last row, last column, which matches the cell written right after each call.
    ''' </summary>
    Public Sub WriteXLNP_LayerTxtInfo()
        Dim OCell As NPOI.HSSF.UserModel.HSSFCell                                    'OBJECT CELL
        Dim OSheet As NPOI.HSSF.UserModel.HSSFSheet                                  'OBJECT SHEET
        'VARIABLES USED IN THIS SUBROUTINE
        Dim iCC1, iCC2, iRR, iRR1, iRR2 As Integer                     'INTERGERS USED IN LOOP
        ' This check runs before CreateSheet, so a cancel requested earlier adds no sheet to the
        ' workbook at all.
        If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
        'SHEET NAME
        OSheet = wb.CreateSheet("Layer Info")
        OSheet.DisplayGridlines = False
        'SHEET PRINT SETTINGS
        OSheet.Footer.Left = "3D-Move Analysis"
        ' &P is the Excel header/footer code for the current page number.
        OSheet.Footer.Center = "&P"
        OSheet.Footer.Right = "Input Summary"
        OSheet.PrintSetup.FooterMargin = 0.3
        ' NPOI sheet margins are given in inches.
        OSheet.SetMargin(MarginType.TopMargin, 0.75)  '2
        OSheet.SetMargin(MarginType.BottomMargin, 0.6)  '3
        OSheet.SetMargin(MarginType.LeftMargin, 0.7)  '0
        OSheet.SetMargin(MarginType.RightMargin, 0.5)  '1
        'WRITING CELLS
        If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
        'CREATING BLANK CELLS 
        For iRR = 0 To 60
            ' Every row from 0 to 60 gets cells 0 to 60 here, so a later GetRow(n).GetCell(m)
            ' returns a cell instead of Nothing as long as n and m stay within 60. The layer table
            ' therefore fits only while 14 + iNLAYERS is at most 60, which allows 46 layers.
            For iCC1 = 0 To 60
                OSheet.GetOrCreateRow(iRR).CreateCell(iCC1)
                ' All rows default to 15 points; rows 1 and 12 are raised to 18 below for the main
                ' headings.
                OSheet.GetOrCreateRow(iRR).HeightInPoints = 15
            Next
        Next
        'HEIGHT
        OSheet.GetRow(1).HeightInPoints = 18 : OSheet.GetRow(12).HeightInPoints = 18
        'WIDTH
        OSheet.SetColumnWidth(0, 512)
        ' Widths are in 1/256 of a character, so column 0 is 2 characters wide (512) and columns 1
        ' to 50 are about 2.8 characters (717). The narrow, uniform grid lets merged ranges act as
        ' text fields of any chosen width.
        For iCC1 = 1 To 50
            OSheet.SetColumnWidth(iCC1, 717)
        Next iCC1
        'CELLS
        Globvar_frm01.sXLPAVLAYERSHEET = "Layer Info"
        If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
        'MainTitle
        OCell = OSheet.GetOrCreateRow(1).CreateCell(1)
        OCell.SetCellValue("Vechile Speed ,Road Rougness and Vehicle Suspension")
        MainHeadingFont(wb, OCell)
        If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
        'Vehicle Speed
        OCell = OSheet.GetOrCreateRow(3).CreateCell(2)
        OCell.SetCellValue("Vehicle Speed")
        NormalTextFontL(wb, OCell)
        If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
        OCell = OSheet.GetOrCreateRow(3).CreateCell(10)
        OCell.SetCellValue("=")
        NormalTextFontL(wb, OCell)
        If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
        ' The value field spans columns 11 to 13 of row 3. It is merged first, then the
        ' pre-created top-left cell 11 is fetched, because that is the cell Excel displays for the
        ' merged range.
        NMergeCellsCAlign(OSheet, 3, 11, 3, 13)
        OCell = OSheet.GetRow(3).GetCell(11)
        ' Written as a number, so the sheet keeps it numeric; the unit text goes in column 14,
        ' just right of the merged range.
        OCell.SetCellValue(GlobVar_frm04_1.dVSPEED)
        NormalTextFontC(wb, OCell)
        If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
        OCell = OSheet.GetOrCreateRow(3).CreateCell(14)
        OCell.SetCellValue(GlobVar_frm02.sSPEEDUNIT)
        NormalTextFontL(wb, OCell)
        If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
        'Suspension and Road Rougness
        OCell = OSheet.GetOrCreateRow(5).CreateCell(1)
        OCell.SetCellValue("Vehicle Suspension and Road Rougness")
        SubHeadingFont(wb, OCell)
        If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
        ' An iDLCTYPE of 0 shows text entries: source database, suspension and a roughness
        ' description. Any other value shows the axle type and a numeric roughness with its unit.
        ' Both branches fill rows 6 to 9, so the pavement block below starts at the same row
        ' either way.
        If GlobVar_frm08.iDLCTYPE = 0 Then
            'Database
            OCell = OSheet.GetOrCreateRow(6).CreateCell(2)
            OCell.SetCellValue("Source Data")
            NormalTextFontL(wb, OCell)
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
            OCell = OSheet.GetOrCreateRow(6).CreateCell(10)
            OCell.SetCellValue(":")
            NormalTextFontL(wb, OCell)
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
            NMergeCellsCAlign(OSheet, 6, 11, 6, 29)
            ' Cell 11 already exists from the blank grid; the merge above covers columns 11 to 29,
            ' so long text has room to show.
            OCell = OSheet.GetOrCreateRow(6).CreateCell(11)
            OCell.SetCellValue(GlobVar_frm08.sDATABASE)
            NormalTextFontL(wb, OCell)
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
            'Suspension
            OCell = OSheet.GetOrCreateRow(7).CreateCell(2)
            OCell.SetCellValue("Vehicle Suspension")
            NormalTextFontL(wb, OCell)
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
            OCell = OSheet.GetOrCreateRow(7).CreateCell(10)
            OCell.SetCellValue(":")
            NormalTextFontL(wb, OCell)
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
            NMergeCellsCAlign(OSheet, 7, 11, 7, 29)
            OCell = OSheet.GetOrCreateRow(7).CreateCell(11)
            OCell.SetCellValue(GlobVar_frm08.sVSUSPENSION)
            NormalTextFontL(wb, OCell)
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
            'Road Rougness
            OCell = OSheet.GetOrCreateRow(8).CreateCell(2)
            OCell.SetCellValue("Roaad Roughness")
            NormalTextFontL(wb, OCell)
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
            OCell = OSheet.GetOrCreateRow(8).CreateCell(10)
            OCell.SetCellValue(":")
            NormalTextFontL(wb, OCell)
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
            ' This row uses the LAlign merge helper, while the other rows in this block use
            ' CAlign.
            NMergeCellsLAlign(OSheet, 8, 11, 8, 29)
            OCell = OSheet.GetOrCreateRow(8).CreateCell(11)
            OCell.SetCellValue(GlobVar_frm08.sROADROUGH)
            NormalTextFontL(wb, OCell)
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
            'DLC
            OCell = OSheet.GetOrCreateRow(9).CreateCell(2)
            OCell.SetCellValue("DLC")
            NormalTextFontL(wb, OCell)
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
            OCell = OSheet.GetOrCreateRow(9).CreateCell(10)
            OCell.SetCellValue("=")
            NormalTextFontL(wb, OCell)
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
            NMergeCellsCAlign(OSheet, 9, 11, 9, 13)
            OCell = OSheet.GetOrCreateRow(9).CreateCell(11)
            OCell.SetCellValue(GlobVar_frm08.dDLC)
            NormalTextFontC(wb, OCell)
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
        Else
            ' Axle Type
            OCell = OSheet.GetOrCreateRow(6).CreateCell(2)
            OCell.SetCellValue("Axle Type")
            NormalTextFontL(wb, OCell)
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
            OCell = OSheet.GetOrCreateRow(6).CreateCell(10)
            OCell.SetCellValue(":")
            NormalTextFontL(wb, OCell)
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
            NMergeCellsCAlign(OSheet, 6, 11, 6, 29)
            OCell = OSheet.GetOrCreateRow(6).CreateCell(11)
            OCell.SetCellValue(GlobVar_frm08.sAXLETYPE)
            NormalTextFontL(wb, OCell)
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
            'Suspension
            OCell = OSheet.GetOrCreateRow(7).CreateCell(2)
            OCell.SetCellValue("Vehicle Suspension")
            NormalTextFontL(wb, OCell)
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
            OCell = OSheet.GetOrCreateRow(7).CreateCell(10)
            OCell.SetCellValue(":")
            NormalTextFontL(wb, OCell)
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
            NMergeCellsCAlign(OSheet, 7, 11, 7, 29)
            OCell = OSheet.GetOrCreateRow(7).CreateCell(11)
            OCell.SetCellValue(GlobVar_frm08.sVSUSPENSION)
            NormalTextFontL(wb, OCell)
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
            'Road Roughness
            OCell = OSheet.GetOrCreateRow(8).CreateCell(2)
            OCell.SetCellValue("Road Roughness")
            NormalTextFontL(wb, OCell)
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
            OCell = OSheet.GetOrCreateRow(8).CreateCell(10)
            OCell.SetCellValue(":")
            NormalTextFontL(wb, OCell)
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
            ' The merge here ends at column 14, leaving column 15 free for the roughness unit
            ' text.
            NMergeCellsCAlign(OSheet, 8, 11, 8, 14)
            OCell = OSheet.GetOrCreateRow(8).CreateCell(11)
            ' CStr stores the roughness as text, while dDLC further down is stored as a number.
            OCell.SetCellValue(CStr(GlobVar_frm08.dROADROUGH))
            NormalTextFontC(wb, OCell)
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
            OCell = OSheet.GetOrCreateRow(8).CreateCell(15)
            ' An iUNITS of 0 picks counts per mile; any other value picks counts per km.
            If GlobVar_frm02.iUNITS = 0 Then
                OCell.SetCellValue("Counts/mile")
            Else
                OCell.SetCellValue("Counts/km")
            End If
            NormalTextFontL(wb, OCell)
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
            'DLC
            OCell = OSheet.GetOrCreateRow(9).CreateCell(2)
            OCell.SetCellValue("DLC")
            NormalTextFontL(wb, OCell)
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
            OCell = OSheet.GetOrCreateRow(9).CreateCell(10)
            OCell.SetCellValue(":")
            NormalTextFontL(wb, OCell)
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
            NMergeCellsCAlign(OSheet, 9, 11, 9, 14)
            OCell = OSheet.GetOrCreateRow(9).CreateCell(11)
            OCell.SetCellValue(GlobVar_frm08.dDLC)
            NormalTextFontC(wb, OCell)
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
        End If
        'Pavement Structure
        OCell = OSheet.GetOrCreateRow(12).CreateCell(1)
        OCell.SetCellValue(" Pavement Structure")
        MainHeadingFont(wb, OCell)
        If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
        ' Row 0, columns 2 to 5, receives two bordered merged pairs holding empty strings. They
        ' are set here before the layer loop and merged and cleared again after it.
        MCThinBorderTaTitleCC(OSheet, 0, 2, 0, 3)
        OCell = OSheet.GetRow(0).GetCell(2)
        OCell.SetCellValue("")
        MCThinBorderTaTitleCC(OSheet, 14, 2, 14, 8)
        OCell = OSheet.GetRow(14).GetCell(2)
        OCell.SetCellValue("Layer No")
        MCThinBorderTaTitleCC(OSheet, 14, 9, 14, 14)
        OCell = OSheet.GetRow(14).GetCell(9)
        OCell.SetCellValue("Layer Type")
        MCThinBorderTaTitleCC(OSheet, 14, 15, 14, 24)
        OCell = OSheet.GetRow(14).GetCell(15)
        OCell.SetCellValue("Material")
        MCThinBorderTaTitleCC(OSheet, 14, 25, 14, 29)
        OCell = OSheet.GetRow(14).GetCell(25)
        ' The unit label comes from sLENGTHUNIT, so a unit of mm gives the header "Thickness
        ' (mm)".
        OCell.SetCellValue("Thickness (" & GlobVar_frm02.sLENGTHUNIT & ")")
        MCThinBorderTaNText(OSheet, 0, 4, 0, 5)
        OCell = OSheet.GetRow(0).GetCell(4)
        OCell.SetCellValue("")
        ' Layer iRR goes to row 14 + iRR and reads index iRR - 1 of the zero-based arrays. For
        ' example, three layers fill rows 15, 16 and 17 from indices 0, 1 and 2. With iNLAYERS of
        ' 0 the loop does not run and only the header row is drawn.
        For iRR = 1 To GlobVar_frm09.iNLAYERS
            MCThinBorderTaNText(OSheet, 14 + iRR, 2, 14 + iRR, 8)
            OCell = OSheet.GetRow(14 + iRR).GetCell(2)
            ' The layer number is written as text through CStr, while the thickness further down
            ' is written as a number.
            OCell.SetCellValue(CStr(GlobVar_frm09.iLAYERNO(iRR - 1)))
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
            MCThinBorderTaNText(OSheet, 14 + iRR, 9, 14 + iRR, 14)
            OCell = OSheet.GetRow(14 + iRR).GetCell(9)
            OCell.SetCellValue(GlobVar_frm09.sLAYERTYPE(iRR - 1))
            MCThinBorderTaNText(OSheet, 14 + iRR, 15, 14 + iRR, 24)
            OCell = OSheet.GetRow(14 + iRR).GetCell(15)
            OCell.SetCellValue(GlobVar_frm09.sLAYERMAT(iRR - 1))
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
            MCThinBorderTaNText(OSheet, 14 + iRR, 25, 14 + iRR, 29)
            OCell = OSheet.GetRow(14 + iRR).GetCell(25)
            OCell.SetCellValue(GlobVar_frm09.dLAYERTHICKNESS(iRR - 1))
            If Globvar_frm01.iCANCELBG = 1000 Then Globvar_frm01.iCANCELWRITEXLINPUT = 1 : Exit Sub
        Next iRR
        NMergeCellsCAlign(OSheet, 0, 2, 0, 3)
        OCell = OSheet.GetRow(0).GetCell(2)
        OCell.SetCellValue("")
        NMergeCellsCAlign(OSheet, 0, 4, 0, 5)
        OCell = OSheet.GetRow(0).GetCell(4)
        OCell.SetCellValue("")
        ' The first outline frames the header plus all layer rows, for example rows 14 to 17 for
        ' three layers. The second frames the header row alone, which separates it from the data.
        OutLineBorder(OSheet, 14, 2, 14 + GlobVar_frm09.iNLAYERS, 29)
        OutLineBorder(OSheet, 14, 2, 14, 29)

        ' Frames rows 0 to 46 and columns 0 to 32 as the page area, whatever the number of layers.
        OutLineBorder(OSheet, 0, 0, 46, 32)
    End Sub
#End Region
End Class
