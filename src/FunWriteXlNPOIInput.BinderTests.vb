' Writes one Excel 97-2003 (HSSF) worksheet per call that summarizes a viscoelastic asphalt
' layer's input data for printing. The two methods share the same layout steps: cancel check,
' sheet creation and print setup, a pre-built grid of cells, heading rows, and then a bordered
' data table with a small A/VTS table beneath it. Both read the shared workbook wb, a shared
' cancel flag iCANCELBG, and layer- and material-indexed arrays. Each method can stop partway when
' a cancel is requested, which leaves a partly filled sheet in wb. The first method writes a
' variable-length Superpave table and the second a fixed seven-row conventional binder table.
Imports NPOI.HSSF.UserModel

Partial Public Class FunWriteXlNPOIInput

  ''' <summary>
  ''' LayerNo and MatNo are 1-based: layer arrays are read at LayerNo - 1 and material arrays at
  ''' MatNo - 1, so LayerNo 1 and MatNo 3 read layer slot 0 and material slot 2.
  ''' </summary>
  Public Sub WriteXLNP_VMatDTSBTInfo(ByVal LayerNo As Integer, ByVal MatNo As Integer)

    ' Each repeated check has the same rule: when iCANCELBG equals 1000, iCANCELWRITEXLINPUT is
    ' set to 1 and the method returns, keeping whatever has already been added to wb.
    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If

    Dim sh As HSSFSheet
    ' The sheet name comes from LayerNo alone, so LayerNo 2 gives "Layer2-AspMat-AVTS" whatever
    ' MatNo is.
    sh = wb.CreateSheet("Layer" & LayerNo & "-AspMat-AVTS")
    sh.DisplayGridlines = False
    sh.Footer.Left = "3D-Move Analysis"
    ' In an Excel footer, "&P" is replaced by the page number when the sheet is printed.
    sh.Footer.Center = "&P"
    sh.Footer.Right = "Input Summary"
    sh.PrintSetup.FooterMargin = 0.3
    sh.SetMargin(MarginType.TopMargin, 0.75)
    sh.SetMargin(MarginType.BottomMargin, 0.6)
    sh.SetMargin(MarginType.LeftMargin, 0.7)
    sh.SetMargin(MarginType.RightMargin, 0.5)
    Dim rowIndex As Integer
    Dim cellindex As Integer

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If

    ' Builds a 61 by 61 block of empty cells at rows and columns 0 to 60. The later
    ' GetRow(r).GetCell(c) calls only find a cell where one already exists, and this block
    ' supplies it.
    For rowIndex = 0 To 60
      For cellindex = 0 To 60
        sh.GetOrCreateRow(rowIndex).CreateCell(cellindex)
        sh.GetOrCreateRow(rowIndex).HeightInPoints = 15
      Next
    Next

    ' Row 1 holds the main heading, so it is set taller than the 15-point rows set just above.
    sh.GetOrCreateRow(1).HeightInPoints = 18

    ' NPOI column widths are in 1/256ths of a character, so 512 is two characters wide and 717 is
    ' about 2.8. The sheet becomes a grid of narrow columns, and text spans several of them.
    sh.SetColumnWidth(0, 512)
    For J = 1 To 50
      sh.SetColumnWidth(J, 717)
    Next


    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If

    Dim cell As HSSFCell
    Dim R As Integer
    ' Label cells sit in column 1, the ":" or "=" separators in column 11, and values start at
    ' column 12. Every heading and row below follows this column scheme.
    cell = sh.GetOrCreateRow(1).CreateCell(1)
    cell.SetCellValue("Pavement Layer Properties - Layer " & LayerNo)
    MainHeadingFont(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    cell = sh.GetOrCreateRow(3).CreateCell(1)
    cell.SetCellValue("Type of Material ")
    NormalTextFontL(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    cell = sh.GetOrCreateRow(3).CreateCell(11)
    cell.SetCellValue(":")
    NormalTextFontL(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    cell = sh.GetOrCreateRow(3).CreateCell(12)
    cell.SetCellValue("Viscoelastic Material - Dynamic Modulus")
    NormalTextFontL(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    cell = sh.GetOrCreateRow(4).CreateCell(1)
    cell.SetCellValue("Layer Thickness")
    NormalTextFontL(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    cell = sh.GetOrCreateRow(4).CreateCell(11)
    cell.SetCellValue("=")
    NormalTextFontL(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    ' Columns 12 to 16 of row 4 are passed to NMergeCellsCAlign before the thickness is written
    ' into column 12, the first cell of that span.
    NMergeCellsCAlign(sh, 4, 12, 4, 16)
    cell = sh.GetOrCreateRow(4).CreateCell(12)
    cell.SetCellValue(dLAYERTHICKNESS(LayerNo - 1))
    NormalTextFontC(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    cell = sh.GetOrCreateRow(4).CreateCell(17)
    cell.SetCellValue(sLENGTHUNIT)
    NormalTextFontL(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    cell = sh.GetOrCreateRow(5).CreateCell(1)
    cell.SetCellValue("Unit Weight")
    NormalTextFontL(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    cell = sh.GetOrCreateRow(5).CreateCell(11)
    cell.SetCellValue("=")
    NormalTextFontL(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    NMergeCellsCAlign(sh, 5, 12, 5, 16)
    cell = sh.GetOrCreateRow(5).CreateCell(12)
    ' Unit weight, like thickness, is read by layer index and not by material index.
    cell.SetCellValue(dMATUNITWEIGHT(LayerNo - 1))
    NormalTextFontC(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    cell = sh.GetOrCreateRow(5).CreateCell(17)

    ' iUNITS equal to 1 selects the kN/m³ label, and any other value selects lb/in³.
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
    cell = sh.GetOrCreateRow(7).CreateCell(1)
    cell.SetCellValue("Viscoelastic Material Properties")
    SubHeadingFont(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    cell = sh.GetOrCreateRow(8).CreateCell(1)
    cell.SetCellValue("Asphalt Mix Properties")
    SubSubHeadingFont(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    cell = sh.GetOrCreateRow(9).CreateCell(2)
    cell.SetCellValue("Input level 1")
    NormalTextFontL(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    cell = sh.GetOrCreateRow(11).CreateCell(2)
    cell.SetCellValue("Superpave Binder Test Data")
    BoldUnTextFontL(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    ' Row 1, columns 15 to 16, gets title styling here and is cleared with an empty string. The
    ' same cells are handled again near the end of the method.
    MCThinBorderTaTitleCC(sh, 1, 15, 1, 16)
    cell = sh.GetRow(1).GetCell(15)
    cell.SetCellValue("")

    ' Each header spans rows 12 to 13 and five columns: 2-6, 7-11 and 12-16. Text is written into
    ' the top-left cell of each span.
    MCThinBorderTaTitleCJW(sh, 12, 2, 13, 6)
    cell = sh.GetRow(12).GetCell(2)
    cell.SetCellValue("Temp (" & sTEMPUNIT & ")")
    MCThinBorderTaTitleCJW(sh, 12, 7, 13, 11)
    cell = sh.GetRow(12).GetCell(7)
    cell.SetCellValue("G*(" & sSTRESSUNIT & ")")
    MCThinBorderTaTitleCJW(sh, 12, 12, 13, 16)
    cell = sh.GetRow(12).GetCell(12)
    cell.SetCellValue("Phase Angle" & vbCrLf & "(Deg)")

    MCThinBorderTaNText(sh, 1, 17, 1, 18)
    cell = sh.GetRow(1).GetCell(17)
    cell.SetCellValue("")

    ' Data row R goes to sheet row 13 + R, so the first temperature lands on row 14, just under
    ' the two-row header. If the count is 0 the loop does not run and only the header remains.
    For R = 1 To iASPDTSUPERTNOTEMP(MatNo - 1)
      MCThinBorderTaNText(sh, 13 + R, 2, 13 + R, 6)
      cell = sh.GetRow(13 + R).GetCell(2)
      cell.SetCellValue(dASPDTSUPERTTEMP(MatNo - 1, R - 1))
      MCThinBorderTaNText(sh, 13 + R, 7, 13 + R, 11)
      cell = sh.GetRow(13 + R).GetCell(7)
      cell.SetCellValue(dASPDTSUPERTG(MatNo - 1, R - 1))
      MCThinBorderTaNText(sh, 13 + R, 12, 13 + R, 16)
      cell = sh.GetRow(13 + R).GetCell(12)
      cell.SetCellValue(dASPDTSUPERTPANGLE(MatNo - 1, R - 1))
    Next
    ' The first call outlines the header and all data rows, and the second outlines the header
    ' alone. With 5 temperatures the outer frame covers rows 12 to 18.
    OutLineBorder(sh, 12, 2, 13 + iASPDTSUPERTNOTEMP(MatNo - 1), 16)
    OutLineBorder(sh, 12, 2, 13, 16)

    Dim tmp As Integer
    ' The A,VTS block begins three rows below the last data row. With 5 temperatures, tmp = 13 + 5
    ' + 3 = 21 for the label, and A and VTS then go to rows 22 and 23.
    tmp = 13 + iASPDTSUPERTNOTEMP(MatNo - 1) + 3
    cell = sh.GetOrCreateRow(tmp).CreateCell(2)
    cell.SetCellValue("A,VTS")
    BoldUnTextFontL(wb, cell)

    tmp = tmp + 1
    MCThinBorderTaNText(sh, tmp, 2, tmp, 6)
    cell = sh.GetRow(tmp).GetCell(2)
    cell.SetCellValue("A")
    MCThinBorderTaNText(sh, tmp + 1, 2, tmp + 1, 6)
    cell = sh.GetRow(tmp + 1).GetCell(2)
    cell.SetCellValue("VTS")

    MCThinBorderTaNText(sh, tmp, 7, tmp, 11)
    cell = sh.GetRow(tmp).GetCell(7)
    ' Both values are read by material index and written as numbers, unlike the text values in the
    ' conventional binder sheet.
    cell.SetCellValue(dA(MatNo - 1))
    MCThinBorderTaNText(sh, tmp + 1, 7, tmp + 1, 11)
    cell = sh.GetRow(tmp + 1).GetCell(7)
    cell.SetCellValue(dVTS(MatNo - 1))
    OutLineBorder(sh, tmp, 2, tmp + 1, 11)

    ' A border frame spans rows 0 to 46 and columns 0 to 32, whatever the table length.
    OutLineBorder(sh, 0, 0, 46, 32)

    ' Row 1 spans 15-16 and 17-18 are passed to NMergeCellsCAlign again, and their cells are
    ' recreated with empty strings as the last step.
    NMergeCellsCAlign(sh, 1, 15, 1, 16)
    cell = sh.GetOrCreateRow(1).CreateCell(15)
    cell.SetCellValue("")
    cell = sh.GetOrCreateRow(1).CreateCell(16)
    cell.SetCellValue("")
    NMergeCellsCAlign(sh, 1, 17, 1, 18)
    cell = sh.GetOrCreateRow(1).CreateCell(17)
    cell.SetCellValue("")
    cell = sh.GetOrCreateRow(1).CreateCell(18)
    cell.SetCellValue("")
  End Sub

  ''' <summary>
  ''' Produces the same sheet header as the Superpave writer. Its data section is a fixed seven-row
  ''' table of conventional binder tests, with values written as text.
  ''' </summary>
  Public Sub WriteXLNP_VMatDTCBTInfo(ByVal LayerNo As Integer, ByVal MatNo As Integer)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If

    Dim sh As HSSFSheet
    ' Same sheet naming, print setup and 61 by 61 pre-built grid as the Superpave writer, so the
    ' row and column positions below line up the same way.
    sh = wb.CreateSheet("Layer" & LayerNo & "-AspMat-AVTS")
    sh.DisplayGridlines = False
    sh.Footer.Left = "3D-Move Analysis"
    sh.Footer.Center = "&P"
    sh.Footer.Right = "Input Summary"
    sh.PrintSetup.FooterMargin = 0.3
    sh.SetMargin(MarginType.TopMargin, 0.75)
    sh.SetMargin(MarginType.BottomMargin, 0.6)
    sh.SetMargin(MarginType.LeftMargin, 0.7)
    sh.SetMargin(MarginType.RightMargin, 0.5)
    Dim rowIndex As Integer
    Dim cellindex As Integer

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If

    For rowIndex = 0 To 60
      For cellindex = 0 To 60
        sh.GetOrCreateRow(rowIndex).CreateCell(cellindex)
        sh.GetOrCreateRow(rowIndex).HeightInPoints = 15
      Next
    Next

    sh.GetOrCreateRow(1).HeightInPoints = 18

    sh.SetColumnWidth(0, 512)
    For J = 1 To 50
      sh.SetColumnWidth(J, 717)
    Next


    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If

    Dim cell As HSSFCell
    cell = sh.GetOrCreateRow(1).CreateCell(1)
    cell.SetCellValue("Pavement Layer Properties - Layer " & LayerNo)
    MainHeadingFont(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    cell = sh.GetOrCreateRow(3).CreateCell(1)
    cell.SetCellValue("Type of Material ")
    NormalTextFontL(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    cell = sh.GetOrCreateRow(3).CreateCell(11)
    cell.SetCellValue(":")
    NormalTextFontL(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    cell = sh.GetOrCreateRow(3).CreateCell(12)
    cell.SetCellValue("Viscoelastic Material - Dynamic Modulus")
    NormalTextFontL(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    cell = sh.GetOrCreateRow(4).CreateCell(1)
    cell.SetCellValue("Layer Thickness")
    NormalTextFontL(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    cell = sh.GetOrCreateRow(4).CreateCell(11)
    cell.SetCellValue("=")
    NormalTextFontL(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    NMergeCellsCAlign(sh, 4, 12, 4, 16)
    cell = sh.GetOrCreateRow(4).CreateCell(12)
    cell.SetCellValue(dLAYERTHICKNESS(LayerNo - 1))
    NormalTextFontC(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    cell = sh.GetOrCreateRow(4).CreateCell(17)
    cell.SetCellValue(sLENGTHUNIT)
    NormalTextFontL(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    cell = sh.GetOrCreateRow(5).CreateCell(1)
    cell.SetCellValue("Unit Weight")
    NormalTextFontL(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    cell = sh.GetOrCreateRow(5).CreateCell(11)
    cell.SetCellValue("=")
    NormalTextFontL(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    NMergeCellsCAlign(sh, 5, 12, 5, 16)
    cell = sh.GetOrCreateRow(5).CreateCell(12)
    cell.SetCellValue(dMATUNITWEIGHT(LayerNo - 1))
    NormalTextFontC(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    cell = sh.GetOrCreateRow(5).CreateCell(17)
    cell.SetCellValue(CStr(dMATUNITWEIGHT(LayerNo - 1)))

    ' The unit label written here replaces the value set on the line before, so column 17 ends up
    ' with kN/m³ when iUNITS is 1 and lb/in³ otherwise.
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
    cell = sh.GetOrCreateRow(7).CreateCell(1)
    cell.SetCellValue("Viscoelastic Material Properties")
    SubHeadingFont(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    cell = sh.GetOrCreateRow(8).CreateCell(1)
    cell.SetCellValue("Asphalt Mix Properties")
    SubSubHeadingFont(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    cell = sh.GetOrCreateRow(9).CreateCell(2)
    cell.SetCellValue("Input level 1")
    NormalTextFontL(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    cell = sh.GetOrCreateRow(11).CreateCell(2)
    cell.SetCellValue("Conventional Bineder Test Data")
    SubHeadingFont(wb, cell)

    If iCANCELBG = 1000 Then
      iCANCELWRITEXLINPUT = 1
      Exit Sub
    End If
    ' The header spans rows 13 to 14 in three column groups: 2-10 for the test name, 11-19 for the
    ' temperature and 20-29 for the binder property. Data rows start at 15.
    MCThinBorderTaTitleCC(sh, 13, 2, 14, 10)
    cell = sh.GetRow(13).GetCell(2)
    cell.SetCellValue("Test")
    MCThinBorderTaTitleCC(sh, 13, 11, 14, 19)
    cell = sh.GetRow(13).GetCell(11)
    cell.SetCellValue("Tempearture(" & sTEMPUNIT & ")")
    MCThinBorderTaTitleCC(sh, 13, 20, 14, 29)
    cell = sh.GetRow(13).GetCell(20)
    cell.SetCellValue("Binder property")

    MCThinBorderTaNText(sh, 15, 2, 15, 10)
    cell = sh.GetRow(15).GetCell(2)
    cell.SetCellValue("Softening Point")
    MCThinBorderTaNText(sh, 16, 2, 16, 10)
    cell = sh.GetRow(16).GetCell(2)
    cell.SetCellValue("Absoulte Viscosity")
    MCThinBorderTaNText(sh, 17, 2, 17, 10)
    cell = sh.GetRow(17).GetCell(2)
    cell.SetCellValue("Kinematic Viscosity")
    MCThinBorderTaNText(sh, 18, 2, 18, 10)
    cell = sh.GetRow(18).GetCell(2)
    cell.SetCellValue("Specific Viscosity")
    MCThinBorderTaNText(sh, 19, 2, 19, 10)
    cell = sh.GetRow(19).GetCell(2)
    cell.SetCellValue("Penetration")
    MCThinBorderTaNText(sh, 20, 2, 20, 10)
    cell = sh.GetRow(20).GetCell(2)
    cell.SetCellValue("Brookfield Viscosity")
    MCThinBorderTaNText(sh, 21, 2, 21, 10)
    cell = sh.GetRow(21).GetCell(2)
    cell.SetCellValue("Specific Gravity")

    ' Temperatures are converted with CStr, so these cells hold text and not numbers. Row order
    ' matches the test names in rows 15 to 21.
    MCThinBorderTaNText(sh, 15, 11, 15, 19)
    cell = sh.GetRow(15).GetCell(11)
    cell.SetCellValue(CStr(dASPDTCONVBTSPT(MatNo - 1)))
    MCThinBorderTaNText(sh, 16, 11, 16, 19)
    cell = sh.GetRow(16).GetCell(11)
    cell.SetCellValue(CStr(dASPDTCONVBTAVT(MatNo - 1)))
    MCThinBorderTaNText(sh, 17, 11, 17, 19)
    cell = sh.GetRow(17).GetCell(11)
    cell.SetCellValue(CStr(dASPDTCONVBTKVT(MatNo - 1)))
    MCThinBorderTaNText(sh, 18, 11, 18, 19)
    cell = sh.GetRow(18).GetCell(11)
    cell.SetCellValue(CStr(dASPDTCONVBTSPT(MatNo - 1)))
    MCThinBorderTaNText(sh, 19, 11, 19, 19)
    cell = sh.GetRow(19).GetCell(11)
    cell.SetCellValue(CStr(dASPDTCONVBTPT(MatNo - 1)))
    MCThinBorderTaNText(sh, 20, 11, 20, 19)
    cell = sh.GetRow(20).GetCell(11)
    cell.SetCellValue(CStr(dASPDTCONVBTBVT(MatNo - 1)))
    MCThinBorderTaNText(sh, 21, 11, 21, 19)
    cell = sh.GetRow(21).GetCell(11)
    cell.SetCellValue(CStr(dASPDTCONVBTSGT(MatNo - 1)))

    ' The binder property column follows the same row order and text conversion as the temperature
    ' column.
    MCThinBorderTaNText(sh, 15, 20, 15, 29)
    cell = sh.GetRow(15).GetCell(20)
    cell.SetCellValue(CStr(dASPDTCONVBTSPBP(MatNo - 1)))
    MCThinBorderTaNText(sh, 16, 20, 16, 29)
    cell = sh.GetRow(16).GetCell(20)
    cell.SetCellValue(CStr(dASPDTCONVBTAVBP(MatNo - 1)))
    MCThinBorderTaNText(sh, 17, 20, 17, 29)
    cell = sh.GetRow(17).GetCell(20)
    cell.SetCellValue(CStr(dASPDTCONVBTKVBP(MatNo - 1)))
    MCThinBorderTaNText(sh, 18, 20, 18, 29)
    cell = sh.GetRow(18).GetCell(20)
    cell.SetCellValue(CStr(dASPDTCONVBTSPBP(MatNo - 1)))
    MCThinBorderTaNText(sh, 19, 20, 19, 29)
    cell = sh.GetRow(19).GetCell(20)
    cell.SetCellValue(CStr(dASPDTCONVBTPBP(MatNo - 1)))
    MCThinBorderTaNText(sh, 20, 20, 20, 29)
    cell = sh.GetRow(20).GetCell(20)
    cell.SetCellValue(CStr(dASPDTCONVBTBVBP(MatNo - 1)))
    MCThinBorderTaNText(sh, 21, 20, 21, 29)
    cell = sh.GetRow(21).GetCell(20)
    cell.SetCellValue(CStr(dASPDTCONVBTSGBP(MatNo - 1)))
    OutLineBorder(sh, 13, 2, 14, 29)
    ' The first call outlines only the header rows 13 to 14. The second frames the whole table
    ' through row 21.
    OutLineBorder(sh, 13, 2, 21, 29)

    Dim R1 As Integer
    ' Because the table has a fixed number of rows, the A,VTS block starts at the fixed row 23,
    ' with A on row 24 and VTS on row 25, in columns 2-6 and 7-11.
    R1 = 23
    cell = sh.GetOrCreateRow(R1).CreateCell(2)
    cell.SetCellValue("A,VTS")
    BoldUnTextFontL(wb, cell)

    R1 = R1 + 1
    MCThinBorderTaNText(sh, R1, 2, R1, 6)
    cell = sh.GetRow(R1).GetCell(2)
    cell.SetCellValue("A")
    MCThinBorderTaNText(sh, R1 + 1, 2, R1 + 1, 6)
    cell = sh.GetRow(R1 + 1).GetCell(2)
    cell.SetCellValue("VTS")

    MCThinBorderTaNText(sh, R1, 7, R1, 11)
    cell = sh.GetRow(R1).GetCell(7)
    ' These two values are written as numbers, the same way as in the Superpave writer.
    cell.SetCellValue(dA(MatNo - 1))
    MCThinBorderTaNText(sh, R1 + 1, 7, R1 + 1, 11)
    cell = sh.GetRow(R1 + 1).GetCell(7)
    cell.SetCellValue(dVTS(MatNo - 1))
    OutLineBorder(sh, R1, 2, R1 + 1, 11)
    ' This method uses the same page frame as the Superpave writer, but it skips the row 1 span
    ' handling done at the end of that method.
    OutLineBorder(sh, 0, 0, 46, 32)

  End Sub

End Class
