' Builds the "Vehicle Dynamic Load" worksheet in the NPOI HSSF workbook held in the shared field
' wb. The sheet summarises truck geometry, weights, braking settings, the selected axle and
' contact-pressure inputs. The single method first lays down a 61 by 61 grid of pre-created cells
' with fixed narrow columns. It then writes label, "=", value and unit cells at fixed zero-based
' coordinates, merging ranges and styling them through the class's helpers. Values come from
' shared fields and from GlobVar_frm07_4, while flags such as iBRAKINGCONDTION, iUNITS,
' iSELLOADTYPE, iSELLOADGEO and iROLLFRICTYPE decide which blocks and texts appear. Between steps
' the shared iCANCELBG is polled; on cancellation iCANCELWRITEXLINPUT is set to 1 and the method
' returns with the sheet half built.
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Office.Core

Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel

Imports System.Drawing.Printing
Imports System.Drawing
Imports System
Imports System.Runtime.InteropServices

Imports CarlosAg.ExcelXmlWriter

Imports System.Math

Imports NPOI
Imports NPOI.HSSF
Imports NPOI.HSSF.UserModel
Imports NPOI.POIFS
Imports NPOI.Util

Partial Public Class FunWriteXlNPOIInput


    ''' <summary>
    ''' Adds one sheet to wb and fills it. Nothing is returned, so callers learn of a cancellation
    ''' only through iCANCELWRITEXLINPUT. Because CreateSheet rejects a name already in the
    ''' workbook, a second call on the same wb throws instead of rewriting the sheet.
    ''' </summary>
    Public Sub WriteXLNP_TruckLoadcaseInfo()
        Dim anchor As HSSFClientAnchor
        Dim ser_path2 As String
        Dim oCELL As HSSFCell

        Dim drawing As HSSFPatriarch
        Dim picture As HSSFPicture

        ' Every cell below is written through this sheet, and the row and column indices passed to
        ' it are zero-based: row 16, column 27 is Excel cell AB17.
        Dim m_objBooksheet As NPOI.HSSF.UserModel.HSSFSheet

        ' m and n are reused by every loop in the method, both as grid indices and as the 0–3 or
        ' 1–3 offsets added to rows 16 and 26.
        Dim m, n, r As Integer

        ' A second anchor, path and patriarch serve the contact-area picture in the
        ' uniform-pressure branch. They are kept apart from the truck picture handled by anchor,
        ' ser_path2 and drawing.
        Dim anchor1 As HSSFClientAnchor
        Dim ser_path1 As String
        Dim drawing1 As HSSFPatriarch
        Dim picture1 As HSSFPicture
        Dim sString As String


        ' Cancellation is polled before the workbook is touched, so a request already pending
        ' leaves wb without this sheet. Every later poll leaves whatever was written up to that
        ' point.
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

       
        ''*********************************************************
        ''*
        ''*  Truck and Wheel Loadcase Info
        ''*
        ''********************************************************
        sXLLOADSHEET = "Vehicle Dynamic Load"

        ' The sheet name is kept in sXLLOADSHEET and repeated here as a literal, so a rename has
        ' to change both.
        m_objBooksheet = wb.CreateSheet("Vehicle Dynamic Load")
        ' Gridlines are hidden so that only the borders drawn later by the helpers show on screen
        ' and in print.
        m_objBooksheet.DisplayGridlines = False

        ' In the centre footer, &P is the Excel header/footer code for the current page number, so
        ' each printed page is numbered.
        m_objBooksheet.Footer.Left = "3D-Move Analysis"
        m_objBooksheet.Footer.Center = "&P"
        m_objBooksheet.Footer.Right = "Input Summary"
        ' NPOI takes these margins in inches. The 0.3-inch footer margin lies inside the 0.6-inch
        ' bottom margin, so the footer prints below the sheet body.
        m_objBooksheet.PrintSetup.FooterMargin = 0.3

        m_objBooksheet.SetMargin(MarginType.TopMargin, 0.75)
        m_objBooksheet.SetMargin(MarginType.BottomMargin, 0.6)
        m_objBooksheet.SetMargin(MarginType.LeftMargin, 0.7)
        m_objBooksheet.SetMargin(MarginType.RightMargin, 0.5)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' Pre-creates cells for rows 0–60 and columns 0–60, which is 3,721 cells, and sets each
        ' row to 15 points. Later code reads cells back with GetRow(..).GetCell(..), which returns
        ' Nothing for a row or cell never created, so those reads depend on this grid. Any new
        ' position outside 0–60 needs GetOrCreateRow/CreateCell instead. The height is set 61
        ' times per row inside the inner loop, with the same result as setting it once.
        For n = 0 To 60
            For m = 0 To 60
                m_objBooksheet.GetOrCreateRow(n).CreateCell(m)
                m_objBooksheet.GetOrCreateRow(n).HeightInPoints = 15
            Next m
        Next n
        ' Row 1 holds the main heading, so it is raised to 18 points after the loop has set all
        ' rows to 15. Placed before the loop, this height would be overwritten.
        m_objBooksheet.GetOrCreateRow(1).HeightInPoints = 18

        ' Widths are in 1/256ths of a character. 512 makes column 0 a two-character left gutter,
        ' and 717 makes columns 1–50 about 2.8 characters each. With columns this narrow, every
        ' text and number below is laid out by merging runs of them. Columns 51 and above keep the
        ' default width.
        m_objBooksheet.SetColumnWidth(0, 512)
        For m = 1 To 50
            m_objBooksheet.SetColumnWidth(m, 717)
        Next m

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' The heading goes at row 1, column 1 (Excel B2), just inside the gutter column.
        oCELL = m_objBooksheet.GetOrCreateRow(1).CreateCell(1)
        oCELL.SetCellValue("Axle Configuration and Contact Pressure Distribution")
        MainHeadingFont(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' Rows 3 and 4 hold fixed text. The configuration named here and in the sub-heading below
        ' is a constant, not read from any input field.
        oCELL = m_objBooksheet.GetOrCreateRow(3).CreateCell(1)
        oCELL.SetCellValue("Selected Axle Configuration")
        NormalTextFontL(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' Column 11 (Excel L) holds the ":" so that labels starting at column 1 have ten narrow
        ' columns of room before it.
        oCELL = m_objBooksheet.GetOrCreateRow(3).CreateCell(11)
        oCELL.SetCellValue(":")
        NormalTextFontL(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        oCELL = m_objBooksheet.GetOrCreateRow(3).CreateCell(13)
        oCELL.SetCellValue("Semi-Trailor Truck Including Vehicle Dynamics")   
        NormalTextFontL(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        oCELL = m_objBooksheet.GetOrCreateRow(4).CreateCell(1)
        oCELL.SetCellValue("Semi-Trailor Truck Including Vehicle Dynamics")
        SubHeadingFont(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' The bitmap name is appended to sIMAGESFOLDER with no separator, so that folder value has
        ' to end with one for the path to resolve.
        ser_path2 = sIMAGESFOLDER & "18wtruck.bmp"

        ' CreateDrawingPatriarch supplies the sheet's drawing layer, and the truck picture is
        ' attached to it.
        drawing = m_objBooksheet.CreateDrawingPatriarch()
        ' The anchor arguments are dx1, dy1, dx2, dy2, col1, row1, col2, row2. The picture starts
        ' at the top-left of column 2, row 5 (Excel C6). The nominal end is column 17, row 15,
        ' with a vertical offset of 255, which is the full row height on HSSF's 0–255 scale.
        anchor = New HSSFClientAnchor(0, 0, 0, 255, 2, 5, 17, 15)

        ' Anchor type 2 is NPOI's move-but-don't-resize setting: the picture shifts with inserted
        ' rows or columns but keeps its size when they are resized.
        anchor.AnchorType = 2
        picture = drawing.CreatePicture(anchor, LoadImage(ser_path2, wb))
        ' The dimension rows start at row 16, so the bitmap's own pixel height decides whether the
        ' picture clears them. A taller image would overlap the AL1–h3 block.
        picture.Resize()
        picture.LineStyle = HSSFPicture.LINESTYLE_SOLID
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' Rows 16–19 get a left block: label in merged columns 1–3, "=" in column 4, value in
        ' merged columns 5–7 and unit in column 8. Inside loops, cancellation uses GoTo ExitSub2,
        ' which reaches the end of the method just as Exit Sub would.
        For m = 0 To 3
            NMergeCellsCAlign(m_objBooksheet, 16 + m, 1, 16 + m, 3)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                GoTo ExitSub2
            End If
        Next m
        For m = 0 To 3
            NMergeCellsCAlign(m_objBooksheet, 16 + m, 5, 16 + m, 7)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                GoTo ExitSub2
            End If
        Next m
        ' Labels AL1, h1, h2 and h3 go into the first cell of each merged range. Only column 1
        ' carries content, because Excel shows a merged range's value from its top-left cell.
        oCELL = m_objBooksheet.GetOrCreateRow(16).CreateCell(1)
        oCELL.SetCellValue("AL1")
        NormalTextFontC(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        oCELL = m_objBooksheet.GetOrCreateRow(17).CreateCell(1)
        oCELL.SetCellValue("h1")
        NormalTextFontC(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        oCELL = m_objBooksheet.GetOrCreateRow(18).CreateCell(1)
        oCELL.SetCellValue("h2")
        NormalTextFontC(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        oCELL = m_objBooksheet.GetOrCreateRow(19).CreateCell(1)
        oCELL.SetCellValue("h3")
        NormalTextFontC(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' The "=" and unit columns are filled in loops because all four rows share them.
        ' sLENGTHUNIT is the one unit string for AL1, h1, h2 and h3.
        For m = 0 To 3
            oCELL = m_objBooksheet.GetOrCreateRow(16 + m).CreateCell(4)
            oCELL.SetCellValue("=")
            NormalTextFontC(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                GoTo ExitSub2
            End If
        Next m

        For m = 0 To 3
            oCELL = m_objBooksheet.GetOrCreateRow(16 + m).CreateCell(8)
            oCELL.SetCellValue(sLENGTHUNIT)
            NormalTextFontL(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                GoTo ExitSub2
            End If
        Next m
        ' dAL1, dH1, dH2 and dH3 go straight to SetCellValue without FormatNumber. No rounding is
        ' applied here, unlike the selected-axle and contact-area values further down.
        oCELL = m_objBooksheet.GetOrCreateRow(16).CreateCell(5)
        oCELL.SetCellValue(dAL1)
        NormalTextFontC(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        oCELL = m_objBooksheet.GetOrCreateRow(17).CreateCell(5)
        oCELL.SetCellValue(dH1)
        NormalTextFontC(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        oCELL = m_objBooksheet.GetOrCreateRow(18).CreateCell(5)
        oCELL.SetCellValue(dH2)
        NormalTextFontC(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        oCELL = m_objBooksheet.GetOrCreateRow(19).CreateCell(5)
        oCELL.SetCellValue(dH3)
        NormalTextFontC(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' The right block mirrors the left one ten columns over: labels in merged columns 11–13,
        ' "=" in 14, values in merged 15–17 and the unit in 18, for AL2, d1, d2 and d3.
        For m = 0 To 3
        NMergeCellsCAlign(m_objBooksheet, 16 + m, 11, 16 + m, 13)
        If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                GoTo ExitSub2
            End If
        Next m
        For m = 0 To 3
            NMergeCellsCAlign(m_objBooksheet, 16 + m, 15, 16 + m, 17)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                GoTo ExitSub2
            End If
        Next m
        oCELL = m_objBooksheet.GetOrCreateRow(16).CreateCell(11)
        oCELL.SetCellValue("AL2")
        NormalTextFontC(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        oCELL = m_objBooksheet.GetOrCreateRow(17).CreateCell(11)
        oCELL.SetCellValue("d1")
        NormalTextFontC(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        oCELL = m_objBooksheet.GetOrCreateRow(18).CreateCell(11)
        oCELL.SetCellValue("d2")
        NormalTextFontC(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        oCELL = m_objBooksheet.GetOrCreateRow(19).CreateCell(11)
        oCELL.SetCellValue("d3")
        NormalTextFontC(wb, oCELL)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        For m = 0 To 3
            oCELL = m_objBooksheet.GetOrCreateRow(16 + m).CreateCell(14)
            oCELL.SetCellValue("=")
            NormalTextFontC(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                GoTo ExitSub2
            End If
        Next m

        For m = 0 To 3
            oCELL = m_objBooksheet.GetOrCreateRow(16 + m).CreateCell(18)
            oCELL.SetCellValue(sLENGTHUNIT)
            NormalTextFontL(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                GoTo ExitSub2
            End If
        Next m
        ' dAL2, dD1, dD2 and dD3 line up with the labels AL2, d1, d2 and d3 written in column 11
        ' of rows 16–19, so the row order here has to match that order.
        oCELL = m_objBooksheet.GetOrCreateRow(16).CreateCell(15)
        oCELL.SetCellValue(dAL2)
        NormalTextFontC(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        oCELL = m_objBooksheet.GetOrCreateRow(17).CreateCell(15)
        oCELL.SetCellValue(dD1)
        NormalTextFontC(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        oCELL = m_objBooksheet.GetOrCreateRow(18).CreateCell(15)
        oCELL.SetCellValue(dD2)
        NormalTextFontC(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        oCELL = m_objBooksheet.GetOrCreateRow(19).CreateCell(15)
        oCELL.SetCellValue(dD3)
        NormalTextFontC(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' Columns 20 onward of rows 16–18 hold the dynamics inputs: label at 20, "=" at 26, value
        ' in merged 27–29 and unit from column 30.
        oCELL = m_objBooksheet.GetOrCreateRow(16).CreateCell(20)
        oCELL.SetCellValue("Speed at Brake")
        NormalTextFontL(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        oCELL = m_objBooksheet.GetOrCreateRow(16).CreateCell(26)
        oCELL.SetCellValue("=")
        NormalTextFontL(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        NMergeCellsCAlign(m_objBooksheet, 16, 27, 16, 29)
        ' The value cell is fetched with GetRow/GetCell, not created. It is the cell laid down by
        ' the grid loop at row 16, column 27, the first cell of the range merged just before.
        oCELL = m_objBooksheet.GetRow(16).GetCell(27)
        oCELL.SetCellValue(dSPEEDATBRAKE)
        NormalTextFontC(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' Only the speed unit gets a two-column merge (30–31). The length unit on row 17 and "Deg"
        ' on row 18 each sit in column 30 alone.
        NMergeCellsCAlign(m_objBooksheet, 16, 30, 16, 31)
        oCELL = m_objBooksheet.GetRow(16).GetCell(30)
        oCELL.SetCellValue(sSPEEDUNIT)
        NormalTextFontC(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        oCELL = m_objBooksheet.GetOrCreateRow(17).CreateCell(20)
        oCELL.SetCellValue("Stopping Distance")
        NormalTextFontL(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        oCELL = m_objBooksheet.GetOrCreateRow(17).CreateCell(26)
        oCELL.SetCellValue("=")
        NormalTextFontL(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' Stopping distance reuses sLENGTHUNIT, the same length unit as the truck dimensions.
        NMergeCellsCAlign(m_objBooksheet, 17, 27, 17, 29)
        oCELL = m_objBooksheet.GetRow(17).GetCell(27)
        oCELL.SetCellValue(dSTOPDIST)
        NormalTextFontC(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        oCELL = m_objBooksheet.GetOrCreateRow(17).CreateCell(30)
        oCELL.SetCellValue(sLENGTHUNIT)
        NormalTextFontC(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        oCELL = m_objBooksheet.GetOrCreateRow(18).CreateCell(20)
        oCELL.SetCellValue("Pavement Slope")
        NormalTextFontL(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        oCELL = m_objBooksheet.GetOrCreateRow(18).CreateCell(26)
        oCELL.SetCellValue("=")
        NormalTextFontL(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' Here the value cell is made with CreateCell after the merge. Rows 16 and 17 instead
        ' reuse the pre-created cell through GetCell, while CreateCell makes a fresh cell object
        ' at that index.
        NMergeCellsCAlign(m_objBooksheet, 18, 27, 18, 29)
        oCELL = m_objBooksheet.GetOrCreateRow(18).CreateCell(27)
        oCELL.SetCellValue(dSLOPE)
        NormalTextFontC(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' The slope unit is the literal "Deg" rather than a unit variable, so it does not follow
        ' iUNITS.
        oCELL = m_objBooksheet.GetOrCreateRow(18).CreateCell(30)
        oCELL.SetCellValue("Deg")
        NormalTextFontL(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' Rows 21 and 22 give the two vehicle weights, with "=" at column 11, the value merged
        ' across 12–14 and sFORCEUNIT at 15.
        oCELL = m_objBooksheet.GetOrCreateRow(21).CreateCell(1)
        oCELL.SetCellValue("Tractor Total Weight ,W1")
        NormalTextFontL(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        oCELL = m_objBooksheet.GetOrCreateRow(21).CreateCell(11)
        oCELL.SetCellValue("=")
        NormalTextFontL(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        NMergeCellsCAlign(m_objBooksheet, 21, 12, 21, 14)
        oCELL = m_objBooksheet.GetOrCreateRow(21).CreateCell(12)
        oCELL.SetCellValue(dW1)
        NormalTextFontC(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        oCELL = m_objBooksheet.GetOrCreateRow(21).CreateCell(15)
        oCELL.SetCellValue(sFORCEUNIT)
        NormalTextFontL(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        oCELL = m_objBooksheet.GetOrCreateRow(22).CreateCell(1)
        oCELL.SetCellValue("Semi Trailor Total Weight ,W2")
        NormalTextFontL(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        oCELL = m_objBooksheet.GetOrCreateRow(22).CreateCell(11)
        oCELL.SetCellValue("=")
        NormalTextFontL(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        NMergeCellsCAlign(m_objBooksheet, 22, 12, 22, 14)
        oCELL = m_objBooksheet.GetOrCreateRow(22).CreateCell(12)
        oCELL.SetCellValue(dW2)
        NormalTextFontC(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        oCELL = m_objBooksheet.GetOrCreateRow(22).CreateCell(15)
        oCELL.SetCellValue(sFORCEUNIT)
        NormalTextFontL(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' Loaded radius shares row 22 with W2 but starts at column 18, with "=" at 23, the value
        ' merged across 24–26 and the unit at 27.
        oCELL = m_objBooksheet.GetOrCreateRow(22).CreateCell(18)
        oCELL.SetCellValue("Loaded Radius")
        NormalTextFontL(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        oCELL = m_objBooksheet.GetOrCreateRow(22).CreateCell(23)
        oCELL.SetCellValue("=")
        NormalTextFontL(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        NMergeCellsCAlign(m_objBooksheet, 22, 24, 22, 26)
        oCELL = m_objBooksheet.GetOrCreateRow(22).CreateCell(24)
        oCELL.SetCellValue(dLOADEDRADIUS)
        NormalTextFontC(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        oCELL = m_objBooksheet.GetOrCreateRow(22).CreateCell(27)
        oCELL.SetCellValue(sLENGTHUNIT)
        NormalTextFontL(wb, oCELL)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' Unlike the blocks above, this braking-type row is not polled for cancellation between
        ' its three cells.
        oCELL = m_objBooksheet.GetOrCreateRow(24).CreateCell(1)
        oCELL.SetCellValue("Braking Type")
        NormalTextFontL(wb, oCELL)

        oCELL = m_objBooksheet.GetOrCreateRow(24).CreateCell(8)
        oCELL.SetCellValue(":")
        NormalTextFontL(wb, oCELL)

        ' iBRAKINGCONDTION of 0 writes "Non-Braking", and any other value writes "Braking". Later
        ' blocks test for exactly 1 before adding the brake columns and the braking friction
        ' label.
        oCELL = m_objBooksheet.GetOrCreateRow(24).CreateCell(9)
        If iBRAKINGCONDTION = 0 Then
            oCELL.SetCellValue("Non-Braking")
            NormalTextFontL(wb, oCELL)
        Else
            oCELL.SetCellValue("Braking")
            NormalTextFontL(wb, oCELL)
        End If
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If



        ' The helper is applied to row 0, columns 1–2, and the first cell is then set to an empty
        ' string. Those cells carry the helper's formatting with no visible text. Columns 3–4 of
        ' row 0 get the same treatment with the other helper.
        MCThinBorderTaTitleCC(m_objBooksheet, 0, 1, 0, 2)
        oCELL = m_objBooksheet.GetRow(0).GetCell(1)
        oCELL.SetCellValue("")

        ' Row 26 is the axle table header, split into two title ranges: columns 1–6 and 7–14. Rows
        ' 27–29 get matching text ranges in the loop below.
        MCThinBorderTaTitleCC(m_objBooksheet, 26, 1, 26, 6)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        MCThinBorderTaTitleCC(m_objBooksheet, 26, 7, 26, 14)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        MCThinBorderTaNText(m_objBooksheet, 0, 3, 0, 4)
        oCELL = m_objBooksheet.GetRow(0).GetCell(3)
        oCELL.SetCellValue("")

        ' n runs from 1 to 3, so 26 + n covers the three body rows 27, 28 and 29, one per axle:
        ' steering, driving and trailer.
        For n = 1 To 3
            MCThinBorderTaNText(m_objBooksheet, 26 + n, 1, 26 + n, 6)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                GoTo ExitSub2
            End If
            MCThinBorderTaNText(m_objBooksheet, 26 + n, 7, 26 + n, 14)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                GoTo ExitSub2
            End If
        Next n

        ' Table cells are filled through GetRow/GetCell on cells from the grid loop. No font
        ' helper is called for them, so their look comes only from the border helpers above.
        oCELL = m_objBooksheet.GetRow(26).GetCell(1)
        oCELL.SetCellValue("Axle ")
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
            oCELL = m_objBooksheet.GetRow(27).GetCell(1)
            oCELL.SetCellValue("Steering Axle")
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If
            oCELL = m_objBooksheet.GetRow(28).GetCell(1)
            oCELL.SetCellValue("Driving Axle")
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If
            oCELL = m_objBooksheet.GetRow(29).GetCell(1)
            oCELL.SetCellValue("Trailer Axle")
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCELL = m_objBooksheet.GetRow(26).GetCell(7)
            oCELL.SetCellValue("Axle Configuration")
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If
            ' The steering-axle row is fixed at "Single Tires". Only the driving and trailer rows
            ' read configuration strings, from sDAXLECONFIG and sTAXLECONFIG.
            oCELL = m_objBooksheet.GetRow(27).GetCell(7)
            oCELL.SetCellValue("Single Tires")
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCELL = m_objBooksheet.GetRow(28).GetCell(7)
            oCELL.SetCellValue(sDAXLECONFIG)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If
            oCELL = m_objBooksheet.GetRow(29).GetCell(7)
            oCELL.SetCellValue(sTAXLECONFIG)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            ' With iBRAKINGCONDTION = 1 the table widens to column 31: columns 15–23 hold torque
            ' gain and columns 24–31 push pressure for the same three axles. The row-0 formatting
            ' and blanking from above is applied a second time here.
            If iBRAKINGCONDTION = 1 Then
                MCThinBorderTaTitleCC(m_objBooksheet, 0, 1, 0, 2)
                oCELL = m_objBooksheet.GetRow(0).GetCell(1)
                oCELL.SetCellValue("")

                MCThinBorderTaTitleCC(m_objBooksheet, 26, 15, 26, 23)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If
                MCThinBorderTaTitleCC(m_objBooksheet, 26, 24, 26, 31)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If
                MCThinBorderTaNText(m_objBooksheet, 0, 3, 0, 4)
                oCELL = m_objBooksheet.GetRow(0).GetCell(3)
                oCELL.SetCellValue("")

                For n = 1 To 3
                    MCThinBorderTaNText(m_objBooksheet, 26 + n, 15, 26 + n, 23)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo ExitSub2
                    End If
                    MCThinBorderTaNText(m_objBooksheet, 26 + n, 24, 26 + n, 31)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo ExitSub2
                    End If
                Next n

                ' iUNITS selects the header text: 0 gives in-lb/psi and psi, and any other value
                ' gives m-kN/kN and kPa. The numbers below are written as stored; nothing here
                ' converts them between unit systems.
                oCELL = m_objBooksheet.GetRow(26).GetCell(15)
                If iUNITS = 0 Then
                    oCELL.SetCellValue("Torque Gain (in-lb/psi)")
                Else
                    oCELL.SetCellValue("Torque Gain (m-kN/kN)")
                End If
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If
                ' Rows 27, 28 and 29 take the steering, driving and trailer values, matching the
                ' axle names already written in column 1.
                oCELL = m_objBooksheet.GetRow(27).GetCell(15)
                oCELL.SetCellValue(dSTEERBG)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If
                oCELL = m_objBooksheet.GetRow(28).GetCell(15)
                oCELL.SetCellValue(dDRIVEBG)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If
                oCELL = m_objBooksheet.GetRow(29).GetCell(15)
                oCELL.SetCellValue(dTRAILERBG)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If
                oCELL = m_objBooksheet.GetRow(26).GetCell(24)
                If iUNITS = 0 Then
                    oCELL.SetCellValue("Push Pressure (psi)")
                Else
                    oCELL.SetCellValue("Push Pressure (kPa)")
                End If
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If
                oCELL = m_objBooksheet.GetRow(27).GetCell(24)
                oCELL.SetCellValue(dSTEERPUSHPRESSURE)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If
                oCELL = m_objBooksheet.GetRow(28).GetCell(24)
                oCELL.SetCellValue(dDRIVEPUSHPRESSURE)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If
                oCELL = m_objBooksheet.GetRow(29).GetCell(24)
                oCELL.SetCellValue(dTRAILERPUSHPRESSURE)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If
            End If

            ' The outline follows the table's width: columns 1–14 when iBRAKINGCONDTION is 0,
            ' otherwise 1–31. The second call boxes header row 26 alone, which sets it apart from
            ' the body rows.
            If iBRAKINGCONDTION = 0 Then
                OutLineBorder(m_objBooksheet, 26, 1, 29, 14)
                OutLineBorder(m_objBooksheet, 26, 1, 26, 14)
            Else
                OutLineBorder(m_objBooksheet, 26, 1, 29, 31)
                OutLineBorder(m_objBooksheet, 26, 1, 26, 31)
            End If


            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If
            ' Rows 31 and 32 give the L and S values for the driving and trailer axles. Each row
            ' has a symbol at column 7 or 16, "=" one column to the right, the value merged across
            ' three columns, and the length unit after it.
            oCELL = m_objBooksheet.GetOrCreateRow(31).CreateCell(1)
            oCELL.SetCellValue("Driving Axle")
            NormalTextFontL(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCELL = m_objBooksheet.GetOrCreateRow(31).CreateCell(7)
            oCELL.SetCellValue("L1")
            NormalTextFontL(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCELL = m_objBooksheet.GetOrCreateRow(31).CreateCell(8)
            oCELL.SetCellValue("=")
            NormalTextFontL(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            ' dDL1 and dDS1 belong to the driving axle. The trailer row below uses dTL1 and dTS1
            ' under the primed labels L1' and S1'.
            NMergeCellsCAlign(m_objBooksheet, 31, 9, 31, 11)
            oCELL = m_objBooksheet.GetRow(31).GetCell(9)
            oCELL.SetCellValue(dDL1)
            NormalTextFontC(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCELL = m_objBooksheet.GetOrCreateRow(31).CreateCell(12)
            oCELL.SetCellValue(sLENGTHUNIT)
            NormalTextFontC(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCELL = m_objBooksheet.GetOrCreateRow(31).CreateCell(16)
            oCELL.SetCellValue("S1")
            NormalTextFontC(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCELL = m_objBooksheet.GetOrCreateRow(31).CreateCell(17)
            oCELL.SetCellValue("=")
            NormalTextFontL(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            NMergeCellsCAlign(m_objBooksheet, 31, 18, 31, 20)
            oCELL = m_objBooksheet.GetRow(31).GetCell(18)
            oCELL.SetCellValue(dDS1)
            NormalTextFontC(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCELL = m_objBooksheet.GetOrCreateRow(31).CreateCell(21)
            oCELL.SetCellValue(sLENGTHUNIT)
            NormalTextFontL(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCELL = m_objBooksheet.GetOrCreateRow(32).CreateCell(1)
            oCELL.SetCellValue("Trailer Axle")
            NormalTextFontL(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCELL = m_objBooksheet.GetOrCreateRow(32).CreateCell(7)
            oCELL.SetCellValue("L1'")
            NormalTextFontL(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCELL = m_objBooksheet.GetOrCreateRow(32).CreateCell(8)
            oCELL.SetCellValue("=")
            NormalTextFontL(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            NMergeCellsCAlign(m_objBooksheet, 32, 9, 32, 11)
            oCELL = m_objBooksheet.GetRow(32).GetCell(9)
            oCELL.SetCellValue(dTL1)
            NormalTextFontC(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCELL = m_objBooksheet.GetOrCreateRow(32).CreateCell(12)
            oCELL.SetCellValue(sLENGTHUNIT)
            NormalTextFontL(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCELL = m_objBooksheet.GetOrCreateRow(32).CreateCell(16)
            oCELL.SetCellValue("S1'")
            NormalTextFontL(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCELL = m_objBooksheet.GetOrCreateRow(32).CreateCell(17)
            oCELL.SetCellValue("=")
            NormalTextFontL(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            NMergeCellsCAlign(m_objBooksheet, 32, 18, 32, 20)
            oCELL = m_objBooksheet.GetRow(32).GetCell(18)
            oCELL.SetCellValue(dTS1)
            NormalTextFontC(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCELL = m_objBooksheet.GetOrCreateRow(32).CreateCell(21)
            oCELL.SetCellValue(sLENGTHUNIT)
            NormalTextFontL(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            '********************'********************
            'selected axle details
            '********************'********************
            oCELL = m_objBooksheet.GetOrCreateRow(34).CreateCell(1)
            ' Row 34 shows the selected axle from GlobVar_frm07_4.sSELAXLE, merged across columns
            ' 8–18, with its calculated load on the right.
            oCELL.SetCellValue("Selected Axle")
            NormalTextFontL(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCELL = m_objBooksheet.GetOrCreateRow(34).CreateCell(7)
            oCELL.SetCellValue(":")
            NormalTextFontL(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            NMergeCellsCAlign(m_objBooksheet, 34, 8, 34, 18)
            oCELL = m_objBooksheet.GetRow(34).GetCell(8)
            oCELL.SetCellValue(GlobVar_frm07_4.sSELAXLE)
            NormalTextFontL(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCELL = m_objBooksheet.GetOrCreateRow(34).CreateCell(20)
            oCELL.SetCellValue("Calculated Load")
            NormalTextFontL(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCELL = m_objBooksheet.GetOrCreateRow(34).CreateCell(27)
            oCELL.SetCellValue("=")
            NormalTextFontL(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            NMergeCellsCAlign(m_objBooksheet, 34, 28, 34, 30)
            oCELL = m_objBooksheet.GetRow(34).GetCell(28)
            ' FormatNumber returns a String, so the load is stored as text, rounded to one decimal
            ' and digit-grouped by the current culture. For example, 4512.37 becomes "4,512.4"
            ' under a US locale, and Excel treats the cell as text, not as a number.
            oCELL.SetCellValue(FormatNumber(GlobVar_frm07_4.dTIRELOAD, 1))
            NormalTextFontC(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCELL = m_objBooksheet.GetOrCreateRow(34).CreateCell(31)
            oCELL.SetCellValue(sFORCEUNIT)
            NormalTextFontL(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            ' Row 35's label depends on the braking flag: 0 gives "Rolling Friction" and 1 gives
            ' "Braking Friction". Any other value leaves column 20 empty.
            If iBRAKINGCONDTION = 0 Then
                oCELL = m_objBooksheet.GetOrCreateRow(35).CreateCell(20)
                oCELL.SetCellValue("Rolling Friction")
                NormalTextFontL(wb, oCELL)
            ElseIf iBRAKINGCONDTION = 1 Then
                oCELL = m_objBooksheet.GetOrCreateRow(35).CreateCell(20)
                oCELL.SetCellValue("Braking Friction")
                NormalTextFontL(wb, oCELL)
            End If
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCELL = m_objBooksheet.GetOrCreateRow(35).CreateCell(27)
            oCELL.SetCellValue("=")
            NormalTextFontL(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            NMergeCellsCAlign(m_objBooksheet, 35, 28, 35, 31)
            oCELL = m_objBooksheet.GetOrCreateRow(35).CreateCell(28)
            ' Without braking, iROLLFRICTYPE chooses the text: 0 gives "No Friction", 1 gives
            ' "Default", and 2 gives dFC to two decimals as text (0.456 becomes "0.46"). Any other
            ' type value, or a braking flag other than 0 or 1, leaves the new cell with no value,
            ' though it is still styled below.
            If iBRAKINGCONDTION = 0 Then
                If iROLLFRICTYPE = 0 Then
                    oCELL.SetCellValue("No Friction")
                ElseIf iROLLFRICTYPE = 1 Then
                    oCELL.SetCellValue("Default")
                ElseIf iROLLFRICTYPE = 2 Then
                    oCELL.SetCellValue(FormatNumber(dFC, 2))
                End If
            ElseIf iBRAKINGCONDTION = 1 Then
                oCELL.SetCellValue(FormatNumber(dFC, 2))
            End If
            NormalTextFontC(wb, oCELL)
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            ' iSELLOADTYPE of 0 writes the uniform-pressure block with the loaded-area geometry
            ' and its picture. Any other value writes the database block with tire type, device,
            ' pressure and speed. The uniform block ends at row 40, or row 42 for a rectangle; the
            ' database block ends at row 41. Both lie inside the final outline, which ends at row
            ' 46.
            If iSELLOADTYPE = 0 Then
                oCELL = m_objBooksheet.GetOrCreateRow(37).CreateCell(1)
                oCELL.SetCellValue("Unifrom Contact Pressure Distribution")
                SubHeadingFont(wb, oCELL)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo ExitSub2
                End If

                oCELL = m_objBooksheet.GetOrCreateRow(38).CreateCell(1)
                oCELL.SetCellValue("Geometry of Loaded Area ")
                NormalTextFontL(wb, oCELL)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo ExitSub2
                End If

                oCELL = m_objBooksheet.GetOrCreateRow(38).CreateCell(10)
                oCELL.SetCellValue(":")
                NormalTextFontL(wb, oCELL)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo ExitSub2
                End If

                ' sSELLOADGEO is the displayed geometry text. The branch below picks its rows and
                ' picture from the numeric iSELLOADGEO, which is read separately from this text.
                oCELL = m_objBooksheet.GetOrCreateRow(38).CreateCell(11)
                oCELL.SetCellValue(sSELLOADGEO)
                NormalTextFontL(wb, oCELL)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo ExitSub2
                End If
                NMergeCellsCAlign(m_objBooksheet, 39, 1, 39, 9)
                oCELL = m_objBooksheet.GetRow(39).GetCell(1)
                oCELL.SetCellValue("Tire Pressure")
                NormalTextFontL(wb, oCELL)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo ExitSub2
                End If

                oCELL = m_objBooksheet.GetOrCreateRow(39).CreateCell(10)
                oCELL.SetCellValue("=")
                NormalTextFontL(wb, oCELL)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo ExitSub2
                End If
                ' Tire pressure comes from GlobVar_frm07_4, like the selected axle and tire load,
                ' while the other inputs here are unqualified shared fields.
                NMergeCellsCAlign(m_objBooksheet, 39, 11, 39, 13)
                oCELL = m_objBooksheet.GetRow(39).GetCell(11)
                oCELL.SetCellValue(GlobVar_frm07_4.dTIREPRESSURE)
                NormalTextFontC(wb, oCELL)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo ExitSub2
                End If
                oCELL = m_objBooksheet.GetOrCreateRow(39).CreateCell(14)
                oCELL.SetCellValue(sSTRESSUNIT)
                NormalTextFontL(wb, oCELL)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo ExitSub2
                End If
                ' A second patriarch is requested from the same sheet for the contact-area
                ' picture. It is requested even when iSELLOADGEO matches no branch and no picture
                ' is added.
                drawing1 = m_objBooksheet.CreateDrawingPatriarch()
                ' iSELLOADGEO values 0, 1 and 2 give circle, ellipse and rectangle. Any other
                ' value writes only the pressure rows above and adds no picture.
                If iSELLOADGEO = 0 Then
                    NMergeCellsCAlign(m_objBooksheet, 40, 1, 40, 9)
                    oCELL = m_objBooksheet.GetOrCreateRow(40).CreateCell(1)
                    oCELL.SetCellValue("Radius of Circle ,R")
                    NormalTextFontL(wb, oCELL)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo ExitSub2
                    End If
                    oCELL = m_objBooksheet.GetOrCreateRow(40).CreateCell(10)
                    oCELL.SetCellValue("=")
                    NormalTextFontL(wb, oCELL)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo ExitSub2
                    End If
                    NMergeCellsCAlign(m_objBooksheet, 40, 11, 40, 13)
                    oCELL = m_objBooksheet.GetRow(40).GetCell(11)
                    ' Dimensions are rounded to 2 decimals when iUNITS is 0 and to 4 otherwise,
                    ' and are stored as text. For example, 5.9137 gives "5.91", while 0.150214
                    ' gives "0.1502".
                    If iUNITS = 0 Then
                        oCELL.SetCellValue(FormatNumber(dCIRCALR, 2))
                    Else
                        oCELL.SetCellValue(FormatNumber(dCIRCALR, 4))
                    End If
                    NormalTextFontC(wb, oCELL)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo ExitSub2
                    End If
                    oCELL = m_objBooksheet.GetOrCreateRow(40).CreateCell(15)
                    oCELL.SetCellValue(sLENGTHUNIT)
                    NormalTextFontL(wb, oCELL)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo ExitSub2
                    End If

                    ' All three shapes use the same anchor, starting at column 21, row 37. The
                    ' picture therefore sits to the right of the section's label and value columns
                    ' 1–15.
                    ser_path1 = sIMAGESFOLDER & "CIRCLE.jpg"

                    ' The picture starts at column 21, row 37, beside its own section. Resize
                    ' again replaces the end corner with the image's own size.
                    anchor1 = New HSSFClientAnchor(0, 0, 0, 255, 21, 37, 31, 42)
                    anchor1.AnchorType = 2
                    picture1 = drawing1.CreatePicture(anchor1, LoadImage(ser_path1, wb))
                    picture1.Resize()
                    picture1.LineStyle = HSSFPicture.LINESTYLE_SOLID


                ElseIf iSELLOADGEO = 1 Then
                    ' The ellipse case mirrors the circle case, with dELLIPSEL in place of
                    ' dCIRCALR and ELLIPSE.jpg as the picture.
                    NMergeCellsCAlign(m_objBooksheet, 40, 1, 40, 9)
                    oCELL = m_objBooksheet.GetOrCreateRow(40).CreateCell(1)
                    oCELL.SetCellValue("Length of Ellipse, L")
                    NormalTextFontL(wb, oCELL)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo ExitSub2
                    End If
                    oCELL = m_objBooksheet.GetOrCreateRow(40).CreateCell(10)
                    oCELL.SetCellValue("=")
                    NormalTextFontL(wb, oCELL)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo ExitSub2
                    End If
                    NMergeCellsCAlign(m_objBooksheet, 40, 11, 40, 13)
                    oCELL = m_objBooksheet.GetRow(40).GetCell(11)
                    If iUNITS = 0 Then
                        oCELL.SetCellValue(FormatNumber(dELLIPSEL, 2))
                    Else
                        oCELL.SetCellValue(FormatNumber(dELLIPSEL, 4))
                    End If
                    NormalTextFontC(wb, oCELL)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo ExitSub2
                    End If
                    oCELL = m_objBooksheet.GetOrCreateRow(40).CreateCell(15)
                    oCELL.SetCellValue(sLENGTHUNIT)
                    NormalTextFontL(wb, oCELL)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo ExitSub2
                    End If

                    ser_path1 = sIMAGESFOLDER & "ELLIPSE.jpg"

                    anchor1 = New HSSFClientAnchor(0, 0, 0, 255, 21, 37, 31, 42)
                    anchor1.AnchorType = 2
                    picture1 = drawing1.CreatePicture(anchor1, LoadImage(ser_path1, wb))
                    picture1.Resize()
                    picture1.LineStyle = HSSFPicture.LINESTYLE_SOLID
                ElseIf iSELLOADGEO = 2 Then
                    ' The rectangle case right-aligns its labels with the R variants of the merge
                    ' and font helpers. It uses three rows, 40–42, for a, b and the a/b ratio.
                    NMergeCellsRAlign(m_objBooksheet, 40, 1, 40, 9)
                    oCELL = m_objBooksheet.GetRow(40).GetCell(1)
                    oCELL.SetCellValue("a")
                    NormalTextFontR(wb, oCELL)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo ExitSub2
                    End If
                    oCELL = m_objBooksheet.GetOrCreateRow(40).CreateCell(10)
                    oCELL.SetCellValue("=")
                    NormalTextFontL(wb, oCELL)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo ExitSub2
                    End If
                    NMergeCellsCAlign(m_objBooksheet, 40, 11, 40, 13)
                    oCELL = m_objBooksheet.GetRow(40).GetCell(11)
                    If iUNITS = 0 Then
                        oCELL.SetCellValue(FormatNumber(dRECTCALA, 2))
                    Else
                        oCELL.SetCellValue(FormatNumber(dRECTCALA, 4))
                    End If
                    NormalTextFontC(wb, oCELL)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo ExitSub2
                    End If
                    oCELL = m_objBooksheet.GetOrCreateRow(40).CreateCell(15)
                    oCELL.SetCellValue(sLENGTHUNIT)
                    NormalTextFontL(wb, oCELL)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo ExitSub2
                    End If

                    NMergeCellsRAlign(m_objBooksheet, 41, 1, 41, 9)
                    oCELL = m_objBooksheet.GetRow(41).GetCell(1)
                    oCELL.SetCellValue("b")
                    NormalTextFontR(wb, oCELL)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo ExitSub2
                    End If
                    oCELL = m_objBooksheet.GetOrCreateRow(41).CreateCell(10)
                    oCELL.SetCellValue("=")
                    NormalTextFontL(wb, oCELL)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo ExitSub2
                    End If
                    NMergeCellsCAlign(m_objBooksheet, 41, 11, 41, 13)
                    oCELL = m_objBooksheet.GetRow(41).GetCell(11)
                    If iUNITS = 0 Then
                        oCELL.SetCellValue(FormatNumber(dRECTCALB, 2))
                    Else
                        oCELL.SetCellValue(FormatNumber(dRECTCALB, 4))
                    End If
                    NormalTextFontC(wb, oCELL)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo ExitSub2
                    End If
                    oCELL = m_objBooksheet.GetOrCreateRow(41).CreateCell(15)
                    oCELL.SetCellValue(sLENGTHUNIT)
                    NormalTextFontL(wb, oCELL)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo ExitSub2
                    End If

                    NMergeCellsRAlign(m_objBooksheet, 42, 1, 42, 9)
                    oCELL = m_objBooksheet.GetRow(42).GetCell(1)
                    oCELL.SetCellValue("Aspect ratio, a/b")
                    NormalTextFontR(wb, oCELL)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo ExitSub2
                    End If
                    oCELL = m_objBooksheet.GetOrCreateRow(42).CreateCell(10)
                    oCELL.SetCellValue("=")
                    NormalTextFontL(wb, oCELL)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo ExitSub2
                    End If
                    NMergeCellsCAlign(m_objBooksheet, 42, 11, 42, 13)
                    oCELL = m_objBooksheet.GetRow(42).GetCell(11)
                    ' The aspect ratio is rounded to 2 decimals whatever iUNITS is, and unlike a
                    ' and b it gets no unit cell.
                    oCELL.SetCellValue(FormatNumber(dRECTASPRATIO, 2))
                    NormalTextFontC(wb, oCELL)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo ExitSub2
                    End If

                    ser_path1 = sIMAGESFOLDER & "rectangle.jpg"

                    anchor1 = New HSSFClientAnchor(0, 0, 0, 255, 21, 37, 31, 42)
                    anchor1.AnchorType = 2
                    picture1 = drawing1.CreatePicture(anchor1, LoadImage(ser_path1, wb))
                    picture1.Resize()
                    picture1.LineStyle = HSSFPicture.LINESTYLE_SOLID
                End If
            Else
                ' The database block places its items one column further right than the uniform
                ' block: ":" and "=" at column 11, values from column 12, and units at column 16.
                oCELL = m_objBooksheet.GetOrCreateRow(37).CreateCell(1)
                oCELL.SetCellValue("Contact Pressure Distribution from Database")
                SubHeadingFont(wb, oCELL)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo ExitSub2
                End If

                oCELL = m_objBooksheet.GetOrCreateRow(38).CreateCell(1)
                oCELL.SetCellValue("Tire Type")
                NormalTextFontL(wb, oCELL)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo ExitSub2
                End If
                oCELL = m_objBooksheet.GetOrCreateRow(38).CreateCell(11)
                oCELL.SetCellValue(":")
                NormalTextFontL(wb, oCELL)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo ExitSub2
                End If

                ' Tire type and measurement device are text merged across columns 12–30, giving
                ' long names nineteen narrow columns of room.
                NMergeCellsCAlign(m_objBooksheet, 38, 12, 38, 30)
                oCELL = m_objBooksheet.GetRow(38).GetCell(12)
                oCELL.SetCellValue(GlobVar_frm07_4.sTIRETYPE)
                NormalTextFontL(wb, oCELL)

                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo ExitSub2
                End If
                oCELL = m_objBooksheet.GetOrCreateRow(39).CreateCell(1)
                oCELL.SetCellValue("Measurement Device")
                NormalTextFontL(wb, oCELL)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo ExitSub2
                End If

                oCELL = m_objBooksheet.GetOrCreateRow(39).CreateCell(11)
                oCELL.SetCellValue(":")
                NormalTextFontL(wb, oCELL)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo ExitSub2
                End If

                NMergeCellsCAlign(m_objBooksheet, 39, 12, 39, 30)
                oCELL = m_objBooksheet.GetRow(39).GetCell(12)
                oCELL.SetCellValue(GlobVar_frm07_4.sMEASDEVICE)
                NormalTextFontL(wb, oCELL)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo ExitSub2
                End If
 
                oCELL = m_objBooksheet.GetOrCreateRow(40).CreateCell(1)
                oCELL.SetCellValue("Tire Pressure")
                NormalTextFontL(wb, oCELL)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo ExitSub2
                End If

                oCELL = m_objBooksheet.GetOrCreateRow(40).CreateCell(11)
                oCELL.SetCellValue("=")
                NormalTextFontL(wb, oCELL)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo ExitSub2
                End If

                NMergeCellsCAlign(m_objBooksheet, 40, 12, 40, 15)
                oCELL = m_objBooksheet.GetRow(40).GetCell(12)
                oCELL.SetCellValue(GlobVar_frm07_4.dTIREPRESSURE)
                NormalTextFontC(wb, oCELL)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo ExitSub2
                End If

                oCELL = m_objBooksheet.GetOrCreateRow(40).CreateCell(16)
                oCELL.SetCellValue(sSTRESSUNIT)
                NormalTextFontC(wb, oCELL)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo ExitSub2
                End If

                oCELL = m_objBooksheet.GetOrCreateRow(41).CreateCell(1)
                oCELL.SetCellValue("Speed")
                NormalTextFontL(wb, oCELL)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo ExitSub2
                End If

                oCELL = m_objBooksheet.GetOrCreateRow(41).CreateCell(11)
                oCELL.SetCellValue("=")
                NormalTextFontL(wb, oCELL)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo ExitSub2
                End If

                NMergeCellsCAlign(m_objBooksheet, 41, 12, 41, 15)
                oCELL = m_objBooksheet.GetRow(41).GetCell(12)
                ' sAVGSPEED holds the speed together with unit letters. Each Replace strips one
                ' character, so "65 mph" becomes "65 " and "100 km/h" becomes "100 " before CDbl.
                ' Replace is case-sensitive, so "MPH" is left in place. Any letter or symbol other
                ' than m, p, h, k or "/" left in the string makes CDbl throw InvalidCastException.
                ' The number is parsed with the current culture's decimal separator.
                sString = sAVGSPEED.Replace("m", "")
                sString = sString.Replace("p", "")
                sString = sString.Replace("h", "")
                sString = sString.Replace("k", "")
                sString = sString.Replace("/", "")

                oCELL.SetCellValue(CDbl(sString))
                NormalTextFontC(wb, oCELL)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo ExitSub2
                End If

                oCELL = m_objBooksheet.GetOrCreateRow(41).CreateCell(16)
                oCELL.SetCellValue(sSPEEDUNIT)
                NormalTextFontL(wb, oCELL)
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo ExitSub2
                End If
            End If

            ' Row 0, columns 1–2 and 3–4, are merged and blanked once more at the end, after the
            ' border helpers formatted them earlier. The empty strings keep these top cells free
            ' of text.
            NMergeCellsCAlign(m_objBooksheet, 0, 1, 0, 2)
            oCELL = m_objBooksheet.GetRow(0).GetCell(1)
            oCELL.SetCellValue("")
            NMergeCellsCAlign(m_objBooksheet, 0, 3, 0, 4)
            oCELL = m_objBooksheet.GetRow(0).GetCell(3)
            oCELL.SetCellValue("")

            ' The final outline frames rows 0–46 and columns 0–32. This encloses every block
            ' above, including the axle table and the row-35 merge that reach column 31.
            OutLineBorder(m_objBooksheet, 0, 0, 46, 32)

' Every GoTo ExitSub2 lands here at the end of the method, so it returns exactly as Exit Sub does,
' with iCANCELWRITEXLINPUT already set to 1 by the cancel branch.
ExitSub2:
    End Sub

End Class
