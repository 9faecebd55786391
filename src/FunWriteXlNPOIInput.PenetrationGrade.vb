' Writes one worksheet of an input-summary workbook for an asphalt layer whose viscoelastic
' properties come from a conventional penetration grade with A and VTS values. The method adds a
' sheet to the shared workbook wb and pre-creates a 61 by 61 grid of cells. It then writes label,
' separator and value cells, reading layer data from GlobVar_frm09 by LayerNo and grade data from
' GlobVar_frm10 by MatNo. Fonts, merges and borders are applied by helper routines that receive
' the workbook or sheet and cell coordinates.
Imports Microsoft.VisualBasic
Imports System
Imports CarlosAg.ExcelXmlWriter
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports NPOI
Imports NPOI.HPSF
Imports NPOI.POIFS
Imports NPOI.Util
Imports NPOI.HSSF
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util

Partial Public Class FunWriteXlNPOIInput
#Region "MaterialsInput"

    ''' <summary>
    ''' LayerNo and MatNo are one-based and both are read with minus one, so LayerNo 1 reads element
    ''' 0 of the layer arrays. Layer and grade data come from separate arrays, so the two numbers
    ''' are independent. The sheet name includes LayerNo, so calling this twice for one layer would
    ''' repeat a sheet name, which a workbook does not allow.
    ''' </summary>
    Sub WriteXLNP_VMatDTPENGInfo(ByVal LayerNo As Integer, ByVal MatNo As Integer)

        'for canceling
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' For LayerNo 2 the sheet is named "Layer2-AspMat-AVTS". "&P" is the Excel footer code for
        ' the page number, and the margins are in inches.
        Dim sheet2 As HSSFSheet = wb.CreateSheet("Layer" & LayerNo & "-AspMat-AVTS")
        sheet2.DisplayGridlines = False
        sheet2.Footer.Left = "3D-Move Analysis"
        sheet2.Footer.Center = "&P"
        sheet2.Footer.Right = "Input Summary"
        sheet2.PrintSetup.FooterMargin = 0.3
        sheet2.SetMargin(MarginType.TopMargin, (0.75))
        sheet2.SetMargin(MarginType.BottomMargin, (0.6))
        sheet2.SetMargin(MarginType.LeftMargin, (0.7))
        sheet2.SetMargin(MarginType.RightMargin, (0.5))


        'for canceling
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' Pre-creating cells 0 to 60 in rows 0 to 60 lets later GetRow(...).GetCell(...) calls
        ' find existing cells rather than null. Each row's height is set on every inner pass,
        ' which leaves 15 points.
        For i = 0 To 60 Step 1
            For j = 0 To 60 Step 1
                sheet2.GetOrCreateRow(i).CreateCell(j)
                sheet2.GetOrCreateRow(i).HeightInPoints = 15
            Next
        Next
        ' The title row is made taller to fit the main heading.
        sheet2.GetOrCreateRow(1).HeightInPoints = 18
        ' Widths are in 1/256ths of a character, so column 0 is 2 characters wide and columns 1 to
        ' 50 are about 2.8. Each label therefore spans several narrow columns, with separators in
        ' column 11 and values from column 12.
        sheet2.SetColumnWidth(0, 512)
        For i = 1 To 50 Step 1
            sheet2.SetColumnWidth(i, 717)
        Next

        Dim cel As HSSFCell

        'for canceling
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cel = sheet2.GetOrCreateRow(1).CreateCell(1)
        cel.SetCellValue("Pavement Layer Properties - Layer " & LayerNo)
        MainHeadingFont(wb, cel)

        'for canceling
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        cel = sheet2.GetOrCreateRow(3).CreateCell(1)
        cel.SetCellValue("Type of Material ")
        NormalTextFontL(wb, cel)

        'for canceling
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cel = sheet2.GetOrCreateRow(3).CreateCell(11)
        cel.SetCellValue(":")
        NormalTextFontL(wb, cel)

        'for canceling
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cel = sheet2.GetOrCreateRow(3).CreateCell(12)
        cel.SetCellValue("Viscoelastic Material - Dynamic Modulus")
        NormalTextFontL(wb, cel)

        'for canceling
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cel = sheet2.GetOrCreateRow(4).CreateCell(1)
        cel.SetCellValue("Layer Thickness")
        NormalTextFontL(wb, cel)

        'for canceling
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cel = sheet2.GetOrCreateRow(4).CreateCell(11)
        cel.SetCellValue("=")
        NormalTextFontL(wb, cel)

        'for canceling
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' Columns 12 to 16 of row 4 are merged first, and the value goes into cell 12, the
        ' top-left cell of the merge, which is the cell the merged area displays.
        NMergeCellsCAlign(sheet2, 4, 12, 4, 16)
        cel = sheet2.GetRow(4).GetCell(12)
        cel.SetCellValue(GlobVar_frm09.dLAYERTHICKNESS(LayerNo - 1))
        NormalTextFontL(wb, cel)

        'for canceling
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cel = sheet2.GetOrCreateRow(4).CreateCell(17)
        cel.SetCellValue(GlobVar_frm02.sLENGTHUNIT)
        NormalTextFontL(wb, cel)

        'for canceling
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cel = sheet2.GetOrCreateRow(5).CreateCell(1)
        cel.SetCellValue("Unit Weight")
        NormalTextFontL(wb, cel)

        'for canceling
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cel = sheet2.GetOrCreateRow(5).CreateCell(11)
        cel.SetCellValue("=")
        NormalTextFontL(wb, cel)

        'for canceling
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        NMergeCellsCAlign(sheet2, 5, 12, 5, 16)
        ' A merged region belongs to the sheet rather than to a cell, so creating cell 12 again
        ' after the merge keeps the merge.
        cel = sheet2.GetOrCreateRow(5).CreateCell(12)
        cel.SetCellValue(GlobVar_frm09.dMATUNITWEIGHT(LayerNo - 1))
        NormalTextFontL(wb, cel)

        'for canceling
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cel = sheet2.GetOrCreateRow(5).CreateCell(17)
        cel.SetCellValue(GlobVar_frm09.dMATUNITWEIGHT(LayerNo - 1))
        ' iUNITS equal to 1 selects kN/m³, and any other value selects lb/in³.
        If GlobVar_frm02.iUNITS = 1 Then
            cel.SetCellValue("kN/m³")
        Else
            cel.SetCellValue("lb/in³")
        End If
        NormalTextFontL(wb, cel)

        'for canceling
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cel = sheet2.GetOrCreateRow(7).CreateCell(1)
        cel.SetCellValue("Viscoelastic Material Properties")
        SubHeadingFont(wb, cel)

        'for canceling
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cel = sheet2.GetOrCreateRow(8).CreateCell(1)
        cel.SetCellValue("Asphalt Mix Properties")
        SubSubHeadingFont(wb, cel)

        'for canceling
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cel = sheet2.GetOrCreateRow(9).CreateCell(2)
        cel.SetCellValue("Input level 1")
        SubSubHeadingFont(wb, cel)

        'for canceling
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cel = sheet2.GetOrCreateRow(11).CreateCell(2)
        cel.SetCellValue("Conventional PEN Grade")
        BoldUnTextFontL(wb, cel)

        'for canceling
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cel = sheet2.GetOrCreateRow(12).CreateCell(2)
        cel.SetCellValue("Grade")
        NormalTextFontL(wb, cel)

        'for canceling
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        cel = sheet2.GetOrCreateRow(12).CreateCell(11)
        cel.SetCellValue(":")
        NormalTextFontL(wb, cel)

        'for canceling
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        NMergeCellsCAlign(sheet2, 12, 12, 12, 16)
        cel = sheet2.GetOrCreateRow(12).CreateCell(12)
        ' The grade text is read by MatNo, not LayerNo.
        cel.SetCellValue(GlobVar_frm10.sPENG(MatNo - 1))
        NormalTextFontL(wb, cel)

        'for canceling
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' ii is a row cursor: the "A,VTS" caption is on row 16, A on row 17 and VTS on row 18.
        ' Names sit in columns 2 to 6 and values in columns 7 to 11.
        Dim ii As Integer = 16
        cel = sheet2.GetOrCreateRow(ii).CreateCell(2)
        cel.SetCellValue("A,VTS")
        BoldUnTextFontL(wb, cel)
        ii = ii + 1

        MCThinBorderTaNText(sheet2, ii, 2, ii, 6)
        ' GetCell works here only because the grid made earlier already holds this cell.
        cel = sheet2.GetRow(ii).GetCell(2)
        cel.SetCellValue("A")

        MCThinBorderTaNText(sheet2, ii + 1, 2, ii + 1, 6)
        cel = sheet2.GetRow(ii + 1).GetCell(2)
        cel.SetCellValue("VTS")

        MCThinBorderTaNText(sheet2, ii, 7, ii, 11)
        cel = sheet2.GetRow(ii).GetCell(7)
        cel.SetCellValue(GlobVar_frm10.dA(MatNo - 1))

        MCThinBorderTaNText(sheet2, ii + 1, 7, ii + 1, 11)
        cel = sheet2.GetRow(ii + 1).GetCell(7)
        cel.SetCellValue(GlobVar_frm10.dVTS(MatNo - 1))

        ' The outline frames the two rows of the A and VTS table, rows 17 to 18 and columns 2 to
        ' 11.
        OutLineBorder(sheet2, ii, 2, ii + 1, 11)


        ' The page frame covers rows 0 to 46 and columns 0 to 32, inside the pre-created grid.
        OutLineBorder(sheet2, 0, 0, 46, 32)

    End Sub


#End Region
End Class
