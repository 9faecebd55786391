' Builds one worksheet inside the shared NPOI workbook wb that summarizes the asphalt-mix inputs
' of a pavement layer, with the binder described either by Superpave binder test data or by
' conventional binder test data, and followed in both cases by its A and VTS values. Both methods
' lay out the same page frame: footer, margins, a 61 by 61 grid of pre-created cells, column
' widths, the layer heading, thickness and unit weight. They then differ only in the binder table.
' Layer values are read at index LayerNo - 1 and material values at MatNo - 1 from shared arrays,
' and cells are styled through shared font and border helpers. Before most steps the methods poll
' iCANCELBG, and a value of 1000 jumps to the cancel label, which sets iCANCELWRITEXLINPUT to 1
' and keeps whatever the sheet already holds.
Option Strict Off
Option Explicit On

Imports NPOI
Imports NPOI.HSSF
Imports NPOI.XSSF
Imports NPOI.SS
Imports NPOI.HSSF.UserModel
Imports NPOI.XSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.SS.Util
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.Extractor
Imports NPOI.HPSF
Imports NPOI.POIFS
Imports NPOI.Util
Imports System.Math

Partial Public Class FunWriteXlNPOIInput

    ''' <summary>
    ''' Writes the Superpave variant: a table of temperature, G* and phase angle with one row per
    ''' test temperature of material MatNo, then the A and VTS table placed three rows below it.
    ''' LayerNo names the sheet and picks the layer entries, so LayerNo 2 gives sheet
    ''' "Layer2-AspMat-AVTS" and reads dLAYERTHICKNESS(1) and dMATUNITWEIGHT(1).
    ''' </summary>
    Public Sub WriteXLNP_VMatWMSBTInfo(ByVal LayerNo As Integer, ByVal MatNo As Integer)
        Dim currentCell As NPOI.HSSF.UserModel.HSSFCell
        Dim RowIndex As Integer
        Dim currentSheet As NPOI.HSSF.UserModel.HSSFSheet
        Dim ir As Integer
        Dim ic As Integer
        Dim mc As Integer
        Dim iflm As Integer

        ' This check runs before the sheet exists, so a cancel here leaves the workbook without a
        ' new sheet and only raises iCANCELWRITEXLINPUT.
        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        ' WriteXLNP_VMatWMCBTInfo builds the same sheet name, and a workbook rejects a second
        ' sheet with a name it already has, so only one of the two methods can run for a given
        ' layer in one workbook.
        currentSheet = wb.CreateSheet("Layer" & LayerNo & "-AspMat-AVTS")
        currentSheet.DisplayGridlines = False

        currentSheet.Footer.Left = "3D-Move Analysis"
        ' &P is the header and footer code for the current page number, so every printed page is
        ' numbered in the middle of its footer.
        currentSheet.Footer.Center = "&P"
        currentSheet.Footer.Right = "Input Summary"
        currentSheet.PrintSetup.FooterMargin = 0.3

        ' Margins are given in inches and apply to the printed page only, not to the on-screen
        ' grid.
        currentSheet.SetMargin(MarginType.TopMargin, 0.75)
        currentSheet.SetMargin(MarginType.BottomMargin, 0.6)
        currentSheet.SetMargin(MarginType.LeftMargin, 0.7)
        currentSheet.SetMargin(MarginType.RightMargin, 0.5)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        ' Depends on Number of WMSBT ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        For ir = 0 To 60
            ' Pre-creates rows 0 to 60 and cells 0 to 60, each row 15 points high. The later
            ' GetRow(...).GetCell(...) calls expect these cells to exist already, so they do not
            ' create anything themselves.
            For ic = 0 To 60
                currentSheet.GetOrCreateRow(ir).CreateCell(ic)
                currentSheet.GetOrCreateRow(ir).HeightInPoints = 15
            Next
        Next

        ' Give some header rows
        currentSheet.GetOrCreateRow(1).HeightInPoints = 18

        ' Column widths are in 1/256 of a character width. 512 makes column 0 a two-character
        ' margin, and 717 makes columns 1 to 50 about 2.8 characters wide, so each value spans a
        ' merged group of several narrow columns.
        currentSheet.SetColumnWidth(0, 512)

        For mc = 1 To 50
            currentSheet.SetColumnWidth(mc, 717)
        Next

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        ' The main heading goes on row 1, which was raised to 18 points above to fit the larger
        ' heading font.
        currentCell = currentSheet.GetOrCreateRow(1).CreateCell(1)
        currentCell.SetCellValue("Pavement Layer Properties - Layer " & LayerNo)
        MainHeadingFont(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        'Material Type ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        currentCell = currentSheet.GetOrCreateRow(3).CreateCell(1)
        currentCell.SetCellValue("Type of Material ")
        NormalTextFontL(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        currentCell = currentSheet.GetOrCreateRow(3).CreateCell(11)
        currentCell.SetCellValue(":")
        NormalTextFontL(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        currentCell = currentSheet.GetOrCreateRow(3).CreateCell(12)
        currentCell.SetCellValue("Viscoelastic Material - Dynamic Modulus")
        NormalTextFontL(wb, currentCell)

        'Layer Thickness Info ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        currentCell = currentSheet.GetOrCreateRow(4).CreateCell(1)
        currentCell.SetCellValue("Layer Thickness")
        NormalTextFontL(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        currentCell = currentSheet.GetOrCreateRow(4).CreateCell(11)
        currentCell.SetCellValue("=")
        NormalTextFontL(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        ' The thickness value sits in a block of columns 12 to 16 on row 4. The merge is
        ' registered first, and the value is written to the block's first cell, which is the cell
        ' Excel displays for a merged region.
        NMergeCellsCAlign(currentSheet, 4, 12, 4, 16)
        currentCell = currentSheet.GetOrCreateRow(4).CreateCell(12)
        currentCell.SetCellValue(dLAYERTHICKNESS(LayerNo - 1))
        NormalTextFontC(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        currentCell = currentSheet.GetOrCreateRow(4).CreateCell(17)
        ' The length unit label comes from GlobVar_frm02, while the unit weight label below is
        ' chosen from iUNITS.
        currentCell.SetCellValue(GlobVar_frm02.sLENGTHUNIT)
        NormalTextFontL(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        currentCell = currentSheet.GetOrCreateRow(5).CreateCell(1)
        currentCell.SetCellValue("Unit Weight")
        NormalTextFontL(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        currentCell = currentSheet.GetOrCreateRow(5).CreateCell(11)
        currentCell.SetCellValue("=")
        NormalTextFontL(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        NMergeCellsCAlign(currentSheet, 5, 12, 5, 16)
        currentCell = currentSheet.GetOrCreateRow(5).CreateCell(12)
        currentCell.SetCellValue(dMATUNITWEIGHT(LayerNo - 1))
        NormalTextFontC(wb, currentCell)
        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        currentCell = currentSheet.GetOrCreateRow(5).CreateCell(17)
        ' An iUNITS value of 1 selects the SI label, and any other value selects the inch-pound
        ' label.
        If iUNITS = 1 Then
            currentCell.SetCellValue("kN/m³")
        Else
            currentCell.SetCellValue("lb/in³")
        End If
        NormalTextFontL(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        ' Other Input Vales

        currentCell = currentSheet.GetOrCreateRow(7).CreateCell(1)
        currentCell.SetCellValue("Viscoelastic Material Properties")
        SubHeadingFont(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        currentCell = currentSheet.GetOrCreateRow(8).CreateCell(1)
        currentCell.SetCellValue("Asphalt Mix Properties")
        SubSubHeadingFont(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        currentCell = currentSheet.GetOrCreateRow(9).CreateCell(2)
        currentCell.SetCellValue("Input level 1")
        NormalTextFontL(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        currentCell = currentSheet.GetOrCreateRow(11).CreateCell(2)
        currentCell.SetCellValue("Superpave Binder Test Data")
        BoldUnTextFontL(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        ' Borders the row 1 cell pairs 15-16 and 17-18 beside the heading and blanks them. The end
        ' of the method merges and blanks the same pairs again.
        MCThinBorderTaTitleCC(currentSheet, 1, 15, 1, 16)
        currentCell = currentSheet.GetRow(1).GetCell(15)
        currentCell.SetCellValue("")
        ' Each header block spans rows 12 and 13, so data starts at row 14. The three column
        ' groups are 2-6 for temperature, 7-11 for G* and 12-16 for phase angle.
        MCThinBorderTaTitleCJW(currentSheet, 12, 2, 13, 6)
        currentCell = currentSheet.GetRow(12).GetCell(2)
        currentCell.SetCellValue("Temp (" & sTEMPUNIT & ")")
        MCThinBorderTaTitleCJW(currentSheet, 12, 7, 13, 11)
        currentCell = currentSheet.GetRow(12).GetCell(7)
        currentCell.SetCellValue("G*(" & sSTRESSUNIT & ")")
        MCThinBorderTaTitleCJW(currentSheet, 12, 12, 13, 16)
        currentCell = currentSheet.GetRow(12).GetCell(12)
        ' vbCrLf puts "(Deg)" on a second line inside the two-row header block.
        currentCell.SetCellValue("Phase Angle" & vbCrLf & "(Deg)")
        MCThinBorderTaNText(currentSheet, 1, 17, 1, 18)
        currentCell = currentSheet.GetRow(1).GetCell(17)
        currentCell.SetCellValue("")
        ' Row 13 + iflm holds temperature iflm, read at index iflm - 1, so with 5 temperatures the
        ' data fills rows 14 to 18. A count of 0 skips the loop body and leaves only the header.
        For iflm = 1 To iASPWMSUPERTNOTEMP(MatNo - 1)
            MCThinBorderTaNText(currentSheet, 13 + iflm, 2, 13 + iflm, 6)
            currentCell = currentSheet.GetRow(13 + iflm).GetCell(2)
            currentCell.SetCellValue(dASPWMSUPERTTEMP(MatNo - 1, iflm - 1))
            MCThinBorderTaNText(currentSheet, 13 + iflm, 7, 13 + iflm, 11)
            currentCell = currentSheet.GetRow(13 + iflm).GetCell(7)
            currentCell.SetCellValue(dASPWMSUPERTG(MatNo - 1, iflm - 1))
            MCThinBorderTaNText(currentSheet, 13 + iflm, 12, 13 + iflm, 16)
            currentCell = currentSheet.GetRow(13 + iflm).GetCell(12)
            currentCell.SetCellValue(dASPWMSUPERTPANGLE(MatNo - 1, iflm - 1))
        Next
        ' The first outline frames the header and data together, ending at row 13 + count. The
        ' second frames the two header rows alone, which sets them off from the data.
        OutLineBorder(currentSheet, 12, 2, 13 + iASPWMSUPERTNOTEMP(MatNo - 1), 16)
        OutLineBorder(currentSheet, 12, 2, 13, 16)
        ' Leaves two blank rows after the table. With 5 temperatures the data ends at row 18, so
        ' the A,VTS title goes on row 21, A on row 22 and VTS on row 23. With 0 temperatures the
        ' title lands on row 16.
        RowIndex = 13 + iASPWMSUPERTNOTEMP(MatNo - 1) + 3

        currentCell = currentSheet.GetOrCreateRow(RowIndex).CreateCell(2)
        currentCell.SetCellValue("A,VTS")
        BoldUnTextFontL(wb, currentCell)

        RowIndex = RowIndex + 1
        ' The labels in columns 2-6 and the values in 7-11 line up with the first two column
        ' groups of the table above.
        MCThinBorderTaNText(currentSheet, RowIndex, 2, RowIndex, 6)
        currentCell = currentSheet.GetRow(RowIndex).GetCell(2)
        currentCell.SetCellValue("A")
        MCThinBorderTaNText(currentSheet, RowIndex + 1, 2, RowIndex + 1, 6)
        currentCell = currentSheet.GetRow(RowIndex + 1).GetCell(2)
        currentCell.SetCellValue("VTS")

        MCThinBorderTaNText(currentSheet, RowIndex, 7, RowIndex, 11)
        currentCell = currentSheet.GetRow(RowIndex).GetCell(7)
        ' A and VTS are stored as numbers per material, so they stay numeric cells in the sheet.
        currentCell.SetCellValue(dA(MatNo - 1))
        MCThinBorderTaNText(currentSheet, RowIndex + 1, 7, RowIndex + 1, 11)
        currentCell = currentSheet.GetRow(RowIndex + 1).GetCell(7)
        currentCell.SetCellValue(dVTS(MatNo - 1))
        OutLineBorder(currentSheet, RowIndex, 2, RowIndex + 1, 11)

        ' Draws a fixed frame over rows 0 to 46 and columns 0 to 32, whatever the length of the
        ' table.
        OutLineBorder(currentSheet, 0, 0, 46, 32)

        ' Merges row 1 columns 15-16 and 17-18 into two centered blocks and rewrites all four
        ' cells as empty strings, so both blocks show empty text.
        NMergeCellsCAlign(currentSheet, 1, 15, 1, 16)
        currentCell = currentSheet.GetOrCreateRow(1).CreateCell(15)
        currentCell.SetCellValue("")
        currentCell = currentSheet.GetOrCreateRow(1).CreateCell(16)
        currentCell.SetCellValue("")

        NMergeCellsCAlign(currentSheet, 1, 17, 1, 18)
        currentCell = currentSheet.GetOrCreateRow(1).CreateCell(17)
        currentCell.SetCellValue("")
        currentCell = currentSheet.GetOrCreateRow(1).CreateCell(18)
        currentCell.SetCellValue("")

        ' Exit Sub keeps a normal finish from falling through into the cancel label.
        Exit Sub

CANCEL_Renamed:
        ' Only a GoTo from a cancel check reaches this line. The flag tells the caller that the
        ' export stopped, and the sheet stays as far as it got.
        iCANCELWRITEXLINPUT = 1
    End Sub

    ''' <summary>
    ''' Writes the conventional binder variant: a fixed seven-row table of test name, test
    ''' temperature and binder property for material MatNo, then A and VTS at fixed rows 24 and 25.
    ''' The page frame, heading, thickness and unit weight rows are laid out as in
    ''' WriteXLNP_VMatWMSBTInfo.
    ''' </summary>
    Public Sub WriteXLNP_VMatWMCBTInfo(ByVal LayerNo As Integer, ByVal MatNo As Integer)
        Dim currentCell As NPOI.HSSF.UserModel.HSSFCell
        Dim RowIndex As Integer
        Dim currentSheet As NPOI.HSSF.UserModel.HSSFSheet
        Dim ir As Integer
        Dim ic As Integer
        Dim mc As Integer

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        ' This is the same sheet name the Superpave method creates, so the two methods rule each
        ' other out for one layer in one workbook.
        currentSheet = wb.CreateSheet("Layer" & LayerNo & "-AspMat-AVTS")
        currentSheet.DisplayGridlines = False

        currentSheet.Footer.Left = "3D-Move Analysis"
        currentSheet.Footer.Center = "&P"
        currentSheet.Footer.Right = "Input Summary"
        currentSheet.PrintSetup.FooterMargin = 0.3

        currentSheet.SetMargin(MarginType.TopMargin, 0.75)
        currentSheet.SetMargin(MarginType.BottomMargin, 0.6)
        currentSheet.SetMargin(MarginType.LeftMargin, 0.7)
        currentSheet.SetMargin(MarginType.RightMargin, 0.5)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        ' Depends on Number of WMSBT ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        For ir = 0 To 60
            For ic = 0 To 60
                currentSheet.GetOrCreateRow(ir).CreateCell(ic)
                currentSheet.GetOrCreateRow(ir).HeightInPoints = 15
            Next
        Next

        ' Give some header rows
        currentSheet.GetOrCreateRow(1).HeightInPoints = 18

        currentSheet.SetColumnWidth(0, 512)

        For mc = 1 To 50
            currentSheet.SetColumnWidth(mc, 717)
        Next

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        currentCell = currentSheet.GetOrCreateRow(1).CreateCell(1)
        currentCell.SetCellValue("Pavement Layer Properties - Layer " & LayerNo)
        MainHeadingFont(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        'Material Type ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        currentCell = currentSheet.GetOrCreateRow(3).CreateCell(1)
        currentCell.SetCellValue("Type of Material ")
        NormalTextFontL(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        currentCell = currentSheet.GetOrCreateRow(3).CreateCell(11)
        currentCell.SetCellValue(":")
        NormalTextFontL(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        currentCell = currentSheet.GetOrCreateRow(3).CreateCell(12)
        currentCell.SetCellValue("Viscoelastic Material - Dynamic Modulus")
        NormalTextFontL(wb, currentCell)

        'Layer Thickness Info ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        currentCell = currentSheet.GetOrCreateRow(4).CreateCell(1)
        currentCell.SetCellValue("Layer Thickness")
        NormalTextFontL(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        currentCell = currentSheet.GetOrCreateRow(4).CreateCell(11)
        currentCell.SetCellValue("=")
        NormalTextFontL(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        NMergeCellsCAlign(currentSheet, 4, 12, 4, 16)
        currentCell = currentSheet.GetOrCreateRow(4).CreateCell(12)
        currentCell.SetCellValue(dLAYERTHICKNESS(LayerNo - 1))
        NormalTextFontC(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        currentCell = currentSheet.GetOrCreateRow(4).CreateCell(17)
        currentCell.SetCellValue(GlobVar_frm02.sLENGTHUNIT)
        NormalTextFontL(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        currentCell = currentSheet.GetOrCreateRow(5).CreateCell(1)
        currentCell.SetCellValue("Unit Weight")
        NormalTextFontL(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        currentCell = currentSheet.GetOrCreateRow(5).CreateCell(11)
        currentCell.SetCellValue("=")
        NormalTextFontL(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        NMergeCellsCAlign(currentSheet, 5, 12, 5, 16)
        currentCell = currentSheet.GetOrCreateRow(5).CreateCell(12)
        currentCell.SetCellValue(dMATUNITWEIGHT(LayerNo - 1))
        NormalTextFontC(wb, currentCell)
        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        currentCell = currentSheet.GetOrCreateRow(5).CreateCell(17)
        currentCell.SetCellValue(CStr(dMATUNITWEIGHT(LayerNo - 1)))
        ' The cell ends up holding only the unit label: "kN/m³" when iUNITS is 1, otherwise
        ' "lb/in³".
        If iUNITS = 1 Then
            currentCell.SetCellValue("kN/m³")
        Else
            currentCell.SetCellValue("lb/in³")
        End If
        NormalTextFontL(wb, currentCell)

        ' Other Input Vales

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        currentCell = currentSheet.GetOrCreateRow(7).CreateCell(1)
        currentCell.SetCellValue("Viscoelastic Material Properties")
        SubHeadingFont(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        currentCell = currentSheet.GetOrCreateRow(8).CreateCell(1)
        currentCell.SetCellValue("Asphalt Mix Properties")
        SubSubHeadingFont(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        currentCell = currentSheet.GetOrCreateRow(9).CreateCell(2)
        currentCell.SetCellValue("Input level 1")
        NormalTextFontL(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        currentCell = currentSheet.GetOrCreateRow(11).CreateCell(2)
        currentCell.SetCellValue("Conventional Bineder Test Data")
        SubHeadingFont(wb, currentCell)

        If iCANCELBG = 1000 Then GoTo CANCEL_Renamed

        ' The header blocks span rows 13 and 14, and the data follows on rows 15 to 21. The column
        ' groups are 11-19 for temperature and 20-29 for the property, with test names in 2-10
        ' below.
        MCThinBorderTaTitleCC(currentSheet, 13, 3, 14, 10)
        currentCell = currentSheet.GetRow(13).GetCell(3)
        currentCell.SetCellValue("Test")
        MCThinBorderTaTitleCC(currentSheet, 13, 11, 14, 19)
        currentCell = currentSheet.GetRow(13).GetCell(11)
        currentCell.SetCellValue("Tempearture(" & sTEMPUNIT & ")")
        MCThinBorderTaTitleCC(currentSheet, 13, 20, 14, 29)
        currentCell = currentSheet.GetRow(13).GetCell(20)
        currentCell.SetCellValue("Binder property")

        ' The row order fixes which array value belongs to each test name. Rows 15 to 21 pair the
        ' names with the same rows of the temperature and property columns written below.
        MCThinBorderTaNText(currentSheet, 15, 2, 15, 10)
        currentCell = currentSheet.GetRow(15).GetCell(2)
        currentCell.SetCellValue("Softening Point")
        MCThinBorderTaNText(currentSheet, 16, 2, 16, 10)
        currentCell = currentSheet.GetRow(16).GetCell(2)
        currentCell.SetCellValue("Absoulte Viscosity")
        MCThinBorderTaNText(currentSheet, 17, 2, 17, 10)
        currentCell = currentSheet.GetRow(17).GetCell(2)
        currentCell.SetCellValue("Kinematic Viscosity")
        MCThinBorderTaNText(currentSheet, 18, 2, 18, 10)
        currentCell = currentSheet.GetRow(18).GetCell(2)
        currentCell.SetCellValue("Specific Viscosity")
        MCThinBorderTaNText(currentSheet, 19, 2, 19, 10)
        currentCell = currentSheet.GetRow(19).GetCell(2)
        currentCell.SetCellValue("Penetration")
        MCThinBorderTaNText(currentSheet, 20, 2, 20, 10)
        currentCell = currentSheet.GetRow(20).GetCell(2)
        currentCell.SetCellValue("Brookfield Viscosity")
        MCThinBorderTaNText(currentSheet, 21, 2, 21, 10)
        currentCell = currentSheet.GetRow(21).GetCell(2)
        currentCell.SetCellValue("Specific Gravity")

        MCThinBorderTaNText(currentSheet, 15, 11, 15, 19)
        currentCell = currentSheet.GetRow(15).GetCell(11)
        ' CStr turns each temperature into text before it is stored, so these cells hold strings,
        ' unlike the numeric cells of the Superpave table.
        currentCell.SetCellValue(CStr(dASPWMCONVBTSPT(MatNo - 1)))
        MCThinBorderTaNText(currentSheet, 16, 11, 16, 19)
        currentCell = currentSheet.GetRow(16).GetCell(11)
        currentCell.SetCellValue(CStr(dASPWMCONVBTAVT(MatNo - 1)))
        MCThinBorderTaNText(currentSheet, 17, 11, 17, 19)
        currentCell = currentSheet.GetRow(17).GetCell(11)
        currentCell.SetCellValue(CStr(dASPWMCONVBTKVT(MatNo - 1)))
        MCThinBorderTaNText(currentSheet, 18, 11, 18, 19)
        currentCell = currentSheet.GetRow(18).GetCell(11)
        currentCell.SetCellValue(CStr(dASPWMCONVBTSPT(MatNo - 1)))
        MCThinBorderTaNText(currentSheet, 19, 11, 19, 19)
        currentCell = currentSheet.GetRow(19).GetCell(11)
        currentCell.SetCellValue(CStr(dASPWMCONVBTPT(MatNo - 1)))
        MCThinBorderTaNText(currentSheet, 20, 11, 20, 19)
        currentCell = currentSheet.GetRow(20).GetCell(11)
        currentCell.SetCellValue(CStr(dASPWMCONVBTBVT(MatNo - 1)))
        MCThinBorderTaNText(currentSheet, 21, 11, 21, 19)
        currentCell = currentSheet.GetRow(21).GetCell(11)
        currentCell.SetCellValue(CStr(dASPWMCONVBTSGT(MatNo - 1)))

        MCThinBorderTaNText(currentSheet, 15, 20, 15, 29)
        currentCell = currentSheet.GetRow(15).GetCell(20)
        ' The binder property values come from the ...BP arrays of the same material and fill
        ' columns 20-29 on the same rows as their test names.
        currentCell.SetCellValue(CStr(dASPWMCONVBTSPBP(MatNo - 1)))
        MCThinBorderTaNText(currentSheet, 16, 20, 16, 29)
        currentCell = currentSheet.GetRow(16).GetCell(20)
        currentCell.SetCellValue(CStr(dASPWMCONVBTAVBP(MatNo - 1)))
        MCThinBorderTaNText(currentSheet, 17, 20, 17, 29)
        currentCell = currentSheet.GetRow(17).GetCell(20)
        currentCell.SetCellValue(CStr(dASPWMCONVBTKVBP(MatNo - 1)))
        MCThinBorderTaNText(currentSheet, 18, 20, 18, 29)
        currentCell = currentSheet.GetRow(18).GetCell(20)
        currentCell.SetCellValue(CStr(dASPWMCONVBTSPBP(MatNo - 1)))
        MCThinBorderTaNText(currentSheet, 19, 20, 19, 29)
        currentCell = currentSheet.GetRow(19).GetCell(20)
        currentCell.SetCellValue(CStr(dASPWMCONVBTPBP(MatNo - 1)))
        MCThinBorderTaNText(currentSheet, 20, 20, 20, 29)
        currentCell = currentSheet.GetRow(20).GetCell(20)
        currentCell.SetCellValue(CStr(dASPWMCONVBTBVBP(MatNo - 1)))
        MCThinBorderTaNText(currentSheet, 21, 20, 21, 29)
        currentCell = currentSheet.GetRow(21).GetCell(20)
        currentCell.SetCellValue(CStr(dASPWMCONVBTSGBP(MatNo - 1)))
        ' Frames the two header rows first and then the whole table from row 13 to row 21.
        OutLineBorder(currentSheet, 13, 2, 14, 29)
        OutLineBorder(currentSheet, 13, 2, 21, 29)

        ' The conventional table always has seven data rows ending at row 21, so the A,VTS block
        ' starts at a fixed row: title on 23, A on 24 and VTS on 25.
        RowIndex = 23

        currentCell = currentSheet.GetOrCreateRow(RowIndex).CreateCell(2)
        currentCell.SetCellValue("A,VTS")
        BoldUnTextFontL(wb, currentCell)

        RowIndex = RowIndex + 1
        MCThinBorderTaNText(currentSheet, RowIndex, 2, RowIndex, 6)
        currentCell = currentSheet.GetRow(RowIndex).GetCell(2)
        currentCell.SetCellValue("A")
        MCThinBorderTaNText(currentSheet, RowIndex + 1, 2, RowIndex + 1, 6)
        currentCell = currentSheet.GetRow(RowIndex + 1).GetCell(2)
        currentCell.SetCellValue("VTS")

        MCThinBorderTaNText(currentSheet, RowIndex, 7, RowIndex, 11)
        currentCell = currentSheet.GetRow(RowIndex).GetCell(7)
        currentCell.SetCellValue(dA(MatNo - 1))
        MCThinBorderTaNText(currentSheet, RowIndex + 1, 7, RowIndex + 1, 11)
        currentCell = currentSheet.GetRow(RowIndex + 1).GetCell(7)
        currentCell.SetCellValue(dVTS(MatNo - 1))
        OutLineBorder(currentSheet, RowIndex, 2, RowIndex + 1, 11)

        ' This is the same fixed page frame the Superpave method draws, over rows 0 to 46 and
        ' columns 0 to 32.
        OutLineBorder(currentSheet, 0, 0, 46, 32)

        ' Merges row 1 columns 15-16 and 17-18 into two centered blocks and blanks their cells,
        ' matching the end of the Superpave method.
        NMergeCellsCAlign(currentSheet, 1, 15, 1, 16)
        currentCell = currentSheet.GetOrCreateRow(1).CreateCell(15)
        currentCell.SetCellValue("")
        currentCell = currentSheet.GetOrCreateRow(1).CreateCell(16)
        currentCell.SetCellValue("")

        NMergeCellsCAlign(currentSheet, 1, 17, 1, 18)
        currentCell = currentSheet.GetOrCreateRow(1).CreateCell(17)
        currentCell.SetCellValue("")
        currentCell = currentSheet.GetOrCreateRow(1).CreateCell(18)
        currentCell.SetCellValue("")

        Exit Sub

CANCEL_Renamed:
        ' Only a cancel check reaches this line. It raises the shared flag for the caller and
        ' keeps any sheet content already written.
        iCANCELWRITEXLINPUT = 1
    End Sub
End Class
