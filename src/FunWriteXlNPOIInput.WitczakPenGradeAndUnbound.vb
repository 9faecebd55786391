' Each routine adds one worksheet to the shared workbook wb that summarises the inputs of one
' pavement layer: one for a viscoelastic asphalt layer described by a PEN grade and an A/VTS pair,
' the other for an unbound linear-elastic layer. Both follow the same sequence: create a sheet
' named from the layer number, set its footer and margins, pre-create a 61 by 61 grid of cells,
' narrow the columns, then write label, separator, merged value and unit cells at fixed row and
' column positions. Layer-wide values such as thickness and unit weight are read at index LayerNo
' - 1, while material values are read at index MatNo - 1, so callers pass both numbers 1-based.
' Between almost every step the code polls Globvar_frm01.iCANCELBG; when it equals 1000 it sets
' iCANCELWRITEXLINPUT to 1 and returns at once, so a sheet created before the cancel stays in wb
' partly filled. Fonts, merges and borders are applied by helpers that receive wb or the sheet.
Imports NPOI.HSSF.Util
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Model

Partial Public Class FunWriteXlNPOIInput

#Region "Main"

    ''' <summary>
    ''' Writes the sheet for an asphalt layer given as PEN grade plus A and VTS. For LayerNo 3 the
    ''' sheet is named "Layer3-AspMat-AVTS". NPOI rejects a duplicate sheet name, so each LayerNo
    ''' should reach this method at most once per workbook.
    ''' </summary>
    Public Sub WriteXLNP_VMatWMPENGInfo(ByVal LayerNo As Integer, ByVal MatNo As Integer)

        Dim cell As HSSFCell
        Dim iRow As Integer
        Dim sheet1 As HSSFSheet
        Dim i, j, z As Integer
        ' This check runs before CreateSheet, so a cancel that is already pending adds no sheet to
        ' the workbook at all.
        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        sheet1 = wb.CreateSheet("Layer" & LayerNo & "-AspMat-AVTS")
        sheet1.DisplayGridlines = False

        'set footer
        sheet1.Footer.Left = "3D-Move Analysis"
        ' In Excel header and footer codes, "&P" prints the current page number.
        sheet1.Footer.Center = "&P"
        sheet1.Footer.Right = "Input Summary"
        ' NPOI takes footer and page margins in inches.
        sheet1.PrintSetup.FooterMargin = 0.3
        'set margin
        sheet1.SetMargin(MarginType.TopMargin, 0.75)
        sheet1.SetMargin(MarginType.BottomMargin, 0.6)
        sheet1.SetMargin(MarginType.LeftMargin, 0.7)
        sheet1.SetMargin(MarginType.RightMargin, 0.5)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' Pre-creates rows 0 to 60 and columns 0 to 60, each row 15 points high. Later lines that
        ' call GetRow(...).GetCell(...) without a null check depend on this grid existing,
        ' including cells that the merge helpers touch.
        For i = 0 To 60
            For j = 0 To 60
                sheet1.GetOrCreateRow(i).CreateCell(j)
                sheet1.GetOrCreateRow(i).HeightInPoints = 15
            Next
        Next

        'set row header height
        sheet1.GetOrCreateRow(1).HeightInPoints = 18


        ' Column widths are in 1/256ths of a character. Column 0 gets 512, which is about two
        ' characters. Columns 1 to 50 get 256 * 2.8 = 716.8, which converts to the Integer 717.
        ' Columns 51 to 60 keep the default width.
        sheet1.SetColumnWidth(0, 256 * 2)

        For z = 1 To 50
            sheet1.SetColumnWidth(z, 256 * 2.8)
        Next

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' Title row. Below it, each property follows one layout: label in column 1 (column 2 when
        ' indented), ":" or "=" in column 11, value merged over columns 12 to 16, and unit in
        ' column 17.
        cell = sheet1.GetOrCreateRow(1).CreateCell(1)
        cell.SetCellValue("Pavement Layer Properties - Layer " & LayerNo)
        MainHeadingFont(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet1.GetOrCreateRow(3).CreateCell(1)
        cell.SetCellValue("Type of Material ")
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet1.GetOrCreateRow(3).CreateCell(11)
        cell.SetCellValue(":")
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet1.GetOrCreateRow(3).CreateCell(12)
        cell.SetCellValue("Viscoelastic Material - Dynamic Modulus")
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet1.GetOrCreateRow(4).CreateCell(1)
        cell.SetCellValue("Layer Thickness")
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet1.GetOrCreateRow(4).CreateCell(11)
        cell.SetCellValue("=")
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' Merges columns 12 to 16 of row 4, then fetches the existing top-left cell rather than
        ' creating a new one.
        NMergeCellsCAlign(sheet1, 4, 12, 4, 16)
        cell = sheet1.GetRow(4).GetCell(12)
        ' Thickness is per layer, so LayerNo 1 reads dLAYERTHICKNESS(0).
        cell.SetCellValue(dLAYERTHICKNESS(LayerNo - 1))
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' The length unit label comes from the shared sLENGTHUNIT, so it matches whatever unit
        ' system the thickness is stored in.
        cell = sheet1.GetOrCreateRow(4).CreateCell(17)
        cell.SetCellValue(sLENGTHUNIT)
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet1.GetOrCreateRow(5).CreateCell(1)
        cell.SetCellValue("Unit Weight")
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet1.GetOrCreateRow(5).CreateCell(11)
        cell.SetCellValue("=")
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        NMergeCellsCAlign(sheet1, 5, 12, 5, 16)
        cell = sheet1.GetOrCreateRow(5).CreateCell(12)
        cell.SetCellValue(dMATUNITWEIGHT(LayerNo - 1))
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet1.GetOrCreateRow(5).CreateCell(17)
        ' The numeric write here is replaced by the unit text just below, so the cell ends up
        ' holding only "kN/m³" when iUNITS = 1 and "lb/in³" for any other value. ChrW(179) is the
        ' superscript three.
        cell.SetCellValue(dMATUNITWEIGHT(LayerNo - 1))
        If (iUNITS = 1) Then
            cell.SetCellValue("kN/m" & ChrW(179))
        Else
            cell.SetCellValue("lb/in" & ChrW(179))
        End If
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' Section headings use three tiers: SubHeadingFont, then SubSubHeadingFont for rows 8 and
        ' 9.
        cell = sheet1.GetOrCreateRow(7).CreateCell(1)
        cell.SetCellValue("Viscoelastic Material Properties")
        SubHeadingFont(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet1.GetOrCreateRow(8).CreateCell(1)
        cell.SetCellValue("Asphalt Mix Properties")
        SubSubHeadingFont(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet1.GetOrCreateRow(9).CreateCell(2)
        cell.SetCellValue("Input level 1")
        SubSubHeadingFont(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' PEN grade block. The grade is a string taken from sWMPENG by material number, so MatNo 2
        ' reads sWMPENG(1).
        cell = sheet1.GetOrCreateRow(11).CreateCell(2)
        cell.SetCellValue("Conventional PEN Grade")
        BoldUnTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet1.GetOrCreateRow(12).CreateCell(2)
        cell.SetCellValue("Grade")
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet1.GetOrCreateRow(12).CreateCell(11)
        cell.SetCellValue(":")
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        NMergeCellsCAlign(sheet1, 12, 12, 12, 16)
        cell = sheet1.GetOrCreateRow(12).CreateCell(12)
        cell.SetCellValue(sWMPENG(MatNo - 1))
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' Rows 16 to 18 form the A/VTS table. iRow anchors the table, so moving the block only
        ' needs this one value changed.
        iRow = 16
        cell = sheet1.GetOrCreateRow(iRow).CreateCell(2)
        cell.SetCellValue("A,VTS")
        BoldUnTextFontL(wb, cell)

        iRow = iRow + 1
        ' Row 17 holds A and row 18 holds VTS. Labels span columns 2 to 6 and values span columns
        ' 7 to 11. After each MCThinBorderTaNText call, the text is written into the top-left cell
        ' of that range.
        MCThinBorderTaNText(sheet1, iRow, 2, iRow, 6)
        cell = sheet1.GetRow(iRow).GetCell(2)
        cell.SetCellValue("A")
        MCThinBorderTaNText(sheet1, iRow + 1, 2, iRow + 1, 6)
        cell = sheet1.GetRow(iRow + 1).GetCell(2)
        cell.SetCellValue("VTS")

        MCThinBorderTaNText(sheet1, iRow, 7, iRow, 11)
        cell = sheet1.GetRow(iRow).GetCell(7)
        ' A and VTS are written as numbers from dA and dVTS at index MatNo - 1.
        cell.SetCellValue(dA(MatNo - 1))
        MCThinBorderTaNText(sheet1, iRow + 1, 7, iRow + 1, 11)
        cell = sheet1.GetRow(iRow + 1).GetCell(7)
        cell.SetCellValue(dVTS(MatNo - 1))
        ' Draws an outline around the two-row table, covering rows 17 to 18 and columns 2 to 11.
        OutLineBorder(sheet1, iRow, 2, iRow + 1, 11)
        ' Draws a frame over rows 0 to 46 and columns 0 to 32, which encloses all the content
        ' written above.
        OutLineBorder(sheet1, 0, 0, 46, 32)

    End Sub

    ''' <summary>
    ''' Writes the sheet "Layer&lt;n&gt;-UnboundMat" for a linear-elastic unbound layer. The setup
    ''' matches the asphalt routine: same footer, margins, 61 by 61 cell grid and column widths. The
    ''' same rule against a duplicate sheet name applies.
    ''' </summary>
    Public Sub WriteXLNP_UnBoundMatInfo(ByVal LayerNo As Integer, ByVal MatNo As Integer)

        Dim cell As HSSFCell
        Dim sheet1 As HSSFSheet
        Dim i, j, z As Integer
        ' A cancel pending on entry returns before any sheet is created.
        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        sheet1 = wb.CreateSheet("Layer" & LayerNo & "-UnboundMat")
        sheet1.DisplayGridlines = False

        'set footer
        sheet1.Footer.Left = "3D-Move Analysis"
        sheet1.Footer.Center = "&P"
        sheet1.Footer.Right = "Input Summary"
        sheet1.PrintSetup.FooterMargin = 0.3
        'set margin
        sheet1.SetMargin(MarginType.TopMargin, 0.75)
        sheet1.SetMargin(MarginType.BottomMargin, 0.6)
        sheet1.SetMargin(MarginType.LeftMargin, 0.7)
        sheet1.SetMargin(MarginType.RightMargin, 0.5)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' The pre-created grid lets the GetRow(10).GetCell(12) call in the Young's Modulus branch
        ' find a cell.
        For i = 0 To 60
            For j = 0 To 60
                sheet1.GetOrCreateRow(i).CreateCell(j)
                sheet1.GetOrCreateRow(i).HeightInPoints = 15
            Next
        Next

        sheet1.GetOrCreateRow(1).HeightInPoints = 18


        sheet1.SetColumnWidth(0, 256 * 2)

        For z = 1 To 50
            sheet1.SetColumnWidth(z, 256 * 2.8)
        Next

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cell = sheet1.GetOrCreateRow(1).CreateCell(1)
        cell.SetCellValue("Pavement Layer Properties - Layer " & LayerNo)
        MainHeadingFont(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet1.GetOrCreateRow(3).CreateCell(1)
        cell.SetCellValue("Type of Material ")
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet1.GetOrCreateRow(3).CreateCell(11)
        cell.SetCellValue(":")
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet1.GetOrCreateRow(3).CreateCell(12)
        cell.SetCellValue("Unbound Material")
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet1.GetOrCreateRow(4).CreateCell(1)
        cell.SetCellValue("Layer Thickness")
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet1.GetOrCreateRow(4).CreateCell(11)
        cell.SetCellValue("=")
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' Here thickness and unit weight use NormalTextFontC, while label and unit cells keep
        ' NormalTextFontL.
        NMergeCellsCAlign(sheet1, 4, 12, 4, 16)
        cell = sheet1.GetOrCreateRow(4).CreateCell(12)
        cell.SetCellValue(dLAYERTHICKNESS(LayerNo - 1))
        NormalTextFontC(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet1.GetOrCreateRow(4).CreateCell(17)
        cell.SetCellValue(sLENGTHUNIT)
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet1.GetOrCreateRow(5).CreateCell(1)
        cell.SetCellValue("Unit Weight")
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet1.GetOrCreateRow(5).CreateCell(11)
        cell.SetCellValue("=")
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        NMergeCellsCAlign(sheet1, 5, 12, 5, 16)
        cell = sheet1.GetOrCreateRow(5).CreateCell(12)
        cell.SetCellValue(dMATUNITWEIGHT(LayerNo - 1))
        NormalTextFontC(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet1.GetOrCreateRow(5).CreateCell(17)
        ' Unlike the asphalt routine, no numeric value is written to this cell first; only the
        ' unit text chosen by iUNITS is set.
        If (iUNITS = 1) Then
            cell.SetCellValue("kN/m" & ChrW(179))
        Else
            cell.SetCellValue("lb/in" & ChrW(179))
        End If
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' Linear-elastic block. The standard material type is a string from sUMATSTTYPE at index
        ' MatNo - 1.
        cell = sheet1.GetOrCreateRow(7).CreateCell(1)
        cell.SetCellValue("Linear Elastic Material Properties")
        SubHeadingFont(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet1.GetOrCreateRow(8).CreateCell(2)
        cell.SetCellValue("Standard Material Type")
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet1.GetOrCreateRow(8).CreateCell(11)
        cell.SetCellValue("=")
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        NMergeCellsCAlign(sheet1, 8, 12, 8, 16)
        cell = sheet1.GetOrCreateRow(8).CreateCell(12)
        cell.SetCellValue(sUMATSTTYPE(MatNo - 1))
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' iMATEIDENTIFIER picks the stiffness rows. A value of 1 writes Young's Modulus on row 10;
        ' 2 writes CBR and 3 writes R on row 10, each with Young's Modulus on row 11. Any other
        ' value writes no stiffness rows and goes straight to damping on row 12.
        If (iMATEIDENTIFIER(MatNo - 1) = 1) Then
            ' Branch 1 writes only Young's Modulus, on row 10. This leaves row 11 blank above the
            ' damping row.
            cell = sheet1.GetOrCreateRow(10).CreateCell(2)
            cell.SetCellValue("Young's Modulus")
            NormalTextFontL(wb, cell)

            If (Globvar_frm01.iCANCELBG = 1000) Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If
            cell = sheet1.GetOrCreateRow(10).CreateCell(11)
            cell.SetCellValue("=")
            NormalTextFontL(wb, cell)

            If (Globvar_frm01.iCANCELBG = 1000) Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If
            NMergeCellsCAlign(sheet1, 10, 12, 10, 16)
            cell = sheet1.GetRow(10).GetCell(12)
            ' The modulus is written as a number, with its unit taken from the shared sSTRESSUNIT.
            cell.SetCellValue(dUMATE(MatNo - 1))
            NormalTextFontC(wb, cell)

            If (Globvar_frm01.iCANCELBG = 1000) Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If
            cell = sheet1.GetOrCreateRow(10).CreateCell(17)
            cell.SetCellValue(sSTRESSUNIT)
            NormalTextFontL(wb, cell)

            If (Globvar_frm01.iCANCELBG = 1000) Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If
        Else
            If (iMATEIDENTIFIER(MatNo - 1) = 2) Then
                cell = sheet1.GetOrCreateRow(10).CreateCell(2)
                cell.SetCellValue("CBR")
                NormalTextFontL(wb, cell)

                If (Globvar_frm01.iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If
                cell = sheet1.GetOrCreateRow(10).CreateCell(11)
                cell.SetCellValue("=")
                NormalTextFontL(wb, cell)

                If (Globvar_frm01.iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If
                NMergeCellsCAlign(sheet1, 10, 12, 10, 16)
                cell = sheet1.GetOrCreateRow(10).CreateCell(12)
                ' CBR is written as a number and has no unit cell in column 17. The modulus
                ' derived alongside it goes on row 11.
                cell.SetCellValue(dUMATCBR(MatNo - 1))
                NormalTextFontC(wb, cell)

                If (Globvar_frm01.iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If
                cell = sheet1.GetOrCreateRow(11).CreateCell(2)
                cell.SetCellValue("Young's Modulus")
                NormalTextFontL(wb, cell)

                If (Globvar_frm01.iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If
                cell = sheet1.GetOrCreateRow(11).CreateCell(11)
                cell.SetCellValue("=")
                NormalTextFontL(wb, cell)

                If (Globvar_frm01.iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If
                NMergeCellsCAlign(sheet1, 11, 12, 11, 16)
                cell = sheet1.GetOrCreateRow(11).CreateCell(12)
                cell.SetCellValue(dUMATE(MatNo - 1))
                NormalTextFontL(wb, cell)

                If (Globvar_frm01.iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If
                cell = sheet1.GetOrCreateRow(11).CreateCell(17)
                cell.SetCellValue(sSTRESSUNIT)
                NormalTextFontL(wb, cell)

                If (Globvar_frm01.iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If
            Else
                If (iMATEIDENTIFIER(MatNo - 1) = 3) Then
                    cell = sheet1.GetOrCreateRow(10).CreateCell(2)
                    cell.SetCellValue("R")
                    NormalTextFontL(wb, cell)

                    If (Globvar_frm01.iCANCELBG = 1000) Then
                        iCANCELWRITEXLINPUT = 1
                        Exit Sub
                    End If
                    cell = sheet1.GetOrCreateRow(10).CreateCell(11)
                    cell.SetCellValue("=")
                    NormalTextFontL(wb, cell)

                    If (Globvar_frm01.iCANCELBG = 1000) Then
                        iCANCELWRITEXLINPUT = 1
                        Exit Sub
                    End If
                    NMergeCellsCAlign(sheet1, 10, 12, 10, 16)
                    cell = sheet1.GetOrCreateRow(10).CreateCell(12)
                    ' CStr turns R into a text cell, not a numeric one, and formats it with the
                    ' current culture. For example, 0.35 appears as "0,35" under a comma-decimal
                    ' culture.
                    cell.SetCellValue(CStr(dUMATR(MatNo - 1)))
                    NormalTextFontL(wb, cell)

                    If (Globvar_frm01.iCANCELBG = 1000) Then
                        iCANCELWRITEXLINPUT = 1
                        Exit Sub
                    End If
                    cell = sheet1.GetOrCreateRow(11).CreateCell(2)
                    cell.SetCellValue("Young's Modulus")
                    NormalTextFontL(wb, cell)

                    If (Globvar_frm01.iCANCELBG = 1000) Then
                        iCANCELWRITEXLINPUT = 1
                        Exit Sub
                    End If
                    cell = sheet1.GetOrCreateRow(11).CreateCell(11)
                    cell.SetCellValue("=")
                    NormalTextFontL(wb, cell)

                    If (Globvar_frm01.iCANCELBG = 1000) Then
                        iCANCELWRITEXLINPUT = 1
                        Exit Sub
                    End If
                    NMergeCellsCAlign(sheet1, 11, 12, 11, 16)
                    cell = sheet1.GetOrCreateRow(11).CreateCell(12)
                    ' The modulus is also stored as text in this branch, unlike branches 1 and 2,
                    ' which write it as a number.
                    cell.SetCellValue(CStr(dUMATE(MatNo - 1)))
                    NormalTextFontL(wb, cell)

                    If (Globvar_frm01.iCANCELBG = 1000) Then
                        iCANCELWRITEXLINPUT = 1
                        Exit Sub
                    End If
                    cell = sheet1.GetOrCreateRow(11).CreateCell(17)
                    cell.SetCellValue(sSTRESSUNIT)
                    NormalTextFontL(wb, cell)

                    If (Globvar_frm01.iCANCELBG = 1000) Then
                        iCANCELWRITEXLINPUT = 1
                        Exit Sub
                    End If
                End If
            End If
        End If


        ' Damping and Poisson's ratio sit at fixed rows 12 and 13 whatever iMATEIDENTIFIER holds.
        ' The rows above them are therefore blank or filled depending on which branch ran.
        cell = sheet1.GetOrCreateRow(12).CreateCell(2)
        cell.SetCellValue("Damping Ratio")
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet1.GetOrCreateRow(12).CreateCell(11)
        cell.SetCellValue("=")
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then

            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        NMergeCellsCAlign(sheet1, 12, 12, 12, 16)
        cell = sheet1.GetOrCreateRow(12).CreateCell(12)
        ' The damping ratio is written as stored. The "%" unit beside it is only a label, and this
        ' code does no scaling to a percentage.
        cell.SetCellValue(dUMATDAMP(MatNo - 1))
        NormalTextFontC(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' A cancel between this unit cell and the next label leaves the damping row complete but
        ' no Poisson row.
        cell = sheet1.GetOrCreateRow(12).CreateCell(17)
        cell.SetCellValue("%")
        NormalTextFontL(wb, cell)


        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet1.GetOrCreateRow(13).CreateCell(2)
        cell.SetCellValue("Constant Poisson's Ratio")
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet1.GetOrCreateRow(13).CreateCell(11)
        cell.SetCellValue("=")
        NormalTextFontL(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        NMergeCellsCAlign(sheet1, 13, 12, 13, 16)
        cell = sheet1.GetOrCreateRow(13).CreateCell(12)
        ' Poisson's ratio goes through CStr, so it lands as a culture-formatted text cell, like R
        ' and the modulus in branch 3.
        cell.SetCellValue(CStr(dUMATPOISS(MatNo - 1)))
        NormalTextFontC(wb, cell)

        If (Globvar_frm01.iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' This sheet has no inner table, so the only border is this outer frame over rows 0 to 46
        ' and columns 0 to 32.
        OutLineBorder(sheet1, 0, 0, 46, 32)

    End Sub

#End Region

End Class
