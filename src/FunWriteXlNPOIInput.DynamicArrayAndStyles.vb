' Builds the "Response- Dynamic DArray" worksheet of an NPOI .xls workbook, which lists the Y and
' Z extents of each response data array. The same code supplies the font, style, alignment, merge
' and picture helpers that the sheet writers call. WriteXLNP_ResDYDArray places arrays four to a
' 47-row block and writes a heading, the array count and a picture at the top of each block. It
' polls iCANCELBG between steps so that a cancel can stop it partway through. The *Font* helpers
' give each cell a new font and a style from NewStyle, which first runs MergeAlikeStyles to fold
' duplicates together once the workbook holds more than 3000 styles, while the Table*, H*Align and
' *MBorderCenter helpers edit the style a cell already has. The code shares its state through
' class fields such as wb, the fontN and cellstyleN slots, and the iCANCELBG and
' iCANCELWRITEXLINPUT flags.
Imports System.Math
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Windows.Forms.VisualStyles
Imports System.IO
Imports System.Reflection.MethodBase

Imports Microsoft.Office.Interop
Imports NPOI.HSSF.Model
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.HPSF
Imports NPOI.POIFS
Imports NPOI.Util

Partial Public Class FunWriteXlNPOIInput

    ''' <summary>
    ''' Writes one sheet covering all iNOOFARRAY arrays. With iNOOFARRAY = 0 the loop never runs, so
    ''' the sheet keeps only its page setup, blank cells and column widths, with no heading.
    ''' </summary>
    Public Sub WriteXLNP_ResDYDArray()
        Dim cells As HSSFCell
        Dim TotalSpACol1 As Integer
        Dim panels1_3, panels4_6, iDYDEndRow As Integer
        Dim ws As HSSFSheet
        Dim r, c, L As Integer
        Dim anchor As HSSFClientAnchor
        Dim filename As String
        Dim patriarch As HSSFPatriarch
        Dim picture As HSSFPicture

        ' Each check like this polls iCANCELBG. On a cancel it sets iCANCELWRITEXLINPUT = 1 for
        ' the caller and returns, leaving any sheet already created in wb partly written.
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event

        ' sXLRESPONSE records the name of the sheet being written and is kept equal to the
        ' CreateSheet argument below.
        sXLRESPONSE = "Response- Dynamic DArray"
        ' CreateSheet rejects a name the workbook already has, so running this twice on one
        ' workbook fails here.
        ws = wb.CreateSheet("Response- Dynamic DArray")
        ws.DisplayGridlines = False                                 'remove gridlines
        ws.Footer.Left = "3D-Move Analysis"
        ' &P is the Excel footer code for the current page number.
        ws.Footer.Center = "&P"
        ws.Footer.Right = "Input Summary"
        ' The footer margin and the page margins below are given in inches.
        ws.PrintSetup.FooterMargin = 0.3
        ws.SetMargin(MarginType.TopMargin, 0.75)
        ws.SetMargin(MarginType.BottomMargin, 0.6)
        ws.SetMargin(MarginType.LeftMargin, 0.7)
        ws.SetMargin(MarginType.RightMargin, 0.5)

        '-----------------------------------------------------------------------------
        '
        '                  Response- Dynamic DArray
        '
        '-----------------------------------------------------------------------------
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event
        ' Pre-creates rows and columns 0 to 60 with a 15-point height. The second block runs from
        ' row 47 to row 93, so its rows past 60 are made later by GetOrCreateRow and keep the
        ' default height.
        For r = 0 To 60   'rows
            For c = 0 To 60   ' columns
                ws.GetOrCreateRow(r).CreateCell(c)
                ws.GetOrCreateRow(r).HeightInPoints = 15
            Next
        Next
        ' Row 1 holds the first block's 18-point main heading, so it is raised above the 15 points
        ' set in the loop.
        ws.GetOrCreateRow(1).HeightInPoints = 18
        ' Column widths are in 1/256 of a character: 512 is two characters and 717 about 2.8. This
        ' makes a narrow grid on which every label and value is placed by column index and merged
        ' region.
        ws.SetColumnWidth(0, 512)
        For c = 1 To 50 'columns
            ws.SetColumnWidth(c, 717)
        Next
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event
        ' panels1_3 is the first row of the current 47-row block, and panels4_6 counts the arrays
        ' already placed in that block (0 to 3). TotalSpACol1 is the current array's row offset
        ' inside the block, 10 rows per array.
        panels1_3 = 0 : panels4_6 = 0 : TotalSpACol1 = 0 : iDYDEndRow = 0
        For L = 0 To iNOOFARRAY - 1                   'Loop for each response data array
            ' Only the first array of each block writes the block heading, the array count and the
            ' picture; later arrays in the block go straight to their own rows.
            If panels4_6 = 0 Then
                cells = ws.GetOrCreateRow(1 + panels1_3).CreateCell(1)
                cells.SetCellValue("Data Array Response Points - Dynamic")
                MainHeadingFont(wb, cells)
                If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event
                cells = ws.GetOrCreateRow(3 + panels1_3).CreateCell(1)
                cells.SetCellValue("Multiple Points selected using an array format")
                NormalTextFontL(wb, cells)
                If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event
                cells = ws.GetOrCreateRow(4 + panels1_3).CreateCell(1)
                cells.SetCellValue("No of Array")
                NormalTextFontL(wb, cells)
                If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event
                cells = ws.GetOrCreateRow(4 + panels1_3).CreateCell(6)
                cells.SetCellValue("=")
                NormalTextFontL(wb, cells)
                If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event
                ' The count value fills the merged columns 7 to 9 of the "No of Array" row, after
                ' the "=" in column 6.
                NMergeCellsCAlign(ws, 4 + panels1_3, 7, 4 + panels1_3, 9)
                cells = ws.GetOrCreateRow(4 + panels1_3).CreateCell(7)
                ' The count, like every coordinate value below, is written as text through CStr,
                ' so the cell holds a string rather than a number.
                cells.SetCellValue(CStr(iNOOFARRAY))
                NormalTextFontC(wb, cells)
                If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event

                ' sIMAGESFOLDER is joined without a separator, so it must already end in one for
                ' the path to resolve.
                filename = sIMAGESFOLDER & "ResDYDP.jpg"
                patriarch = ws.CreateDrawingPatriarch()
                ' Arguments are dx1, dy1, dx2, dy2, col1, row1, col2, row2. The top-left corner is
                ' at column 2, row 9 of the block. In HSSF, dy runs 0 to 255 within a row, so 255 is
                ' the row's bottom edge.
                anchor = New HSSFClientAnchor(0, 0, 0, 255I, 2I, 9I + panels1_3, 17I, 15I + panels1_3)
                anchor.AnchorType = 2
                picture = patriarch.CreatePicture(anchor, LoadImage(filename, wb))
                ' Resize sets the picture's size from the image itself, measured from the anchor's
                ' top-left corner, so the bottom-right corner given in the anchor does not decide
                ' the final size.
                picture.Resize()
                picture.LineStyle = HSSFShape.LINESTYLE_SOLID
            End If

            ' Each array takes ten rows starting at 6 + panels1_3 + TotalSpACol1. They hold the
            ' title, the location heading, the origin heading, the Ymin/Zmin row, a blank row, the
            ' end-point heading and the Ymax/Zmax row.
            cells = ws.GetOrCreateRow(6 + panels1_3 + TotalSpACol1).CreateCell(1)
            cells.SetCellValue("Response Data Array No " & CStr(L + 1))
            SubHeadingFont(wb, cells)
            If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event
            cells = ws.GetOrCreateRow(7 + panels1_3 + TotalSpACol1).CreateCell(1)
            cells.SetCellValue(" Location of Data Array")
            SubHeadingFont(wb, cells)
            If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event

            ' Coordinate rows share one column plan: label at 2, "=" at 4, value merged over 5 to
            ' 7 and unit from 8. On the Z side the "=" is at 14, the value is merged over 15 to 17
            ' and the unit is at 18.
            cells = ws.GetOrCreateRow(8 + panels1_3 + TotalSpACol1).CreateCell(2)
            cells.SetCellValue("Global Coor of the Local Origin O'")
            SubSubHeadingFont(wb, cells)
            If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event

            cells = ws.GetOrCreateRow(9 + panels1_3 + TotalSpACol1).CreateCell(2)
            cells.SetCellValue("Ymin")
            NormalTextFontL(wb, cells)
            If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event
            cells = ws.GetOrCreateRow(9 + panels1_3 + TotalSpACol1).CreateCell(4)
            cells.SetCellValue("=")
            NormalTextFontL(wb, cells)
            If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event
            ' Every row of the array includes TotalSpACol1. For the third array in the first block
            ' (panels4_6 = 2, TotalSpACol1 = 20), Ymin/Zmin go to row 29 and Ymax/Zmax to row 32.
            NMergeCellsCAlign(ws, 9 + panels1_3 + TotalSpACol1, 5, 9 + panels1_3 + TotalSpACol1, 7)
            cells = ws.GetOrCreateRow(9 + panels1_3 + TotalSpACol1).CreateCell(5)
            ' dRESDYDYMIN and the other three coordinate arrays are indexed by L, so each needs at
            ' least iNOOFARRAY entries or this line throws.
            cells.SetCellValue(CStr(dRESDYDYMIN(L)))
            NormalTextFontC(wb, cells)
            If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event
            NMergeCellsLAlign(ws, 9 + panels1_3 + TotalSpACol1, 8, 9 + panels1_3 + TotalSpACol1, 9)
            cells = ws.GetOrCreateRow(9 + panels1_3 + TotalSpACol1).CreateCell(8)
            cells.SetCellValue(sLENGTHUNIT)
            NormalTextFontL(wb, cells)
            If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event

            cells = ws.GetOrCreateRow(9 + panels1_3 + TotalSpACol1).CreateCell(11)
            cells.SetCellValue("Zmin")
            NormalTextFontL(wb, cells)
            If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event
            cells = ws.GetOrCreateRow(9 + panels1_3 + TotalSpACol1).CreateCell(14)
            cells.SetCellValue("=")
            NormalTextFontL(wb, cells)
            If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event
            NMergeCellsLAlign(ws, 9 + panels1_3 + TotalSpACol1, 15, 9 + panels1_3 + TotalSpACol1, 17)
            cells = ws.GetOrCreateRow(9 + panels1_3 + TotalSpACol1).CreateCell(15)
            cells.SetCellValue(CStr(dRESDYDZMIN(L)))
            NormalTextFontC(wb, cells)
            If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event
            cells = ws.GetOrCreateRow(9 + panels1_3 + TotalSpACol1).CreateCell(18)
            cells.SetCellValue(sLENGTHUNIT)
            NormalTextFontL(wb, cells)
            If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event

            '-----
            cells = ws.GetOrCreateRow(11 + panels1_3 + TotalSpACol1).CreateCell(2)
            ' The end-point heading and its Ymax/Zmax row sit three rows below the matching origin
            ' rows of the same array.
            cells.SetCellValue("Global Coordinate of the End Point of Response Data Array")
            SubSubHeadingFont(wb, cells)
            If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event

            cells = ws.GetOrCreateRow(12 + panels1_3 + TotalSpACol1).CreateCell(2)
            cells.SetCellValue("Ymax")
            NormalTextFontL(wb, cells)
            If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event
            cells = ws.GetOrCreateRow(12 + panels1_3 + TotalSpACol1).CreateCell(4)
            cells.SetCellValue("=")
            NormalTextFontC(wb, cells)
            If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event

            NMergeCellsLAlign(ws, 12 + panels1_3 + TotalSpACol1, 5, 12 + panels1_3 + TotalSpACol1, 7)
            cells = ws.GetOrCreateRow(12 + panels1_3 + TotalSpACol1).CreateCell(5)
            cells.SetCellValue(CStr(dRESDYDYMAX(L)))
            NormalTextFontC(wb, cells)
            If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event

            cells = ws.GetOrCreateRow(12 + panels1_3 + TotalSpACol1).CreateCell(8)
            cells.SetCellValue(sLENGTHUNIT)
            NormalTextFontC(wb, cells)
            If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event

            cells = ws.GetOrCreateRow(12 + panels1_3 + TotalSpACol1).CreateCell(12)
            cells.SetCellValue("Zmax")
            NormalTextFontL(wb, cells)
            If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event
            cells = ws.GetOrCreateRow(12 + panels1_3 + TotalSpACol1).CreateCell(14)
            cells.SetCellValue("=")
            NormalTextFontL(wb, cells)
            If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event
            NMergeCellsCAlign(ws, 12 + panels1_3 + TotalSpACol1, 15, 12 + panels1_3 + TotalSpACol1, 17)
            cells = ws.GetOrCreateRow(12 + panels1_3 + TotalSpACol1).CreateCell(15)
            cells.SetCellValue(CStr(dRESDYDZMAX(L)))
            NormalTextFontC(wb, cells)
            If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event
            cells = ws.GetOrCreateRow(12 + panels1_3 + TotalSpACol1).CreateCell(18)
            cells.SetCellValue(sLENGTHUNIT)
            NormalTextFontL(wb, cells)
            If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub      ' check for cancel event

            ' panels4_6 now counts the arrays placed in the current block and selects the next
            ' array's row offset; after the fourth array it wraps to a new block.
            panels4_6 += 1
            If panels4_6 = 1 Then
                TotalSpACol1 = 10
                ' The block outline is drawn once, after the block's first array, so a block
                ' holding a single array still gets it. It spans rows panels1_3 to panels1_3 + 46,
                ' matching the 47-row block step, and columns 0 to 32.
                OutLineBorder(ws, 0 + panels1_3, 0, 46 + panels1_3, 32)
            ElseIf panels4_6 = 2 Then
                TotalSpACol1 = 20
            ElseIf panels4_6 = 3 Then
                TotalSpACol1 = 30
            ElseIf panels4_6 = 4 Then
                ' Example: after the fourth array (L = 3), panels1_3 becomes 47. The fifth array
                ' then writes the block heading at row 48, its title at row 53 and its Ymin row at
                ' row 56.
                panels4_6 = 0
                panels1_3 += 47
                TotalSpACol1 = 0

            End If
        Next L      'For L = 0 To NoOfArray - 1 loop ends here

    End Sub

    ''' <summary>
    ''' Reads the whole file and registers it as a bitmap (DIB) for a .bmp file, else as a JPEG. A
    ''' missing file throws. A file over Int32.MaxValue bytes overflows the CInt/CType conversion and throws.
    ''' </summary>
    Public Shared Function LoadImage(ByVal path As String, ByVal wb As HSSFWorkbook) As Integer
        Dim file As FileStream = New FileStream(path, FileMode.Open, FileAccess.Read)
        Dim buffer As Byte() = New Byte(CInt(file.Length - 1)) {}
        file.Read(buffer, 0, CType(file.Length, Integer))
        ' AddPicture returns the picture's index in the workbook, which CreatePicture uses to
        ' place it. The format is chosen from the file extension alone, ignoring case.
        Return wb.AddPicture(buffer, If(path.ToLower().EndsWith(".bmp"), PictureType.DIB, PictureType.JPEG))
    End Function

    ''' <summary>
    ''' Every style helper that calls NewStyle adds a new font and a new style to the workbook on
    ''' each call, so the counts grow with every cell styled.
    ''' </summary>
    Private Shared Function NewStyle(ByVal wb As HSSFWorkbook) As HSSFCellStyle
        ' The merge runs before the new style is made, so the style count is checked on every
        ' style request.
        MergeAlikeStyles(wb)
        Return wb.CreateCellStyle()
    End Function

    ''' <summary>
    ''' Merges the alike fonts and styles once the workbook nears the 4000 styles an .xls can hold;
    ''' the style helpers and the region borders (which add styles of their own) call it.
    ''' </summary>
    Private Shared Sub MergeAlikeStyles(ByVal wb As HSSFWorkbook)
        ' At 3000 styles or fewer nothing happens, which leaves room for about a thousand more
        ' styles before the .xls limit.
        If wb.NumCellStyles <= 3000 Then Exit Sub
        ' Alike fonts are pointed at one of them first, since styles differing in font never merge.
        Dim fonts As New Dictionary(Of String, Short)
        For i As Short = 0 To CShort(wb.NumCellStyles - 1)
            Dim st As HSSFCellStyle = wb.GetCellStyleAt(i)
            Dim f As HSSFFont = st.GetFont(wb)
            ' The key joins the six font properties that these helpers set. For example, the fonts
            ' made by NormalTextFontC and NormalTextFontL produce the same key, so their styles
            ' end up on one font and differ only in alignment.
            Dim key As String = f.FontName & "|" & f.Color & "|" & f.Boldweight & "|" & f.Underline & "|" & f.FontHeight & "|" & f.IsItalic
            ' The first font seen for a key is the one kept. Later fonts with that key remain in
            ' the workbook, but after this loop no style points to them.
            If Not fonts.ContainsKey(key) Then fonts(key) = f.Index
            st.SetFont(wb.GetFontAt(fonts(key)))
        Next
        ' OptimiseCellStyles then folds styles that have become identical into one and repoints
        ' the cells that used them.
        HSSFOptimiser.OptimiseCellStyles(wb)
    End Sub

    ''' <summary>
    ''' Builds blue, bold, underlined 18-point Calibri for block headings. Each call makes its own
    ''' font and style and gives them to this cell alone, so restyling one cell never alters
    ''' another.
    ''' </summary>
    Public Sub MainHeadingFont(ByVal wb As HSSFWorkbook, ByVal cells As HSSFCell)
        font1 = wb.CreateFont()
        font1.FontName = "Calibri"
        font1.Color = HSSFColor.BLUE.index
        font1.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Bold
        font1.Underline = NPOI.SS.UserModel.FontUnderlineType.Single
        font1.FontHeightInPoints = 18

        cellstyle1 = NewStyle(wb)
        cellstyle1.SetFont(font1)
        cellstyle1.VerticalAlignment = CellVerticalAlignment.CENTER
        cellstyle1.Alignment = CellHorizontalAlignment.LEFT
        cells.CellStyle = cellstyle1

        ' The fields hold the objects only while they are built. The cell keeps its style, so
        ' clearing the fields does not undo the formatting.
        font1 = Nothing
        cellstyle1 = Nothing

    End Sub

    ''' <summary>
    ''' Gives the same look as MainHeadingFont at 11 points; this sheet uses it for each array's
    ''' title and location heading.
    ''' </summary>
    Public Sub SubHeadingFont(ByVal wb As HSSFWorkbook, ByVal cells As HSSFCell)
        font2 = wb.CreateFont()
        font2.FontName = "Calibri"
        font2.Color = HSSFColor.BLUE.index
        font2.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Bold
        font2.Underline = NPOI.SS.UserModel.FontUnderlineType.Single
        font2.FontHeightInPoints = 11

        cellstyle2 = NewStyle(wb)
        cellstyle2.SetFont(font2)
        cellstyle2.VerticalAlignment = CellVerticalAlignment.CENTER
        cellstyle2.Alignment = CellHorizontalAlignment.LEFT
        cells.CellStyle = cellstyle2

        font2 = Nothing
        cellstyle2 = Nothing

    End Sub

    ''' <summary>
    ''' Gives the look of SubHeadingFont without bold; this sheet uses it for the origin and
    ''' end-point headings.
    ''' </summary>
    Public Sub SubSubHeadingFont(ByVal wb As HSSFWorkbook, ByVal cells As HSSFCell)
        font3 = wb.CreateFont()
        font3.FontName = "Calibri"
        font3.Color = HSSFColor.BLUE.index
        font3.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Normal
        font3.Underline = NPOI.SS.UserModel.FontUnderlineType.Single
        font3.FontHeightInPoints = 11

        cellstyle3 = NewStyle(wb)
        cellstyle3.SetFont(font3)
        cellstyle3.VerticalAlignment = CellVerticalAlignment.CENTER
        cellstyle3.Alignment = CellHorizontalAlignment.LEFT
        cells.CellStyle = cellstyle3

        font3 = Nothing
        cellstyle3 = Nothing
    End Sub

    ''' <summary>
    ''' Gives black, non-underlined 11-point text centred in the cell; this sheet uses it mostly for
    ''' the merged coordinate values.
    ''' </summary>
    Public Sub NormalTextFontC(ByVal wb As HSSFWorkbook, ByVal cells As HSSFCell)
        font4 = wb.CreateFont()
        font4.FontName = "Calibri"
        font4.Color = HSSFColor.BLACK.index
        font4.Boldweight = 1
        font4.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font4.FontHeightInPoints = 11

        cellstyle4 = NewStyle(wb)
        cellstyle4.SetFont(font4)
        cellstyle4.VerticalAlignment = CellVerticalAlignment.CENTER
        cellstyle4.Alignment = CellHorizontalAlignment.CENTER
        cells.CellStyle = cellstyle4

        font4 = Nothing
        cellstyle4 = Nothing

    End Sub

    ''' <summary>
    ''' Left-aligned twin of NormalTextFontC. Its font produces the same MergeAlikeStyles key, so
    ''' the two can share one font once merging starts.
    ''' </summary>
    Public Sub NormalTextFontL(ByVal wb As HSSFWorkbook, ByVal cells As HSSFCell)

        font5 = wb.CreateFont()
        font5.FontName = "Calibri"
        font5.Color = HSSFColor.BLACK.index
        font5.Boldweight = 1
        font5.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font5.FontHeightInPoints = 11

        cellstyle5 = NewStyle(wb)
        cellstyle5.SetFont(font5)
        cellstyle5.VerticalAlignment = CellVerticalAlignment.CENTER
        cellstyle5.Alignment = CellHorizontalAlignment.LEFT
        cells.CellStyle = cellstyle5

        font5 = Nothing
        cellstyle5 = Nothing

    End Sub

    ''' <summary>
    ''' Gives black, underlined 11-point text aligned left. Unlike the helpers above, it leaves
    ''' font6 and cellstyle6 holding the last objects it made.
    ''' </summary>
    Public Sub UnderlineTextFontL(ByVal wb As HSSFWorkbook, ByVal cells As HSSFCell)

        font6 = wb.CreateFont()
        font6.FontName = "Calibri"
        font6.Color = HSSFColor.BLACK.index
        font6.Boldweight = 1
        font6.Underline = NPOI.SS.UserModel.FontUnderlineType.Single
        font6.FontHeightInPoints = 11

        cellstyle6 = NewStyle(wb)
        cellstyle6.SetFont(font6)
        cellstyle6.VerticalAlignment = CellVerticalAlignment.CENTER
        cellstyle6.Alignment = CellHorizontalAlignment.LEFT
        cells.CellStyle = cellstyle6

    End Sub

    ''' <summary>
    ''' Gives bold black 11-point text aligned left, through a new font and a new style per call.
    ''' </summary>
    Public Sub BoldTextFontL(ByVal wb As HSSFWorkbook, ByVal cells As HSSFCell)

        font7 = wb.CreateFont()
        font7.FontName = "Calibri"
        font7.Color = HSSFColor.BLACK.index
        font7.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Bold
        font7.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font7.FontHeightInPoints = 11

        cellstyle7 = NewStyle(wb)
        cellstyle7.SetFont(font7)
        cellstyle7.VerticalAlignment = CellVerticalAlignment.CENTER
        cellstyle7.Alignment = CellHorizontalAlignment.LEFT
        cells.CellStyle = cellstyle7
    End Sub

    ''' <summary>
    ''' Bold, underlined variant of BoldTextFontL.
    ''' </summary>
    Public Sub BoldUnTextFontL(ByVal wb As HSSFWorkbook, ByVal cells As HSSFCell)

        font8 = wb.CreateFont()
        font8.FontName = "Calibri"
        font8.Color = HSSFColor.BLACK.index
        font8.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Bold
        font8.Underline = NPOI.SS.UserModel.FontUnderlineType.Single
        font8.FontHeightInPoints = 11

        cellstyle8 = NewStyle(wb)
        cellstyle8.SetFont(font8)
        cellstyle8.VerticalAlignment = CellVerticalAlignment.CENTER
        cellstyle8.Alignment = CellHorizontalAlignment.LEFT
        cells.CellStyle = cellstyle8
    End Sub

    ''' <summary>
    ''' Variant of BoldTextFontL that centres the text horizontally.
    ''' </summary>
    Public Sub BoldTextFontC(ByVal wb As HSSFWorkbook, ByVal cells As HSSFCell)

        font9 = wb.CreateFont()
        font9.FontName = "Calibri"
        font9.Color = HSSFColor.BLACK.index
        font9.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Bold
        font9.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font9.FontHeightInPoints = 11

        cellstyle9 = NewStyle(wb)
        cellstyle9.SetFont(font9)
        cellstyle9.VerticalAlignment = CellVerticalAlignment.CENTER
        cellstyle9.Alignment = CellHorizontalAlignment.CENTER
        cells.CellStyle = cellstyle9
    End Sub

    ''' <summary>
    ''' Right-aligned variant of NormalTextFontC and NormalTextFontL.
    ''' </summary>
    Public Sub NormalTextFontR(ByVal wb As HSSFWorkbook, ByVal cells As HSSFCell)

        font10 = wb.CreateFont()
        font10.FontName = "Calibri"
        font10.Color = HSSFColor.BLACK.index
        font10.Boldweight = 1
        font10.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font10.FontHeightInPoints = 11

        cellstyle10 = NewStyle(wb)
        cellstyle10.SetFont(font10)
        cellstyle10.VerticalAlignment = CellVerticalAlignment.CENTER
        cellstyle10.Alignment = CellHorizontalAlignment.RIGHT
        cells.CellStyle = cellstyle10
    End Sub

    Public Sub TableTitleTextFontCC(ByVal wb As HSSFWorkbook, ByVal cells As HSSFCell)
        'this subroutine has been created for centering table titles, both horizontally and vertically
        'the main header column of the table, titles cells and the values below the table titles into consideration
        Dim font11 As HSSFFont

        font11 = wb.CreateFont()
        font11.FontName = "Calibri"
        font11.Color = HSSFColor.BLACK.index
        font11.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Normal
        font11.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font11.FontHeightInPoints = 11

        ' Adds the new font and the thin borders to the style the cell already has rather than
        ' making a new style. Every cell sharing that style changes too, and since NewStyle is not
        ' called, MergeAlikeStyles does not run.
        cells.CellStyle.SetFont(font11)
        cells.CellStyle.BorderTop = CellBorderType.THIN
        cells.CellStyle.BorderBottom = CellBorderType.THIN
        cells.CellStyle.BorderLeft = CellBorderType.THIN
        cells.CellStyle.BorderRight = CellBorderType.THIN
        cells.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
        cells.CellStyle.Alignment = CellHorizontalAlignment.CENTER

    End Sub

    Public Sub TableNTextFontCC(ByVal wb As HSSFWorkbook, ByVal cells As HSSFCell)
        'this subroutine has been created for centering the values under the table titles ,both horizontally and vertically
        Dim font12 As HSSFFont
        ' Edits the cell's current style in place, like TableTitleTextFontCC, and differs from it
        ' only in the Boldweight value given to the new font.
        font12 = wb.CreateFont()
        font12.FontName = "Calibri"
        font12.Color = HSSFColor.BLACK.index
        font12.Boldweight = 1
        font12.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font12.FontHeightInPoints = 11

        cells.CellStyle.SetFont(font12)
        cells.CellStyle.BorderTop = CellBorderType.THIN
        cells.CellStyle.BorderBottom = CellBorderType.THIN
        cells.CellStyle.BorderLeft = CellBorderType.THIN
        cells.CellStyle.BorderRight = CellBorderType.THIN
        cells.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
        cells.CellStyle.Alignment = CellHorizontalAlignment.CENTER

    End Sub

    Public Sub HLeftAlign(ByVal cell As HSSFCell)
        ' These three alignment helpers change the style the cell already has, so other cells
        ' sharing that style move as well. A later style assignment to this cell replaces the
        ' alignment.
        cell.CellStyle.Alignment = CellHorizontalAlignment.LEFT

        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
    End Sub

    Public Sub HCenterAlign(ByVal cell As HSSFCell)
        cell.CellStyle.Alignment = CellHorizontalAlignment.CENTER

        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
    End Sub

    Public Sub HRightAlign(ByVal cell As HSSFCell)
        cell.CellStyle.Alignment = CellHorizontalAlignment.RIGHT

        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
    End Sub

    Public Sub TableTitleCellMBorderCenter(ByVal wb As HSSFWorkbook, ByVal cell As HSSFCell)
        'for drawing only the outer borders of the main header, the table title and value cell centering horizontally and vertically
        cell.CellStyle.BorderBottom = CellBorderType.MEDIUM
        cell.CellStyle.BorderTop = CellBorderType.MEDIUM
        cell.CellStyle.BorderRight = CellBorderType.MEDIUM
        cell.CellStyle.BorderLeft = CellBorderType.MEDIUM
        cell.CellStyle.BottomBorderColor = HSSFColor.BLACK.index
        cell.CellStyle.LeftBorderColor = HSSFColor.BLACK.index
        cell.CellStyle.TopBorderColor = HSSFColor.BLACK.index
        cell.CellStyle.RightBorderColor = HSSFColor.BLACK.index

        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
        cell.CellStyle.Alignment = CellHorizontalAlignment.CENTER
        font13 = wb.CreateFont()
        font13.FontName = "Calibri"
        font13.Color = HSSFColor.BLACK.index
        font13.Boldweight = 2
        font13.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font13.FontHeightInPoints = 11
        cell.CellStyle.SetFont(font13)
    End Sub

    Public Sub TableNCellMBorderCenter(ByVal wb As HSSFWorkbook, ByVal cell As HSSFCell)
        'for drawing only the outer borders of the table value cells centering horizontally and vertically
        cell.CellStyle.BorderBottom = CellBorderType.THIN
        cell.CellStyle.BorderTop = CellBorderType.THIN
        cell.CellStyle.BorderRight = CellBorderType.THIN
        cell.CellStyle.BorderLeft = CellBorderType.THIN
        cell.CellStyle.BottomBorderColor = HSSFColor.BLACK.index
        cell.CellStyle.LeftBorderColor = HSSFColor.BLACK.index
        cell.CellStyle.TopBorderColor = HSSFColor.BLACK.index
        cell.CellStyle.RightBorderColor = HSSFColor.BLACK.index

        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
        cell.CellStyle.Alignment = CellHorizontalAlignment.CENTER
        font14 = wb.CreateFont()
        font14.FontName = "Calibri"
        font14.Color = HSSFColor.BLACK.index
        font14.Boldweight = 2
        font14.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font14.FontHeightInPoints = 11
        cell.CellStyle.SetFont(font14)
    End Sub

    Public Sub NMergeCellsCAlign(ByVal ws As HSSFSheet, ByVal FRow As Integer, ByVal FCol As Integer, ByVal LRow As Integer, ByVal LCol As Integer)

        ' CellRangeAddress takes first row, last row, first column, last column, so the parameters
        ' are reordered here. Both ranges are inclusive, so FCol = 5 and LCol = 7 merge three
        ' columns.
        ws.AddMergedRegion(New CellRangeAddress(FRow, LRow, FCol, LCol))

        ' Alignment is set on the region's top-left cell because that cell is the one displayed, in a
        ' style of its own (a new cell shares the workbook's default style). A caller that later
        ' assigns a new style to this cell replaces this alignment.
        Dim cell As HSSFCell = ws.GetOrCreateRow(FRow).CreateCell(FCol)
        ' NewStyle is given the class field wb, not a parameter, so ws must be a sheet of that
        ' workbook for the style to be valid there.
        cell.CellStyle = NewStyle(wb)
        cell.CellStyle.Alignment = CellHorizontalAlignment.CENTER
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER

    End Sub

    Public Sub NMergeCellsLAlign(ByVal ws As HSSFSheet, ByVal FRow As Integer, ByVal FCol As Integer, ByVal LRow As Integer, ByVal LCol As Integer)

        ' Left-aligned counterpart of NMergeCellsCAlign. The same rules on argument order, the
        ' top-left cell's own style and the use of the class field wb apply here.
        ws.AddMergedRegion(New CellRangeAddress(FRow, LRow, FCol, LCol))

        Dim cell As HSSFCell = ws.GetOrCreateRow(FRow).CreateCell(FCol)
        cell.CellStyle = NewStyle(wb)
        cell.CellStyle.Alignment = CellHorizontalAlignment.LEFT
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER

    End Sub
End Class
