' Builds one print-ready worksheet in the shared NPOI workbook `wb` that summarises the user's
' pre-defined axle and tire load case. The sheet covers tire pressure and load, the loaded-area
' geometry with a picture and its dimensions, axle spacing with a second picture, the friction
' choice, and fixed notes. Values come from shared state such as GlobVar_frm07, the unit strings,
' iUNITS and sIMAGESFOLDER. Each cell is written with the same three steps: create it, set its
' value, then pass it to a styling helper from the same partial class. Between almost every step
' the routine polls Globvar_frm01.iCANCELBG, so a cancel stops the sheet part-way with whatever
' has been written so far.
Imports NPOI.HSSF
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Partial Public Class FunWriteXlNPOIInput
    ''' <summary>
    ''' Requires `wb` to already be an open HSSFWorkbook. Each run adds a new sheet named
    ''' "PreUserLoadCaseInfo", so a second call on the same workbook asks for a second sheet with
    ''' that same name.
    ''' </summary>
    Sub WriteXLNP_PreUserLoadcaseInfo()


        ' Cancellation protocol repeated throughout: when the shared iCANCELBG equals 1000, the
        ' routine sets iCANCELWRITEXLINPUT to 1 and returns at once. This tells the caller the
        ' input summary was abandoned, and the sheet stays partly built.
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If


        Dim xlWorkSheet5 As HSSFSheet

        xlWorkSheet5 = wb.CreateSheet("PreUserLoadCaseInfo")
        ' Assigning 0 to this Boolean property relies on VB's implicit conversion, where 0 becomes
        ' False. This hides gridlines so only the cell borders drawn by the helpers show.
        xlWorkSheet5.DisplayGridlines = 0
        xlWorkSheet5.Footer.Left = "3D-Move Analysis"
        ' "&P" is the Excel header/footer code for the current page number, so each printed page
        ' is numbered in the centre of the footer.
        xlWorkSheet5.Footer.Center = "&P"
        xlWorkSheet5.Footer.Right = "Input Summary"
        ' Excel page margins and the footer margin are expressed in inches.
        xlWorkSheet5.PrintSetup.FooterMargin = 0.3
        xlWorkSheet5.SetMargin(MarginType.TopMargin, 0.75)
        xlWorkSheet5.SetMargin(MarginType.BottomMargin, 0.6)
        xlWorkSheet5.SetMargin(MarginType.LeftMargin, 0.7)
        xlWorkSheet5.SetMargin(MarginType.RightMargin, 0.5)



        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        Dim i As Integer
        Dim j As Integer

        ' Pre-creates a 61 x 61 block of blank cells (rows 0-60, columns 0-60) and sets every row
        ' to 15 points. Later writes call CreateCell again at the same position, which swaps in a
        ' fresh cell rather than reusing the blank one. The block mainly guarantees that every row
        ' in the range exists.
        For i = 0 To 60

            For j = 0 To 60

                xlWorkSheet5.GetOrCreateRow(i).CreateCell(j)
                ' This sits inside the inner loop, so the same 15-point height is re-applied 61
                ' times per row. The result is identical either way.
                xlWorkSheet5.GetOrCreateRow(i).HeightInPoints = 15


            Next

        Next
        ' GetRow returns Nothing for a row that was never created. This line therefore depends on
        ' the loop above having created row 1, which holds the main heading and is made taller (18
        ' pt) to fit the larger font.
        xlWorkSheet5.GetRow(1).HeightInPoints = 18

        ' Column widths are in 1/256ths of a character width: 512 is 2 characters and 717 is about
        ' 2.8. Columns 1-50 form a fine, even grid, so each item is placed by picking a column
        ' index. Columns beyond 50 keep Excel's default width.
        xlWorkSheet5.SetColumnWidth(0, 512)
        For j = 1 To 50
            xlWorkSheet5.SetColumnWidth(j, 717)
        Next

        ' Publishes this sheet's name in the shared sXLLOADSHEET field, where other code in the
        ' class can read it.
        sXLLOADSHEET = "PreUserLoadCaseInfo"


        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' A single cell variable is reused for every write. Labels go in column 1 or 2, the ":" or
        ' "=" separator in column 11, values from column 12, and units after the value block.
        ' NormalTextFontL is applied to labels and units, and NormalTextFontC to separators and
        ' numbers.
        Dim xlMal As HSSFCell
        xlMal = xlWorkSheet5.GetOrCreateRow(1).CreateCell(1)
        xlMal.SetCellValue("Axle Configuration and Contact Pressure Distribution")
        Call MainHeadingFont(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        xlMal = xlWorkSheet5.GetOrCreateRow(3).CreateCell(1)
        xlMal.SetCellValue("Selected Axle Configuration")
        Call NormalTextFontL(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        xlMal = xlWorkSheet5.GetOrCreateRow(3).CreateCell(11)
        xlMal.SetCellValue(":")
        Call NormalTextFontC(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        xlMal = xlWorkSheet5.GetOrCreateRow(3).CreateCell(12)
        xlMal.SetCellValue("User Selected Pre-Defined Axle/Tire Configuration (Uniform Pressure)")
        Call NormalTextFontL(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        xlMal = xlWorkSheet5.GetOrCreateRow(5).CreateCell(1)
        xlMal.SetCellValue("User Selected Pre-Defined Axle/Tire Configuration (Uniform Pressure)")
        Call SubHeadingFont(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        xlMal = xlWorkSheet5.GetOrCreateRow(6).CreateCell(2)
        xlMal.SetCellValue("Reference Title for Axle")
        Call NormalTextFontL(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        xlMal = xlWorkSheet5.GetOrCreateRow(6).CreateCell(11)
        xlMal.SetCellValue(":")
        Call NormalTextFontC(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        xlMal = xlWorkSheet5.GetOrCreateRow(6).CreateCell(12)
        ' sAXLEID is a shared string holding the reference title of the chosen axle configuration.
        xlMal.SetCellValue(sAXLEID)
        Call NormalTextFontL(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        xlMal = xlWorkSheet5.GetOrCreateRow(7).CreateCell(2)
        xlMal.SetCellValue("Tire Pressure")
        Call NormalTextFontL(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        xlMal = xlWorkSheet5.GetOrCreateRow(7).CreateCell(11)
        xlMal.SetCellValue("=")
        Call NormalTextFontC(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' The value cell is merged across columns 12-15 of row 7 before it is written. The value
        ' then goes into column 12, the top-left cell of the merged block, which is the cell Excel
        ' displays for the whole region. The same merge-then-write order is used for every numeric
        ' value below.
        Call NMergeCellsCAlign(xlWorkSheet5, 7, 12, 7, 15)
        xlMal = xlWorkSheet5.GetOrCreateRow(7).CreateCell(12)
        ' Unlike the geometry dimensions further down, tire pressure and tire load are passed
        ' straight to SetCellValue without FormatNumber, so they are stored unrounded.
        xlMal.SetCellValue(GlobVar_frm07.dTIREPRESSURE)
        Call NormalTextFontC(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        xlMal = xlWorkSheet5.GetOrCreateRow(7).CreateCell(16)
        ' The stress and force unit strings are shared fields, so this column shows whatever unit
        ' system was active when the sheet was built.
        xlMal.SetCellValue(sSTRESSUNIT)
        Call NormalTextFontL(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        xlMal = xlWorkSheet5.GetOrCreateRow(8).CreateCell(2)
        xlMal.SetCellValue("Tire Load")
        Call NormalTextFontL(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        xlMal = xlWorkSheet5.GetOrCreateRow(8).CreateCell(11)
        xlMal.SetCellValue("=")
        Call NormalTextFontC(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        Call NMergeCellsCAlign(xlWorkSheet5, 8, 12, 8, 15)
        xlMal = xlWorkSheet5.GetOrCreateRow(8).CreateCell(12)
        xlMal.SetCellValue(GlobVar_frm07.dTIRELOAD)
        Call NormalTextFontC(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        xlMal = xlWorkSheet5.GetOrCreateRow(8).CreateCell(16)
        xlMal.SetCellValue(sFORCEUNIT)
        Call NormalTextFontL(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If


        '---------------------------------------------------------------
        xlMal = xlWorkSheet5.GetOrCreateRow(10).CreateCell(2)
        xlMal.SetCellValue("Geometry of Loaded Area")
        Call SubHeadingFont(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        xlMal = xlWorkSheet5.GetOrCreateRow(11).CreateCell(2)
        xlMal.SetCellValue("Geometry")
        Call NormalTextFontL(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        xlMal = xlWorkSheet5.GetOrCreateRow(11).CreateCell(11)
        xlMal.SetCellValue(":")
        Call NormalTextFontC(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        xlMal = xlWorkSheet5.GetOrCreateRow(11).CreateCell(12)
        xlMal.SetCellValue(sSELUSERPRELOADGEO)
        Call NormalTextFontL(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' Chooses the geometry picture by an exact string match on sSELUSERPRELOADGEO. Under VB's
        ' default binary comparison, only "Circle", "Ellipse" and "Rectangle" with this exact
        ' casing select an image file.
        Dim sIURITYREPATH As String = ""
        If sSELUSERPRELOADGEO = "Circle" Then
            sIURITYREPATH = sIMAGESFOLDER & "Circle.jpg"
        ElseIf sSELUSERPRELOADGEO = "Ellipse" Then
            sIURITYREPATH = sIMAGESFOLDER & "Ellipse.jpg"
        ElseIf sSELUSERPRELOADGEO = "Rectangle" Then
            sIURITYREPATH = sIMAGESFOLDER & "rectangle.jpg"
        End If
        ' The constructor takes (dx1, dy1, dx2, dy2, col1, row1, col2, row2), so the picture
        ' starts at the top-left of column 1, row 14. A dy2 of 255 is the last position in HSSF's
        ' 0-255 vertical offset range, so the bottom edge is the bottom of row 19.
        Dim anchor4 As HSSFClientAnchor = New HSSFClientAnchor(0, 0, 0, 255, 1, 14, 7, 19)
        Dim patriarch4 As HSSFPatriarch = xlWorkSheet5.CreateDrawingPatriarch()
        ' AnchorType 2 means the picture moves with the cells but is not resized when rows or
        ' columns change size.
        anchor4.AnchorType = 2
        Dim picture As HSSFPicture = patriarch4.CreatePicture(anchor4, LoadImage(sIURITYREPATH, wb))
        ' Resize restores the picture to its own image size from the anchor's top-left corner. The
        ' bottom-right corner given in the anchor is therefore replaced by the image's actual
        ' extent.
        picture.Resize()
        picture.LineStyle = HSSFShape.LINESTYLE_SOLID


        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' Dimension labels sit to the right of the geometry picture, in columns 19 to 24. Circle
        ' and ellipse each write one line on row 18. Rectangle writes a on row 14, b on row 16 and
        ' the aspect ratio on row 18, so its rows follow the picture's height.
        If sSELUSERPRELOADGEO = "Circle" Then
            xlMal = xlWorkSheet5.GetOrCreateRow(18).CreateCell(19)
            xlMal.SetCellValue("R")
            Call NormalTextFontL(wb, xlMal)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If
            xlMal = xlWorkSheet5.GetOrCreateRow(18).CreateCell(20)
            xlMal.SetCellValue("=")
            Call NormalTextFontC(wb, xlMal)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            Call NMergeCellsCAlign(xlWorkSheet5, 18, 21, 18, 23)
            xlMal = xlWorkSheet5.GetOrCreateRow(18).CreateCell(21)
            ' FormatNumber returns a string, so the radius is stored as text, not as a number. For
            ' example, dCIRR = 5.25 gives "5.250". With a typical English culture, a value of
            ' 1234.5 would show as "1,234.500" because FormatNumber adds digit grouping.
            xlMal.SetCellValue(FormatNumber(GlobVar_frm07.dCIRR, 3))
            Call NormalTextFontC(wb, xlMal)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If
            xlMal = xlWorkSheet5.GetOrCreateRow(18).CreateCell(24)
            xlMal.SetCellValue(sLENGTHUNIT)
            Call NormalTextFontL(wb, xlMal)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

        ElseIf sSELUSERPRELOADGEO = "Ellipse" Then
            xlMal = xlWorkSheet5.GetOrCreateRow(18).CreateCell(19)
            xlMal.SetCellValue("L")
            Call NormalTextFontL(wb, xlMal)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If
            xlMal = xlWorkSheet5.GetOrCreateRow(18).CreateCell(20)
            xlMal.SetCellValue("=")
            Call NormalTextFontC(wb, xlMal)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If
            Call NMergeCellsCAlign(xlWorkSheet5, 18, 21, 18, 23)
            xlMal = xlWorkSheet5.GetOrCreateRow(18).CreateCell(21)
            ' The ellipse length is stored as text rounded to 3 decimals, with the same unit
            ' column (24) as the circle radius.
            xlMal.SetCellValue(FormatNumber(GlobVar_frm07.dELLL, 3))
            Call NormalTextFontC(wb, xlMal)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            xlMal = xlWorkSheet5.GetOrCreateRow(18).CreateCell(24)
            xlMal.SetCellValue(sLENGTHUNIT)
            Call NormalTextFontL(wb, xlMal)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

        ElseIf sSELUSERPRELOADGEO = "Rectangle" Then

            xlMal = xlWorkSheet5.GetOrCreateRow(14).CreateCell(19)
            xlMal.SetCellValue("a")
            Call NormalTextFontL(wb, xlMal)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If
            xlMal = xlWorkSheet5.GetOrCreateRow(14).CreateCell(20)
            xlMal.SetCellValue("=")
            Call NormalTextFontC(wb, xlMal)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If
            ' Side a shares the same separator column (20), merged value block (21-23) and unit
            ' column (24) as every other dimension, so all values line up under each other.
            Call NMergeCellsCAlign(xlWorkSheet5, 14, 21, 14, 23)
            xlMal = xlWorkSheet5.GetOrCreateRow(14).CreateCell(21)
            xlMal.SetCellValue(FormatNumber(GlobVar_frm07.dRECTA, 3))
            Call NormalTextFontC(wb, xlMal)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            xlMal = xlWorkSheet5.GetOrCreateRow(14).CreateCell(24)
            xlMal.SetCellValue(sLENGTHUNIT)
            Call NormalTextFontL(wb, xlMal)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If
            xlMal = xlWorkSheet5.GetOrCreateRow(16).CreateCell(19)
            xlMal.SetCellValue("b")
            Call NormalTextFontL(wb, xlMal)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If
            xlMal = xlWorkSheet5.GetOrCreateRow(16).CreateCell(20)
            xlMal.SetCellValue("=")
            Call NormalTextFontC(wb, xlMal)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            Call NMergeCellsCAlign(xlWorkSheet5, 16, 21, 16, 23)
            xlMal = xlWorkSheet5.GetOrCreateRow(16).CreateCell(21)
            ' Side b is formatted to 3 decimals as text, matching side a.
            xlMal.SetCellValue(FormatNumber(GlobVar_frm07.dRECTB, 3))
            Call NormalTextFontC(wb, xlMal)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            xlMal = xlWorkSheet5.GetOrCreateRow(16).CreateCell(24)
            xlMal.SetCellValue(sLENGTHUNIT)
            Call NormalTextFontL(wb, xlMal)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            xlMal = xlWorkSheet5.GetOrCreateRow(18).CreateCell(14)
            ' The aspect-ratio label starts further left, at column 14, because its text is longer
            ' than the one-letter symbols used elsewhere in columns 19-20.
            xlMal.SetCellValue("Aspect ratio a/b")
            Call NormalTextFontL(wb, xlMal)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If
            xlMal = xlWorkSheet5.GetOrCreateRow(18).CreateCell(20)
            xlMal.SetCellValue("=")
            Call NormalTextFontC(wb, xlMal)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            Call NMergeCellsCAlign(xlWorkSheet5, 18, 21, 18, 23)
            xlMal = xlWorkSheet5.GetOrCreateRow(18).CreateCell(21)
            ' The aspect ratio uses 2 decimals and has no unit cell, because a ratio of two
            ' lengths has no unit. For example, a = 6 and b = 4 give dRECTASP = 1.5, stored as
            ' "1.50".
            xlMal.SetCellValue(FormatNumber(GlobVar_frm07.dRECTASP, 2))
            Call NormalTextFontC(wb, xlMal)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

        End If

        xlMal = xlWorkSheet5.GetOrCreateRow(24).CreateCell(2)
        xlMal.SetCellValue("Axle Spacing")
        Call SubHeadingFont(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' The axle-spacing picture is chosen with the same exact geometry match as the first
        ' picture, so the axle drawing uses the same contact-area shape.
        Dim sIURITYREPATH1 As String = ""
        If sSELUSERPRELOADGEO = "Circle" Then
            sIURITYREPATH1 = sIMAGESFOLDER & "LOAD AXLECIR.jpg"
        ElseIf sSELUSERPRELOADGEO = "Ellipse" Then
            sIURITYREPATH1 = sIMAGESFOLDER & "LOAD AXLEELLIPSE.jpg"
        ElseIf sSELUSERPRELOADGEO = "Rectangle" Then
            sIURITYREPATH1 = sIMAGESFOLDER & "LOAD AXLERECT.jpg"
        End If
        ' This anchor places the axle picture from column 1, row 27 to column 11, row 30, beside
        ' the L1, L2 and S1 rows. As with the first picture, Resize then resets its size to the
        ' image's own dimensions.
        Dim anchor6 As HSSFClientAnchor = New HSSFClientAnchor(0, 0, 0, 255, 1, 27, 11, 30)
        Dim patriarch6 As HSSFPatriarch = xlWorkSheet5.CreateDrawingPatriarch()
        anchor6.AnchorType = 2
        Dim picture1 As HSSFPicture = patriarch4.CreatePicture(anchor6, LoadImage(sIURITYREPATH1, wb))
        picture1.Resize()
        picture1.LineStyle = HSSFShape.LINESTYLE_SOLID


        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        xlMal = xlWorkSheet5.GetOrCreateRow(27).CreateCell(19)
        xlMal.SetCellValue("L1")
        Call NormalTextFontL(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        xlMal = xlWorkSheet5.GetOrCreateRow(27).CreateCell(20)
        xlMal.SetCellValue("=")
        Call NormalTextFontC(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        Call NMergeCellsCAlign(xlWorkSheet5, 27, 21, 27, 23)
        xlMal = xlWorkSheet5.GetOrCreateRow(27).CreateCell(21)

        ' The spacing is rounded through FormatNumber and converted back with CDbl, so the cell
        ' holds a real number rather than text. It keeps 1 decimal when iUNITS is 0 and 3
        ' otherwise. For example, dL1 = 48.26 becomes 48.3, while dL1 = 1.2192 becomes 1.219. CDbl
        ' reads the grouped string in the current culture, so "1,234.5" becomes 1234.5.
        If iUNITS = 0 Then
            xlMal.SetCellValue(CDbl(FormatNumber(GlobVar_frm07.dL1, 1)))
        Else
            xlMal.SetCellValue(CDbl(FormatNumber(GlobVar_frm07.dL1, 3)))
        End If
        Call NormalTextFontC(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        xlMal = xlWorkSheet5.GetOrCreateRow(27).CreateCell(24)
        xlMal.SetCellValue(sLENGTHUNIT)
        Call NormalTextFontL(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        xlMal = xlWorkSheet5.GetOrCreateRow(28).CreateCell(19)
        xlMal.SetCellValue("L2")
        Call NormalTextFontL(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        xlMal = xlWorkSheet5.GetOrCreateRow(28).CreateCell(20)
        xlMal.SetCellValue("=")
        Call NormalTextFontC(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        Call NMergeCellsCAlign(xlWorkSheet5, 28, 21, 28, 23)
        xlMal = xlWorkSheet5.GetOrCreateRow(28).CreateCell(21)
        If iUNITS = 0 Then
            ' L2 is rounded by the same units rule as L1, so both spacings always show the same
            ' number of decimals.
            xlMal.SetCellValue(CDbl(FormatNumber(GlobVar_frm07.dL2, 1)))
        Else
            xlMal.SetCellValue(CDbl(FormatNumber(GlobVar_frm07.dL2, 3)))
        End If
        Call NormalTextFontC(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        xlMal = xlWorkSheet5.GetOrCreateRow(28).CreateCell(24)
        xlMal.SetCellValue(sLENGTHUNIT)
        Call NormalTextFontL(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        xlMal = xlWorkSheet5.GetOrCreateRow(29).CreateCell(19)
        xlMal.SetCellValue("S1")
        Call NormalTextFontL(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        xlMal = xlWorkSheet5.GetOrCreateRow(29).CreateCell(20)
        xlMal.SetCellValue("=")
        Call NormalTextFontC(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If


        Call NMergeCellsCAlign(xlWorkSheet5, 29, 21, 29, 23)
        xlMal = xlWorkSheet5.GetOrCreateRow(29).CreateCell(21)
        If iUNITS = 0 Then
            ' S1 follows the same units-dependent rounding. The notes at the bottom of the sheet
            ' describe how zero and non-zero values of S1, L1 and L2 select the tire/axle layout.
            xlMal.SetCellValue(CDbl(FormatNumber(GlobVar_frm07.dS1, 1)))
        Else
            xlMal.SetCellValue(CDbl(FormatNumber(GlobVar_frm07.dS1, 3)))
        End If
        Call NormalTextFontC(wb, xlMal)


        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        xlMal = xlWorkSheet5.GetOrCreateRow(29).CreateCell(24)
        xlMal.SetCellValue(sLENGTHUNIT)
        Call NormalTextFontL(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        '-------------------------------------------------
        xlMal = xlWorkSheet5.GetOrCreateRow(34).CreateCell(2)
        xlMal.SetCellValue("Friction")
        Call SubHeadingFont(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        xlMal = xlWorkSheet5.GetOrCreateRow(35).CreateCell(2)
        xlMal.SetCellValue("Friction Type")
        Call NormalTextFontL(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        xlMal = xlWorkSheet5.GetOrCreateRow(35).CreateCell(11)
        xlMal.SetCellValue(":")
        Call NormalTextFontC(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If


        ' The friction-type text gets a wide merged block (columns 12-23) because its labels are
        ' longer than the numeric values.
        Call NMergeCellsCAlign(xlWorkSheet5, 35, 12, 35, 23)
        xlMal = xlWorkSheet5.GetOrCreateRow(35).CreateCell(12)
        ' This cancel check sits between creating the merged cell and giving it text. A cancel
        ' here leaves an empty value cell on row 35.
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If


        ' Friction value -1 writes only "No Friction". Value 1 (rolling) or 2 (braking) also adds
        ' row 36 with dFRICTION as text rounded to 2 decimals. Any other value leaves the row-35
        ' value cell blank and adds no row 36.
        If GlobVar_frm07.iFRICTION = -1 Then
            xlMal.SetCellValue("No Friction")
            Call NormalTextFontL(wb, xlMal)
        ElseIf iFRICTION = 1 Then
            xlMal.SetCellValue("Rolling Friction")
            Call NormalTextFontL(wb, xlMal)

            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            xlMal = xlWorkSheet5.GetOrCreateRow(36).CreateCell(2)
            xlMal.SetCellValue("Friction")
            Call NormalTextFontL(wb, xlMal)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            xlMal = xlWorkSheet5.GetOrCreateRow(36).CreateCell(11)
            xlMal.SetCellValue("=")
            Call NormalTextFontC(wb, xlMal)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            Call NMergeCellsCAlign(xlWorkSheet5, 36, 12, 36, 15)
            xlMal = xlWorkSheet5.GetOrCreateRow(36).CreateCell(12)
            ' The friction coefficient goes through FormatNumber only, so it is stored as text.
            ' For example, 0.3 becomes "0.30".
            xlMal.SetCellValue(FormatNumber(dFRICTION, 2))
            Call NormalTextFontC(wb, xlMal)

        ElseIf iFRICTION = 2 Then
            xlMal.SetCellValue("Braking Friction")
            Call NormalTextFontL(wb, xlMal)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            xlMal = xlWorkSheet5.GetOrCreateRow(36).CreateCell(2)
            xlMal.SetCellValue("Friction")
            Call NormalTextFontL(wb, xlMal)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            xlMal = xlWorkSheet5.GetOrCreateRow(36).CreateCell(11)
            xlMal.SetCellValue("=")
            Call NormalTextFontC(wb, xlMal)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            Call NMergeCellsCAlign(xlWorkSheet5, 36, 12, 36, 15)
            xlMal = xlWorkSheet5.GetOrCreateRow(36).CreateCell(12)
            ' The braking branch writes the same row-36 layout as the rolling branch, so only the
            ' label on row 35 differs between them.
            xlMal.SetCellValue(FormatNumber(dFRICTION, 2))
            Call NormalTextFontC(wb, xlMal)

        End If
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' The notes block (rows 38-42) is fixed text and is the same for every geometry and
        ' friction choice.
        xlMal = xlWorkSheet5.GetOrCreateRow(38).CreateCell(2)
        xlMal.SetCellValue("Note")
        Call SubSubHeadingFont(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        xlMal = xlWorkSheet5.GetOrCreateRow(39).CreateCell(2)
        xlMal.SetCellValue("1. As many as , six Single Loaded Areas can be specified")
        Call NormalTextFontL(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        xlMal = xlWorkSheet5.GetOrCreateRow(40).CreateCell(2)
        ' These notes explain the zero and non-zero combinations of S1, L1 and L2 that describe a
        ' single tire, a single-axle dual tire or a tandem-axle dual tire. They match the spacing
        ' values written above.
        xlMal.SetCellValue("2. A Single Tire can be represented by using S1 = L1 = L2 = 0")
        Call NormalTextFontL(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        xlMal = xlWorkSheet5.GetOrCreateRow(41).CreateCell(2)
        xlMal.SetCellValue("3. A Single Axle Dual Tire can be represented by L1 = L2 = 0 and S1  > 0")
        Call NormalTextFontL(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        xlMal = xlWorkSheet5.GetOrCreateRow(42).CreateCell(2)
        xlMal.SetCellValue("4. A Tandem Axle Dual Tire can be represented by L2 = 0 and S1 >  0 , L1  >  0")
        Call NormalTextFontL(wb, xlMal)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        ' The outline is drawn last, after every cell has been written. Its span (0, 0 to 46, 32)
        ' reaches past the last note row (42) and the last used column (24), so the frame encloses
        ' the whole summary with a margin.
        Call OutLineBorder(xlWorkSheet5, 0, 0, 46, 32)
        ' This final check adds no more content, but it still sets iCANCELWRITEXLINPUT if a cancel
        ' arrived during the border step, so the caller sees the flag.
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

    End Sub
End Class
