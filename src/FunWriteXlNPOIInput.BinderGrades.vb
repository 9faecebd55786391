' Both subroutines add one worksheet to the shared workbook wb that summarizes an asphalt layer's
' dynamic modulus inputs. Each sets up the footer and margins, then pre-creates a 61 by 61 grid of
' cells. It writes label, separator, value and unit rows for thickness and unit weight, then the
' binder grade data, and finally a bordered A/VTS table. One variant writes Superpave high and low
' temperatures and a PG grade string; the other writes a conventional AC grade. Before most steps
' they test iCANCELBG for 1000; when it matches they set iCANCELWRITEXLINPUT to 1 and return,
' which can leave a partly written sheet in wb.
Imports Microsoft.Office.Interop
Imports NPOI.HPSF
Imports NPOI.HSSF
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.SS.UserModel
Imports NPOI.POIFS.FileSystem
Partial Public Class FunWriteXlNPOIInput

#Region "Write XL input  Asp Material Info"

    ''' <summary>
    ''' Writes the Superpave binder grade version of the layer sheet. LayerNo selects the
    ''' layer-indexed arrays and MatNo the material-indexed ones, both 1-based.
    ''' </summary>
    Public Sub WriteXLNP_VMatDTSBGInfo(ByVal LayerNo As Integer, ByVal MatNo As Integer)
        'Visco Elastic Material DT/Superpave Binder Grade

        Dim cell As HSSFCell
        Dim row As Integer

        ' Checked before the sheet exists, so cancelling here adds nothing to the workbook.
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

            ' For LayerNo 2 the sheet is "Layer2-AspMat-AVTS". The other subroutine uses the same
            ' name, and NPOI rejects duplicate sheet names, so only one of the two can run for a
            ' given layer on one workbook.
            Dim sheet As HSSFSheet = wb.CreateSheet("Layer" & LayerNo & "-AspMat-AVTS")

            sheet.DisplayGridlines = False

            'Footer 
            sheet.Footer.Left = "3D-Move Analysis"
            ' &P is the Excel header/footer code for the current page number.
            sheet.Footer.Center = "&P"
            sheet.Footer.Right = "Input Summary"
            sheet.PrintSetup.FooterMargin = 0.3
            ' NPOI margins are in inches.
            sheet.SetMargin(MarginType.TopMargin, 0.75)
            sheet.SetMargin(MarginType.BottomMargin, 0.6)
            sheet.SetMargin(MarginType.LeftMargin, 0.7)
            sheet.SetMargin(MarginType.RightMargin, 0.5)

            'Creating Empty Column & rows
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If
            ' Creates rows 0 to 60 with cells 0 to 60, which is 3721 cells, each row 15 points
            ' high. Later steps that use GetRow(...).GetCell(...) instead of
            ' GetOrCreateRow/CreateCell depend on this grid. Without it GetRow would return
            ' Nothing for those rows.
            For IRows = 0 To 60
                For ICols = 0 To 60
                    sheet.GetOrCreateRow(IRows).CreateCell(ICols)
                    sheet.GetOrCreateRow(IRows).HeightInPoints = 15
                Next ICols
            Next IRows

            ' The title row is raised to 18 points. Widths are in 1/256 of a character: 512 gives
            ' column 0 a two-character margin, and 717 gives columns 1 to 50 about 2.8 characters
            ' each, so values span several merged columns.
            sheet.GetOrCreateRow(1).HeightInPoints = 18
            sheet.SetColumnWidth(0, 512)
            For ICols = 1 To 50
                sheet.SetColumnWidth(ICols, 717)
            Next ICols

            ' for main heading rows
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If
        ' CreateCell on an existing row replaces the pre-created blank cell at that index.
        cell = sheet.GetOrCreateRow(1).CreateCell(1)
        cell.SetCellValue("Pavement Layer Properties - Layer " & LayerNo)
        MainHeadingFont(wb, cell)

        'Viscoelastic Material Properties
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' Layout used throughout: the label starts in column 1 (2 for sub-items), the ":" or "="
        ' separator sits in column 11, the value starts in column 12 and the unit in column 17.
        cell = sheet.GetOrCreateRow(3).CreateCell(1)
        cell.SetCellValue("Type of Material ")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(3).CreateCell(11)
        cell.SetCellValue(":")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(3).CreateCell(12)
        cell.SetCellValue("Viscoelastic Material - Dynamic Modulus")
        NormalTextFontL(wb, cell)


        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(4).CreateCell(1)
        cell.SetCellValue("Layer Thickness")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(4).CreateCell(11)
        cell.SetCellValue("=")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' Columns 12 to 16 are merged before the value goes into column 12, the top-left cell of
        ' the region, which is the cell a merged region displays.
        NMergeCellsCAlign(sheet, 4, 12, 4, 16)
        cell = sheet.GetOrCreateRow(4).CreateCell(12)
        ' The array is indexed by LayerNo - 1, so layer 1 reads element 0.
        cell.SetCellValue(dLAYERTHICKNESS(LayerNo - 1))
        NormalTextFontC(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(4).CreateCell(17)
        cell.SetCellValue(sLENGTHUNIT)
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(5).CreateCell(1)
        cell.SetCellValue("Unit Weight")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(5).CreateCell(11)
        cell.SetCellValue("=")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        NMergeCellsCAlign(sheet, 5, 12, 5, 16)
        cell = sheet.GetOrCreateRow(5).CreateCell(12)
        ' Unit weight also comes from a layer-indexed array, while the binder data further down is
        ' indexed by MatNo.
        cell.SetCellValue(dMATUNITWEIGHT(LayerNo - 1))
        NormalTextFontC(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(5).CreateCell(17)
        ' iUNITS = 1 chooses the metric unit; any other value gives the imperial one. ChrW(179) is
        ' the superscript three.
        If iUNITS = 1 Then
            cell.SetCellValue("kN/m" & ChrW(179))
        Else
            cell.SetCellValue("lb/in" & ChrW(179))
        End If
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(7).CreateCell(1)
        cell.SetCellValue("Viscoelastic Material Properties")
        SubHeadingFont(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(8).CreateCell(1)
        cell.SetCellValue("Asphalt Mix Properties")
        SubSubHeadingFont(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(9).CreateCell(2)
        cell.SetCellValue("Input level 1")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(11).CreateCell(2)
        cell.SetCellValue("Superpave Binder Grade")
        BoldUnTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(12).CreateCell(2)
        cell.SetCellValue("Highest Temperature")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(12).CreateCell(11)
        cell.SetCellValue("=")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        NMergeCellsCAlign(sheet, 12, 12, 12, 16)
        ' Row 12 is read with GetRow/GetCell, so this relies on the grid created above.
        cell = sheet.GetRow(12).GetCell(12)
        ' sHTEMP is a string array indexed by MatNo - 1, and the value is written as text rather
        ' than a number.
        cell.SetCellValue(sHTEMP(MatNo - 1))
        NormalTextFontC(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' Columns 17 and 18 are merged so the unit has room. ChrW(176) is the degree sign.
        NMergeCellsCAlign(sheet, 12, 17, 12, 18)
        cell = sheet.GetRow(12).GetCell(17)
        cell.SetCellValue(ChrW(176) & "C")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(13).CreateCell(2)
        cell.SetCellValue("Lowest Temperature")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(13).CreateCell(11)
        cell.SetCellValue("=")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        NMergeCellsCAlign(sheet, 13, 12, 13, 16)
        cell = sheet.GetRow(13).GetCell(12)
        ' The low temperature follows the same pattern as the high one, at row 13.
        cell.SetCellValue(sLTEMP(MatNo - 1))
        NormalTextFontC(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        NMergeCellsCAlign(sheet, 13, 17, 13, 18)
        cell = sheet.GetOrCreateRow(13).CreateCell(17)
        cell.SetCellValue(ChrW(176) & "C")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(14).CreateCell(2)
        cell.SetCellValue("Superpave Binder Grade")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(14).CreateCell(11)
        cell.SetCellValue(":")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        NMergeCellsLAlign(sheet, 14, 12, 14, 16)
        cell = sheet.GetRow(14).GetCell(12)
        ' The grade is built by concatenation: if sHTEMP holds "64" and sLTEMP "22", the cell
        ' reads "PG64-22". The value is merged and left-aligned, unlike the centered temperatures.
        cell.SetCellValue("PG" & sHTEMP(MatNo - 1) & "-" & sLTEMP(MatNo - 1))
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' The table starts at row 16 with its heading, so A lands on row 17 and VTS on row 18.
        ' From here on there are no cancellation checks.
        row = 16
        cell = sheet.GetOrCreateRow(row).CreateCell(2)
        cell.SetCellValue("A,VTS")
        BoldUnTextFontL(wb, cell)

        row = row + 1
        ' MCThinBorderTaNText is given a row and column span: labels use columns 2 to 6 and values
        ' columns 7 to 11, and each value is written to the first cell of its span.
        MCThinBorderTaNText(sheet, row, 2, row, 6)
        cell = sheet.GetRow(row).GetCell(2)
        cell.SetCellValue("A")

        MCThinBorderTaNText(sheet, row + 1, 2, row + 1, 6)
        cell = sheet.GetRow(row + 1).GetCell(2)
        cell.SetCellValue("VTS")

        MCThinBorderTaNText(sheet, row, 7, row, 11)
        cell = sheet.GetRow(row).GetCell(7)
        ' dA and dVTS are indexed by material, like the binder temperatures.
        cell.SetCellValue(dA(MatNo - 1))

        MCThinBorderTaNText(sheet, row + 1, 7, row + 1, 11)
        cell = sheet.GetRow(row + 1).GetCell(7)
        cell.SetCellValue(dVTS(MatNo - 1))

        ' Outlines the two-row, ten-column table block, rows 17 to 18 and columns 2 to 11.
        OutLineBorder(sheet, row, 2, row + 1, 11)

        ' Frames rows 0 to 46 and columns 0 to 32, the printed area of the sheet.
        OutLineBorder(sheet, 0, 0, 46, 32)

    End Sub

    ''' <summary>
    ''' Writes the conventional AC grade version of the layer sheet. The layout is the same as the
    ''' Superpave version except for rows 11 to 12, which hold a single grade string, and rows 13
    ''' and 14, which stay blank. Thickness and unit weight are left-aligned here instead of
    ''' centered.
    ''' </summary>
    Public Sub WriteXLNP_VMatDTACGInfo(ByVal LayerNo As Integer, ByVal MatNo As Integer)
        'Visco Elastic Material DT/Conventional AC Grade

        Dim cell As HSSFCell
        Dim row As Integer

        ' The same cancellation protocol applies: the flag is polled between steps and the sheet
        ' can be left incomplete.
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

            ' Uses the same sheet name as the Superpave version, so the two are alternatives for a
            ' layer.
            Dim sheet As HSSFSheet = wb.CreateSheet("Layer" & LayerNo & "-AspMat-AVTS")

            sheet.DisplayGridlines = False

            'Footer 
            sheet.Footer.Left = "3D-Move Analysis"
            sheet.Footer.Center = "&P"
            sheet.Footer.Right = "Input Summary"
            sheet.PrintSetup.FooterMargin = 0.3
            sheet.SetMargin(MarginType.TopMargin, 0.75)
            sheet.SetMargin(MarginType.BottomMargin, 0.6)
            sheet.SetMargin(MarginType.LeftMargin, 0.7)
            sheet.SetMargin(MarginType.RightMargin, 0.5)

            'Creating Empty Column & rows
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If
            ' This grid again lets later GetRow/GetCell calls find existing rows and cells.
            For IRows = 0 To 60
                For ICols = 0 To 60
                    sheet.GetOrCreateRow(IRows).CreateCell(ICols)
                    sheet.GetOrCreateRow(IRows).HeightInPoints = 15
                Next ICols
            Next IRows

            sheet.GetOrCreateRow(1).HeightInPoints = 18
            sheet.SetColumnWidth(0, 512)
            For ICols = 1 To 50
                sheet.SetColumnWidth(ICols, 717)
            Next ICols

            ' for main heading rows
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If
        cell = sheet.GetOrCreateRow(1).CreateCell(1)
        cell.SetCellValue("Pavement Layer Properties - Layer " & LayerNo)
        MainHeadingFont(wb, cell)

        'Viscoelastic Material Properties
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(3).CreateCell(1)
        cell.SetCellValue("Type of Material ")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(3).CreateCell(11)
        cell.SetCellValue(":")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(3).CreateCell(12)
        cell.SetCellValue("Viscoelastic Material - Dynamic Modulus")
        NormalTextFontL(wb, cell)


        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(4).CreateCell(1)
        cell.SetCellValue("Layer Thickness")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(4).CreateCell(11)
        cell.SetCellValue("=")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        NMergeCellsCAlign(sheet, 4, 12, 4, 16)
        cell = sheet.GetOrCreateRow(4).CreateCell(12)
        cell.SetCellValue(dLAYERTHICKNESS(LayerNo - 1))
        ' NormalTextFontL is used here where the Superpave version uses NormalTextFontC for the
        ' same value.
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(4).CreateCell(17)
        cell.SetCellValue(sLENGTHUNIT)
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(5).CreateCell(1)
        cell.SetCellValue("Unit Weight")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(5).CreateCell(11)
        cell.SetCellValue("=")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        NMergeCellsCAlign(sheet, 5, 12, 5, 16)
        cell = sheet.GetOrCreateRow(5).CreateCell(12)
        cell.SetCellValue(dMATUNITWEIGHT(LayerNo - 1))
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(5).CreateCell(17)
        ' The unit selection matches the other subroutine: 1 gives kN/m³, anything else lb/in³.
        If iUNITS = 1 Then
            cell.SetCellValue("kN/m" & ChrW(179))
        Else
            cell.SetCellValue("lb/in" & ChrW(179))
        End If
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(7).CreateCell(1)
        cell.SetCellValue("Viscoelastic Material Properties")
        SubHeadingFont(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(8).CreateCell(1)
        cell.SetCellValue("Asphalt Mix Properties")
        SubSubHeadingFont(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(9).CreateCell(2)
        cell.SetCellValue("Input level 1")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(11).CreateCell(2)
        ' This heading replaces the Superpave heading in the same row and column.
        cell.SetCellValue("Conventional AC Grade")
        BoldUnTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(12).CreateCell(2)
        cell.SetCellValue("Grade")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cell = sheet.GetOrCreateRow(12).CreateCell(11)
        cell.SetCellValue(":")
        NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        NMergeCellsCAlign(sheet, 12, 12, 12, 16)
        ' Uses GetOrCreateRow/CreateCell rather than GetCell, replacing the pre-created cell at
        ' the top-left of the merged span.
        cell = sheet.GetOrCreateRow(12).CreateCell(12)
        ' sCONVBG holds the grade text per material, read at MatNo - 1.
        cell.SetCellValue(sCONVBG(MatNo - 1))
        NormalTextFontL(wb, cell)


        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' The A/VTS table is identical to the Superpave version, at rows 16 to 18.
        row = 16
        cell = sheet.GetOrCreateRow(row).CreateCell(2)
        cell.SetCellValue("A,VTS")
        BoldUnTextFontL(wb, cell)

        row = row + 1
        MCThinBorderTaNText(sheet, row, 2, row, 6)
        cell = sheet.GetRow(row).GetCell(2)
        cell.SetCellValue("A")

        MCThinBorderTaNText(sheet, row + 1, 2, row + 1, 6)
        cell = sheet.GetRow(row + 1).GetCell(2)
        cell.SetCellValue("VTS")

        MCThinBorderTaNText(sheet, row, 7, row, 11)
        cell = sheet.GetRow(row).GetCell(7)
        cell.SetCellValue(dA(MatNo - 1))

        MCThinBorderTaNText(sheet, row + 1, 7, row + 1, 11)
        cell = sheet.GetRow(row + 1).GetCell(7)
        cell.SetCellValue(dVTS(MatNo - 1))

        ' Outlines the A/VTS block at rows 17 to 18, columns 2 to 11.
        OutLineBorder(sheet, row, 2, row + 1, 11)

        ' Frames the same 0 to 46 by 0 to 32 area, so both sheet variants print alike.
        OutLineBorder(sheet, 0, 0, 46, 32)

    End Sub

#End Region


End Class
