' Both methods build one printable NPOI (HSSF) worksheet that summarizes an asphalt layer's
' viscoelastic inputs: a header with layer thickness and unit weight, a binder-grade block, and a
' small A/VTS table. One method writes a Superpave grade from high and low temperatures; the other
' writes a single conventional AC grade. Both read shared state: the workbook wb, layer arrays
' indexed by LayerNo - 1, material arrays indexed by MatNo - 1, and the unit settings. Between
' steps they poll iCANCELBG; when it is 1000 they set iCANCELWRITEXLINPUT to 1 and return, which
' can leave a partly filled sheet in wb.
Imports System.IO.Directory
Imports Microsoft.VisualBasic


Imports ZedGraph

Partial Public Class FunWriteXlNPOIInput

    ''' <summary>
    ''' Writes the Superpave binder-grade sheet. LayerNo and MatNo are 1-based: LayerNo 2 reads
    ''' dLAYERTHICKNESS(1), and MatNo 1 reads sWMHTEMP(0). A value of 0 in either argument would
    ''' index -1.
    ''' </summary>
    Public Sub WriteXLNP_VMatWMSBGInfo(ByVal LayerNo As Integer, ByVal MatNo As Integer)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' The array has five slots, but only slot 1 is used.
        Dim sheet(4) As NPOI.HSSF.UserModel.HSSFSheet
        Dim cell As NPOI.HSSF.UserModel.HSSFCell

        ' The sheet name comes from the layer number, so LayerNo 3 gives "Layer3-AspMat-AVTS". The
        ' AC method builds the same name, so calling both for one layer asks wb for two sheets
        ' with the same name.
        sheet(1) = wb.CreateSheet("Layer" & LayerNo & "-AspMat-AVTS")

        sheet(1).DisplayGridlines = False
        ' "&P" is the Excel header/footer code for the current page number.
        sheet(1).Footer.Left = "3D-Move Analysis"
        sheet(1).Footer.Center = "&P"
        sheet(1).Footer.Right = "Input Summary"
        ' Excel and NPOI take these margin values in inches.
        sheet(1).PrintSetup.FooterMargin = 0.3
        sheet(1).SetMargin(MarginType.TopMargin, 0.75)
        sheet(1).SetMargin(MarginType.BottomMargin, 0.6)
        sheet(1).SetMargin(MarginType.LeftMargin, 0.7)
        sheet(1).SetMargin(MarginType.RightMargin, 0.5)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' Pre-creates a 61 by 61 block of cells (rows and columns 0–60). Later lines can then call
        ' GetRow(...).GetCell(...) directly instead of creating cells. Without this block, those
        ' lookups at rows 12–18 would find no row or cell. Row height is set again on every inner
        ' pass, which has the same effect as setting it once per row.
        For i As Integer = 0 To 60

            For j As Integer = 0 To 60
                sheet(1).GetOrCreateRow(i).CreateCell(j)

                sheet(1).GetOrCreateRow(i).HeightInPoints = 15
            Next
        Next

        ' The title row is made taller than the 15-point rows to fit the main heading font.
        sheet(1).GetOrCreateRow(1).HeightInPoints = 18
        ' Column widths are in 1/256 of a character: 512 is 2 characters and 717 is about 2.8. The
        ' narrow columns work as a grid, so text is placed by column index and values span merged
        ' ranges.
        sheet(1).SetColumnWidth(0, 512)
        For i As Integer = 1 To 50
            sheet(1).SetColumnWidth(i, 717)
        Next
        '==========================================
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet(1).GetOrCreateRow(1).CreateCell(1)
        cell.SetCellValue("Pavement Layer Properties - Layer " & LayerNo)
        MainHeadingFont(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' Rows follow a fixed layout: the label in column 1 (or 2 in the binder block), the
        ' separator in column 11, and the value from column 12. The unit goes in column 17, after
        ' the merged range 12–16.
        cell = sheet(1).GetOrCreateRow(3).CreateCell(1)
        cell.SetCellValue("Type of Material ")
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet(1).GetOrCreateRow(3).CreateCell(11)
        cell.SetCellValue(":")
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet(1).GetOrCreateRow(3).CreateCell(12)
        cell.SetCellValue("Viscoelastic Material - Dynamic Modulus")
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cell = sheet(1).GetOrCreateRow(4).CreateCell(1)
        cell.SetCellValue("Layer Thickness")
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cell = sheet(1).GetOrCreateRow(4).CreateCell(11)
        cell.SetCellValue("=")
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' The merge is made first, then the value is written to its first cell (column 12), so the
        ' number shows centered across columns 12–16.
        NMergeCellsCAlign(sheet(1), 4, 12, 4, 16)
        cell = sheet(1).GetOrCreateRow(4).CreateCell(12)
        cell.SetCellValue(dLAYERTHICKNESS(LayerNo - 1))
        NormalTextFontC(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cell = sheet(1).GetOrCreateRow(4).CreateCell(17)
        cell.SetCellValue(sLENGTHUNIT)
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cell = sheet(1).GetOrCreateRow(5).CreateCell(1)
        cell.SetCellValue("Unit Weight")
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cell = sheet(1).GetOrCreateRow(5).CreateCell(11)
        cell.SetCellValue("=")
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NMergeCellsCAlign(sheet(1), 5, 12, 5, 16)
        cell = sheet(1).GetOrCreateRow(5).CreateCell(12)
        cell.SetCellValue(dMATUNITWEIGHT(LayerNo - 1))
        NormalTextFontC(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cell = sheet(1).GetOrCreateRow(5).CreateCell(17)
        ' Only iUNITS = 1 selects the SI label; any other value gets the US label. The stored
        ' number is shown as it is and is not converted.
        If iUNITS = 1 Then
            cell.SetCellValue("kN/m³")
        Else
            cell.SetCellValue("lb/in³")
        End If
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet(1).GetOrCreateRow(7).CreateCell(1)
        cell.SetCellValue("Viscoelastic Material Properties")
        SubHeadingFont(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cell = sheet(1).GetOrCreateRow(8).CreateCell(1)
        cell.SetCellValue("Asphalt Mix Properties")
        SubSubHeadingFont(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cell = sheet(1).GetOrCreateRow(9).CreateCell(2)
        cell.SetCellValue("Input level 1")
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' The binder block takes rows 11–14: a heading, the high and low temperatures, and the
        ' combined grade string.
        cell = sheet(1).GetOrCreateRow(11).CreateCell(2)
        cell.SetCellValue("Superpave Binder Grade")
        BoldUnTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cell = sheet(1).GetOrCreateRow(12).CreateCell(2)
        cell.SetCellValue("Highest Temperature")
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cell = sheet(1).GetOrCreateRow(12).CreateCell(11)
        cell.SetCellValue("=")
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NMergeCellsCAlign(sheet(1), 12, 12, 12, 16)
        cell = sheet(1).GetRow(12).GetCell(12)
        cell.SetCellValue(sWMHTEMP(MatNo - 1))
        NormalTextFontC(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' The unit is always labeled °C, whatever iUNITS is, and is merged across columns 17–18.
        NMergeCellsCAlign(sheet(1), 12, 17, 12, 18)
        cell = sheet(1).GetRow(12).GetCell(17)
        cell.SetCellValue("°C")
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cell = sheet(1).GetOrCreateRow(13).CreateCell(2)
        cell.SetCellValue("Lowest Temperature")
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cell = sheet(1).GetOrCreateRow(13).CreateCell(11)
        cell.SetCellValue("=")
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NMergeCellsCAlign(sheet(1), 13, 12, 13, 16)
        cell = sheet(1).GetRow(13).GetCell(12)
        cell.SetCellValue(sWMLTEMP(MatNo - 1))
        NormalTextFontC(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NMergeCellsCAlign(sheet(1), 13, 17, 13, 18)
        cell = sheet(1).GetOrCreateRow(13).CreateCell(17)
        cell.SetCellValue("°C")
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cell = sheet(1).GetOrCreateRow(14).CreateCell(2)
        cell.SetCellValue("Superpave Binder Grade")
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cell = sheet(1).GetOrCreateRow(14).CreateCell(11)
        cell.SetCellValue(":")
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' Unlike the other value rows, the grade string is left-aligned across columns 12–16.
        NMergeCellsLAlign(sheet(1), 14, 12, 14, 16)
        cell = sheet(1).GetRow(14).GetCell(12)
        ' The grade is built as "PG" + high + "-" + low. For example, high "64" and low "22" give
        ' "PG64-22".
        cell.SetCellValue("PG" & sWMHTEMP(MatNo - 1) & "-" & sWMLTEMP(MatNo - 1))
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' cRows places the table: the heading goes on row 16, A on row 17 and VTS on row 18. There
        ' are no cancellation checks from here to the end, so once this point is reached the table
        ' and borders are always finished.
        Dim cRows As Integer = 16

        cell = sheet(1).GetOrCreateRow(cRows).CreateCell(2)
        cell.SetCellValue("A,VTS")
        BoldUnTextFontL(wb, cell)
        cRows = cRows + 1

        ' MCThinBorderTaNText is applied to the label range (columns 2–6) before text is written
        ' into the range's first cell, column 2. The value range is columns 7–11.
        MCThinBorderTaNText(sheet(1), cRows, 2, cRows, 6)
        cell = sheet(1).GetRow(cRows).GetCell(2)
        cell.SetCellValue("A")
        MCThinBorderTaNText(sheet(1), cRows + 1, 2, cRows + 1, 6)
        cell = sheet(1).GetRow(cRows + 1).GetCell(2)
        cell.SetCellValue("VTS")

        MCThinBorderTaNText(sheet(1), cRows, 7, cRows, 11)
        cell = sheet(1).GetRow(cRows).GetCell(7)
        ' dA and dVTS are indexed by material, not by layer, so two layers that share a MatNo show
        ' the same A and VTS.
        cell.SetCellValue(dA(MatNo - 1))
        MCThinBorderTaNText(sheet(1), cRows + 1, 7, cRows + 1, 11)
        cell = sheet(1).GetRow(cRows + 1).GetCell(7)
        cell.SetCellValue(dVTS(MatNo - 1))

        ' Draws an outline around the whole two-row table, rows 17–18 and columns 2–11.
        OutLineBorder(sheet(1), cRows, 2, cRows + 1, 11)


        ' Frames the page area, rows 0–46 and columns 0–32. This lies inside the 0–60 grid that
        ' was pre-created.
        OutLineBorder(sheet(1), 0, 0, 46, 32)

        ' Merges two pairs of cells in the title row (columns 15–16 and 17–18) and blanks them.
        ' This step exists only in this method; the AC method ends without it.
        NMergeCellsCAlign(sheet(1), 1, 15, 1, 16)
        cell = sheet(1).GetOrCreateRow(1).CreateCell(15)
        cell.SetCellValue("")
        cell = sheet(1).GetOrCreateRow(1).CreateCell(16)
        cell.SetCellValue("")
        NMergeCellsCAlign(sheet(1), 1, 17, 1, 18)
        cell = sheet(1).GetOrCreateRow(1).CreateCell(17)
        cell.SetCellValue("")
        cell = sheet(1).GetOrCreateRow(1).CreateCell(18)
        cell.SetCellValue("")

    End Sub

    ''' <summary>
    ''' Writes the conventional AC-grade sheet. Its layout, cancellation checks and indexing match
    ''' the Superpave method up to row 9 and in the A,VTS table. Rows 11–12 hold one grade text
    ''' instead of temperatures and a PG string, and the title-row merges are left out.
    ''' </summary>
    Public Sub WriteXLNP_VMatWMACGInfo(ByVal LayerNo As Integer, ByVal MatNo As Integer)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        Dim sheet(4) As NPOI.HSSF.UserModel.HSSFSheet
        Dim cell As NPOI.HSSF.UserModel.HSSFCell

        ' This is the same sheet name as the Superpave method uses, so only one of the two should
        ' run for a given layer.
        sheet(1) = wb.CreateSheet("Layer" & LayerNo & "-AspMat-AVTS")

        sheet(1).DisplayGridlines = False
        sheet(1).Footer.Left = "3D-Move Analysis"
        sheet(1).Footer.Center = "&P"
        sheet(1).Footer.Right = "Input Summary"
        sheet(1).PrintSetup.FooterMargin = 0.3
        sheet(1).SetMargin(MarginType.TopMargin, 0.75)
        sheet(1).SetMargin(MarginType.BottomMargin, 0.6)
        sheet(1).SetMargin(MarginType.LeftMargin, 0.7)
        sheet(1).SetMargin(MarginType.RightMargin, 0.5)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' The same 61 by 61 pre-created grid, needed for the GetRow/GetCell lookups in the table
        ' below.
        For i As Integer = 0 To 60

            For j As Integer = 0 To 60
                sheet(1).GetOrCreateRow(i).CreateCell(j)

                sheet(1).GetOrCreateRow(i).HeightInPoints = 15
            Next
        Next

        sheet(1).GetOrCreateRow(1).HeightInPoints = 18
        sheet(1).SetColumnWidth(0, 512)
        For i As Integer = 1 To 50
            sheet(1).SetColumnWidth(i, 717)
        Next
        '==========================================
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet(1).GetOrCreateRow(1).CreateCell(1)
        cell.SetCellValue("Pavement Layer Properties - Layer " & LayerNo)
        MainHeadingFont(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet(1).GetOrCreateRow(3).CreateCell(1)
        cell.SetCellValue("Type of Material ")
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet(1).GetOrCreateRow(3).CreateCell(11)
        cell.SetCellValue(":")
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet(1).GetOrCreateRow(3).CreateCell(12)
        cell.SetCellValue("Viscoelastic Material - Dynamic Modulus")
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cell = sheet(1).GetOrCreateRow(4).CreateCell(1)
        cell.SetCellValue("Layer Thickness")
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cell = sheet(1).GetOrCreateRow(4).CreateCell(11)
        cell.SetCellValue("=")
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NMergeCellsCAlign(sheet(1), 4, 12, 4, 16)
        cell = sheet(1).GetOrCreateRow(4).CreateCell(12)
        cell.SetCellValue(dLAYERTHICKNESS(LayerNo - 1))
        NormalTextFontC(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cell = sheet(1).GetOrCreateRow(4).CreateCell(17)
        cell.SetCellValue(sLENGTHUNIT)
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cell = sheet(1).GetOrCreateRow(5).CreateCell(1)
        cell.SetCellValue("Unit Weight")
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cell = sheet(1).GetOrCreateRow(5).CreateCell(11)
        cell.SetCellValue("=")
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NMergeCellsCAlign(sheet(1), 5, 12, 5, 16)
        cell = sheet(1).GetOrCreateRow(5).CreateCell(12)
        cell.SetCellValue(dMATUNITWEIGHT(LayerNo - 1))
        NormalTextFontC(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' The same unit rule as the other method: iUNITS = 1 gives kN/m³, and anything else gives
        ' lb/in³.
        cell = sheet(1).GetOrCreateRow(5).CreateCell(17)
        If iUNITS = 1 Then
            cell.SetCellValue("kN/m³")
        Else
            cell.SetCellValue("lb/in³")
        End If
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet(1).GetOrCreateRow(7).CreateCell(1)
        cell.SetCellValue("Viscoelastic Material Properties")
        SubHeadingFont(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cell = sheet(1).GetOrCreateRow(8).CreateCell(1)
        cell.SetCellValue("Asphalt Mix Properties")
        SubSubHeadingFont(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cell = sheet(1).GetOrCreateRow(9).CreateCell(2)
        cell.SetCellValue("Input level 1")
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cell = sheet(1).GetOrCreateRow(11).CreateCell(2)
        ' In this variant the heading row is followed by a single Grade row; rows 13–15 stay empty
        ' up to the table.
        cell.SetCellValue("Conventional AC Grade")
        BoldUnTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cell = sheet(1).GetOrCreateRow(12).CreateCell(2)
        cell.SetCellValue("Grade")
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cell = sheet(1).GetOrCreateRow(12).CreateCell(11)
        cell.SetCellValue(":")
        NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' The grade is free text from sWMCONVBG, indexed by material and centered across columns
        ' 12–16. Unlike the temperatures, it has no unit column.
        NMergeCellsCAlign(sheet(1), 12, 12, 12, 16)
        cell = sheet(1).GetOrCreateRow(12).CreateCell(12)
        cell.SetCellValue(sWMCONVBG(MatNo - 1))
        NormalTextFontC(wb, cell)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' The table starts on row 16 as in the Superpave sheet, so both sheets print A and VTS in
        ' the same place.
        Dim cRows As Integer = 16

        cell = sheet(1).GetOrCreateRow(cRows).CreateCell(2)
        cell.SetCellValue("A,VTS")
        BoldUnTextFontL(wb, cell)
        cRows = cRows + 1

        MCThinBorderTaNText(sheet(1), cRows, 2, cRows, 6)
        cell = sheet(1).GetRow(cRows).GetCell(2)
        cell.SetCellValue("A")
        MCThinBorderTaNText(sheet(1), cRows + 1, 2, cRows + 1, 6)
        cell = sheet(1).GetRow(cRows + 1).GetCell(2)
        cell.SetCellValue("VTS")

        MCThinBorderTaNText(sheet(1), cRows, 7, cRows, 11)
        cell = sheet(1).GetRow(cRows).GetCell(7)
        ' The A and VTS values come from the same per-material arrays as in the Superpave method,
        ' whichever grade input was chosen.
        cell.SetCellValue(dA(MatNo - 1))
        MCThinBorderTaNText(sheet(1), cRows + 1, 7, cRows + 1, 11)
        cell = sheet(1).GetRow(cRows + 1).GetCell(7)
        cell.SetCellValue(dVTS(MatNo - 1))

        OutLineBorder(sheet(1), cRows, 2, cRows + 1, 11)


        ' The same page frame, rows 0–46 and columns 0–32. It is the last step, because this
        ' method adds no title-row merges.
        OutLineBorder(sheet(1), 0, 0, 46, 32)

    End Sub

End Class
