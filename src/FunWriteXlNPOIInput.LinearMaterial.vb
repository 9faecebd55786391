' Builds one worksheet in the shared workbook wb that summarizes the inputs of a linear elastic
' pavement layer. Layer thickness and unit weight are read by LayerNo from GlobVar_frm09, while
' modulus, damping and Poisson's ratio are read by MatNo from GlobVar_frm10. Each row follows one
' layout: a label in column 1 or 2, a separator in column 11, a value merged across columns 12 to
' 16, and a unit in column 17. Between almost every write the code polls Globvar_frm01.iCANCELBG.
' When that value is 1000 it sets iCANCELWRITEXLINPUT to 1 and returns, so once the sheet exists a
' cancel leaves it partly filled inside wb.
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.POIFS.FileSystem
Imports NPOI.POIFS
Imports NPOI.HPSF
Imports System.Runtime.InteropServices.Marshal
Imports ZedGraph
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic


Partial Public Class FunWriteXlNPOIInput

#Region "Tabs are Written in Excel"

#Region "Written Input Summary Tab"

#Region "Write Pavement Structure related input tabs"

#Region "Summary for Pavement Linear elastic Layer properties"

    ''' <summary>
    ''' LayerNo and MatNo are 1-based because every array read subtracts one. For example, LayerNo 2
    ''' reads dLAYERTHICKNESS(1), and a value of 0 would index -1 and throw. Sheet names in a
    ''' workbook must be unique, so each LayerNo should be written only once per workbook.
    ''' </summary>
    Public Sub WriteXLNP_LinearMatInfo(ByVal LayerNo As Integer, ByVal MatNo As Integer)

        Dim NewCell As HSSFCell
        Dim j As Integer
        Dim k As Integer

        ' This first cancel check runs before CreateSheet, so a cancel at this point adds nothing
        ' to wb.
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        Dim NewSheet1 As HSSFSheet
        ' For LayerNo 3 the sheet is named "Layer3-Linear Mat". The same string is stored below
        ' for layer 1, so the two must stay in step.
        NewSheet1 = wb.CreateSheet("Layer" & CStr(LayerNo) & "-Linear Mat")
        NewSheet1.DisplayGridlines = False
        NewSheet1.Footer.Left = ("3D-Move Analysis")
        ' In Excel header and footer codes, "&P" prints the current page number in the centre
        ' footer.
        NewSheet1.Footer.Center = "&P"
        NewSheet1.Footer.Right = ("Input Summary")
        NewSheet1.PrintSetup.FooterMargin = 0.3
        ' NPOI page margins are given in inches.
        NewSheet1.SetMargin(MarginType.TopMargin, 0.75)
        NewSheet1.SetMargin(MarginType.BottomMargin, 0.6)
        NewSheet1.SetMargin(MarginType.LeftMargin, 0.7)
        NewSheet1.SetMargin(MarginType.RightMargin, 0.5)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' Creates a 61 by 61 block of cells (rows 0 to 60, columns 0 to 60) so that every row in
        ' the print area exists and has a height of 15 points. The height is reassigned on each
        ' inner pass, which gives the same result.
        For k = 0 To 60
            For j = 0 To 60
                NewSheet1.GetOrCreateRow(k).CreateCell(j)
                NewSheet1.GetOrCreateRow(k).HeightInPoints = 15
            Next j
        Next k

        ' Row 1 holds the main title, so it is taller than the 15-point rows around it.
        NewSheet1.GetOrCreateRow(1).HeightInPoints = 18

        ' Set Column Width
        NewSheet1.SetColumnWidth(0, 512)
        ' Column widths are in 1/256ths of a character. Column 0 gets 512, or 2 characters, as a
        ' margin, and columns 1 to 50 get 717, about 2.8 characters each. These narrow columns act
        ' as a grid: each label runs across columns from its start until the separator in column
        ' 11.
        For j = 1 To 50
            NewSheet1.SetColumnWidth(j, 717)
        Next j

        ' Only layer 1 records its sheet name in sXLPAVLAYERPROPSHEET, and other layers leave that
        ' variable unchanged.
        If LayerNo = 1 Then
            sXLPAVLAYERPROPSHEET = "Layer" & CStr(LayerNo) & "-Linear Mat"
        End If

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' Write "Pavement Layer Properties - Layer n" in the excel sheet
        NewCell = NewSheet1.GetOrCreateRow(1).CreateCell(1)
        NewCell.SetCellValue("Pavement Layer Properties - Layer " & CStr(LayerNo))
        MainHeadingFont(wb, NewCell)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' The material type is fixed text because this method writes only the linear elastic case.
        NewCell = NewSheet1.GetOrCreateRow(3).CreateCell(1)
        NewCell.SetCellValue("Type of Material ")
        NormalTextFontL(wb, NewCell)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NewCell = NewSheet1.GetOrCreateRow(3).CreateCell(11)
        NewCell.SetCellValue(":")
        NormalTextFontL(wb, NewCell)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NewCell = NewSheet1.GetOrCreateRow(3).CreateCell(12)
        NewCell.SetCellValue("Linear Elastic Material")
        NormalTextFontL(wb, NewCell)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NewCell = NewSheet1.GetOrCreateRow(4).CreateCell(1)
        NewCell.SetCellValue("Layer Thickness")
        NormalTextFontL(wb, NewCell)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NewCell = NewSheet1.GetOrCreateRow(4).CreateCell(11)
        NewCell.SetCellValue("=")
        NormalTextFontL(wb, NewCell)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' The merge is done before the value is written, and the value goes into column 12, the
        ' top-left cell of the 12 to 16 region, so that it is the cell shown across the merge.
        NMergeCellsCAlign(NewSheet1, 4, 12, 4, 16)

        NewCell = NewSheet1.GetOrCreateRow(4).CreateCell(12)
        ' CStr turns the Double into text in the current culture, so the cell holds a string
        ' rather than a number. For example, 150.0 becomes "150", and Excel will not treat it as
        ' numeric.
        NewCell.SetCellValue(CStr(GlobVar_frm09.dLAYERTHICKNESS(LayerNo - 1)))
        NormalTextFontC(wb, NewCell)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NewCell = NewSheet1.GetOrCreateRow(4).CreateCell(17)
        ' The unit label comes from the unit string set elsewhere in GlobVar_frm02, so it matches
        ' the units the thickness was entered in.
        NewCell.SetCellValue(GlobVar_frm02.sLENGTHUNIT)
        NormalTextFontL(wb, NewCell)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NewCell = NewSheet1.GetOrCreateRow(5).CreateCell(1)
        NewCell.SetCellValue("Unit Weight")
        NormalTextFontL(wb, NewCell)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NewCell = NewSheet1.GetOrCreateRow(5).CreateCell(11)
        NewCell.SetCellValue("=")
        NormalTextFontL(wb, NewCell)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NMergeCellsCAlign(NewSheet1, 5, 12, 5, 16)

        NewCell = NewSheet1.GetOrCreateRow(5).CreateCell(12)
        NewCell.SetCellValue(CStr(GlobVar_frm09.dMATUNITWEIGHT(LayerNo - 1)))
        NormalTextFontC(wb, NewCell)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NewCell = NewSheet1.GetOrCreateRow(5).CreateCell(17)
        NewCell.SetCellValue(CStr(GlobVar_frm09.dMATUNITWEIGHT(LayerNo - 1)))

        ' The unit label depends on iUNITS: a value of 1 writes kN/m³, and any other value writes
        ' lb/in³.
        If GlobVar_frm02.iUNITS = 1 Then
            NewCell.SetCellValue("kN/m³")
        Else
            NewCell.SetCellValue("lb/in³")
        End If
        NormalTextFontL(wb, NewCell)

        ' Linear Elastic Material Properties

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' Row 6 is left empty to separate the general layer data from the material property
        ' section.
        NewCell = NewSheet1.GetOrCreateRow(7).CreateCell(1)
        NewCell.SetCellValue("Linear Elastic Material Properties")
        SubHeadingFont(wb, NewCell)

        'MODULUS AND DAMPING

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NewCell = NewSheet1.GetOrCreateRow(8).CreateCell(1)
        NewCell.SetCellValue("Young Modulus (E) and Damping Ratio")
        SubSubHeadingFont(wb, NewCell)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NewCell = NewSheet1.GetOrCreateRow(9).CreateCell(2)
        NewCell.SetCellValue("Young Modulus (E)")
        NormalTextFontL(wb, NewCell)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NewCell = NewSheet1.GetOrCreateRow(9).CreateCell(11)
        NewCell.SetCellValue("=")
        NormalTextFontL(wb, NewCell)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NMergeCellsCAlign(NewSheet1, 9, 12, 9, 16)

        NewCell = NewSheet1.GetOrCreateRow(9).CreateCell(12)
        ' The modulus comes from GlobVar_frm10 by MatNo, not by LayerNo. The material record is
        ' therefore chosen separately from the layer whose thickness and unit weight appear above.
        NewCell.SetCellValue(CStr(GlobVar_frm10.dASPLMATE(MatNo - 1)))
        NormalTextFontC(wb, NewCell)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NewCell = NewSheet1.GetOrCreateRow(9).CreateCell(17)
        ' The modulus unit is the stress unit string from GlobVar_frm02, in the same way the
        ' thickness uses the length unit.
        NewCell.SetCellValue(GlobVar_frm02.sSTRESSUNIT)
        NormalTextFontL(wb, NewCell)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NewCell = NewSheet1.GetOrCreateRow(10).CreateCell(2)
        NewCell.SetCellValue("Damping Ratio")
        NormalTextFontL(wb, NewCell)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NewCell = NewSheet1.GetOrCreateRow(10).CreateCell(11)
        NewCell.SetCellValue("=")
        NormalTextFontL(wb, NewCell)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NMergeCellsLAlign(NewSheet1, 10, 12, 10, 16)

        NewCell = NewSheet1.GetOrCreateRow(10).CreateCell(12)
        NewCell.SetCellValue(CStr(GlobVar_frm10.dASPLMATDAMP(MatNo - 1)))
        NormalTextFontC(wb, NewCell)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NewCell = NewSheet1.GetOrCreateRow(10).CreateCell(17)
        ' The damping ratio is labelled as a percentage, so the stored value is shown as it is,
        ' with no scaling.
        NewCell.SetCellValue("%")
        NormalTextFontL(wb, NewCell)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NewCell = NewSheet1.GetOrCreateRow(12).CreateCell(1)
        NewCell.SetCellValue("Poisson's Ratio")
        SubSubHeadingFont(wb, NewCell)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' A type of 0 writes a single constant Poisson's ratio on row 13, leaving rows 14 and 15
        ' as empty pre-created cells. Any other type writes the model coefficients a and b on rows
        ' 13 and 14 and the resulting Poisson's ratio on row 15.
        If GlobVar_frm10.iASPLMATPOISSTYPE(MatNo - 1) = 0 Then

            NewCell = NewSheet1.GetOrCreateRow(13).CreateCell(2)
            NewCell.SetCellValue("Constant Poisson's Ratio")
            NormalTextFontL(wb, NewCell)

            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            NewCell = NewSheet1.GetOrCreateRow(13).CreateCell(11)
            NewCell.SetCellValue("=")
            NormalTextFontL(wb, NewCell)

            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            NMergeCellsLAlign(NewSheet1, 13, 12, 13, 16)

            NewCell = NewSheet1.GetOrCreateRow(13).CreateCell(12)
            ' In the constant case only dASPLMATCONSTPOISS is shown, and the model arrays are not
            ' read.
            NewCell.SetCellValue(CStr(GlobVar_frm10.dASPLMATCONSTPOISS(MatNo - 1)))
            NormalTextFontC(wb, NewCell)

            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

        Else

            NewCell = NewSheet1.GetOrCreateRow(13).CreateCell(2)
            ' Coefficient a shares row 13 with the constant case, so only one of the two branches
            ' can ever fill that row.
            NewCell.SetCellValue("a")
            NormalTextFontR(wb, NewCell)

            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            NewCell = NewSheet1.GetOrCreateRow(13).CreateCell(11)
            NewCell.SetCellValue("=")
            NormalTextFontL(wb, NewCell)

            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            NMergeCellsLAlign(NewSheet1, 13, 12, 13, 16)

            NewCell = NewSheet1.GetOrCreateRow(13).CreateCell(12)
            NewCell.SetCellValue(CStr(GlobVar_frm10.dASPLMATMODELPOISSEQNa(MatNo - 1)))
            NormalTextFontC(wb, NewCell)

            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            NewCell = NewSheet1.GetOrCreateRow(14).CreateCell(2)
            NewCell.SetCellValue("b")
            NormalTextFontL(wb, NewCell)

            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            NewCell = NewSheet1.GetOrCreateRow(14).CreateCell(11)
            NewCell.SetCellValue("=")
            NormalTextFontL(wb, NewCell)

            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            NMergeCellsLAlign(NewSheet1, 14, 12, 14, 16)

            NewCell = NewSheet1.GetOrCreateRow(14).CreateCell(12)
            ' Coefficient b fills row 14, which exists only in the model layout.
            NewCell.SetCellValue(CStr(GlobVar_frm10.dASPLMATMODELPOISSEQNb(MatNo - 1)))
            NormalTextFontC(wb, NewCell)

            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            NewCell = NewSheet1.GetOrCreateRow(15).CreateCell(2)
            NewCell.SetCellValue("Poisson's Ratio")
            NormalTextFontL(wb, NewCell)

            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            NewCell = NewSheet1.GetOrCreateRow(15).CreateCell(11)
            NewCell.SetCellValue("=")
            NormalTextFontL(wb, NewCell)

            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            NMergeCellsLAlign(NewSheet1, 15, 12, 15, 16)

            NewCell = NewSheet1.GetOrCreateRow(15).CreateCell(12)
            ' The Poisson's ratio shown for the model case is the stored dASPLMATMODELPOISS value
            ' read by MatNo; it is not computed here from a and b.
            NewCell.SetCellValue(CStr(GlobVar_frm10.dASPLMATMODELPOISS(MatNo - 1)))
            NormalTextFontC(wb, NewCell)

            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

        End If

        ' The outline border is drawn last, with corner arguments 0, 0 and 46, 32. Any cancel
        ' return above skips it, so a cancelled sheet has no border.
        OutLineBorder(NewSheet1, 0, 0, 46, 32)

    End Sub

#End Region

#End Region

#End Region

#End Region

End Class
