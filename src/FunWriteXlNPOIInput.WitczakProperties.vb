' Builds one worksheet of an .xls input summary for a viscoelastic asphalt layer and adds it to
' the shared HSSF workbook wb through NPOI. The sheet covers layer thickness, unit weight,
' aggregate gradation, volumetric properties and Poisson's ratio data, all read from shared arrays
' indexed by layer and material number. The single method first sets up the page and pre-creates a
' cell grid. It then fills fixed rows from top to bottom and branches on the material's Poisson
' type to write a constant value, model coefficients, or a frequency table. Between almost every
' write it checks the shared cancel code iCANCELBG; on cancellation it jumps to a label that sets
' iCANCELWRITEXLINPUT and leaves the partly filled sheet in the workbook.
Imports NPOI.HSSF.UserModel
Imports NPOI.HPSF
Imports NPOI.POIFS.FileSystem
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports NPOI.HSSF.Util
Imports Microsoft.Office.Interop

Partial Public Class FunWriteXlNPOIInput
#Region "Asphalt Mix Properties"

    ''' <summary>
    ''' LayerNo and MatNo are 1-based, because every array read uses LayerNo - 1 or MatNo - 1, so
    ''' LayerNo 1 reads element 0. LayerNo also names the sheet, for example LayerNo 2 gives
    ''' "Layer2-AspMat-Wit".
    ''' </summary>
    Public Sub WriteXLNP_VMatWitPropInfo(ByVal LayerNo As Integer, ByVal MatNo As Integer)
        Dim xlWorkSheet As HSSFSheet
        Dim xlCell As HSSFCell
        Dim j As Integer
        Dim i As Integer

        ' m1 and m2 are the row and column counters for the grid pre-creation loop below.
        Dim m1 As Integer = 0
        Dim m2 As Integer = 0

        ' CX is the base row for the Poisson's ratio section; p, q and qq track position inside
        ' the frequency table.
        Dim CX As Integer
        Dim p As Integer
        Dim q As Integer
        Dim qq As Integer

        ' When cancellation is already requested here, the method returns before any sheet is
        ' added to wb.
        If iCANCELBG = 1000 Then GoTo FunEXIT

        xlWorkSheet = wb.CreateSheet("Layer" & LayerNo & "-AspMat-Wit")

        'Print Preview Settings
        xlWorkSheet.DisplayGridlines = False
        xlWorkSheet.Footer.Left = "3D-Move Analysis"
        ' "&P" is Excel's header/footer code for the current page number.
        xlWorkSheet.Footer.Center = "&P"
        xlWorkSheet.Footer.Right = "Input Summary"
        ' Footer and page margins are given in inches.
        xlWorkSheet.PrintSetup.FooterMargin = 0.3
        xlWorkSheet.SetMargin(MarginType.TopMargin, 0.75)
        xlWorkSheet.SetMargin(MarginType.BottomMargin, 0.6)
        xlWorkSheet.SetMargin(MarginType.LeftMargin, 0.7)
        xlWorkSheet.SetMargin(MarginType.RightMargin, 0.5)

        If iCANCELBG = 1000 Then GoTo FunEXIT

        ' Pre-creates a 61 by 61 block of cells (rows 0–60, columns 0–60) at 15 points per row.
        ' Later code merges a range and then reads its top-left cell with GetRow().GetCell(), and
        ' that lookup relies on the cell already existing.
        For m1 = 0 To 60
            For m2 = 0 To 60
                xlWorkSheet.GetOrCreateRow(m1).CreateCell(m2)
                xlWorkSheet.GetOrCreateRow(m1).HeightInPoints = 15
            Next
        Next
        ' Row 1 holds the main heading, so it is made taller than the 15-point default set above.
        xlWorkSheet.GetOrCreateRow(1).HeightInPoints = 18


        ' Widths are in 1/256 of a character: 512 gives column 0 about 2 characters and 717 gives
        ' columns 1–50 about 2.8. This narrow uniform grid means labels overflow to the right and
        ' values are placed by merging several columns.
        xlWorkSheet.SetColumnWidth(0, 512)

        For i = 1 To 50
            xlWorkSheet.SetColumnWidth(i, 717)
        Next


        '---------------------------------------------Layer Properties-----------------------------------------


        If iCANCELBG = 1000 Then GoTo FunEXIT

        'Pavement Layer Properties
        xlCell = xlWorkSheet.GetOrCreateRow(1).CreateCell(1)
        ' The title sits in row 1, column 1. Layer rows use column 1 for the label, column 11 for
        ' the separator and columns 12 onward for the value.
        xlCell.SetCellValue("Pavement Layer Properties - Layer " & LayerNo)
        MainHeadingFont(wb, xlCell)


        ''Type of Material
        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(3).CreateCell(1)
        xlCell.SetCellValue("Type of Material ")
        NormalTextFontL(wb, xlCell)

        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(3).CreateCell(11)
        xlCell.SetCellValue(":")
        NormalTextFontL(wb, xlCell)

        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(3).CreateCell(12)
        xlCell.SetCellValue("Viscoelastic Material - Witzcak Materials")
        NormalTextFontL(wb, xlCell)

        ''Layer Thickness
        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(4).CreateCell(1)
        xlCell.SetCellValue("Layer Thickness")
        NormalTextFontL(wb, xlCell)

        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(4).CreateCell(11)
        xlCell.SetCellValue("=")
        NormalTextFontL(wb, xlCell)


        If iCANCELBG = 1000 Then GoTo FunEXIT
        ' Merges columns 12–16 of row 4 with centring. The value goes into the merge's top-left
        ' cell, column 12, which the pre-created grid guarantees GetCell can return.
        NMergeCellsCAlign(xlWorkSheet, 4, 12, 4, 16)
        xlCell = xlWorkSheet.GetRow(4).GetCell(12)
        ' Thickness is written as a numeric cell, not text.
        xlCell.SetCellValue(dLAYERTHICKNESS(LayerNo - 1))
        NormalTextFontC(wb, xlCell)

        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(4).CreateCell(17)
        ' sLENGTHUNIT supplies the length unit label shown beside the thickness.
        xlCell.SetCellValue(sLENGTHUNIT)
        NormalTextFontL(wb, xlCell)


        'Unit Weight
        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(5).CreateCell(1)
        xlCell.SetCellValue("Unit Weight")
        NormalTextFontL(wb, xlCell)

        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(5).CreateCell(11)
        xlCell.SetCellValue("=")
        NormalTextFontL(wb, xlCell)


        If iCANCELBG = 1000 Then GoTo FunEXIT
        NMergeCellsCAlign(xlWorkSheet, 5, 12, 5, 16)
        xlCell = xlWorkSheet.GetOrCreateRow(5).CreateCell(12)
        xlCell.SetCellValue(dMATUNITWEIGHT(LayerNo - 1))
        NormalTextFontC(wb, xlCell)

        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(5).CreateCell(17)
        ' The numeric value set here is replaced straight away by the unit text: iUNITS = 1 gives
        ' kN/m³ and any other value gives lb/in³, so the cell ends up holding only the text.
        xlCell.SetCellValue(dMATUNITWEIGHT(LayerNo - 1))
        If iUNITS = 1 Then
            xlCell.SetCellValue("kN/m³")
        Else
            xlCell.SetCellValue("lb/in³")
        End If
        NormalTextFontL(wb, xlCell)

        ''------------------------------------------Material Properties---------------------------------------

        ''Material Properties Heading
        If iCANCELBG = 1000 Then GoTo FunEXIT
        ' Material rows shift one column right of the layer rows: label at column 2, "=" at 13,
        ' value merged over 14–15 and "%" at 16.
        xlCell = xlWorkSheet.GetOrCreateRow(7).CreateCell(1)
        xlCell.SetCellValue("Viscoelastic Material Properties")
        SubHeadingFont(wb, xlCell)


        'Asphalt Mix Properties
        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(8).CreateCell(1)
        xlCell.SetCellValue("Asphalt Mix Properties")
        SubSubHeadingFont(wb, xlCell)

        'Aggregate Gradation
        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(9).CreateCell(2)
        xlCell.SetCellValue("Aggregate Gradation")
        SubSubHeadingFont(wb, xlCell)

        'AggPr Cum % 3/4 In
        If iCANCELBG = 1000 Then GoTo FunEXIT
        ' Gradation rows run from 10 to 13, one sieve per row.
        xlCell = xlWorkSheet.GetOrCreateRow(10).CreateCell(2)
        xlCell.SetCellValue("Cum % retained 3/4 inch sieve")
        NormalTextFontL(wb, xlCell)

        'AggPr %3/4 IN
        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(10).CreateCell(13)
        xlCell.SetCellValue("=")
        NormalTextFontL(wb, xlCell)

        If iCANCELBG = 1000 Then GoTo FunEXIT
        NMergeCellsCAlign(xlWorkSheet, 10, 14, 10, 15)
        xlCell = xlWorkSheet.GetOrCreateRow(10).CreateCell(14)
        ' CStr stores the gradation figure as a text cell. Thickness, unit weight and the Poisson
        ' values, by contrast, are stored as numbers.
        xlCell.SetCellValue(CStr(dASPWMAGG34(MatNo - 1)))
        NormalTextFontC(wb, xlCell)

        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(10).CreateCell(16)
        xlCell.SetCellValue("%")
        NormalTextFontL(wb, xlCell)


        'AggPr Cum % retained 3/8 In
        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(11).CreateCell(2)
        xlCell.SetCellValue("Cum % retained 3/8 inch sieve")
        NormalTextFontL(wb, xlCell)

        'AggPr %3/8 IN
        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(11).CreateCell(13)
        xlCell.SetCellValue("=")
        NormalTextFontL(wb, xlCell)

        If iCANCELBG = 1000 Then GoTo FunEXIT
        NMergeCellsCAlign(xlWorkSheet, 11, 14, 11, 15)
        xlCell = xlWorkSheet.GetOrCreateRow(11).CreateCell(14)
        xlCell.SetCellValue(CStr(dASPWMAGG38(MatNo - 1)))
        NormalTextFontC(wb, xlCell)

        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(11).CreateCell(16)
        xlCell.SetCellValue("%")
        NormalTextFontL(wb, xlCell)

        'AggPr Cum % retained #4 sieve
        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(12).CreateCell(2)
        xlCell.SetCellValue("Cum % retained #4 sieve")
        NormalTextFontL(wb, xlCell)

        'AggPr %#4
        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(12).CreateCell(13)
        xlCell.SetCellValue("=")
        NormalTextFontL(wb, xlCell)

        If iCANCELBG = 1000 Then GoTo FunEXIT
        NMergeCellsCAlign(xlWorkSheet, 12, 14, 12, 15)
        xlCell = xlWorkSheet.GetOrCreateRow(12).CreateCell(14)
        xlCell.SetCellValue(CStr(dASPWMAGG4(MatNo - 1)))
        NormalTextFontC(wb, xlCell)

        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(12).CreateCell(16)
        xlCell.SetCellValue("%")
        NormalTextFontL(wb, xlCell)

        'AggPr Cum % # 200 sieve
        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(13).CreateCell(2)
        ' Unlike the three rows above, which show cumulative percent retained, this row shows
        ' percent passing.
        xlCell.SetCellValue(" % passing #200 sieve")
        NormalTextFontL(wb, xlCell)

        'AggPr %#200
        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(13).CreateCell(13)
        xlCell.SetCellValue("=")
        NormalTextFontL(wb, xlCell)

        If iCANCELBG = 1000 Then GoTo FunEXIT
        NMergeCellsCAlign(xlWorkSheet, 13, 14, 13, 15)
        xlCell = xlWorkSheet.GetOrCreateRow(13).CreateCell(14)
        xlCell.SetCellValue(CStr(dASPWMAGG200(MatNo - 1)))
        NormalTextFontC(wb, xlCell)

        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(13).CreateCell(16)
        xlCell.SetCellValue("%")
        NormalTextFontL(wb, xlCell)

        'Volumetric Properties
        If iCANCELBG = 1000 Then GoTo FunEXIT
        ' Row 14 stays blank to separate the gradation block from the volumetric block in rows
        ' 15–17.
        xlCell = xlWorkSheet.GetOrCreateRow(15).CreateCell(2)
        xlCell.SetCellValue(" Volumetric Properties")
        SubSubHeadingFont(wb, xlCell)

        'Effective Binder Content (by Vol)
        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(16).CreateCell(2)
        xlCell.SetCellValue("Effective Binder Content (by Vol)")
        NormalTextFontL(wb, xlCell)

        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(16).CreateCell(13)
        xlCell.SetCellValue("=")
        NormalTextFontL(wb, xlCell)

        If iCANCELBG = 1000 Then GoTo FunEXIT
        NMergeCellsCAlign(xlWorkSheet, 16, 14, 16, 15)
        xlCell = xlWorkSheet.GetOrCreateRow(16).CreateCell(14)
        xlCell.SetCellValue(CStr(dASPWMVPVBEFF(MatNo - 1)))
        NormalTextFontC(wb, xlCell)

        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(16).CreateCell(16)
        xlCell.SetCellValue("%")
        NormalTextFontL(wb, xlCell)

        'Air Voids
        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(17).CreateCell(2)
        xlCell.SetCellValue("Air Voids")
        NormalTextFontL(wb, xlCell)

        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(17).CreateCell(13)
        xlCell.SetCellValue("=")
        NormalTextFontL(wb, xlCell)

        If iCANCELBG = 1000 Then GoTo FunEXIT
        NMergeCellsCAlign(xlWorkSheet, 17, 14, 17, 15)
        xlCell = xlWorkSheet.GetOrCreateRow(17).CreateCell(14)
        xlCell.SetCellValue(CStr(dASPWMVPVA(MatNo - 1)))
        NormalTextFontC(wb, xlCell)

        If iCANCELBG = 1000 Then GoTo FunEXIT
        xlCell = xlWorkSheet.GetOrCreateRow(17).CreateCell(16)
        xlCell.SetCellValue("%")
        NormalTextFontL(wb, xlCell)


        ''-----------------------------Poisson's ratio Information
        If iCANCELBG = 1000 Then GoTo FunEXIT
        ' CX = 17 is the last volumetric row, so the Poisson heading lands on row 19 with row 18
        ' blank, and its values start on row 20.
        CX = 17

        ' iASPWMPOISSTYPE selects the layout: 0 writes a constant, 1 writes model coefficients, 2
        ' writes a frequency table. Any other value writes no Poisson section.
        If iASPWMPOISSTYPE(MatNo - 1) = 0 Then 'Constant Poisson's ratio

            xlCell = xlWorkSheet.GetOrCreateRow(CX + 2).CreateCell(1)
            xlCell.SetCellValue("Poisson's Ratio")
            SubSubHeadingFont(wb, xlCell)

            If iCANCELBG = 1000 Then GoTo FunEXIT
            xlCell = xlWorkSheet.GetOrCreateRow(CX + 3).CreateCell(2)
            xlCell.SetCellValue("Constant Poisson's Ratio")
            NormalTextFontL(wb, xlCell)

            If iCANCELBG = 1000 Then GoTo FunEXIT
            xlCell = xlWorkSheet.GetOrCreateRow(CX + 3).CreateCell(11)
            xlCell.SetCellValue("=")
            NormalTextFontL(wb, xlCell)

            If iCANCELBG = 1000 Then GoTo FunEXIT
            NMergeCellsLAlign(xlWorkSheet, CX + 3, 12, CX + 3, 16)
            xlCell = xlWorkSheet.GetRow(CX + 3).GetCell(12)
            ' The constant ratio is written as a number into the top-left cell of the left-aligned
            ' merge over columns 12–16.
            xlCell.SetCellValue(dASPWMECONSTPOISS(MatNo - 1))
            NormalTextFontC(wb, xlCell)

            If iCANCELBG = 1000 Then GoTo FunEXIT

        ElseIf iASPWMPOISSTYPE(MatNo - 1) = 1 Then 'Constant Poisson's Ratio from model  

            ' For type 1, row 20 holds coefficient a, row 21 holds b, and row 22 holds the ratio
            ' taken from dASPWMMODELPOISS.
            xlCell = xlWorkSheet.GetOrCreateRow(CX + 2).CreateCell(1)
            xlCell.SetCellValue("Poisson's Ratio from Model")
            SubSubHeadingFont(wb, xlCell)

            If iCANCELBG = 1000 Then GoTo FunEXIT
            xlCell = xlWorkSheet.GetOrCreateRow(CX + 3).CreateCell(2)
            xlCell.SetCellValue("a")
            NormalTextFontR(wb, xlCell)

            If iCANCELBG = 1000 Then GoTo FunEXIT
            xlCell = xlWorkSheet.GetOrCreateRow(CX + 3).CreateCell(11)
            xlCell.SetCellValue("=")
            NormalTextFontL(wb, xlCell)

            If iCANCELBG = 1000 Then GoTo FunEXIT
            NMergeCellsLAlign(xlWorkSheet, CX + 3, 12, CX + 3, 16)
            xlCell = xlWorkSheet.GetRow(CX + 3).GetCell(12)
            xlCell.SetCellValue(dASPWMMODELPOISSa(MatNo - 1))
            NormalTextFontC(wb, xlCell)

            If iCANCELBG = 1000 Then GoTo FunEXIT
            xlCell = xlWorkSheet.GetOrCreateRow(CX + 4).CreateCell(2)
            xlCell.SetCellValue("b")
            NormalTextFontL(wb, xlCell)

            If iCANCELBG = 1000 Then GoTo FunEXIT
            xlCell = xlWorkSheet.GetOrCreateRow(CX + 4).CreateCell(11)
            xlCell.SetCellValue("=")
            NormalTextFontL(wb, xlCell)

            If iCANCELBG = 1000 Then GoTo FunEXIT
            NMergeCellsLAlign(xlWorkSheet, CX + 4, 12, CX + 4, 16)
            xlCell = xlWorkSheet.GetOrCreateRow(CX + 4).CreateCell(12)
            xlCell.SetCellValue(dASPWMMODELPOISSb(MatNo - 1))
            NormalTextFontC(wb, xlCell)

            If iCANCELBG = 1000 Then GoTo FunEXIT

            xlCell = xlWorkSheet.GetOrCreateRow(CX + 5).CreateCell(2)
            xlCell.SetCellValue("Poisson's Ratio")
            NormalTextFontL(wb, xlCell)

            If iCANCELBG = 1000 Then GoTo FunEXIT
            xlCell = xlWorkSheet.GetOrCreateRow(CX + 5).CreateCell(11)
            xlCell.SetCellValue("=")
            NormalTextFontL(wb, xlCell)

            If iCANCELBG = 1000 Then GoTo FunEXIT
            NMergeCellsCAlign(xlWorkSheet, CX + 5, 12, CX + 5, 16)
            xlCell = xlWorkSheet.GetRow(CX + 5).GetCell(12)
            xlCell.SetCellValue(dASPWMMODELPOISS(MatNo - 1))
            NormalTextFontC(wb, xlCell)

            If iCANCELBG = 1000 Then GoTo FunEXIT


        ElseIf iASPWMPOISSTYPE(MatNo - 1) = 2 Then

            xlCell = xlWorkSheet.GetOrCreateRow(CX + 2).CreateCell(1)
            xlCell.SetCellValue("Poisson's Ratio Vs frequency")
            SubSubHeadingFont(wb, xlCell)

            If iCANCELBG = 1000 Then GoTo FunEXIT

            ' p counts entries in the current block of up to six, qq is the column slot within the
            ' block, and q is the block's row offset. Each block uses a frequency row, a ratio row
            ' and one spare row, so q grows by 3.
            p = 0
            q = 0
            qq = 0
            ' There is one iteration per frequency. dASPWMFREQPOISS for the same material is read
            ' with the same j, so it must have at least as many elements. An empty frequency array
            ' (upper bound -1) skips the loop and leaves only the heading.
            For j = 0 To dASPWMFREQFREQ(MatNo - 1).GetUpperBound(0)

                ' At the start of each block, the row titles are written over columns 1–6 of that
                ' block's two rows.
                If p = 0 Then
                    'Frequency (Hz)
                    MCThinBorderTaTitleCC(xlWorkSheet, 0, 1, 0, 2)
                    ' Row 0, columns 1–2, gets a title border and is cleared each time a block
                    ' starts; the closing steps merge and clear the same cells again.
                    xlCell = xlWorkSheet.GetRow(0).GetCell(1)
                    xlCell.SetCellValue("")

                    MCThinBorderTaTitleCC(xlWorkSheet, CX + 3 + q, 1, CX + 3 + q, 6)
                    xlCell = xlWorkSheet.GetRow(CX + 3 + q).GetCell(1)
                    xlCell.SetCellValue("Frequency (Hz)")

                    'Poisson's ratio
                    MCThinBorderTaTitleCC(xlWorkSheet, CX + 4 + q, 1, CX + 4 + q, 6)
                    xlCell = xlWorkSheet.GetRow(CX + 4 + q).GetCell(1)
                    xlCell.SetCellValue("Poisson's ratio")

                End If

                'Frequency (Hz)
                MCThinBorderTaNText(xlWorkSheet, 0, 3, 0, 4)
                xlCell = xlWorkSheet.GetRow(0).GetCell(3)
                xlCell.SetCellValue("")

                ' Slot qq spans columns 7+4*qq to 10+4*qq. For example, qq = 0 gives columns 7–10
                ' and qq = 5 gives 27–30.
                MCThinBorderTaNText(xlWorkSheet, CX + 3 + q, 7 + qq * 4, CX + 3 + q, 10 + 4 * qq)
                xlCell = xlWorkSheet.GetRow(CX + 3 + q).GetCell(7 + qq * 4)
                ' Frequencies and ratios go into the slot's first column as numeric values.
                xlCell.SetCellValue(dASPWMFREQFREQ(MatNo - 1)(j))

                'Poisson's ratio
                MCThinBorderTaNText(xlWorkSheet, CX + 4 + q, 7 + qq * 4, CX + 4 + q, 10 + 4 * qq)
                xlCell = xlWorkSheet.GetRow(CX + 4 + q).GetCell(7 + qq * 4)
                xlCell.SetCellValue(dASPWMFREQPOISS(MatNo - 1)(j))

                p = p + 1
                qq = qq + 1

                ' After six entries the block is full. An outline is drawn around its two rows
                ' through column 30, the end of slot 5. Then p and qq reset and q moves down 3
                ' rows, so entries j = 6 to 11 land on rows 23 and 24.
                If p = 6 Then
                    OutLineBorder(xlWorkSheet, CX + 3 + q, 1, CX + 4 + q, 30)
                    p = 0
                    q = q + 3
                    qq = 0

                ElseIf p <> 6 And j = dASPWMFREQFREQ(MatNo - 1).GetUpperBound(0) Then
                    OutLineBorder(xlWorkSheet, CX + 3 + q, 1, CX + 4 + q, 7 + 4 * qq)
                End If


            Next

        End If


        With xlWorkSheet
            ' These closing steps run for every Poisson type: they merge and clear row 0, columns
            ' 1–2 and 3–4, then outline rows 0–46 across columns 0–32.
            NMergeCellsCAlign(xlWorkSheet, 0, 1, 0, 2)
            xlCell = xlWorkSheet.GetRow(0).GetCell(1)
            xlCell.SetCellValue("")

            NMergeCellsCAlign(xlWorkSheet, 0, 3, 0, 4)
            xlCell = xlWorkSheet.GetRow(0).GetCell(3)
            xlCell.SetCellValue("")
            OutLineBorder(xlWorkSheet, 0, 0, 46, 32)
        End With

        ' On normal completion iCANCELWRITEXLINPUT is left untouched; only the cancel path below
        ' changes it.
        Exit Sub

FunEXIT:
        ' A value of 1 tells the caller that writing was cancelled. Whatever rows were written
        ' before the jump stay in the sheet.
        iCANCELWRITEXLINPUT = 1
    End Sub

#End Region

End Class
