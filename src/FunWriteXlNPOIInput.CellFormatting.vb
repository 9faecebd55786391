' Merges rectangular blocks of cells on an HSSF (.xls) sheet, outlines them with thin or medium
' borders, and styles their top-left cell, with a few helpers that set alignment on one cell. Each
' region method turns first and last row and column into a CellRangeAddress, calls
' MergeAlikeStyles on the workbook, merges the block, then sets its four edges through
' HSSFRegionUtil. The title variants go on to give the top-left cell a style of its own through
' OwnStyle, with a new bold or plain 11-point Calibri font and an alignment. The single-cell align
' helpers change the style the cell already holds, so they reach every cell sharing that style
' unless OwnStyle ran on it first.
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.HSSF.UserModel.Contrib

Partial Public Class FunWriteXlNPOIInput
    Public Sub NMergeCellsRAlign(ByVal ws As HSSFSheet, ByVal FRow As Integer,
                                 ByVal FCol As Integer, ByVal LRow As Integer,
                                 ByVal LCol As Integer)
        ' CellRangeAddress takes rows before columns, unlike this method's parameter order:
        ' NMergeCellsRAlign(ws, 2, 1, 3, 4) merges zero-based rows 2 to 3 and columns 1 to 4.
        Dim cellAddresses As New CellRangeAddress(FRow, LRow, FCol, LCol)
        MergeAlikeStyles(wb)
        ws.AddMergedRegion(cellAddresses)
        ' Only the top-left cell of a merged region is displayed, so its style governs the whole
        ' block. A new cell shares the workbook's default style, so it takes a style of its own.
        Dim arngro As HSSFCell = ws.GetOrCreateRow(FRow).CreateCell(FCol)
        arngro.CellStyle = NewStyle(wb)
        arngro.CellStyle.Alignment = CellHorizontalAlignment.RIGHT
        arngro.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
    End Sub
    Public Sub MergeCellsWithThinBorder(ByVal ws As HSSFSheet, ByVal FRow As Integer,
                                        ByVal FCol As Integer, ByVal LRow As Integer,
                                        ByVal LCol As Integer)
        Dim cellAddresses As New CellRangeAddress(FRow, LRow, FCol, LCol)
        MergeAlikeStyles(wb)
        ws.AddMergedRegion(cellAddresses)
        ' Each HSSFRegionUtil call touches only the cells along one edge of the block, creating
        ' missing rows and cells there and pointing each cell at a style that carries the new
        ' border.
        HSSFRegionUtil.SetBorderBottom(CellBorderType.THIN, cellAddresses, ws, wb)
        HSSFRegionUtil.SetBorderLeft(CellBorderType.THIN, cellAddresses, ws, wb)
        HSSFRegionUtil.SetBorderRight(CellBorderType.THIN, cellAddresses, ws, wb)
        HSSFRegionUtil.SetBorderTop(CellBorderType.THIN, cellAddresses, ws, wb)
    End Sub
    Public Sub MergeCellsWithMediumBorder(ByVal ws As HSSFSheet, ByVal FRow As Integer,
                                        ByVal FCol As Integer, ByVal LRow As Integer,
                                        ByVal LCol As Integer)
        Dim cellAddresses As New CellRangeAddress(FRow, LRow, FCol, LCol)
        MergeAlikeStyles(wb)
        ws.AddMergedRegion(cellAddresses)
        ' Same steps as the thin version, with MEDIUM lines on all four edges.
        HSSFRegionUtil.SetBorderBottom(CellBorderType.MEDIUM, cellAddresses, ws, wb)
        HSSFRegionUtil.SetBorderLeft(CellBorderType.MEDIUM, cellAddresses, ws, wb)
        HSSFRegionUtil.SetBorderRight(CellBorderType.MEDIUM, cellAddresses, ws, wb)
        HSSFRegionUtil.SetBorderTop(CellBorderType.MEDIUM, cellAddresses, ws, wb)
    End Sub
    Public Sub MCThinBorderTaTitleCC(ByVal ws As HSSFSheet, ByVal FRow As Integer, ByVal FCol As Integer, ByVal LRow As Integer, ByVal LCol As Integer)
        Dim cellAddresses As New CellRangeAddress(FRow, LRow, FCol, LCol)
        MergeAlikeStyles(wb)
        ws.AddMergedRegion(cellAddresses)
        HSSFRegionUtil.SetBorderBottom(CellBorderType.THIN, cellAddresses, ws, wb)
        HSSFRegionUtil.SetBorderLeft(CellBorderType.THIN, cellAddresses, ws, wb)
        HSSFRegionUtil.SetBorderRight(CellBorderType.THIN, cellAddresses, ws, wb)
        HSSFRegionUtil.SetBorderTop(CellBorderType.THIN, cellAddresses, ws, wb)

        ' The region's top-left cell takes a copy of its border style, which other cells share.
        Dim Title As HSSFCell = ws.GetRow(FRow).GetCell(FCol)
        OwnStyle(Title)
        ' Each call adds another font to the workbook; font15 keeps only the latest one, which
        ' this title cell's style refers to.
        font15 = wb.CreateFont
        font15.FontName = "Calibri"
        font15.Color = HSSFColor.BLACK.index
        font15.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Bold
        font15.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font15.FontHeightInPoints = 11
        Title.CellStyle.SetFont(font15)
        Title.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
        Title.CellStyle.Alignment = CellHorizontalAlignment.CENTER
    End Sub
    Public Sub MCThinBorderTaTitleCJW(ByVal ws As HSSFSheet, ByVal FRow As Integer, ByVal FCol As Integer, ByVal LRow As Integer, ByVal LCol As Integer)
        Dim cellAddresses As New CellRangeAddress(FRow, LRow, FCol, LCol)
        MergeAlikeStyles(wb)
        ws.AddMergedRegion(cellAddresses)
        HSSFRegionUtil.SetBorderBottom(CellBorderType.THIN, cellAddresses, ws, wb)
        HSSFRegionUtil.SetBorderLeft(CellBorderType.THIN, cellAddresses, ws, wb)
        HSSFRegionUtil.SetBorderRight(CellBorderType.THIN, cellAddresses, ws, wb)
        HSSFRegionUtil.SetBorderTop(CellBorderType.THIN, cellAddresses, ws, wb)

        ' The border calls above create any missing row and cell along the top edge, so by now the
        ' top-left cell exists when GetRow and GetCell look it up.
        Dim Title As HSSFCell = ws.GetRow(FRow).GetCell(FCol)
        OwnStyle(Title)
        font16 = wb.CreateFont
        font16.FontName = "Calibri"
        font16.Color = HSSFColor.BLACK.index
        font16.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Bold
        font16.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font16.FontHeightInPoints = 11
        Title.CellStyle.SetFont(font16)
        Title.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
        ' JUSTIFY with WrapText spreads the title over several lines within the width of the
        ' merged block.
        Title.CellStyle.Alignment = CellHorizontalAlignment.JUSTIFY
        Title.CellStyle.WrapText = True
    End Sub
    Public Sub MCThinBorderTaNText(ByVal ws As HSSFSheet, ByVal FRow As Integer, ByVal FCol As Integer, ByVal LRow As Integer, ByVal LCol As Integer)
        Dim cellAddresses As New CellRangeAddress(FRow, LRow, FCol, LCol)
        MergeAlikeStyles(wb)
        ws.AddMergedRegion(cellAddresses)
        HSSFRegionUtil.SetBorderBottom(CellBorderType.THIN, cellAddresses, ws, wb)
        HSSFRegionUtil.SetBorderLeft(CellBorderType.THIN, cellAddresses, ws, wb)
        HSSFRegionUtil.SetBorderRight(CellBorderType.THIN, cellAddresses, ws, wb)
        HSSFRegionUtil.SetBorderTop(CellBorderType.THIN, cellAddresses, ws, wb)

        Dim Title As HSSFCell = ws.GetRow(FRow).GetCell(FCol)
        OwnStyle(Title)
        ' Like the two title variants, except that font17 has its own weight setting rather than
        ' Bold.
        font17 = wb.CreateFont
        font17.FontName = "Calibri"
        font17.Color = HSSFColor.BLACK.index
        font17.Boldweight = 1
        font17.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font17.FontHeightInPoints = 11
        Title.CellStyle.SetFont(font17)
        Title.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
        Title.CellStyle.Alignment = CellHorizontalAlignment.CENTER
    End Sub
    Public Sub OutLineBorder(ByVal ws As HSSFSheet, ByVal FRow As Integer, ByVal FCol As Integer, ByVal LRow As Integer, ByVal LCol As Integer)
        ' No merged region is added here: the cells stay separate, and only the outer edges of the
        ' block get MEDIUM lines while inner cells keep their borders.
        Dim cellAddresses As New CellRangeAddress(FRow, LRow, FCol, LCol)
        MergeAlikeStyles(wb)
        HSSFRegionUtil.SetBorderBottom(CellBorderType.MEDIUM, cellAddresses, ws, wb)
        HSSFRegionUtil.SetBorderLeft(CellBorderType.MEDIUM, cellAddresses, ws, wb)
        HSSFRegionUtil.SetBorderRight(CellBorderType.MEDIUM, cellAddresses, ws, wb)
        HSSFRegionUtil.SetBorderTop(CellBorderType.MEDIUM, cellAddresses, ws, wb)
    End Sub
    Public Sub CCenterAlign(ByVal cell As HSSFCell)
        ' These helpers edit the style the cell already points to, so on a shared style the change
        ' shows on every cell using it.
        cell.CellStyle.Alignment = CellHorizontalAlignment.CENTER
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
    End Sub
    Public Sub LCenterAlign(ByVal cell As HSSFCell)
        cell.CellStyle.Alignment = CellHorizontalAlignment.LEFT
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
    End Sub
    Public Sub RCenterAlign(ByVal cell As HSSFCell)
        cell.CellStyle.Alignment = CellHorizontalAlignment.RIGHT
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
    End Sub
    Public Sub CJustifyAlign(ByVal cell As HSSFCell)
        ' The horizontal setting is CENTER and the vertical one is JUSTIFY, which spreads the
        ' lines over the cell's height.
        cell.CellStyle.Alignment = CellHorizontalAlignment.CENTER
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.JUSTIFY
    End Sub
    Public Sub LJustifyAlign(ByVal cell As HSSFCell)
        cell.CellStyle.Alignment = CellHorizontalAlignment.LEFT
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.JUSTIFY
    End Sub
    Public Sub RJustifyAlign(ByVal cell As HSSFCell)
        cell.CellStyle.Alignment = CellHorizontalAlignment.RIGHT
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.JUSTIFY
    End Sub
