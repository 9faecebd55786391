' Builds an Excel 97-2003 workbook that summarizes the analysis inputs, one formatted sheet per
' section, using NPOI's HSSF model. Call InitializeWorkbook first, since it creates the in-memory
' workbook and stores the output path. Then call the WriteXLNP_ sheet writers, and finally
' writefile to save. Each writer reads shared program-wide values such as sPRONAME or iPRELOADCASE
' and lays them out as label, colon and value cells on a fixed column grid. Between steps it
' checks whether iCANCELBG equals 1000; if so it sets iCANCELWRITEXLINPUT to 1 and returns, which
' can leave a partly filled sheet in the workbook.
Imports NPOI.HPSF
Imports NPOI.HSSF.Model
Imports NPOI.HSSF.UserModel
Imports NPOI.POIFS.FileSystem
Imports System.IO
Imports NPOI.HSSF.UserModel.HSSFSheet
Partial Public Class FunWriteXlNPOIInput

    'write first sheet containing input info

    Private wb As HSSFWorkbook
    ''' <summary>
    ''' Output path that writefile opens; it stays empty until InitializeWorkbook sets it, so
    ''' writefile must not run before that call.
    ''' </summary>
    Private s_Filename As String = ""

    'font
    Private font1, font2, font3, font4, font5, font6, font7, font8, font9, font10 As HSSFFont
    Private font11, font12, font13, font14, font15, font16, font17 As HSSFFont
    Private cellstyle1, cellstyle2, cellstyle3, cellstyle4, cellstyle5, cellstyle6, cellstyle7, cellstyle8, cellstyle9, cellstyle10 As HSSFCellStyle

    ''' <summary>
    ''' Replaces any existing workbook with a fresh empty one, so sheets written earlier and not yet
    ''' saved are discarded.
    ''' </summary>
    Public Sub InitializeWorkbook(ByVal xlfilename As String)
        wb = New HSSFWorkbook
        s_Filename = xlfilename
        'Create a entry of DocumentSummaryInformation
        Dim dsi As DocumentSummaryInformation = NPOI.HPSF.PropertySetFactory.CreateDocumentSummaryInformation
        dsi.Company = "VELRONO"
        ' The summary property sets are attached to the workbook and saved with it, so they show
        ' as the file's document properties.
        wb.DocumentSummaryInformation = dsi
        'Create a entry of SummaryInformation
        Dim si As SummaryInformation = PropertySetFactory.CreateSummaryInformation
        si.Subject = "3D-Move Analysis Input Summary"
        wb.SummaryInformation = si
    End Sub

    ''' <summary>
    ''' Adds the "ProInfo" sheet. Calling it twice on the same workbook fails, because NPOI rejects
    ''' a duplicate sheet name.
    ''' </summary>
    Public Sub WriteXLNP_ProSiteInfo()
        ' This check runs before the sheet is created, so cancelling here leaves no ProInfo sheet
        ' in the workbook.
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        Dim sheet1 As HSSFSheet = wb.CreateSheet("ProInfo")
        sheet1.DisplayGridlines = False
        ' Records the sheet name in shared state, but only if the cancel check above did not stop
        ' the method first.
        sXLPROSHEET = "ProInfo"
        sheet1.Footer.Left = "3D-Move Analysis"
        ' "&P" is the Excel footer code for the current page number.
        sheet1.Footer.Center = "&P"
        sheet1.Footer.Right = "Input Summary"
        ' The footer margin is in inches, like the page margins set below.
        sheet1.PrintSetup.FooterMargin = 0.3
        'Set the top margin value to 0.75 in inches.
        sheet1.SetMargin(MarginType.TopMargin, 0.75)
        'Set the bottom margin value to 0.6 in inches.
        sheet1.SetMargin(MarginType.BottomMargin, 0.6)
        'Set the left margin value to 0.7 in inches.
        sheet1.SetMargin(MarginType.LeftMargin, 0.7)
        'Set the right margin value to 0.5 in inches.
        sheet1.SetMargin(MarginType.RightMargin, 0.5)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        'Create a Columns  
        For i As Integer = 0 To 60
            For j As Integer = 0 To 60
                sheet1.GetOrCreateRow(i).CreateCell(j)
                sheet1.GetOrCreateRow(i).HeightInPoints = 15
            Next
        Next
        ' Row 1 holds the main heading, so it is made taller than the 15 pt rows.
        sheet1.GetOrCreateRow(1).HeightInPoints = 18
        ' Column widths are in 1/256 of a character width, so 512 is 2 characters and 717 is about
        ' 2.8. Columns 1-50 form a narrow uniform grid, and text is placed by column index.
        ' Columns 51-60 keep the default width.
        sheet1.SetColumnWidth(0, 512) : For i As Integer = 1 To 50 : sheet1.SetColumnWidth(i, 717) : Next
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        ' CreateCell on a row that already has a cell at that index replaces it with a new blank
        ' cell, so the value and style are applied to the new cell.
        Dim cell As HSSFCell = sheet1.GetOrCreateRow(1).CreateCell(1)
        cell.SetCellValue("Project") : MainHeadingFont(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(3).CreateCell(1) : cell.SetCellValue("General Information") : SubHeadingFont(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        ' Each field uses the same layout: the label in column 2, a centred colon in column 10 and
        ' the value in column 11, so all values line up on column 11.
        cell = sheet1.GetOrCreateRow(4).CreateCell(2) : cell.SetCellValue("Projet Name") : NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(4).CreateCell(10) : cell.SetCellValue(":") : NormalTextFontC(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(4).CreateCell(11) : cell.SetCellValue(sPRONAME) : NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(5).CreateCell(2) : cell.SetCellValue("Unit System") : NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(5).CreateCell(10) : cell.SetCellValue(":") : NormalTextFontC(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(5).CreateCell(11) : cell.SetCellValue(sSYSUNITS) : NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(7).CreateCell(1) : cell.SetCellValue("Site/Project Identification") : SubHeadingFont(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub


        cell = sheet1.GetOrCreateRow(8).CreateCell(2) : cell.SetCellValue("Location") : NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(8).CreateCell(10) : cell.SetCellValue(":") : NormalTextFontC(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(8).CreateCell(11) : cell.SetCellValue(sPROLOCATION) : NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(9).CreateCell(2) : cell.SetCellValue("Project ID") : NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(9).CreateCell(10) : cell.SetCellValue(":") : NormalTextFontC(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(9).CreateCell(11) : cell.SetCellValue(sPROID) : NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(10).CreateCell(2) : cell.SetCellValue("Section ID") : NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(10).CreateCell(10) : cell.SetCellValue(":") : NormalTextFontC(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(10).CreateCell(11) : cell.SetCellValue(sSECID) : NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(11).CreateCell(2) : cell.SetCellValue("Date") : NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(11).CreateCell(10) : cell.SetCellValue(":") : NormalTextFontC(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        ' CStr formats the date with the current culture and writes it as text, not as an Excel
        ' date value.
        cell = sheet1.GetOrCreateRow(11).CreateCell(11) : cell.SetCellValue(CStr(daPRODATE)) : NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(13).CreateCell(1) : cell.SetCellValue("Station Information") : SubHeadingFont(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(14).CreateCell(2) : cell.SetCellValue("Station/Milepost Format") : NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(14).CreateCell(10) : cell.SetCellValue(":") : NormalTextFontC(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(14).CreateCell(11) : cell.SetCellValue(sSTMPFORMAT) : NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(15).CreateCell(2) : cell.SetCellValue("Station/Milepost Begin") : NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(15).CreateCell(10) : cell.SetCellValue(":") : NormalTextFontC(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(15).CreateCell(11) : cell.SetCellValue(sSTMPBEGIN) : NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(16).CreateCell(2) : cell.SetCellValue("Station/Milepost End") : NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(16).CreateCell(10) : cell.SetCellValue(":") : NormalTextFontC(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(16).CreateCell(11) : cell.SetCellValue(sSTMPEND) : NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(17).CreateCell(2) : cell.SetCellValue("Traffic Direction") : NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(17).CreateCell(10) : cell.SetCellValue(":") : NormalTextFontC(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(17).CreateCell(11) : cell.SetCellValue(sTRAFFICDIR) : NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(19).CreateCell(1) : cell.SetCellValue("Project Description") : NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        ' After the merge, the description goes into row 20, column 1. Excel displays only the
        ' top-left cell of a merged region.
        Call MergeCellsWithThinBorder(sheet1, 20, 1, 27, 31)
        cell = sheet1.GetRow(20).GetCell(1) : LJustifyAlign(cell) : cell.SetCellValue(sPRODESCRIPT)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        ' Both sheet writers end with this same outline call, so their printed pages get the same
        ' frame.
        Call OutLineBorder(sheet1, 0, 0, 46, 32)

    End Sub

    ''' <summary>
    ''' Saves every sheet created so far, including any partial sheet left by a cancel.
    ''' FileMode.Create overwrites an existing file at s_Filename.
    ''' </summary>
    Public Sub writefile()
        Dim fs1 As New FileStream(s_Filename, FileMode.Create)

        wb.Write(fs1)
        fs1.Close()
    End Sub


    ''' <summary>
    ''' Adds the "PreLoadCaseInfo" sheet. It uses the same page setup and cell grid as ProInfo, then
    ''' adds the load case text and a picture.
    ''' </summary>
    Public Sub WriteXLNP_PreLoadcaseInfo()
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        Dim sheet1 As HSSFSheet = wb.CreateSheet("PreLoadCaseInfo")

        sheet1.DisplayGridlines = False
        sheet1.Footer.Left = "3D-Move Analysis"
        sheet1.Footer.Center = "&P"
        sheet1.Footer.Right = "Input Summary"
        sheet1.PrintSetup.FooterMargin = 0.3
        'Set the top margin value to 0.75 in inches.
        sheet1.SetMargin(MarginType.TopMargin, 0.75)
        'Set the bottom margin value to 0.6 in inches.
        sheet1.SetMargin(MarginType.BottomMargin, 0.6)
        'Set the left margin value to 0.7 in inches.
        sheet1.SetMargin(MarginType.LeftMargin, 0.7)
        'Set the right margin value to 0.5 in inches.
        sheet1.SetMargin(MarginType.RightMargin, 0.5)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        'Create a Columns
        For i As Integer = 0 To 60
            For j As Integer = 0 To 60
                sheet1.GetOrCreateRow(i).CreateCell(j)
                sheet1.GetOrCreateRow(i).HeightInPoints = 15
            Next
        Next
        sheet1.GetOrCreateRow(1).HeightInPoints = 18
        sheet1.SetColumnWidth(0, 512) : For i As Integer = 1 To 50 : sheet1.SetColumnWidth(i, 717) : Next
        ' The shared sheet name is set only after the grid is built, so a cancel at any earlier
        ' check leaves sXLLOADSHEET unchanged.
        sXLLOADSHEET = "PreLoadCaseInfo"
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        Dim cell As HSSFCell = sheet1.GetOrCreateRow(1).CreateCell(1)
        cell.SetCellValue("Axle Configuration and Contact Pressure Distribution") : MainHeadingFont(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(3).CreateCell(1) : cell.SetCellValue("Selected Axle Configuration") : NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(3).CreateCell(10) : cell.SetCellValue(":") : NormalTextFontC(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(3).CreateCell(12) : cell.SetCellValue("Pre-Defined Load Case") : NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(4).CreateCell(1) : cell.SetCellValue("Selected Load Case") : NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(4).CreateCell(10) : cell.SetCellValue(":") : NormalTextFontC(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        cell = sheet1.GetOrCreateRow(4).CreateCell(12) : cell.SetCellValue("Load Case" & iPRELOADCASE) : NormalTextFontL(wb, cell)
        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub

        Dim sImagefilename As String
        ' The image name depends on the unit system. With iUNITS = 1 and case 3 it is
        ' sIMAGESFOLDER & "LCASE3.jpg"; any other value gives "LCASE3i.jpg". sIMAGESFOLDER is
        ' joined directly, so it must already end with a path separator.
        If iUNITS = 1 Then sImagefilename = sIMAGESFOLDER & "LCASE" & iPRELOADCASE & ".jpg" _
        Else : sImagefilename = sIMAGESFOLDER & "LCASE" & iPRELOADCASE & "i.jpg"
        'insert image of tyre pressure distribution under this preload case
        Dim patriarch As HSSFPatriarch = sheet1.CreateDrawingPatriarch
        ' The arguments are dx1, dy1, dx2, dy2, col1, row1, col2, row2. The picture spans from
        ' column 2, row 7 to column 17, row 15, and the dy2 of 255 is the last of HSSF's 0-255 row
        ' offsets within row 15.
        Dim anchor1 As HSSFClientAnchor = New HSSFClientAnchor(0, 0, 0, 255, 2, 7, 17, 15)
        ' Anchor type 2 makes the picture move with the cells but not resize with them.
        anchor1.AnchorType = 2
        Dim picture1 As HSSFPicture = patriarch.CreatePicture(anchor1, LoadImage(sImagefilename, wb))
        ' Resize keeps the top-left anchor at column 2, row 7 and sets the size from the image's
        ' own dimensions, overriding the bottom-right corner given above.
        picture1.Resize()
        picture1.LineStyle = HSSFPicture.LINESTYLE_SOLID

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        ' The caption is placed in row 15, the row where the anchor ends, just below the figure.
        cell = sheet1.GetOrCreateRow(15).CreateCell(2) : cell.SetCellValue("Fig. 01: Load Case " & iPRELOADCASE) : NormalTextFontL(wb, cell)

        If iCANCELBG = 1000 Then iCANCELWRITEXLINPUT = 1 : Exit Sub
        Call OutLineBorder(sheet1, 0, 0, 46, 32)

    End Sub


End Class
