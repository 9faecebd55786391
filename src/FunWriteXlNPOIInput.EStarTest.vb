' Writes one worksheet of the shared NPOI HSSF workbook wb that summarises the viscoelastic
' asphalt inputs of a single pavement layer. The sheet holds the layer thickness, unit weight and
' reference temperature, then a dynamic modulus table by temperature and frequency. After that it
' holds either a constant damping ratio or a phase angle table, and finally Poisson's ratio in one
' of three forms. All data comes from shared fields of the partial class: layer arrays are indexed
' by LayerNo - 1 and material arrays by MatNo - 1. Each section's first row is derived from the
' number of temperatures, so sections stack downward without overlapping. Between most steps the
' routine tests iCANCELBG and may return with the sheet only partly written.
Option Explicit On
Imports System
Imports System.Math
Imports NPOI.HSSF.UserModel


Partial Public Class FunWriteXlNPOIInput


    ''' <summary>
    ''' LayerNo and MatNo are both 1-based, because every array read below subtracts one. LayerNo
    ''' picks the thickness, unit weight and sheet name, and MatNo picks the asphalt data. Layer 1
    ''' therefore reads index 0 of dLAYERTHICKNESS, and material 2 reads index 1 of the dASPDT
    ''' arrays. Many locals declared here are never read by the body.
    ''' </summary>
    Public Sub WriteXLNP_VMatEstarInfo(ByVal LayerNo As Int32, ByVal MatNo As Int32)

        Dim CellIN As NPOI.HSSF.UserModel.HSSFCell
        Dim r As Int32
        Dim c As Int32
        Dim rowIndex As Int32
        Dim newsheet As NPOI.HSSF.UserModel.HSSFSheet
        Dim i As Int32
        Dim j As Int32
        Dim NoRows As Int32
        Dim NoRowsEStar As Int32
        Dim NoColsEstar As Int32
        Dim iEach As Int32
        Dim k As Int32
        'Phase angle related
        Dim m As Int32
        Dim NoRowsPhaseAngle As Int32
        Dim NoColsPhaseAngle As Int32
        Dim iEachPhaseAngle As Int32
        'Poisson's Ratio
        Dim iEachPoiss As Int32
        Dim iEachPoiss2 As Int32
        Dim iEachPoiss3 As Int32
        Dim iFreq As Int32
        Dim iCnt As Int32
        Dim iCnt1 As Int32
        Dim iTemp As Int32
        Dim iTemp2 As Int32
        Dim n As Int32
        Dim NoRowsPoiss As Int32

        ' The same test is repeated between almost every write. When iCANCELBG equals 1000, the
        ' routine sets iCANCELWRITEXLINPUT to 1 and leaves at once, so the caller can see that the
        ' sheet was left unfinished.
        If (iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' Each layer gets its own sheet, named from LayerNo, so calling this routine for layers 1,
        ' 2 and 3 adds three separate sheets to wb.
        newsheet = wb.CreateSheet("Layer" + CStr(LayerNo) + "-AspMat-EStar")

        ' Gridlines are hidden so that only the borders drawn by the helper routines frame the
        ' tables.
        newsheet.DisplayGridlines = False

        newsheet.Footer.Left = "3D-Move Analysis"
        ' "&P" is the Excel header and footer code for the current page number, so each printed
        ' page shows its own number in the centre.
        newsheet.Footer.Center = "&P"
        newsheet.Footer.Right = "Input Summary"
        newsheet.PrintSetup.FooterMargin = 0.3


        ' Margins, like FooterMargin above, are given in inches.
        newsheet.SetMargin(MarginType.TopMargin, 0.75)
        newsheet.SetMargin(MarginType.BottomMargin, 0.6)
        newsheet.SetMargin(MarginType.LeftMargin, 0.7)
        newsheet.SetMargin(MarginType.RightMargin, 0.5)

        'Add cells rows 0 to 60 columns 0 to 60
        If (iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' This pre-creates a 61 by 61 block of cells (rows 0 to 60, columns 0 to 60), each row 15
        ' points high. Later lookups written as GetRow(...).GetCell(...) rely on these cells
        ' already existing. A table that reaches past row 60 would find no row there.
        For r = 0 To 60



            For c = 0 To 60
                newsheet.GetOrCreateRow(r).CreateCell(c)
                newsheet.GetOrCreateRow(r).HeightInPoints = 15

            Next
        Next
        ' Row 1 holds the main heading, so it is made taller than the 15-point rows set above.
        newsheet.GetOrCreateRow(1).HeightInPoints = 18


        ' Column widths are in 1/256 of a character, so 512 is two characters and 717 is about
        ' 2.8. These narrow columns form a fine grid, and labels and values span merged groups of
        ' it. Columns 51 to 60 keep the default width.
        newsheet.SetColumnWidth(0, 512)
        For c = 1 To 50
            newsheet.SetColumnWidth(c, 717)
        Next
        ' Only the first layer's sheet name is stored in the shared field sXLPAVLAYERPROPSHEET.
        ' Sheets for later layers leave it unchanged.
        If LayerNo = 1 Then
            sXLPAVLAYERPROPSHEET = "Layer" + CStr(LayerNo) + "-AspMat-EStar"

        End If

        If (iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If


        ' Each text cell is written with CreateCell at a fixed row and column, and the font helper
        ' is applied right after the value is set.
        CellIN = newsheet.GetOrCreateRow(1).CreateCell(1)
        CellIN.SetCellValue("Pavement Layer Properties - Layer " + CStr(LayerNo))
        MainHeadingFont(wb, CellIN)

        If (iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If


        CellIN = newsheet.GetOrCreateRow(3).CreateCell(1)
        CellIN.SetCellValue("Type of Material ")
        NormalTextFontL(wb, CellIN)

        If (iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If


        CellIN = newsheet.GetOrCreateRow(3).CreateCell(11)
        CellIN.SetCellValue(":")
        NormalTextFontL(wb, CellIN)

        If (iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If


        CellIN = newsheet.GetOrCreateRow(3).CreateCell(12)
        CellIN.SetCellValue("Viscoelastic Material - Dynamic Modulus")
        NormalTextFontL(wb, CellIN)

        If (iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If


        CellIN = newsheet.GetOrCreateRow(4).CreateCell(1)
        CellIN.SetCellValue("Layer Thickness")
        NormalTextFontL(wb, CellIN)

        If (iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        CellIN = newsheet.GetOrCreateRow(4).CreateCell(11)
        CellIN.SetCellValue("=")
        NormalTextFontL(wb, CellIN)

        If (iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' Values sit in columns 12 to 16, merged into one cell, after a label in column 1 and a
        ' separator in column 11. The value is written into column 12, the top-left cell of the
        ' merged range, which is the cell Excel displays for it.
        NMergeCellsCAlign(newsheet, 4, 12, 4, 16)
        CellIN = newsheet.GetOrCreateRow(4).CreateCell(12)
        ' Thickness comes from the layer array, using LayerNo - 1. Its unit text comes from
        ' sLENGTHUNIT in column 17.
        CellIN.SetCellValue(dLAYERTHICKNESS(LayerNo - 1))
        NormalTextFontC(wb, CellIN)

        If (iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If


        CellIN = newsheet.GetOrCreateRow(4).CreateCell(17)
        CellIN.SetCellValue(sLENGTHUNIT)
        NormalTextFontL(wb, CellIN)

        If (iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If


        CellIN = newsheet.GetOrCreateRow(5).CreateCell(1)
        CellIN.SetCellValue("Unit Weight")
        NormalTextFontL(wb, CellIN)

        If (iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If


        CellIN = newsheet.GetOrCreateRow(5).CreateCell(11)
        CellIN.SetCellValue("=")
        NormalTextFontL(wb, CellIN)

        If (iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NMergeCellsCAlign(newsheet, 5, 12, 5, 16)
        CellIN = newsheet.GetOrCreateRow(5).CreateCell(12)
        CellIN.SetCellValue(dMATUNITWEIGHT(LayerNo - 1))
        NormalTextFontC(wb, CellIN)

        If (iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If


        CellIN = newsheet.GetOrCreateRow(5).CreateCell(17)
        ' The unit label depends only on iUNITS. A value of 1 gives kN/m³, and any other value
        ' gives lb/in³.
        If (iUNITS = 1) Then
            CellIN.SetCellValue("kN/m³")
        Else
            CellIN.SetCellValue("lb/in³")
        End If
        NormalTextFontL(wb, CellIN)

        If (iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If


        ' The heading rows 7 and 8 and the reference temperature in row 9 open the material part
        ' of the sheet. From here on, the data is indexed by MatNo rather than LayerNo.
        CellIN = newsheet.GetOrCreateRow(7).CreateCell(1)
        CellIN.SetCellValue("Viscoelastic Material Properties")
        SubHeadingFont(wb, CellIN)


        If (iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If


        CellIN = newsheet.GetOrCreateRow(8).CreateCell(1)
        CellIN.SetCellValue("Asphalt Mix Properties")
        SubSubHeadingFont(wb, CellIN)


        If (iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If


        CellIN = newsheet.GetOrCreateRow(9).CreateCell(2)
        CellIN.SetCellValue("Reference Temperature")
        NormalTextFontL(wb, CellIN)

        If (iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If


        CellIN = newsheet.GetOrCreateRow(9).CreateCell(11)
        CellIN.SetCellValue("=")
        NormalTextFontL(wb, CellIN)

        If (iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        NMergeCellsLAlign(newsheet, 9, 12, 9, 16)
        CellIN = newsheet.GetRow(9).GetCell(12)
        ' The reference temperature is read from the material array. Its unit label sTEMPUNIT is
        ' reused in the table headers below.
        CellIN.SetCellValue(dASPDTEREFTEMP(MatNo - 1))
        NormalTextFontC(wb, CellIN)

        If (iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If


        CellIN = newsheet.GetOrCreateRow(9).CreateCell(17)
        CellIN.SetCellValue(sTEMPUNIT)
        NormalTextFontL(wb, CellIN)

        If (iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If


        CellIN = newsheet.GetOrCreateRow(11).CreateCell(1)
        CellIN.SetCellValue("Dynamic Modulus")
        BoldUnTextFontL(wb, CellIN)

        If (iCANCELBG = 1000) Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        MCThinBorderTaTitleCC(newsheet, 0, 15, 0, 16)
        CellIN = newsheet.GetRow(0).GetCell(15)
        CellIN.SetCellValue("")

        '|-------------------------|
        '| Temp |  E1*  |  E2*  | E3* |
        '| (F)  | KNIsm | KNIsm | KNIsm|
        '|-------------------------|

        'Temperature
        MCThinBorderTaTitleCC(newsheet, 12, 1, 13, 4)
        ' The temperature header spans two rows (12 and 13) and four columns (1 to 4). This lines
        ' it up with the two header rows of the frequency blocks beside it.
        CellIN = newsheet.GetRow(12).GetCell(1)
        CellIN.SetCellValue("Temp (" + sTEMPUNIT + ")")

        'dynamic modulus 

        MCThinBorderTaTitleCC(newsheet, 12, 5, 12, 4 + iASPDTENOOFFREQ(MatNo - 1) * 4)
        ' The modulus title runs from column 5 to 4 + 4 × (number of frequencies). With 3
        ' frequencies that is columns 5 to 16, which covers exactly the three 4-column frequency
        ' blocks below it.
        CellIN = newsheet.GetRow(12).GetCell(5)
        CellIN.SetCellValue("Dynamic Modulus E*(" + sSTRESSUNIT + ")")

        For i = 0 To iASPDTENOOFFREQ(MatNo - 1) - 1
            ' Frequency i gets the block of columns 5 + 4i to 8 + 4i in row 13. With 3 frequencies
            ' these are 5–8, 9–12 and 13–16, and each is labelled with its frequency followed by "
            ' Hz".
            MCThinBorderTaTitleCC(newsheet, 13, 5 + (i * 4), 13, 4 + ((i + 1) * 4))
            CellIN = newsheet.GetRow(13).GetCell(5 + (i * 4))
            CellIN.SetCellValue(CStr(dASPDTEFREQ(MatNo - 1, i)) + " Hz")
        Next

        MCThinBorderTaNText(newsheet, 0, 17, 0, 18)
        CellIN = newsheet.GetRow(0).GetCell(17)
        CellIN.SetCellValue("")

        For j = 0 To iASPDTENOOFTEMP(MatNo - 1) - 1
            ' The loop runs k from 0 to the frequency count inclusive, which gives one more block
            ' than there are frequencies. Block k starts at column 1 + 4k, so block 0 (columns
            ' 1–4) holds the temperature. Blocks 1 onward hold the modulus values.
            For k = 0 To iASPDTENOOFFREQ(MatNo - 1)
                MCThinBorderTaNText(newsheet, 14 + j, 1 + (k * 4), 14 + j, 4 + (k * 4))
                CellIN = newsheet.GetRow(14 + j).GetCell(1 + (k * 4))
                ' Column block 0 shows the temperature of row j. Block k ≥ 1 shows the modulus at
                ' frequency k - 1, which keeps each value under its matching header from row 13.
                If (k = 0) Then
                    CellIN.SetCellValue(dASPDTETEMP(MatNo - 1, j))
                Else
                    CellIN.SetCellValue(dASPDTESTAR(MatNo - 1, j, k - 1))
                End If

            Next

        Next

        ' The outer frame spans rows 12 to 13 + temperature count and columns 1 to 4 × (frequency
        ' count + 1). With 5 temperatures and 3 frequencies that is rows 12–18 and columns 1–16.
        ' The second call also frames the two header rows 12–13 on their own.
        OutLineBorder(newsheet, 12, 1, 13 + iASPDTENOOFTEMP(MatNo - 1), ((iASPDTENOOFFREQ(MatNo - 1) + 1) * 4))

        OutLineBorder(newsheet, 12, 1, 13, ((iASPDTENOOFFREQ(MatNo - 1) + 1) * 4))

        ' The data rows run from 14 to 13 + temperature count, so NoRowsEStar lands two rows past
        ' the first free row. With 5 temperatures the data fills rows 14–18 and NoRowsEStar is 21.
        ' Every section below is positioned relative to this value.
        NoRowsEStar = 14 + iASPDTENOOFTEMP(MatNo - 1) + 2


        'Damping Ratio 
        If (iASPDTDAMPTYPE(MatNo - 1) = 0) Then
            ' This branch runs only when iASPDTDAMPTYPE is 0, meaning a single damping value. Any
            ' other value takes the phase angle branch instead. The heading goes one row above
            ' NoRowsEStar, at row 20 in the example above, which leaves row 19 blank under the
            ' modulus table.
            CellIN = newsheet.GetOrCreateRow(NoRowsEStar - 1).CreateCell(1)
            CellIN.SetCellValue("Damping Ratio")
            BoldUnTextFontL(wb, CellIN)

            If (iCANCELBG = 1000) Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            ' The constant damping ratio sits in row NoRowsEStar with the same label, separator
            ' and merged value layout as the fields above. Its unit is "%".
            CellIN = newsheet.GetOrCreateRow(NoRowsEStar).CreateCell(2)
            CellIN.SetCellValue("Constant Damping Ratio")
            NormalTextFontL(wb, CellIN)

            If (iCANCELBG = 1000) Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            CellIN = newsheet.GetOrCreateRow(NoRowsEStar).CreateCell(11)
            CellIN.SetCellValue("=")
            NormalTextFontL(wb, CellIN)

            If (iCANCELBG = 1000) Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            ' The value cell is reached with GetRow/GetCell after merging, which works because row
            ' NoRowsEStar was pre-created within rows 0 to 60.
            NMergeCellsLAlign(newsheet, NoRowsEStar, 12, NoRowsEStar, 16)
            CellIN = newsheet.GetRow(NoRowsEStar).GetCell(12)
            CellIN.SetCellValue(dASPDTCONSTDAMP(MatNo - 1))
            NormalTextFontC(wb, CellIN)

            If (iCANCELBG = 1000) Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            CellIN = newsheet.GetOrCreateRow(NoRowsEStar).CreateCell(17)
            CellIN.SetCellValue("%")
            NormalTextFontL(wb, CellIN)

            If (iCANCELBG = 1000) Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            'Poisson's ratio
            If iASPDTPOISSTYPE(MatNo - 1) = 0 Then
                ' In the damping branch, the Poisson section starts at NoRowsEStar + 2, leaving
                ' one blank row after the damping line. Type 0 writes a single constant ratio in
                ' row NoRowsEStar + 3. A Poisson type other than 0, 1 or 2 writes no Poisson
                ' section at all.
                CellIN = newsheet.GetOrCreateRow(NoRowsEStar + 2).CreateCell(1)
                CellIN.SetCellValue("Poisson's Ratio")
                BoldUnTextFontL(wb, CellIN)

                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                CellIN = newsheet.GetOrCreateRow(NoRowsEStar + 3).CreateCell(2)
                CellIN.SetCellValue("Constant Poisson's Ratio")
                NormalTextFontL(wb, CellIN)


                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                CellIN = newsheet.GetOrCreateRow(NoRowsEStar + 3).CreateCell(11)
                CellIN.SetCellValue("=")
                NormalTextFontL(wb, CellIN)

                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

                NMergeCellsLAlign(newsheet, NoRowsEStar + 3, 12, NoRowsEStar + 3, 16)
                CellIN = newsheet.GetRow(NoRowsEStar + 3).GetCell(12)
                CellIN.SetCellValue(dASPDTECONSTPOISS(MatNo - 1))
                NormalTextFontC(wb, CellIN)


                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

            ElseIf iASPDTPOISSTYPE(MatNo - 1) = 1 Then
                ' Type 1 shows two model constants, a and b, in rows NoRowsEStar + 3 and + 4. The
                ' ratio produced by the model is shown in row + 5. The routine does not compute
                ' it; all three numbers are read from material arrays.
                CellIN = newsheet.GetOrCreateRow(NoRowsEStar + 2).CreateCell(1)
                CellIN.SetCellValue("Poisson's Ratio from Model")
                BoldUnTextFontL(wb, CellIN)


                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

                CellIN = newsheet.GetOrCreateRow(NoRowsEStar + 3).CreateCell(2)
                CellIN.SetCellValue("a")
                NormalTextFontR(wb, CellIN)

                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                CellIN = newsheet.GetOrCreateRow(NoRowsEStar + 3).CreateCell(11)
                CellIN.SetCellValue("=")
                NormalTextFontL(wb, CellIN)

                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

                NMergeCellsLAlign(newsheet, NoRowsEStar + 3, 12, NoRowsEStar + 3, 16)
                CellIN = newsheet.GetRow(NoRowsEStar + 3).GetCell(12)
                CellIN.SetCellValue(dASPDTEMODELPOISSa(MatNo - 1))
                NormalTextFontC(wb, CellIN)

                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                ' Unlike the "a" and ratio rows, the "b" value cell is taken with
                ' GetOrCreateRow(...).CreateCell(12) after the merge, rather than being looked up
                ' with GetCell.
                CellIN = newsheet.GetOrCreateRow(NoRowsEStar + 4).CreateCell(2)
                CellIN.SetCellValue("b")
                NormalTextFontL(wb, CellIN)


                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                CellIN = newsheet.GetOrCreateRow(NoRowsEStar + 4).CreateCell(11)
                CellIN.SetCellValue("=")
                NormalTextFontL(wb, CellIN)

                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

                NMergeCellsLAlign(newsheet, NoRowsEStar + 4, 12, NoRowsEStar + 4, 16)
                CellIN = newsheet.GetOrCreateRow(NoRowsEStar + 4).CreateCell(12)
                CellIN.SetCellValue(dASPDTEMODELPOISSb(MatNo - 1))
                NormalTextFontC(wb, CellIN)


                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                CellIN = newsheet.GetOrCreateRow(NoRowsEStar + 5).CreateCell(2)
                CellIN.SetCellValue("Poisson's Ratio")
                NormalTextFontL(wb, CellIN)

                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                CellIN = newsheet.GetOrCreateRow(NoRowsEStar + 5).CreateCell(11)
                CellIN.SetCellValue("=")
                NormalTextFontL(wb, CellIN)

                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

                NMergeCellsLAlign(newsheet, NoRowsEStar + 5, 12, NoRowsEStar + 5, 16)
                CellIN = newsheet.GetRow(NoRowsEStar + 5).GetCell(12)
                CellIN.SetCellValue(dASPDTEMODELPOISS(MatNo - 1))
                NormalTextFontC(wb, CellIN)

                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

            ElseIf iASPDTPOISSTYPE(MatNo - 1) = 2 Then

                ' Type 2 lists Poisson's ratio against frequency from two parallel per-material
                ' arrays, dASPDTFREQFREQ and dASPDTFREQPOISS. These arrays are indexed by the same
                ' iFreq, so both need at least as many entries as the frequency array.
                CellIN = newsheet.GetOrCreateRow(NoRowsEStar + 2).CreateCell(1)
                CellIN.SetCellValue("Poisson's Ratio Vs frequency")
                SubHeadingFont(wb, CellIN)

                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

                'Poisson's Ratio
                iEachPoiss = 0
                ' iEachPoiss counts the values in the current band and restarts at 6. iEachPoiss2
                ' is the row offset of the band and grows by 3, giving two table rows plus one
                ' blank row. iEachPoiss3 is the index of the 4-column block within the band.
                iEachPoiss2 = 0
                iEachPoiss3 = 0

                iFreq = 0
                ' The loop runs over every frequency entry of this material, using
                ' GetUpperBound(0). An empty array has an upper bound of -1, so nothing is written
                ' below the type 2 heading.
                For iFreq = 0 To dASPDTFREQFREQ(MatNo - 1).GetUpperBound(0)
                    If (iEachPoiss = 0) Then
                        MCThinBorderTaTitleCC(newsheet, 0, 15, 0, 16)
                        CellIN = newsheet.GetRow(0).GetCell(15)
                        CellIN.SetCellValue("")

                        ' The two row labels, "Frequency (Hz)" and "Poisson's ratio", are written
                        ' in columns 1 to 6. This happens only when a band starts, so each band of
                        ' up to six values gets its own pair of labels.
                        MCThinBorderTaTitleCC(newsheet, NoRowsEStar + 2 + 1 + iEachPoiss2, 1, NoRowsEStar + 2 + 1 + iEachPoiss2, 6)
                        CellIN = newsheet.GetRow(NoRowsEStar + 2 + 1 + iEachPoiss2).GetCell(1)
                        CellIN.SetCellValue("Frequency (Hz)")

                        MCThinBorderTaTitleCC(newsheet, NoRowsEStar + 2 + 2 + iEachPoiss2, 1, NoRowsEStar + 2 + 2 + iEachPoiss2, 6)
                        CellIN = newsheet.GetRow(NoRowsEStar + 2 + 2 + iEachPoiss2).GetCell(1)
                        CellIN.SetCellValue("Poisson's ratio")
                    End If
                    MCThinBorderTaNText(newsheet, 0, 17, 0, 18)
                    CellIN = newsheet.GetRow(0).GetCell(17)
                    CellIN.SetCellValue("")

                    ' Value number i3 of a band goes in columns 7 + 4 × i3 to 10 + 4 × i3. The
                    ' frequency is placed in the upper row and the ratio in the lower row. The
                    ' sixth value (i3 = 5) ends at column 30.
                    MCThinBorderTaNText(newsheet, NoRowsEStar + 2 + 1 + iEachPoiss2, 7 + (iEachPoiss3 * 4), NoRowsEStar + 2 + 1 + iEachPoiss2, 10 + (4 * iEachPoiss3))
                    CellIN = newsheet.GetRow(NoRowsEStar + 2 + 1 + iEachPoiss2).GetCell(7 + (iEachPoiss3 * 4))
                    CellIN.SetCellValue(dASPDTFREQFREQ(MatNo - 1)(iFreq))
                    MCThinBorderTaNText(newsheet, NoRowsEStar + 2 + 2 + iEachPoiss2, 7 + (iEachPoiss3 * 4), NoRowsEStar + 2 + 2 + iEachPoiss2, 10 + (4 * iEachPoiss3))
                    CellIN = newsheet.GetRow(NoRowsEStar + 2 + 2 + iEachPoiss2).GetCell(7 + (iEachPoiss3 * 4))
                    CellIN.SetCellValue(dASPDTFREQPOISS(MatNo - 1)(iFreq))
                    iEachPoiss = iEachPoiss + 1
                    iEachPoiss3 = iEachPoiss3 + 1

                    ' A full band of six values is framed out to column 30, and the counters then
                    ' move down three rows to begin a new band. With 8 frequencies, band 0 uses
                    ' rows NoRowsEStar + 3 and + 4. Band 1 uses rows + 6 and + 7 and holds the
                    ' remaining two values.
                    If (iEachPoiss = 6) Then
                        OutLineBorder(newsheet, NoRowsEStar + 2 + 1 + iEachPoiss2, 1, NoRowsEStar + 2 + 2 + iEachPoiss2, 30)
                        iEachPoiss = 0
                        iEachPoiss2 = iEachPoiss2 + 3
                        iEachPoiss3 = 0

                    ElseIf (iEachPoiss <> 6) And (iFreq = dASPDTFREQFREQ(MatNo - 1).GetUpperBound(0)) Then
                        ' The last, partly filled band is framed to column 6 + 4 × (values in
                        ' band). For 2 values that is column 14, which is the end of the second
                        ' block. When the count is an exact multiple of six, the full-band branch
                        ' has already drawn the frame.
                        OutLineBorder(newsheet, NoRowsEStar + 2 + 1 + iEachPoiss2, 1, NoRowsEStar + 2 + 2 + iEachPoiss2, 6 + (4 * iEachPoiss3))
                    End If
                Next
            End If
        Else
            MCThinBorderTaTitleCC(newsheet, 0, 15, 0, 16)
            CellIN = newsheet.GetRow(0).GetCell(15)
            CellIN.SetCellValue("")

            ' In the phase angle branch, the heading sits at NoRowsEStar itself, two rows below
            ' the modulus table. The phase table then repeats the modulus layout, with two header
            ' rows at + 1 and + 2 and data starting at + 3.
            CellIN = newsheet.GetOrCreateRow(NoRowsEStar).CreateCell(1)
            CellIN.SetCellValue("Phase Angle")
            BoldUnTextFontL(wb, CellIN)

            ' The temperature header again spans two rows and columns 1 to 4. The frequency
            ' headers below reuse the frequencies of the modulus table, so both tables share the
            ' same columns.
            MCThinBorderTaTitleCC(newsheet, NoRowsEStar + 1, 1, NoRowsEStar + 2, 4)
            CellIN = newsheet.GetRow(NoRowsEStar + 1).GetCell(1)
            CellIN.SetCellValue("Temp (" + sTEMPUNIT + ")")


            'phase angle

            MCThinBorderTaTitleCC(newsheet, NoRowsEStar + 1, 5, NoRowsEStar + 1, 4 + iASPDTENOOFFREQ(MatNo - 1) * 4)
            CellIN = newsheet.GetRow(NoRowsEStar + 1).GetCell(5)
            CellIN.SetCellValue("Phase Angle (Deg)")

            ' Frequency m is labelled in columns 5 + 4m to 8 + 4m of row NoRowsEStar + 2, the same
            ' as in row 13 for the modulus table.
            For m = 0 To iASPDTENOOFFREQ(MatNo - 1) - 1
                MCThinBorderTaTitleCC(newsheet, NoRowsEStar + 2, 5 + (m * 4), NoRowsEStar + 2, 4 + ((m + 1) * 4))
                CellIN = newsheet.GetRow(NoRowsEStar + 2).GetCell(5 + (m * 4))
                CellIN.SetCellValue(CStr(dASPDTEFREQ(MatNo - 1, m)) + " Hz")

            Next

            MCThinBorderTaNText(newsheet, 0, 17, 0, 18)
            CellIN = newsheet.GetRow(0).GetCell(17)
            CellIN.SetCellValue("")


            ' As in the modulus table, block 0 holds the temperature of row j. Block m ≥ 1 holds
            ' dASPDTEPHASEDAMP for frequency m - 1.
            For j = 0 To iASPDTENOOFTEMP(MatNo - 1) - 1
                For m = 0 To iASPDTENOOFFREQ(MatNo - 1)
                    MCThinBorderTaNText(newsheet, NoRowsEStar + 3 + j, 1 + (m * 4), NoRowsEStar + 3 + j, 4 + (m * 4))
                    CellIN = newsheet.GetRow(NoRowsEStar + 3 + j).GetCell(1 + (m * 4))
                    If (m = 0) Then
                        CellIN.SetCellValue(dASPDTETEMP(MatNo - 1, j))
                    Else
                        CellIN.SetCellValue(dASPDTEPHASEDAMP(MatNo - 1, j, m - 1))
                    End If
                Next
            Next

            ' The last column, 1 + 4 × (frequency count + 1) - 1, equals the modulus table's 4 ×
            ' (frequency count + 1), so both tables have the same width.
            OutLineBorder(newsheet, NoRowsEStar + 1, 1, NoRowsEStar + 2 + iASPDTENOOFTEMP(MatNo - 1), 1 + ((iASPDTENOOFFREQ(MatNo - 1) + 1) * 4) - 1)
            OutLineBorder(newsheet, NoRowsEStar + 1, 1, NoRowsEStar + 2, 1 + ((iASPDTENOOFFREQ(MatNo - 1) + 1) * 4) - 1)


            ' NoRowsEStar moves down to the last phase data row, so that the Poisson section
            ' (starting at NoRowsEStar + 2) follows the table. With 5 temperatures it goes from 21
            ' to 28: phase data fills rows 24–28 and the Poisson heading lands at row 30.
            NoRowsEStar = NoRowsEStar + iASPDTENOOFTEMP(MatNo - 1) + 2

            'Poisson's ratio
            If iASPDTPOISSTYPE(MatNo - 1) = 0 Then
                ' From here, the three Poisson types use the same rows and columns as in the
                ' constant damping branch, only measured from the moved NoRowsEStar.
                CellIN = newsheet.GetOrCreateRow(NoRowsEStar + 2).CreateCell(1)
                CellIN.SetCellValue("Poisson's Ratio")
                BoldUnTextFontL(wb, CellIN)


                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                CellIN = newsheet.GetOrCreateRow(NoRowsEStar + 3).CreateCell(2)
                CellIN.SetCellValue("Constant Poisson's Ratio")
                NormalTextFontL(wb, CellIN)

                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                CellIN = newsheet.GetOrCreateRow(NoRowsEStar + 3).CreateCell(11)
                CellIN.SetCellValue("=")
                NormalTextFontL(wb, CellIN)

                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

                NMergeCellsLAlign(newsheet, NoRowsEStar + 3, 12, NoRowsEStar + 3, 16)
                CellIN = newsheet.GetRow(NoRowsEStar + 3).GetCell(12)
                CellIN.SetCellValue(dASPDTECONSTPOISS(MatNo - 1))
                NormalTextFontC(wb, CellIN)


                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

            ElseIf iASPDTPOISSTYPE(MatNo - 1) = 1 Then
                CellIN = newsheet.GetOrCreateRow(NoRowsEStar + 2).CreateCell(1)
                CellIN.SetCellValue("Poisson's Ratio from Model")
                BoldUnTextFontL(wb, CellIN)


                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

                CellIN = newsheet.GetOrCreateRow(NoRowsEStar + 3).CreateCell(2)
                CellIN.SetCellValue("a")
                NormalTextFontR(wb, CellIN)

                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                CellIN = newsheet.GetOrCreateRow(NoRowsEStar + 3).CreateCell(11)
                CellIN.SetCellValue("=")
                NormalTextFontL(wb, CellIN)

                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

                ' The "a" value here is merged with centre alignment. The other Poisson value
                ' cells use left alignment.
                NMergeCellsCAlign(newsheet, NoRowsEStar + 3, 12, NoRowsEStar + 3, 16)
                CellIN = newsheet.GetRow(NoRowsEStar + 3).GetCell(12)
                CellIN.SetCellValue(dASPDTEMODELPOISSa(MatNo - 1))
                NormalTextFontC(wb, CellIN)

                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                CellIN = newsheet.GetOrCreateRow(NoRowsEStar + 4).CreateCell(2)
                CellIN.SetCellValue("b")
                NormalTextFontL(wb, CellIN)


                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                CellIN = newsheet.GetOrCreateRow(NoRowsEStar + 4).CreateCell(11)
                CellIN.SetCellValue("=")
                NormalTextFontL(wb, CellIN)

                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

                NMergeCellsLAlign(newsheet, NoRowsEStar + 4, 12, NoRowsEStar + 4, 16)
                CellIN = newsheet.GetRow(NoRowsEStar + 4).GetCell(12)
                CellIN.SetCellValue(dASPDTEMODELPOISSb(MatNo - 1))
                NormalTextFontC(wb, CellIN)


                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                CellIN = newsheet.GetOrCreateRow(NoRowsEStar + 5).CreateCell(2)
                CellIN.SetCellValue("Poisson's Ratio")
                NormalTextFontL(wb, CellIN)

                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                CellIN = newsheet.GetOrCreateRow(NoRowsEStar + 5).CreateCell(11)
                CellIN.SetCellValue("=")
                NormalTextFontL(wb, CellIN)

                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

                NMergeCellsLAlign(newsheet, NoRowsEStar + 5, 12, NoRowsEStar + 5, 16)
                CellIN = newsheet.GetRow(NoRowsEStar + 5).GetCell(12)
                CellIN.SetCellValue(dASPDTEMODELPOISS(MatNo - 1))
                NormalTextFontC(wb, CellIN)

                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

            ElseIf iASPDTPOISSTYPE(MatNo - 1) = 2 Then
                ' The type 2 table in this branch wraps six values per band and uses the same
                ' counters and column arithmetic as in the damping branch.
                CellIN = newsheet.GetOrCreateRow(NoRowsEStar + 2).CreateCell(1)
                CellIN.SetCellValue("Poisson's Ratio Vs frequency")
                SubHeadingFont(wb, CellIN)

                If (iCANCELBG = 1000) Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

                'Poisson's Ratio
                iEachPoiss = 0
                ' The band counters are reset here, so the wrapping starts afresh from column 7 at
                ' row NoRowsEStar + 3.
                iEachPoiss2 = 0
                iEachPoiss3 = 0

                For iFreq = 0 To dASPDTFREQFREQ(MatNo - 1).GetUpperBound(0)
                    If (iEachPoiss = 0) Then
                        MCThinBorderTaTitleCC(newsheet, 0, 15, 0, 16)
                        CellIN = newsheet.GetRow(0).GetCell(15)
                        CellIN.SetCellValue("")

                        MCThinBorderTaTitleCC(newsheet, NoRowsEStar + 2 + 1 + iEachPoiss2, 1, NoRowsEStar + 2 + 1 + iEachPoiss2, 6)
                        CellIN = newsheet.GetRow(NoRowsEStar + 2 + 1 + iEachPoiss2).GetCell(1)
                        CellIN.SetCellValue("Frequency (Hz)")

                        MCThinBorderTaTitleCC(newsheet, NoRowsEStar + 2 + 2 + iEachPoiss2, 1, NoRowsEStar + 2 + 2 + iEachPoiss2, 6)
                        CellIN = newsheet.GetRow(NoRowsEStar + 2 + 2 + iEachPoiss2).GetCell(1)
                        CellIN.SetCellValue("Poisson's ratio")
                    End If
                    MCThinBorderTaNText(newsheet, 0, 17, 0, 18)
                    CellIN = newsheet.GetRow(0).GetCell(17)
                    CellIN.SetCellValue("")

                    MCThinBorderTaNText(newsheet, NoRowsEStar + 2 + 1 + iEachPoiss2, 7 + (iEachPoiss3 * 4), NoRowsEStar + 2 + 1 + iEachPoiss2, 10 + (4 * iEachPoiss3))
                    CellIN = newsheet.GetRow(NoRowsEStar + 2 + 1 + iEachPoiss2).GetCell(7 + (iEachPoiss3 * 4))
                    CellIN.SetCellValue(dASPDTFREQFREQ(MatNo - 1)(iFreq))

                    MCThinBorderTaNText(newsheet, NoRowsEStar + 2 + 2 + iEachPoiss2, 7 + (iEachPoiss3 * 4), NoRowsEStar + 2 + 2 + iEachPoiss2, 10 + (4 * iEachPoiss3))
                    CellIN = newsheet.GetRow(NoRowsEStar + 2 + 2 + iEachPoiss2).GetCell(7 + (iEachPoiss3 * 4))
                    CellIN.SetCellValue(dASPDTFREQPOISS(MatNo - 1)(iFreq))

                    iEachPoiss = iEachPoiss + 1
                    iEachPoiss3 = iEachPoiss3 + 1

                    ' A full band is framed to column 30 and the next band starts three rows
                    ' lower. The ElseIf below frames a final partial band that ends at the last
                    ' frequency.
                    If iEachPoiss = 6 Then
                        OutLineBorder(newsheet, NoRowsEStar + 2 + 1 + iEachPoiss2, 1, NoRowsEStar + 2 + 2 + iEachPoiss2, 30)
                        iEachPoiss = 0
                        iEachPoiss2 = iEachPoiss2 + 3
                        iEachPoiss3 = 0

                    ElseIf (iEachPoiss <> 6) And (iFreq = dASPDTFREQFREQ(MatNo - 1).GetUpperBound(0)) Then
                        OutLineBorder(newsheet, NoRowsEStar + 2 + 1 + iEachPoiss2, 1, NoRowsEStar + 2 + 2 + iEachPoiss2, 6 + (4 * iEachPoiss3))

                    End If

                Next

            End If
        End If

        NMergeCellsCAlign(newsheet, 0, 15, 0, 16)
        CellIN = newsheet.GetOrCreateRow(0).CreateCell(15)
        CellIN.SetCellValue("")

        NMergeCellsCAlign(newsheet, 0, 17, 0, 18)
        CellIN = newsheet.GetOrCreateRow(0).CreateCell(17)
        CellIN.SetCellValue("")

        ' The final frame covers rows 0 to 46 and columns 0 to 32. The table sizes do not change
        ' it, so content beyond those limits lies outside the frame.
        OutLineBorder(newsheet, 0, 0, 46, 32)


    End Sub

End Class