End Class

''' <summary>
''' The writers reach a row through GetOrCreateRow, many times for one row: NPOI 2's CreateRow
''' replaces a row that exists, and the cells written into it before are lost.
''' </summary>
Module NPOIRows
    ''' <summary>The sheet's row n, made when the sheet has none yet.</summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Function GetOrCreateRow(ByVal sheet As NPOI.SS.UserModel.ISheet, ByVal n As Integer) As NPOI.SS.UserModel.IRow
        ' The two-argument If evaluates CreateRow only when GetRow returns Nothing, so an existing
        ' row and its cells are kept.
        Return If(sheet.GetRow(n), sheet.CreateRow(n))
    End Function

    ''' <summary>
    ''' Gives the cell a style of its own, a copy of the one it holds, so that a helper's font, fill
    ''' and alignment reach this cell alone: a new cell holds the workbook's default style, which
    ''' every plain cell shares. Alike copies are merged once the workbook nears the 4000 styles an
    ''' .xls can hold.
    ''' </summary>
    Public Sub OwnStyle(ByVal cell As NPOI.SS.UserModel.ICell)
        ' The cell has to belong to an HSSF workbook, since its workbook is narrowed to
        ' HSSFWorkbook here.
        Dim wb As HSSFWorkbook = cell.Sheet.Workbook
        ' The check runs before the new style is added, so at 3001 styles the workbook is
        ' optimised first and then gains one more.
        If wb.NumCellStyles > 3000 Then HSSFOptimiser.OptimiseCellStyles(wb)
        Dim style As HSSFCellStyle = wb.CreateCellStyle()
        ' The cell's style is read only after the optimisation, so the copy is made from whatever
        ' style the cell points to at that moment.
        style.CloneStyleFrom(cell.CellStyle)
        cell.CellStyle = style
    End Sub
End Module
