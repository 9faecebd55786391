' Builds three worksheets in the shared NPOI HSSF workbook wb that summarize response-point input:
' static individual points, static data arrays and dynamic individual points, read from global
' arrays on GlobVar_frm12 or GlobVar_frm13. Each method follows the same path: create a named
' sheet, set the footer and margins, pre-create a grid of cells, size rows and columns, then write
' headings, an image from the images folder, and bordered tables or labelled blocks through the
' class's font, merge and border helpers. Between steps each method polls Globvar_frm01.iCANCELBG.
' At 1000 it sets iCANCELWRITEXLINPUT to 1 and returns, leaving whatever was already written in
' the workbook.
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Math
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports NPOI.HPSF
Imports NPOI.HSSF
Imports NPOI.HSSF.Model
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.POIFS
Imports NPOI.Util

Partial Public Class FunWriteXlNPOIInput

#Region "11. Response Points"
#Region "11.1 Response-Static Individual"
    ''' <summary>
    ''' Writes the "Response- Static Indi" sheet: an image near the top, then a table with one row
    ''' per static individual point giving its number and X, Y, Z coordinates, with
    ''' GlobVar_frm12.iRESSTATICINO as the row count.
    ''' </summary>
    Public Sub WriteXLNP_ResStaticIndi()
        ' This check runs before CreateSheet, so a cancel already raised when the method starts
        ' adds no sheet at all; iCANCELWRITEXLINPUT = 1 is how the caller learns the write stopped
        ' early.
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Return
        End If
        ' Records in shared state which response sheet is being written. It is set before the
        ' sheet exists, so on a later cancel it still names the sheet that was being started.
        Globvar_frm01.sXLRESPONSE = "Response- Static Indi"
        ' HSSF CreateSheet throws an ArgumentException if the workbook already holds a sheet of
        ' this name, so this method can add its sheet only once per workbook.
        Dim sheet1 As HSSFSheet = wb.CreateSheet("Response- Static Indi")
        sheet1.DisplayGridlines = False

        sheet1.Footer.Left = "3D-Move Analysis"
        ' &P is the Excel header/footer code for the current page number, so each printed page is
        ' numbered in the centre of the footer.
        sheet1.Footer.Center = "&P"
        sheet1.Footer.Right = "Input Summary"
        sheet1.PrintSetup.FooterMargin = 0.3 'Set footer margin
        sheet1.SetMargin(MarginType.TopMargin, 0.75) 'Set top margin
        sheet1.SetMargin(MarginType.BottomMargin, 0.6) 'Set bottom margin
        sheet1.SetMargin(MarginType.LeftMargin, 0.7) 'Set left margin
        sheet1.SetMargin(MarginType.RightMargin, 0.5) 'Set right margin

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Return
        End If
        Dim rowindex1 As Integer = 0
        ' Both Do...Loop Until loops run their index from 0 to 60 inclusive, creating 61 x 61 =
        ' 3721 cells and giving rows 0–60 a 15-point height. The cells must exist because the box
        ' and header cells below are fetched with GetRow(...).GetCell(...), which return Nothing
        ' for rows or cells never created; the fixed lookups at rows 5, 6 and 17 lie inside this
        ' grid.
        Do
            Dim colindex1 As Integer = 0
            Do
                Dim row1 As HSSFRow = sheet1.GetOrCreateRow(rowindex1)
                Dim cell1 As HSSFCell = row1.CreateCell(colindex1)
                sheet1.GetOrCreateRow(rowindex1).HeightInPoints = 15
                colindex1 = colindex1 + 1
            Loop Until colindex1 > 60
            rowindex1 = rowindex1 + 1
        Loop Until rowindex1 > 60
        ' Row 1 holds the main title, so it is raised to 18 points after the loop set every row to
        ' 15.
        sheet1.GetOrCreateRow(1).HeightInPoints = 18
        ' Widths are in 1/256ths of a character, so column 0 is a 2-character gutter and columns
        ' 1–50 are each 717/256 ≈ 2.8 characters wide. Table fields span runs of six of these
        ' narrow columns (2–7, 8–13, 14–19, 20–25).
        sheet1.SetColumnWidth(0, 512)

        Dim ColIndex01 As Integer = 1
        Do
            sheet1.SetColumnWidth(ColIndex01, 717)
            ColIndex01 = ColIndex01 + 1
        Loop Until ColIndex01 > 50

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Return
        End If

        Dim row011 As HSSFRow = sheet1.GetOrCreateRow(1) 'NOTE THAT ONE WORKSHEET IS BROKEN UP INTO SEVERAL PARTS, CANNOT USE HEIGHT VALUE TO INSERT PICTURES. 
        Dim cell011 As HSSFCell = row011.CreateCell(1)
        ' The title goes in row 1, column 1 (cell B2), the only row given the taller height.
        cell011.SetCellValue("Individual Response Points - Static")
        MainHeadingFont(wb, cell011)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Return
        End If
        Dim sName1 As String
        sName1 = GlobVar_frm01_1.sIMAGESFOLDER & "ResSTIR.jpg"
        Dim patriarch1 As HSSFPatriarch = sheet1.CreateDrawingPatriarch()
        ' Arguments are dx1, dy1, dx2, dy2, col1, row1, col2, row2. With zero offsets the image is
        ' stretched over the box from the top-left of column 1, row 3 to the top-left of column
        ' 16, row 14: 15 narrow columns by 11 rows of 15 points. AnchorType 2 lets the image move
        ' with cells but not resize with them.
        Dim anchor1 As New HSSFClientAnchor(0, 0, 0, 0, 1, 3, 16, 14)
        anchor1.AnchorType = 2
        ' The value from LoadImage is the workbook picture index that the new shape refers to.
        Dim picture1 As HSSFPicture = patriarch1.CreatePicture(anchor1, LoadImage(sName1, wb))
        picture1.LineStyle = HSSFShape.LINESTYLE_SOLID

        ' Arguments here read as sheet, first row, first column, last row, last column. Text is
        ' written afterwards to each box's top-left cell, which is why the next line fetches row
        ' 5, column 2.
        MCThinBorderTaTitleCC(sheet1, 5, 2, 5, 7)
        Dim cell0001 As HSSFCell = sheet1.GetRow(5).GetCell(2)
        cell0001.SetCellValue(" ")

        MCThinBorderTaTitleCC(sheet1, 17, 2, 18, 7)
        Dim cell025 As HSSFCell = sheet1.GetRow(17).GetCell(2)
        ' The column headers take rows 17–18, so data rows begin at row 19.
        cell025.SetCellValue("Point No")
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Return
        End If

        MCThinBorderTaTitleCC(sheet1, 17, 8, 18, 13)
        Dim cell026 As HSSFCell = sheet1.GetRow(17).GetCell(8)
        ' Each coordinate header carries the length unit from GlobVar_frm02.sLENGTHUNIT, so every
        ' coordinate in the table is shown in that one unit.
        cell026.SetCellValue("X-Coord (" & GlobVar_frm02.sLENGTHUNIT & ")")
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Return
        End If

        MCThinBorderTaTitleCC(sheet1, 17, 14, 18, 19)
        Dim cell027 As HSSFCell = sheet1.GetRow(17).GetCell(14)
        cell027.SetCellValue("Y-Coord (" & GlobVar_frm02.sLENGTHUNIT & ")")
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Return
        End If

        MCThinBorderTaTitleCC(sheet1, 17, 20, 18, 25)
        Dim cell028 As HSSFCell = sheet1.GetRow(17).GetCell(20)
        cell028.SetCellValue("Z-Coord (" & GlobVar_frm02.sLENGTHUNIT & ")")
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Return
        End If

        MCThinBorderTaNText(sheet1, 6, 2, 6, 7)
        Dim cell029 As HSSFCell = sheet1.GetRow(6).GetCell(2)
        cell029.SetCellValue(" ")

        ' Point NI (0-based) goes to row 19 + NI and is labelled NI + 1. For example, the third
        ' point (NI = 2) lands on row 21 labelled "3". With iRESSTATICINO = 0 the body never runs
        ' and only the empty header is drawn. Each coordinate array needs at least iRESSTATICINO
        ' entries.
        For NI = 0 To GlobVar_frm12.iRESSTATICINO - 1
            MCThinBorderTaNText(sheet1, 19 + NI, 2, 19 + NI, 7)
            Dim cell030 As HSSFCell = sheet1.GetRow(19 + NI).GetCell(2)
            cell030.SetCellValue(CStr(NI + 1))
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If

            MCThinBorderTaNText(sheet1, 19 + NI, 8, 19 + NI, 13)
            Dim cell031 As HSSFCell = sheet1.GetRow(19 + NI).GetCell(8)
            ' CStr turns each coordinate into text using the current culture, so the cells hold
            ' strings rather than numbers, and the decimal separator follows the machine's
            ' regional settings.
            cell031.SetCellValue(CStr(GlobVar_frm12.dRESSTATICIX(NI)))
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If

            MCThinBorderTaNText(sheet1, 19 + NI, 14, 19 + NI, 19)
            Dim cell032 As HSSFCell = sheet1.GetRow(19 + NI).GetCell(14)
            cell032.SetCellValue(CStr(GlobVar_frm12.dRESSTATICIY(NI)))
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If

            MCThinBorderTaNText(sheet1, 19 + NI, 20, 19 + NI, 25)
            Dim cell033 As HSSFCell = sheet1.GetRow(19 + NI).GetCell(20)
            cell033.SetCellValue(CStr(GlobVar_frm12.dRESSTATICIZ(NI)))
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If
        Next NI

        ' The first outline frames the two header rows only. The second frames the header plus
        ' data through row 18 + count; for example, 5 points gives rows 17–23. With no points,
        ' both outlines cover the same area.
        OutLineBorder(sheet1, 17, 2, 18, 25)
        OutLineBorder(sheet1, 17, 2, 18 + GlobVar_frm12.iRESSTATICINO, 25)
        ' Frames rows 0–46 and columns 0–32 as the page border. This 47-row height is the same
        ' page step the data-array sheet uses.
        OutLineBorder(sheet1, 0, 0, 46, 32)

    End Sub
#End Region

#Region "11.2 Response-Static Data Array"
    ''' <summary>
    ''' Writes the "Response- Static DArray" sheet. For each static response data array it writes a
    ''' labelled block with the local origin (Ymin, Zmin), the end point (Ymax, Zmax) and the X
    ''' offset. Four blocks are stacked per 47-row page, and the title, array count and image repeat
    ''' at the top of every page.
    ''' </summary>
    Public Sub WriteXLNP_ResStaticDArray()
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Return
        End If
        Globvar_frm01.sXLRESPONSE = "Response- Static DArray"
        Dim sheet1 As HSSFSheet = wb.CreateSheet("Response- Static DArray")
        sheet1.DisplayGridlines = False

        sheet1.Footer.Left = "3D-Move Analysis"
        sheet1.Footer.Center = "&P"
        sheet1.Footer.Right = "Input Summary"
        sheet1.PrintSetup.FooterMargin = 0.3 'Set footer margin
        sheet1.SetMargin(MarginType.TopMargin, 0.75) 'Set top margin
        sheet1.SetMargin(MarginType.BottomMargin, 0.6) 'Set bottom margin
        sheet1.SetMargin(MarginType.LeftMargin, 0.7) 'Set left margin
        sheet1.SetMargin(MarginType.RightMargin, 0.5) 'Set right margin

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Return
        End If
        ' As on the individual sheet, this loop covers rows 0–60 only, so just the first page and
        ' part of the second get the 15-point rows. Later pages' rows are reached only through
        ' GetOrCreateRow in the block code.
        Dim rowindex1 As Integer = 0
        Do
            Dim colindex1 As Integer = 0
            Do
                Dim row1 As HSSFRow = sheet1.GetOrCreateRow(rowindex1)
                Dim cell1 As HSSFCell = row1.CreateCell(colindex1)
                sheet1.GetOrCreateRow(rowindex1).HeightInPoints = 15
                colindex1 = colindex1 + 1
            Loop Until colindex1 > 60
            rowindex1 = rowindex1 + 1
        Loop Until rowindex1 > 60
        sheet1.GetOrCreateRow(1).HeightInPoints = 18
        sheet1.SetColumnWidth(0, 512)

        Dim ColIndex01 As Integer = 1
        Do
            sheet1.SetColumnWidth(ColIndex01, 717)
            ColIndex01 = ColIndex01 + 1
        Loop Until ColIndex01 > 50

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Return
        End If
        ' RowAddOn01 is the first row of the current page (0, 47, 94, ...).
        ' ProcessCountStaticDArray counts blocks already placed on that page (0–3). YIncrement02
        ' is the current block's offset within the page (0, 10, 20 or 30). Every block row below
        ' is page start + block offset + a fixed row number.
        Dim RowAddOn01 As Integer = 0
        Dim ProcessCountStaticDArray As Integer = 0
        Dim YIncrement01 As Integer = 0
        Dim YIncrement02 As Integer = 0


        ' With iRESSTATICNOOFARRAY = 0 the loop never runs, and the sheet keeps only its setup,
        ' with no title, image or border.
        For NumStaticDArray = 0 To GlobVar_frm12.iRESSTATICNOOFARRAY - 1
            ' Only the first block of a page writes the page header: title on row 1, description
            ' on row 3, array count on row 4, plus the image, all shifted down by RowAddOn01.
            If ProcessCountStaticDArray = 0 Then
                Dim row0011 As HSSFRow = sheet1.GetOrCreateRow(1 + RowAddOn01) 'NOTE THAT ONE WORKSHEET IS BROKEN UP INTO SEVERAL PARTS, CANNOT USE HEIGHT VALUE TO INSERT PICTURES. 
                Dim cell0011 As HSSFCell = row0011.CreateCell(1)
                cell0011.SetCellValue("Data Array Response Points - Static")
                MainHeadingFont(wb, cell0011)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Return
                End If

                Dim row012 As HSSFRow = sheet1.GetOrCreateRow(3 + RowAddOn01)
                Dim cell012 As HSSFCell = row012.CreateCell(1)
                cell012.SetCellValue("Multiple Points selected using an array format")
                NormalTextFontL(wb, cell012)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Return
                End If

                Dim row013 As HSSFRow = sheet1.GetOrCreateRow(4 + RowAddOn01)
                Dim cell013 As HSSFCell = row013.CreateCell(1)
                cell013.SetCellValue("No of Array")
                NormalTextFontL(wb, cell013)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Return
                End If
                Dim row014 As HSSFRow = sheet1.GetOrCreateRow(4 + RowAddOn01)
                Dim cell014 As HSSFCell = row014.CreateCell(6)
                cell014.SetCellValue("=")
                NormalTextFontL(wb, cell014)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Return
                End If
                ' Columns 7–9 are merged and the value is written into column 7, since a merged
                ' region displays the content of its top-left cell.
                NMergeCellsCAlign(sheet1, 4 + RowAddOn01, 7, 4 + RowAddOn01, 9)
                Dim row015 As HSSFRow = sheet1.GetOrCreateRow(4 + RowAddOn01)
                Dim cell015 As HSSFCell = row015.CreateCell(7)
                ' The figure is the total number of arrays, so every page repeats the same count.
                cell015.SetCellValue(CStr(GlobVar_frm12.iRESSTATICNOOFARRAY))
                NormalTextFontC(wb, cell015)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Return
                End If

                'These are pictures file and sheet inputs
                Dim sName1 As String
                sName1 = GlobVar_frm01_1.sIMAGESFOLDER & "ResSTDP.jpg"
                Dim patriarch1 As HSSFPatriarch = sheet1.CreateDrawingPatriarch()
                Dim anchor1 As New HSSFClientAnchor(0, 0, 0, 255, 2, 9 + RowAddOn01, 17, 15 + RowAddOn01)
                anchor1.AnchorType = 2
                Dim picture1 As HSSFPicture = patriarch1.CreatePicture(anchor1, LoadImage(sName1, wb))
                ' Resize() recomputes the lower-right corner from the image's own size, so only
                ' the top-left anchor at column 2, row 9 of the block is kept from the values above.
                picture1.Resize()
                picture1.LineStyle = HSSFShape.LINESTYLE_SOLID
            End If


            ' Fixed rows within a block: heading 6, location title 7, origin title 8, Ymin/Zmin 9,
            ' end-point title 11, Ymax/Zmax 12, offset 14. For example, the sixth array
            ' (NumStaticDArray = 5) is the second block of the second page, so RowAddOn01 = 47 and
            ' YIncrement02 = 10, and its heading lands on row 6 + 47 + 10 = 63.
            Dim row0101 As HSSFRow = sheet1.GetOrCreateRow(6 + RowAddOn01 + YIncrement02)
            Dim cell0101 As HSSFCell = row0101.CreateCell(1)
            cell0101.SetCellValue("Response Data Array No " & CStr(NumStaticDArray + 1))
            SubHeadingFont(wb, cell0101)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If

            Dim row0102 As HSSFRow = sheet1.GetOrCreateRow(7 + RowAddOn01 + YIncrement02)
            Dim cell0102 As HSSFCell = row0102.CreateCell(1)
            cell0102.SetCellValue(" Location of Data Array")
            SubHeadingFont(wb, cell0102)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If

            Dim row0103 As HSSFRow = sheet1.GetOrCreateRow(8 + RowAddOn01 + YIncrement02)
            Dim cell0103 As HSSFCell = row0103.CreateCell(2)
            cell0103.SetCellValue("Global Coor of the Local Origin O'")
            SubSubHeadingFont(wb, cell0103)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If

            Dim row0104 As HSSFRow = sheet1.GetOrCreateRow(9 + RowAddOn01 + YIncrement02)
            Dim cell0104 As HSSFCell = row0104.CreateCell(2)
            cell0104.SetCellValue("Ymin")
            NormalTextFontL(wb, cell0104)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If

            Dim row0105 As HSSFRow = sheet1.GetOrCreateRow(9 + RowAddOn01 + YIncrement02)
            Dim cell0105 As HSSFCell = row0105.CreateCell(4)
            cell0105.SetCellValue("=")
            NormalTextFontL(wb, cell0105)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If
            ' Each value sits in a merged three-column field (5–7 for Y, 15–17 for Z) and is
            ' written at the field's left column, with the unit just after it. The same layout
            ' repeats on row 12 for the end point.
            NMergeCellsCAlign(sheet1, 9 + RowAddOn01 + YIncrement02, 5, 9 + RowAddOn01 + YIncrement02, 7)

            Dim row0106 As HSSFRow = sheet1.GetOrCreateRow(9 + RowAddOn01 + YIncrement02)
            Dim cell0106 As HSSFCell = row0106.CreateCell(5)
            cell0106.SetCellValue(CStr(GlobVar_frm12.dRESSTATICDYMIN(NumStaticDArray)))
            NormalTextFontC(wb, cell0106)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If

            NMergeCellsLAlign(sheet1, 9 + RowAddOn01 + YIncrement02, 8, 9 + RowAddOn01 + YIncrement02, 9)
            Dim row0107 As HSSFRow = sheet1.GetOrCreateRow(9 + RowAddOn01 + YIncrement02)
            Dim cell0107 As HSSFCell = row0107.CreateCell(8)
            cell0107.SetCellValue(GlobVar_frm02.sLENGTHUNIT)
            NormalTextFontL(wb, cell0107)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If

            Dim row0108 As HSSFRow = sheet1.GetOrCreateRow(9 + RowAddOn01 + YIncrement02)
            Dim cell0108 As HSSFCell = row0108.CreateCell(11)
            cell0108.SetCellValue("Zmin")
            NormalTextFontL(wb, cell0108)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If

            Dim row0109 As HSSFRow = sheet1.GetOrCreateRow(9 + RowAddOn01 + YIncrement02)
            Dim cell0109 As HSSFCell = row0109.CreateCell(14)
            cell0109.SetCellValue("=")
            NormalTextFontL(wb, cell0109)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If
            NMergeCellsLAlign(sheet1, 9 + RowAddOn01 + YIncrement02, 15, 9 + RowAddOn01 + YIncrement02, 17)

            Dim row0110 As HSSFRow = sheet1.GetOrCreateRow(9 + RowAddOn01 + YIncrement02)
            Dim cell0110 As HSSFCell = row0110.CreateCell(15)
            cell0110.SetCellValue(CStr(GlobVar_frm12.dRESSTATICDZMIN(NumStaticDArray)))
            NormalTextFontC(wb, cell0110)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If

            Dim row0111 As HSSFRow = sheet1.GetOrCreateRow(9 + RowAddOn01 + YIncrement02)
            Dim cell0111 As HSSFCell = row0111.CreateCell(18)
            cell0111.SetCellValue(GlobVar_frm02.sLENGTHUNIT)
            NormalTextFontL(wb, cell0111)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If

            Dim row0112 As HSSFRow = sheet1.GetOrCreateRow(11 + RowAddOn01 + YIncrement02)
            Dim cell0112 As HSSFCell = row0112.CreateCell(2)
            cell0112.SetCellValue("Global Coordinate of the End Point of Response Data Array")
            SubSubHeadingFont(wb, cell0112)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If

            Dim row0113 As HSSFRow = sheet1.GetOrCreateRow(12 + RowAddOn01 + YIncrement02)
            Dim cell0113 As HSSFCell = row0113.CreateCell(2)
            cell0113.SetCellValue("Ymax")
            NormalTextFontL(wb, cell0113)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If

            Dim row0114 As HSSFRow = sheet1.GetOrCreateRow(12 + RowAddOn01 + YIncrement02)
            Dim cell0114 As HSSFCell = row0114.CreateCell(4)
            cell0114.SetCellValue("=")
            NormalTextFontC(wb, cell0114)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If
            NMergeCellsLAlign(sheet1, 12 + RowAddOn01 + YIncrement02, 5, 12 + RowAddOn01 + YIncrement02, 7)


            Dim row0115 As HSSFRow = sheet1.GetOrCreateRow(12 + RowAddOn01 + YIncrement02)
            Dim cell0115 As HSSFCell = row0115.CreateCell(5)
            cell0115.SetCellValue(CStr(GlobVar_frm12.dRESSTATICDYMAX(NumStaticDArray)))
            NormalTextFontC(wb, cell0115)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If

            Dim row0116 As HSSFRow = sheet1.GetOrCreateRow(12 + RowAddOn01 + YIncrement02)
            Dim cell0116 As HSSFCell = row0116.CreateCell(8)
            cell0116.SetCellValue(GlobVar_frm02.sLENGTHUNIT)
            NormalTextFontC(wb, cell0116)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If

            Dim row0117 As HSSFRow = sheet1.GetOrCreateRow(12 + RowAddOn01 + YIncrement02)
            Dim cell0117 As HSSFCell = row0117.CreateCell(12)
            cell0117.SetCellValue("Zmax")
            NormalTextFontL(wb, cell0117)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If

            Dim row0118 As HSSFRow = sheet1.GetOrCreateRow(12 + RowAddOn01 + YIncrement02)
            Dim cell0118 As HSSFCell = row0118.CreateCell(14)
            cell0118.SetCellValue("=")
            NormalTextFontL(wb, cell0118)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If
            NMergeCellsCAlign(sheet1, 12 + RowAddOn01 + YIncrement02, 15, 12 + RowAddOn01 + YIncrement02, 17)

            Dim row0119 As HSSFRow = sheet1.GetOrCreateRow(12 + RowAddOn01 + YIncrement02)
            Dim cell0119 As HSSFCell = row0119.CreateCell(15)
            cell0119.SetCellValue(CStr(GlobVar_frm12.dRESSTATICDZMAX(NumStaticDArray)))
            NormalTextFontC(wb, cell0119)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If

            Dim row0120 As HSSFRow = sheet1.GetOrCreateRow(12 + RowAddOn01 + YIncrement02)
            Dim cell0120 As HSSFCell = row0120.CreateCell(18)
            cell0120.SetCellValue(GlobVar_frm02.sLENGTHUNIT)
            NormalTextFontL(wb, cell0120)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If


            Dim row0121 As HSSFRow = sheet1.GetOrCreateRow(14 + RowAddOn01 + YIncrement02)
            Dim cell0121 As HSSFCell = row0121.CreateCell(2)
            cell0121.SetCellValue(" Offset from Origin  ,      Xoff")
            NormalTextFontL(wb, cell0121)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If


            Dim row0122 As HSSFRow = sheet1.GetOrCreateRow(14 + RowAddOn01 + YIncrement02)
            Dim cell0122 As HSSFCell = row0122.CreateCell(11)
            cell0122.SetCellValue("=")
            NormalTextFontL(wb, cell0122)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If
            ' The X offset value occupies merged columns 12–14 on the block's offset row, with "="
            ' in column 11 and the unit in column 15.
            NMergeCellsCAlign(sheet1, 14 + RowAddOn01 + YIncrement02, 12, 14 + RowAddOn01 + YIncrement02, 14)

            Dim row0123 As HSSFRow = sheet1.GetOrCreateRow(14 + RowAddOn01 + YIncrement02)
            Dim cell0123 As HSSFCell = row0123.CreateCell(12)
            cell0123.SetCellValue(CStr(GlobVar_frm12.dRESSTATICDXOFF(NumStaticDArray)))
            NormalTextFontC(wb, cell0123)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If

            Dim row0124 As HSSFRow = sheet1.GetOrCreateRow(14 + RowAddOn01 + YIncrement02)
            Dim cell0124 As HSSFCell = row0124.CreateCell(15)
            cell0124.SetCellValue(GlobVar_frm02.sLENGTHUNIT)
            NormalTextFontL(wb, cell0124)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If

            ' Advances the position after each block. After the first block on a page, the page
            ' border is drawn over rows RowAddOn01 to RowAddOn01 + 46, even if fewer blocks
            ' follow. The second, third and fourth blocks go 10, 20 and 30 rows down. After the
            ' fourth, the counter returns to 0 and RowAddOn01 grows by 47, so the next array
            ' starts a fresh page with its own header, image and border. For example, 5 arrays put
            ' four blocks on rows 0–46 and the fifth heading on row 53.
            ProcessCountStaticDArray = ProcessCountStaticDArray + 1
            If ProcessCountStaticDArray = 1 Then
                YIncrement02 = 10
                OutLineBorder(sheet1, 0 + RowAddOn01, 0, 46 + RowAddOn01, 32)
            ElseIf ProcessCountStaticDArray = 2 Then
                YIncrement02 = 20
            ElseIf ProcessCountStaticDArray = 3 Then
                YIncrement02 = 30
            ElseIf ProcessCountStaticDArray = 4 Then
                ProcessCountStaticDArray = 0
                RowAddOn01 = RowAddOn01 + 47
                YIncrement02 = 0
            End If


        Next NumStaticDArray


    End Sub
#End Region

#Region "11.3 Response- Dynamic Indi"
    ''' <summary>
    ''' Writes the "Response- Dynamic Indi" sheet with the same layout as the static individual
    ''' sheet but from GlobVar_frm13. The table has only Y and Z coordinate columns, so it ends at
    ''' column 19 instead of 25.
    ''' </summary>
    Public Sub WriteXLNP_ResDYIndi()
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Return
        End If
        Globvar_frm01.sXLRESPONSE = "Response- Dynamic Indi"
        Dim sheet1 As HSSFSheet = wb.CreateSheet("Response- Dynamic Indi")
        sheet1.DisplayGridlines = False

        sheet1.Footer.Left = "3D-Move Analysis"
        sheet1.Footer.Center = "&P"
        sheet1.Footer.Right = "Input Summary"
        sheet1.PrintSetup.FooterMargin = 0.3 'Set footer margin
        sheet1.SetMargin(MarginType.TopMargin, 0.75) 'Set top margin
        sheet1.SetMargin(MarginType.BottomMargin, 0.6) 'Set bottom margin
        sheet1.SetMargin(MarginType.LeftMargin, 0.7) 'Set left margin
        sheet1.SetMargin(MarginType.RightMargin, 0.5) 'Set right margin

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Return
        End If
        Dim rowindex1 As Integer = 0
        Do
            Dim colindex1 As Integer = 0
            Do
                Dim row1 As HSSFRow = sheet1.GetOrCreateRow(rowindex1)
                Dim cell1 As HSSFCell = row1.CreateCell(colindex1)
                sheet1.GetOrCreateRow(rowindex1).HeightInPoints = 15
                colindex1 = colindex1 + 1
            Loop Until colindex1 > 60
            rowindex1 = rowindex1 + 1
        Loop Until rowindex1 > 60
        sheet1.GetOrCreateRow(1).HeightInPoints = 18
        sheet1.SetColumnWidth(0, 512)

        Dim ColIndex01 As Integer = 1
        Do
            sheet1.SetColumnWidth(ColIndex01, 717)
            ColIndex01 = ColIndex01 + 1
        Loop Until ColIndex01 > 50

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Return
        End If

        Dim row011 As HSSFRow = sheet1.GetOrCreateRow(1) 'NOTE THAT ONE WORKSHEET IS BROKEN UP INTO SEVERAL PARTS, CANNOT USE HEIGHT VALUE TO INSERT PICTURES. 
        Dim cell011 As HSSFCell = row011.CreateCell(1)
        cell011.SetCellValue("Individual Response Points - Dynamic")
        MainHeadingFont(wb, cell011)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Return
        End If

        Dim sName1 As String
        sName1 = GlobVar_frm01_1.sIMAGESFOLDER & "ResDYIR.jpg"
        Dim patriarch1 As HSSFPatriarch = sheet1.CreateDrawingPatriarch()
        Dim anchor1 As New HSSFClientAnchor(0, 0, 0, 0, 1, 3, 16, 14)
        anchor1.AnchorType = 2
        Dim picture1 As HSSFPicture = patriarch1.CreatePicture(anchor1, LoadImage(sName1, wb))
        picture1.LineStyle = HSSFShape.LINESTYLE_SOLID

        MCThinBorderTaTitleCC(sheet1, 5, 2, 5, 7)
        Dim cell0001 As HSSFCell = sheet1.GetRow(5).GetCell(2)
        cell0001.SetCellValue(" ")

        MCThinBorderTaTitleCC(sheet1, 17, 2, 18, 7)
        Dim cell025 As HSSFCell = sheet1.GetRow(17).GetCell(2)
        cell025.SetCellValue("Point No")
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Return
        End If

        MCThinBorderTaTitleCC(sheet1, 17, 8, 18, 13)
        Dim cell026 As HSSFCell = sheet1.GetRow(17).GetCell(8)
        ' Here the second field (columns 8–13) holds Y and the third (14–19) holds Z; there is no
        ' X column.
        cell026.SetCellValue("Y-Coord (" & GlobVar_frm02.sLENGTHUNIT & ")")
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Return
        End If

        MCThinBorderTaTitleCC(sheet1, 17, 14, 18, 19)
        Dim cell027 As HSSFCell = sheet1.GetRow(17).GetCell(14)
        cell027.SetCellValue("Z-Coord (" & GlobVar_frm02.sLENGTHUNIT & ")")
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Return
        End If

        MCThinBorderTaNText(sheet1, 6, 2, 6, 7)
        Dim cell029 As HSSFCell = sheet1.GetRow(6).GetCell(2)
        cell029.SetCellValue(" ")

        ' Point nI goes to row 19 + nI, labelled nI + 1. GlobVar_frm13.iRESDYINO sets the count,
        ' and dRESDYIY and dRESDYIZ need at least that many entries. A zero count leaves only the
        ' header.
        For nI = 0 To GlobVar_frm13.iRESDYINO - 1
            MCThinBorderTaNText(sheet1, 19 + nI, 2, 19 + nI, 7)
            Dim cell030 As HSSFCell = sheet1.GetRow(19 + nI).GetCell(2)
            cell030.SetCellValue(CStr(nI + 1))
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If


            MCThinBorderTaNText(sheet1, 19 + nI, 8, 19 + nI, 13)
            Dim cell031 As HSSFCell = sheet1.GetRow(19 + nI).GetCell(8)
            cell031.SetCellValue(CStr(GlobVar_frm13.dRESDYIY(nI)))
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If

            MCThinBorderTaNText(sheet1, 19 + nI, 14, 19 + nI, 19)
            Dim cell032 As HSSFCell = sheet1.GetRow(19 + nI).GetCell(14)
            cell032.SetCellValue(CStr(GlobVar_frm13.dRESDYIZ(nI)))
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Return
            End If
        Next


        ' The outlines match the narrower table: the header rows 17–18, then header plus data
        ' through row 18 + count, both over columns 2–19. The page frame then covers rows 0–46 by
        ' columns 0–32.
        OutLineBorder(sheet1, 17, 2, 18, 19)
        OutLineBorder(sheet1, 17, 2, 18 + GlobVar_frm13.iRESDYINO, 19)
        OutLineBorder(sheet1, 0, 0, 46, 32)

    End Sub
#End Region

#End Region

End Class
