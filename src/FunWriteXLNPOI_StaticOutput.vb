' Builds an NPOI .xls workbook with up to five result tables for a list of points: normal stress,
' shear stress, normal strain, shear strain and displacement, one sheet each, next to each point's
' number and X, Y, Z coordinates. A caller stores the point count, sizes the arrays, sets labels
' and the file name with GetGenVar, and hands over the data arrays through the Get* setters. It
' then makes the workbook and its fonts with InitializeWorkbook and SetFont before any Generate*
' method, and ends with SaveFile. Each Generate* method writes repeated 47-row blocks, each a
' two-row header plus up to 43 data rows, and styles each cell it writes through the border and
' font helpers. All Generate* methods check the global iCANCELBG between cells and leave early
' when it holds 1000.
Imports NPOI.HSSF.UserModel
Imports NPOI.HPSF
Imports NPOI.HSSF.UserModel.Contrib
Imports NPOI.HSSF.Util
Imports NPOI
Imports System.IO
Imports NPOI.HSSF.Model

''' <summary>
''' Keeps all state for one export in instance fields. Every Generate* method adds its sheet to the
''' single workbook in wb, so one instance builds one workbook at a time, and calling
''' InitializeWorkbook again starts over.
''' </summary>
Public Class FunWriteXLNPOI_StaticOutput
    'Variables
#Region "Variables"
    ''' <summary>
    ''' Set by GetGenVar. 0 selects inch and psi captions and 1 selects metre and kPa captions. It
    ''' changes only the unit strings in the header rows; the numbers written to the sheets are not
    ''' scaled.
    ''' </summary>
    Private i_Unit As Integer
    Private s_Outputpath As String
    Private s_ProjectName As String
    Private s_filename As String
    ''' <summary>
    ''' Indexes 0 to 4 belong, in order, to the stress, shear stress, normal strain, shear strain
    ''' and displacement sheets. The Generate* methods write these strings as the title in cell A1,
    ''' while each tab name comes from the literal passed to CreateSheet.
    ''' </summary>
    Private s_Sheetname(4) As String
    Private s_Title(4) As String
    ''' <summary>
    ''' Every Generate* loop reads indexes 0 to i_Noofpoints - 1 from each data array, so each array
    ''' handed over must hold at least this many entries. With 0 the loops run no passes at all.
    ''' </summary>
    Private i_Noofpoints As Integer

    ''' <summary>
    ''' These arrays are Shared, so ReDefineVar on any instance reallocates the same three arrays
    ''' for all instances and for any other code reading P1 to P3.
    ''' </summary>
    Friend Shared P1() As String
    Friend Shared P2() As String
    Friend Shared P3() As String

    ''' <summary>
    ''' Normal stress components XX, YY and ZZ as strings, one entry per point, written to columns 4
    ''' to 6 of the stress sheet after ScientificNumber reformats them.
    ''' </summary>
    Private s_N1() As String
    Private s_N2() As String
    Private s_N3() As String

    ''' <summary>
    ''' Shear stress components XY, XZ and YZ, one string per point. The shear stress sheet writes
    ''' the first as text and parses the other two as numbers.
    ''' </summary>
    Private s_S1() As String
    Private s_S2() As String
    Private s_S3() As String

    ''' <summary>
    ''' Normal strain components, one string per point, in the form ScientificNumber expects.
    ''' </summary>
    Private s_E1() As String
    Private s_E2() As String
    Private s_E3() As String

    ''' <summary>
    ''' Shear strain components, one string per point, in the same form as the other response
    ''' arrays.
    ''' </summary>
    Private s_G1() As String
    Private s_G2() As String
    Private s_G3() As String

    ''' <summary>
    ''' Displacement components in X, Y and Z, one string per point. Like the other responses, they
    ''' pass through ScientificNumber and an invariant-culture parse before reaching the sheet.
    ''' </summary>
    Private s_d1() As String
    Private s_d2() As String
    Private s_d3() As String

    ''' <summary>
    ''' s_PointNo gives column 0 of every sheet. Four of the sheets convert it with CInt, so it must
    ''' hold whole-number text. s_x, s_y and s_z are numbers and become columns 1 to 3.
    ''' </summary>
    Private s_PointNo() As String
    Private s_x() As Double
    Private s_y() As Double
    Private s_z() As Double

    ''' <summary>
    ''' Each pair holds seven captions and seven units for columns 0 to 6 of one sheet, matched by
    ''' index. The suffixes 1 to 5 follow s_Sheetname indexes 0 to 4.
    ''' </summary>
    Private s_Responsename1(6) As String
    Private s_ResponseUnit1(6) As String
    Private s_Responsename2(6) As String
    Private s_ResponseUnit2(6) As String
    Private s_Responsename3(6) As String
    Private s_ResponseUnit3(6) As String
    Private s_Responsename4(6) As String
    Private s_ResponseUnit4(6) As String
    Private s_Responsename5(6) As String
    Private s_ResponseUnit5(6) As String

    ''' <summary>
    ''' Created by InitializeWorkbook. SetFont, all styling helpers and all Generate* methods use
    ''' this field, so InitializeWorkbook has to run before any of them.
    ''' </summary>
    Private wb As NPOI.HSSF.UserModel.HSSFWorkbook

    ''' <summary>
    ''' Each font object is owned by one styling helper and is set again on every call of that
    ''' helper. All cells styled by one helper therefore share a single font record rather than
    ''' adding a new font per cell.
    ''' </summary>
    Private font1 As HSSFFont
    Private font2 As HSSFFont
    Private font3 As HSSFFont
    Private font4 As HSSFFont
    Private font5 As HSSFFont
    Private font6 As HSSFFont
    Private font7 As HSSFFont
    Private font8 As HSSFFont

#End Region
    'subroutine
#Region "Sub routines"
    ''' <summary>
    ''' The eight fonts are made in the current wb. Run this after InitializeWorkbook and again
    ''' after any later InitializeWorkbook, because each helper calls SetFont on the font field
    ''' before styling a cell.
    ''' </summary>
    Public Sub SetFont()
        font1 = wb.CreateFont
        font2 = wb.CreateFont
        font3 = wb.CreateFont
        font4 = wb.CreateFont
        font5 = wb.CreateFont
        font6 = wb.CreateFont
        font7 = wb.CreateFont
        font8 = wb.CreateFont
    End Sub

    ''' <summary>
    ''' Only stores the count. ReDefineVar and the Generate* loops both read it, so call this first.
    ''' </summary>
    Public Sub GetNooPoints(ByVal NoofPoints As Integer)
        i_Noofpoints = NoofPoints
    End Sub

    ''' <summary>
    ''' Gives each array an upper bound of i_Noofpoints - 1, which means i_Noofpoints elements. A
    ''' count of 0 gives a bound of -1, which VB accepts as an empty array. ReDim without Preserve
    ''' drops whatever the arrays held before.
    ''' </summary>
    Public Sub ReDefineVar()
        ReDim s_N1(i_Noofpoints - 1)
        ReDim s_N2(i_Noofpoints - 1)
        ReDim s_N3(i_Noofpoints - 1)

        ReDim s_S1(i_Noofpoints - 1)
        ReDim s_S2(i_Noofpoints - 1)
        ReDim s_S3(i_Noofpoints - 1)

        ReDim s_E1(i_Noofpoints - 1)
        ReDim s_E2(i_Noofpoints - 1)
        ReDim s_E3(i_Noofpoints - 1)

        ReDim s_G1(i_Noofpoints - 1)
        ReDim s_G2(i_Noofpoints - 1)
        ReDim s_G3(i_Noofpoints - 1)

        ReDim s_d1(i_Noofpoints - 1)
        ReDim s_d2(i_Noofpoints - 1)
        ReDim s_d3(i_Noofpoints - 1)

        ReDim s_z(i_Noofpoints - 1)
        ReDim s_x(i_Noofpoints - 1)
        ReDim s_y(i_Noofpoints - 1)

        ReDim s_PointNo(i_Noofpoints - 1)
        ' P1 to P3 are Shared, so this resize affects every instance, not just this one.
        ReDim P1(i_Noofpoints - 1)
        ReDim P2(i_Noofpoints - 1)
        ReDim P3(i_Noofpoints - 1)

    End Sub
    ''' <summary>
    ''' Fills the A1 titles, the column captions and the unit labels for all five sheets, then
    ''' builds the default output file name from Outpath and ProjectName. A Unit other than 0 or 1
    ''' still fills the captions but leaves every unit array as it was before the call, which is
    ''' Nothing entries if GetGenVar never ran with 0 or 1.
    ''' </summary>
    Public Sub GetGenVar(ByVal Unit As Integer, ByVal Outpath As String, ByVal ProjectName As String)
        'get general variables
        i_Unit = Unit
        s_Outputpath = Outpath
        s_ProjectName = ProjectName

        'define responses names and units according to the units

        '************sheet name**************

        s_Sheetname(0) = "Normal Stress"


        '************************************
        'normal stress
        s_Responsename1(0) = "Point No"
        s_Responsename1(1) = "X"
        s_Responsename1(2) = "Y"
        s_Responsename1(3) = "Z"
        s_Responsename1(4) = "Normal Stress XX"
        s_Responsename1(5) = "Normal Stress YY"
        s_Responsename1(6) = "Normal Stress ZZ"

        s_Title(0) = "Stress"

        ' Inch-based branch: the coordinates get inches and the three stress columns get psi. Each
        ' of the five blocks below repeats this choice for its own unit array.
        If i_Unit = 0 Then  'english unit 
            s_ResponseUnit1(0) = ""
            s_ResponseUnit1(1) = "(in)"
            s_ResponseUnit1(2) = "(in)"
            s_ResponseUnit1(3) = "(in)"
            s_ResponseUnit1(4) = "(psi)"
            s_ResponseUnit1(5) = "(psi)"
            s_ResponseUnit1(6) = "(psi)"
        ElseIf i_Unit = 1 Then  'metr. unit
            s_ResponseUnit1(0) = " "
            s_ResponseUnit1(1) = "(m)"
            s_ResponseUnit1(2) = "(m)"
            s_ResponseUnit1(3) = "(m)"
            s_ResponseUnit1(4) = "(kPa)"
            s_ResponseUnit1(5) = "(kPa)"
            s_ResponseUnit1(6) = "(kPa)"
        End If

        'shear stress
        s_Sheetname(1) = "Shear Stress"

        s_Responsename2(0) = "Point No"
        s_Responsename2(1) = "X"
        s_Responsename2(2) = "Y"
        s_Responsename2(3) = "Z"
        s_Responsename2(4) = "Shear Stress XY"
        s_Responsename2(5) = "Shear Stress XZ"
        s_Responsename2(6) = "Shear Stress YZ"

        s_Title(1) = "Shear Stress"

        If i_Unit = 0 Then  'english unit 
            s_ResponseUnit2(0) = ""
            s_ResponseUnit2(1) = "(in)"
            s_ResponseUnit2(2) = "(in)"
            s_ResponseUnit2(3) = "(in)"
            s_ResponseUnit2(4) = "(psi)"
            s_ResponseUnit2(5) = "(psi)"
            s_ResponseUnit2(6) = "(psi)"
        ElseIf i_Unit = 1 Then  'metr. unit
            s_ResponseUnit2(0) = " "
            s_ResponseUnit2(1) = "(m)"
            s_ResponseUnit2(2) = "(m)"
            s_ResponseUnit2(3) = "(m)"
            s_ResponseUnit2(4) = "(kPa)"
            s_ResponseUnit2(5) = "(kPa)"
            s_ResponseUnit2(6) = "(kPa)"
        End If

        'normal strain
        s_Sheetname(2) = "Normal Strain"
        s_Responsename3(0) = "Point No"
        s_Responsename3(1) = "X"
        s_Responsename3(2) = "Y"
        s_Responsename3(3) = "Z"
        s_Responsename3(4) = "Normal Strain XX"
        s_Responsename3(5) = "Normal Strain YY"
        s_Responsename3(6) = "Normal Strain ZZ"

        s_Title(2) = "Normal Strain"

        ' Strain columns carry the same micro-strain caption in both unit systems. Only the
        ' coordinate captions differ between the branches, and no scaling is applied anywhere in
        ' this class.
        If i_Unit = 0 Then  'english unit 
            s_ResponseUnit3(0) = ""
            s_ResponseUnit3(1) = "(in)"
            s_ResponseUnit3(2) = "(in)"
            s_ResponseUnit3(3) = "(in)"
            s_ResponseUnit3(4) = "(Micro-Strain)"
            s_ResponseUnit3(5) = "(Micro-Strain)"
            s_ResponseUnit3(6) = "(Micro-Strain)"
        ElseIf i_Unit = 1 Then  'metr. unit
            s_ResponseUnit3(0) = " "
            s_ResponseUnit3(1) = "(m)"
            s_ResponseUnit3(2) = "(m)"
            s_ResponseUnit3(3) = "(m)"
            s_ResponseUnit3(4) = "(Micro-Strain)"
            s_ResponseUnit3(5) = "(Micro-Strain)"
            s_ResponseUnit3(6) = "(Micro-Strain)"
        End If

        'shear strain
        s_Sheetname(3) = "Shear Strain"

        s_Responsename4(0) = "Point No"
        s_Responsename4(1) = "X"
        s_Responsename4(2) = "Y"
        s_Responsename4(3) = "Z"
        s_Responsename4(4) = "Shear Strain XY"
        s_Responsename4(5) = "Shear Strain XZ"
        s_Responsename4(6) = "Shear Strain YZ"
        s_Title(3) = "Shear Strain"

        If i_Unit = 0 Then  'english unit 
            s_ResponseUnit4(0) = ""
            s_ResponseUnit4(1) = "(in)"
            s_ResponseUnit4(2) = "(in)"
            s_ResponseUnit4(3) = "(in)"
            s_ResponseUnit4(4) = "(Micro-Strain)"
            s_ResponseUnit4(5) = "(Micro-Strain)"
            s_ResponseUnit4(6) = "(Micro-Strain)"
        ElseIf i_Unit = 1 Then  'metr. unit
            s_ResponseUnit4(0) = " "
            s_ResponseUnit4(1) = "(m)"
            s_ResponseUnit4(2) = "(m)"
            s_ResponseUnit4(3) = "(m)"
            s_ResponseUnit4(4) = "(Micro-Strain)"
            s_ResponseUnit4(5) = "(Micro-Strain)"
            s_ResponseUnit4(6) = "(Micro-Strain)"
        End If

        'displacement
        s_Sheetname(4) = "Displacement"

        s_Responsename5(0) = "Point No"
        s_Responsename5(1) = "X"
        s_Responsename5(2) = "Y"
        s_Responsename5(3) = "Z"
        s_Responsename5(4) = "Disp X"
        s_Responsename5(5) = "Disp Y"
        s_Responsename5(6) = "Disp Z"

        s_Title(4) = "Displacement"

        ' Displacement columns use the same length unit as the coordinates, so columns 1 to 6
        ' share one caption.
        If i_Unit = 0 Then  'english unit 
            s_ResponseUnit5(0) = ""
            s_ResponseUnit5(1) = "(in)"
            s_ResponseUnit5(2) = "(in)"
            s_ResponseUnit5(3) = "(in)"
            s_ResponseUnit5(4) = "(in)"
            s_ResponseUnit5(5) = "(in)"
            s_ResponseUnit5(6) = "(in)"
        ElseIf i_Unit = 1 Then  'metr. unit
            s_ResponseUnit5(0) = ""
            s_ResponseUnit5(1) = "(m)"
            s_ResponseUnit5(2) = "(m)"
            s_ResponseUnit5(3) = "(m)"
            s_ResponseUnit5(4) = "(m)"
            s_ResponseUnit5(5) = "(m)"
            s_ResponseUnit5(6) = "(m)"
        End If

        ' For example, Outpath "out" and ProjectName "Job1" give "out\Job1_Output.xls".
        ' InitializeWorkbook also sets s_filename, so SaveFile uses whichever of the two ran last.
        s_filename = s_Outputpath & "\" & s_ProjectName & "_Output.xls"      'define a filename

    End Sub

    ''' <summary>
    ''' Stores the caller's array references, not copies, and replaces the arrays ReDefineVar
    ''' allocated. Changes the caller makes to these arrays before a Generate* call show up in that
    ''' sheet.
    ''' </summary>
    Public Sub GetStressResponse(ByVal N1() As String, ByVal N2() As String, ByVal N3 As String(), ByVal S1() As String, ByVal S2() As String, ByVal S3() As String)
        'get stress 
        s_N1 = N1
        s_N2 = N2
        s_N3 = N3
        s_S1 = S1
        s_S2 = S2
        s_S3 = S3
    End Sub

    ''' <summary>
    ''' Same reference handoff for the strain arrays. E1 to E3 feed the normal strain sheet and G1
    ''' to G3 the shear strain sheet.
    ''' </summary>
    Public Sub GetStrainResponse(ByVal E1() As String, ByVal E2() As String, ByVal E3() As String, ByVal G1() As String, ByVal G2() As String, ByVal G3() As String)
        'get strain responses 
        s_E1 = E1
        s_E2 = E2
        s_E3 = E3
        s_G1 = G1
        s_G2 = G2
        s_G3 = G3
    End Sub

    ''' <summary>
    ''' Displacement arrays are kept by reference, like the stress and strain arrays.
    ''' </summary>
    Public Sub GetDispResponse(ByVal dx() As String, ByVal dy() As String, ByVal dz() As String)
        s_d1 = dx
        s_d2 = dy
        s_d3 = dz
    End Sub
    ''' <summary>
    ''' Coordinates are kept as Double. The Generate* methods pass them through a String in Arg
    ''' before writing, so their text form follows the current culture.
    ''' </summary>
    Public Sub GetPoints(ByVal x() As Double, ByVal y() As Double, ByVal z() As Double)
        s_x = x
        s_y = y
        s_z = z
    End Sub
    ''' <summary>
    ''' Point numbers, kept by reference. The shear stress sheet writes them as text and the other
    ''' four sheets convert them with CInt.
    ''' </summary>
    Public Sub GetOtherVar(ByVal Pointno() As String)
        s_PointNo = Pointno
    End Sub

    ''' <summary>
    ''' Drops the data array references and zeroes the count. After this, each Generate* loop runs
    ''' no passes, so a sheet made then gets only its page setup and row preparation, with no title,
    ''' header or data. Captions, units, wb, the fonts, s_filename and the Shared P1 to P3 are kept.
    ''' </summary>
    Public Sub DeleteVar()

        s_N1 = Nothing
        s_N2 = Nothing
        s_N3 = Nothing

        s_S1 = Nothing
        s_S2 = Nothing
        s_S3 = Nothing

        s_E1 = Nothing
        s_E2 = Nothing
        s_E3 = Nothing

        s_G1 = Nothing
        s_G2 = Nothing
        s_G3 = Nothing

        s_d1 = Nothing
        s_d2 = Nothing
        s_d3 = Nothing

        s_x = Nothing
        s_y = Nothing
        s_z = Nothing

        s_PointNo = Nothing
        i_Noofpoints = 0
    End Sub

    ''' <summary>
    ''' Replaces wb with a new empty workbook, which drops any sheets built in the previous one, and
    ''' points s_filename at xlfilename. Sheets appear in the workbook in the order the Generate*
    ''' methods are then called.
    ''' </summary>
    Public Sub InitializeWorkbook(ByVal xlfilename As String)
        ' phai khoi tao
        wb = New NPOI.HSSF.UserModel.HSSFWorkbook()
        s_filename = xlfilename

        ' The two property sets fill the company and subject fields that are written into the file
        ' together with the sheets.
        Dim dsi As DocumentSummaryInformation = PropertySetFactory.CreateDocumentSummaryInformation()
        dsi.Company = "NPOI Team"
        wb.DocumentSummaryInformation = dsi


        Dim si As SummaryInformation = PropertySetFactory.CreateSummaryInformation()
        si.Subject = "NPOI SDK Example"
        wb.SummaryInformation = si
    End Sub
    ''' <summary>
    ''' Nothing reaches disk before this call. FileMode.Create makes a new file or truncates an
    ''' existing one of that name, and wb.Write then streams every sheet added so far.
    ''' </summary>
    Public Sub SaveFile()
        Dim fs As New FileStream(s_filename, FileMode.Create)
        wb.Write(fs)
        fs.Close()
    End Sub
    ''' <summary>
    ''' Adds the Normal Stress sheet. It sets up the page, row heights and column widths, then
    ''' writes one row per point, with a title and a two-row header at the start of each 47-row
    ''' block. Point numbers are written as integers, and coordinates and the three normal stresses
    ''' as doubles.
    ''' </summary>
    Public Sub GenerateXLNStress()
        Dim width As Integer = 256
        Dim nheight As Integer = 12

        Dim nmaxrow As Integer = 0
        Dim nchkpagebreak As Integer = 0
        Dim nloopcount As Integer
        Dim Arg(6) As String
        Dim ws As HSSFSheet
        Dim nPageOffset As Integer = 0
        Dim cell As HSSFCell
        Dim i As Integer
        Dim nPointThickness As Integer = 1
        Dim MaxRow As Integer

        ' Cancelling here, before CreateSheet, leaves the workbook without this sheet and sets
        ' iCANCELWRITEXLINPUT. The checks inside the point loop set iCANCELOUTPUT instead and
        ' leave a partly filled sheet in wb.
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ws = wb.CreateSheet("Normal Stress")
        ws.DisplayGridlines = False

        ' "&P" is the page-number field code, so every printed page shows its number in the middle
        ' of the footer.
        ws.Footer.Left = "3D-Move Analysis"
        ws.Footer.Center = "&P"
        ws.Footer.Right = "Output Summary"
        ' Margins are in inches. The footer sits 0.3 inch from the page edge, inside the 0.6-inch
        ' bottom margin.
        ws.PrintSetup.FooterMargin = 0.3
        ws.SetMargin(MarginType.TopMargin, 0.75)
        ws.SetMargin(MarginType.BottomMargin, 0.6)
        ws.SetMargin(MarginType.LeftMargin, 0.7)
        ws.SetMargin(MarginType.RightMargin, 0.5)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' Sets a 15-point height for rows 0 to i_Noofpoints + 15; with 10 points that is rows 0 to
        ' 25. On this sheet the bound follows the point count, while the other sheets prepare a
        ' fixed 61 rows.
        For i = 0 To i_Noofpoints + 15
            ws.GetOrCreateRow(i).HeightInPoints = 15
        Next

        ' Widths are in 1/256 of a character. 2560 gives 10 characters for the point number and
        ' the coordinates, and 4608 gives 18 for the three response columns.
        ws.SetColumnWidth(0, 2560)
        ws.SetColumnWidth(1, 2560)
        ws.SetColumnWidth(2, 2560)
        ws.SetColumnWidth(3, 2560)
        ws.SetColumnWidth(4, 4608)
        ws.SetColumnWidth(5, 4608)
        ws.SetColumnWidth(6, 4608)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' nchkpagebreak counts the points in the current block. It is 0 at the first point and
        ' again after every 43rd point, and that is when the title and header block is written.
        For nloopcount = 0 To i_Noofpoints - 1
            'write the headers relating to each sheet
            If nchkpagebreak = 0 Then
                ' First Sheet (Stresses)

                cell = ws.GetOrCreateRow(0).CreateCell(0)
                ' Row 0 takes no nPageOffset, so every block writes its title into the same cell
                ' A1. The later blocks get only their header rows.
                cell.SetCellValue(s_Sheetname(0))
                BoldUnTextFontL(wb, cell)

                ' Stress Header
                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                ' The header rows sit at 2 + nPageOffset * 47 and 3 + nPageOffset * 47, so on the
                ' first 47-row page at rows 2 and 3. Row 0 holds the title and row 1 stays blank.
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(0)
                cell.SetCellValue(s_Responsename1(0))
                ' ThinTopBorderTaNText draws the top, left and right sides. The unit row below
                ' uses ThinBottomBorderTaNText with bottom, left and right, so each caption and
                ' its unit form one grey box with no line between them.
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(1)
                cell.SetCellValue(s_Responsename1(1))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(2)
                cell.SetCellValue(s_Responsename1(2))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(3)
                cell.SetCellValue(s_Responsename1(3))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(4)
                cell.SetCellValue(s_Responsename1(4))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(5)
                cell.SetCellValue(s_Responsename1(5))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(6)
                cell.SetCellValue(s_Responsename1(6))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If

                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(0)
                ' Unit strings come from GetGenVar. If it never ran with Unit 0 or 1, these
                ' entries are still Nothing.
                cell.SetCellValue(s_ResponseUnit1(0))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(1)
                cell.SetCellValue(s_ResponseUnit1(1))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(2)
                cell.SetCellValue(s_ResponseUnit1(2))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(3)
                cell.SetCellValue(s_ResponseUnit1(3))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(4)
                cell.SetCellValue(s_ResponseUnit1(4))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(5)
                cell.SetCellValue(s_ResponseUnit1(5))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(6)
                cell.SetCellValue(s_ResponseUnit1(6))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If

                nmaxrow = 0 'row has header = 4 
            End If
            'write the responses data varible to the sheet

            Arg(0) = s_PointNo(nloopcount)
            ' Arg(1) to Arg(3) receive the Double coordinates through an implicit String
            ' conversion in the current culture, and CDbl below reads them back in that same
            ' culture.
            Arg(1) = s_x(nloopcount)
            Arg(2) = s_y(nloopcount)
            Arg(3) = s_z(nloopcount)
            ' Example: "-.12345E+03" becomes "-0.1234E+03", which the invariant-culture parse
            ' below reads as -123.4. Only four fraction characters survive the reformat.
            Arg(4) = ScientificNumber(4, s_N1(nloopcount))
            Arg(5) = ScientificNumber(4, s_N2(nloopcount))
            Arg(6) = ScientificNumber(4, s_N3(nloopcount))

            ' Data row = 4 + 47 * nPageOffset + nmaxrow. Example: index 43, the 44th point, opens
            ' block 1, so its header sits on rows 49 and 50 and the point lands on row 51. Index
            ' 50 lands on row 58.
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(0)
            ' CInt needs numeric text and rounds a fractional value to the nearest even integer.
            ' Text that cannot convert raises an exception and stops the sheet partway.
            cell.SetCellValue(CInt(Arg(0)))
            ' ThinBorderTaNText boxes the cell on all four sides with the plain 10-point data
            ' font.
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(1)
            cell.SetCellValue(CDbl(Arg(1)))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(2)
            cell.SetCellValue(CDbl(Arg(2)))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(3)
            cell.SetCellValue(CDbl(Arg(3)))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(4)
            ' Parsing in the invariant culture means a period is always the decimal separator
            ' here, whatever the machine's regional settings. Text that does not parse raises
            ' FormatException.
            cell.SetCellValue(Double.Parse(Arg(4), Globalization.CultureInfo.InvariantCulture))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(5)
            cell.SetCellValue(Double.Parse(Arg(5), Globalization.CultureInfo.InvariantCulture))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(6)
            cell.SetCellValue(Double.Parse(Arg(6), Globalization.CultureInfo.InvariantCulture))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If


            ' Both counters rise together. nmaxrow is the row offset inside the block, and
            ' nchkpagebreak decides when the block is full.
            nchkpagebreak = nchkpagebreak + 1
            nmaxrow = nmaxrow + 1
            ' After 43 points (rows 4 to 46 of the page) both counters go back to 0 and the next
            ' 47-row page begins, so the next pass writes the header there before its point.
            If nchkpagebreak = 43 Then
                nchkpagebreak = 0
                nmaxrow = 0
                nPageOffset = nPageOffset + 1
            Else

            End If

        Next nloopcount
    End Sub

    ''' <summary>
    ''' Writes the shear stress sheet from s_S1 to s_S3 with the same row layout as
    ''' GenerateXLNStress. Here columns 0 to 4 receive the strings as text, and columns 5 and 6 are
    ''' parsed as numbers in the invariant culture.
    ''' </summary>
    Public Sub GenerateXLSStress()
        Dim width As Integer = 256
        Dim nheight As Integer = 12

        Dim nmaxrow As Integer = 0
        Dim nchkpagebreak As Integer = 0
        Dim nloopcount As Integer
        Dim Arg(6) As String
        Dim ws As NPOI.HSSF.UserModel.HSSFSheet
        Dim nPageOffset As Integer = 0
        Dim cell As NPOI.HSSF.UserModel.HSSFCell
        Dim i As Integer
        Dim j As Integer
        Dim nPointThickness As Integer = 1
        Dim MaxRow As Integer

        ' Same entry cancel check as the stress sheet: it stops before CreateSheet, so a cancel
        ' here adds no Shear Stress sheet.
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ws = wb.CreateSheet("Shear Stress")
        ws.DisplayGridlines = False

        ws.Footer.Left = "3D-Move Analysis"
        ws.Footer.Center = "&P"
        ws.Footer.Right = "Output Summary"
        ws.PrintSetup.FooterMargin = 0.3
        ws.SetMargin(MarginType.TopMargin, 0.75)
        ws.SetMargin(MarginType.BottomMargin, 0.6)
        ws.SetMargin(MarginType.LeftMargin, 0.7)
        ws.SetMargin(MarginType.RightMargin, 0.5)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If


        ' Creates rows 0 to 60 with cells A to BI in each, all 15 points high, before any value is
        ' written. Rows past 60 that the data loop creates later keep the default height.
        For i = 0 To 60
            For j = 0 To 60
                ws.GetOrCreateRow(i).CreateCell(j)
                ws.GetOrCreateRow(i).HeightInPoints = 15
            Next
        Next

        ' Same widths as the stress sheet: 10 characters for columns 0 to 3 and 18 for columns 4
        ' to 6.
        ws.SetColumnWidth(0, 2560)
        ws.SetColumnWidth(1, 2560)
        ws.SetColumnWidth(2, 2560)
        ws.SetColumnWidth(3, 2560)
        ws.SetColumnWidth(4, 4608)
        ws.SetColumnWidth(5, 4608)
        ws.SetColumnWidth(6, 4608)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' Header and page cycle match GenerateXLNStress: a header at each block start and 43
        ' points per 47-row block.
        For nloopcount = 0 To i_Noofpoints - 1
            'write the headers relating to each sheet
            If nchkpagebreak = 0 Then

                cell = ws.GetOrCreateRow(0).CreateCell(0)
                ' The A1 title comes from s_Sheetname(1), while the tab name is the literal in
                ' CreateSheet above.
                cell.SetCellValue(s_Sheetname(1))
                BoldUnTextFontL(wb, cell)

                ' Stress Header
                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(0)
                cell.SetCellValue(s_Responsename2(0))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(1)
                cell.SetCellValue(s_Responsename2(1))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(2)
                cell.SetCellValue(s_Responsename2(2))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(3)
                cell.SetCellValue(s_Responsename2(3))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(4)
                cell.SetCellValue(s_Responsename2(4))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(5)
                cell.SetCellValue(s_Responsename2(5))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(6)
                cell.SetCellValue(s_Responsename2(6))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If

                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(0)
                cell.SetCellValue(s_ResponseUnit2(0))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(1)
                cell.SetCellValue(s_ResponseUnit2(1))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(2)
                cell.SetCellValue(s_ResponseUnit2(2))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(3)
                cell.SetCellValue(s_ResponseUnit2(3))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(4)
                cell.SetCellValue(s_ResponseUnit2(4))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(5)
                cell.SetCellValue(s_ResponseUnit2(5))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(6)
                cell.SetCellValue(s_ResponseUnit2(6))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If

                nmaxrow = 0 'row has header = 4 
            End If
            'write the responses data varible to the sheet

            Arg(0) = s_PointNo(nloopcount)
            Arg(1) = s_x(nloopcount)
            Arg(2) = s_y(nloopcount)
            Arg(3) = s_z(nloopcount)
            ' ScientificNumber runs on all three shear components, but only S2 and S3 are parsed
            ' into numbers further down.
            Arg(4) = ScientificNumber(4, s_S1(nloopcount))
            Arg(5) = ScientificNumber(4, s_S2(nloopcount))
            Arg(6) = ScientificNumber(4, s_S3(nloopcount))


            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(0)
            ' The String overload of SetCellValue stores a text cell, so the point number and
            ' coordinates here sort and compute as text in Excel.
            cell.SetCellValue(Arg(0))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(1)
            cell.SetCellValue(Arg(1))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(2)
            cell.SetCellValue(Arg(2))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(3)
            cell.SetCellValue(Arg(3))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(4)
            cell.SetCellValue(Arg(4))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(5)
            ' The numeric columns use the same invariant parse as the other sheets, so these two
            ' columns hold true numbers.
            cell.SetCellValue(Double.Parse(Arg(5), Globalization.CultureInfo.InvariantCulture))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(6)
            cell.SetCellValue(Double.Parse(Arg(6), Globalization.CultureInfo.InvariantCulture))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If


            ' Same 43-point block counting as the stress sheet.
            nchkpagebreak = nchkpagebreak + 1
            nmaxrow = nmaxrow + 1
            ' After 43 points the header is written again on the next page, as on the stress sheet.
            If nchkpagebreak = 43 Then
                nchkpagebreak = 0
                nmaxrow = 0
                nPageOffset = nPageOffset + 1
            Else

            End If

        Next nloopcount
    End Sub

    ''' <summary>
    ''' Writes the normal strain sheet from s_E1 to s_E3 with the same layout, cancel checks and
    ''' 47-row page cycle as GenerateXLNStress.
    ''' </summary>
    Public Sub GenerateXLNStrain()
        Dim width As Integer = 256
        Dim nheight As Integer = 12

        Dim nmaxrow As Integer = 0
        Dim nchkpagebreak As Integer = 0
        Dim nloopcount As Integer
        Dim Arg(6) As String
        Dim ws As NPOI.HSSF.UserModel.HSSFSheet
        Dim nPageOffset As Integer = 0
        Dim cell As NPOI.HSSF.UserModel.HSSFCell
        Dim i As Integer
        Dim j As Integer
        Dim nPointThickness As Integer = 1
        Dim MaxRow As Integer

        ' A cancel before CreateSheet adds no Normal Strain sheet and sets iCANCELWRITEXLINPUT,
        ' not iCANCELOUTPUT.
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ws = wb.CreateSheet("Normal Strain")
        ws.DisplayGridlines = False

        ws.Footer.Left = "3D-Move Analysis"
        ws.Footer.Center = "&P"
        ws.Footer.Right = "Output Summary"
        ws.PrintSetup.FooterMargin = 0.3
        ws.SetMargin(MarginType.TopMargin, 0.75)
        ws.SetMargin(MarginType.BottomMargin, 0.6)
        ws.SetMargin(MarginType.LeftMargin, 0.7)
        ws.SetMargin(MarginType.RightMargin, 0.5)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' Prepares the same fixed 61-by-61 cell grid with 15-point rows as the shear stress sheet.
        For i = 0 To 60
            For j = 0 To 60
                ws.GetOrCreateRow(i).CreateCell(j)
                ws.GetOrCreateRow(i).HeightInPoints = 15
            Next
        Next


        ws.SetColumnWidth(0, 2560)
        ws.SetColumnWidth(1, 2560)
        ws.SetColumnWidth(2, 2560)
        ws.SetColumnWidth(3, 2560)
        ws.SetColumnWidth(4, 4608)
        ws.SetColumnWidth(5, 4608)
        ws.SetColumnWidth(6, 4608)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' One pass per point. Block starts write the caption row from s_Responsename3 and the
        ' micro-strain unit row from s_ResponseUnit3.
        For nloopcount = 0 To i_Noofpoints - 1
            'write the headers relating to each sheet
            If nchkpagebreak = 0 Then

                cell = ws.GetOrCreateRow(0).CreateCell(0)
                ' Title text comes from s_Sheetname(2).
                cell.SetCellValue(s_Sheetname(2))
                BoldUnTextFontL(wb, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(0)
                cell.SetCellValue(s_Responsename3(0))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(1)
                cell.SetCellValue(s_Responsename3(1))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(2)
                cell.SetCellValue(s_Responsename3(2))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(3)
                cell.SetCellValue(s_Responsename3(3))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(4)
                cell.SetCellValue(s_Responsename3(4))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(5)
                cell.SetCellValue(s_Responsename3(5))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(6)
                cell.SetCellValue(s_Responsename3(6))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If

                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(0)
                cell.SetCellValue(s_ResponseUnit3(0))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(1)
                cell.SetCellValue(s_ResponseUnit3(1))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(2)
                cell.SetCellValue(s_ResponseUnit3(2))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(3)
                cell.SetCellValue(s_ResponseUnit3(3))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(4)
                cell.SetCellValue(s_ResponseUnit3(4))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(5)
                cell.SetCellValue(s_ResponseUnit3(5))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(6)
                cell.SetCellValue(s_ResponseUnit3(6))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If

                nmaxrow = 0 'row has header = 4 
            End If
            'write the responses data varible to the sheet
            Arg(0) = s_PointNo(nloopcount)
            Arg(1) = s_x(nloopcount)
            Arg(2) = s_y(nloopcount)
            Arg(3) = s_z(nloopcount)
            ' Strain strings go through ScientificNumber unchanged in magnitude. The micro-strain
            ' caption is only a label, and no factor is applied.
            Arg(4) = ScientificNumber(4, s_E1(nloopcount))
            Arg(5) = ScientificNumber(4, s_E2(nloopcount))
            Arg(6) = ScientificNumber(4, s_E3(nloopcount))


            ' Row formula as on the stress sheet: 4 + 47 * nPageOffset + nmaxrow.
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(0)
            ' Point numbers must convert with CInt here, unlike the shear stress sheet that keeps
            ' them as text.
            cell.SetCellValue(CInt(Arg(0)))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(1)
            cell.SetCellValue(CDbl(Arg(1)))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(2)
            cell.SetCellValue(CDbl(Arg(2)))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(3)
            cell.SetCellValue(CDbl(Arg(3)))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(4)
            cell.SetCellValue(Double.Parse(Arg(4), Globalization.CultureInfo.InvariantCulture))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(5)
            cell.SetCellValue(Double.Parse(Arg(5), Globalization.CultureInfo.InvariantCulture))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(6)
            cell.SetCellValue(Double.Parse(Arg(6), Globalization.CultureInfo.InvariantCulture))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If


            ' The counter reaches 43 after the point on row 46 of a block, and the next point
            ' starts block nPageOffset + 1.
            nchkpagebreak = nchkpagebreak + 1
            nmaxrow = nmaxrow + 1
            ' After 43 points the header block is written again on the next page.
            If nchkpagebreak = 43 Then
                nchkpagebreak = 0
                nmaxrow = 0
                nPageOffset = nPageOffset + 1
            Else

            End If

        Next nloopcount
    End Sub

    ''' <summary>
    ''' Adds the Shear Strain sheet from s_G1 to s_G3. The title comes from s_Sheetname(3) and the
    ''' captions and units from s_Responsename4 and s_ResponseUnit4. Layout, cancel checks and
    ''' number conversions match GenerateXLNStrain.
    ''' </summary>
    Public Sub GenerateXLSStrain()
        Dim width As Integer = 256
        Dim nheight As Integer = 12

        Dim nmaxrow As Integer = 0
        Dim nchkpagebreak As Integer = 0
        Dim nloopcount As Integer
        Dim Arg(6) As String
        Dim ws As NPOI.HSSF.UserModel.HSSFSheet
        Dim nPageOffset As Integer = 0
        Dim cell As NPOI.HSSF.UserModel.HSSFCell
        Dim i As Integer
        Dim j As Integer
        Dim nPointThickness As Integer = 1
        Dim MaxRow As Integer

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ws = wb.CreateSheet("Shear Strain")
        ws.DisplayGridlines = False

        ws.Footer.Left = "3D-Move Analysis"
        ws.Footer.Center = "&P"
        ws.Footer.Right = "Output Summary"
        ws.PrintSetup.FooterMargin = 0.3
        ws.SetMargin(MarginType.TopMargin, 0.75)
        ws.SetMargin(MarginType.BottomMargin, 0.6)
        ws.SetMargin(MarginType.LeftMargin, 0.7)
        ws.SetMargin(MarginType.RightMargin, 0.5)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' Fixed preparation of rows 0 to 60 and columns A to BI, as on the other strain sheet.
        For i = 0 To 60
            For j = 0 To 60
                ws.GetOrCreateRow(i).CreateCell(j)
                ws.GetOrCreateRow(i).HeightInPoints = 15
            Next
        Next


        ws.SetColumnWidth(0, 2560)
        ws.SetColumnWidth(1, 2560)
        ws.SetColumnWidth(2, 2560)
        ws.SetColumnWidth(3, 2560)
        ws.SetColumnWidth(4, 4608)
        ws.SetColumnWidth(5, 4608)
        ws.SetColumnWidth(6, 4608)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' Each 43-point block gets its own header rows at 2 + 47 * nPageOffset and 3 + 47 *
        ' nPageOffset.
        For nloopcount = 0 To i_Noofpoints - 1
            'write the headers relating to each sheet
            If nchkpagebreak = 0 Then

                cell = ws.GetOrCreateRow(0).CreateCell(0)
                ' Title from s_Sheetname(3), always in A1.
                cell.SetCellValue(s_Sheetname(3))
                BoldUnTextFontL(wb, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(0)
                cell.SetCellValue(s_Responsename4(0))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(1)
                cell.SetCellValue(s_Responsename4(1))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(2)
                cell.SetCellValue(s_Responsename4(2))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(3)
                cell.SetCellValue(s_Responsename4(3))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(4)
                cell.SetCellValue(s_Responsename4(4))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(5)
                cell.SetCellValue(s_Responsename4(5))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(6)
                cell.SetCellValue(s_Responsename4(6))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If

                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(0)
                cell.SetCellValue(s_ResponseUnit4(0))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(1)
                cell.SetCellValue(s_ResponseUnit4(1))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(2)
                cell.SetCellValue(s_ResponseUnit4(2))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(3)
                cell.SetCellValue(s_ResponseUnit4(3))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(4)
                cell.SetCellValue(s_ResponseUnit4(4))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(5)
                cell.SetCellValue(s_ResponseUnit4(5))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(6)
                cell.SetCellValue(s_ResponseUnit4(6))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If

                nmaxrow = 0 'row has header = 4 
            End If

            'write the responses data varible to the sheet
            Arg(0) = s_PointNo(nloopcount)
            Arg(1) = s_x(nloopcount)
            Arg(2) = s_y(nloopcount)
            Arg(3) = s_z(nloopcount)
            ' The three shear strain components are reformatted first, then parsed in the
            ' invariant culture into columns 4 to 6.
            Arg(4) = ScientificNumber(4, s_G1(nloopcount))
            Arg(5) = ScientificNumber(4, s_G2(nloopcount))
            Arg(6) = ScientificNumber(4, s_G3(nloopcount))

            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(0)
            ' CInt conversion of the point number, as on the stress and normal strain sheets.
            cell.SetCellValue(CInt(Arg(0)))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(1)
            cell.SetCellValue(CDbl(Arg(1)))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(2)
            cell.SetCellValue(CDbl(Arg(2)))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(3)
            cell.SetCellValue(CDbl(Arg(3)))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(4)
            cell.SetCellValue(Double.Parse(Arg(4), Globalization.CultureInfo.InvariantCulture))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(5)
            cell.SetCellValue(Double.Parse(Arg(5), Globalization.CultureInfo.InvariantCulture))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(6)
            cell.SetCellValue(Double.Parse(Arg(6), Globalization.CultureInfo.InvariantCulture))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If

            ' After 43 points both counters reset and nPageOffset moves the next header 47 rows
            ' down.
            nchkpagebreak = nchkpagebreak + 1
            nmaxrow = nmaxrow + 1
            ' After 43 points the header block is written again on the next page.
            If nchkpagebreak = 43 Then
                nchkpagebreak = 0
                nmaxrow = 0
                nPageOffset = nPageOffset + 1
            Else

            End If

        Next nloopcount
    End Sub
    ''' <summary>
    ''' Adds the displacement sheet from s_d1 to s_d3. The tab name is the literal in CreateSheet
    ''' and the A1 title comes from s_Sheetname(4). Layout, conversions and cancel handling match
    ''' the strain sheets.
    ''' </summary>
    Public Sub GenerateXLDisp()
        Dim width As Integer = 256
        Dim nheight As Integer = 12

        Dim nmaxrow As Integer = 0
        Dim nchkpagebreak As Integer = 0
        Dim nloopcount As Integer

        Dim Arg(6) As String
        Dim ws As NPOI.HSSF.UserModel.HSSFSheet
        Dim nPageOffset As Integer = 0

        Dim cell As NPOI.HSSF.UserModel.HSSFCell
        Dim i As Integer
        Dim j As Integer
        Dim nPointThickness As Integer = 1
        Dim MaxRow As Integer


        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' The tab name is set only here; s_Sheetname(4) is used for the A1 title alone.
        ws = wb.CreateSheet("Displacment")
        ws.DisplayGridlines = False

        ws.Footer.Left = "3D-Move Analysis"
        ws.Footer.Center = "&P"
        ws.Footer.Right = "Output Summary"
        ws.PrintSetup.FooterMargin = 0.3
        ws.SetMargin(MarginType.TopMargin, 0.75)
        ws.SetMargin(MarginType.BottomMargin, 0.6)
        ws.SetMargin(MarginType.LeftMargin, 0.7)
        ws.SetMargin(MarginType.RightMargin, 0.5)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' Same 61-by-61 pre-created grid with 15-point rows.
        For i = 0 To 60
            For j = 0 To 60
                ws.GetOrCreateRow(i).CreateCell(j)
                ws.GetOrCreateRow(i).HeightInPoints = 15
            Next
        Next


        ws.SetColumnWidth(0, 2560)
        ws.SetColumnWidth(1, 2560)
        ws.SetColumnWidth(2, 2560)
        ws.SetColumnWidth(3, 2560)
        ws.SetColumnWidth(4, 4608)
        ws.SetColumnWidth(5, 4608)
        ws.SetColumnWidth(6, 4608)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' One row per point, with the captions from s_Responsename5 and the length units from
        ' s_ResponseUnit5 at each block start.
        For nloopcount = 0 To i_Noofpoints - 1
            'write the headers relating to each sheet
            If nchkpagebreak = 0 Then

                cell = ws.GetOrCreateRow(0).CreateCell(0)
                ' The title cell is written again at every block start, always in A1.
                cell.SetCellValue(s_Sheetname(4))

                BoldUnTextFontL(wb, cell)


                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(0)
                cell.SetCellValue(s_Responsename5(0))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(1)
                cell.SetCellValue(s_Responsename5(1))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(2)
                cell.SetCellValue(s_Responsename5(2))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(3)
                cell.SetCellValue(s_Responsename5(3))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(4)
                cell.SetCellValue(s_Responsename5(4))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(5)
                cell.SetCellValue(s_Responsename5(5))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(2 + nPageOffset * 47).CreateCell(6)
                cell.SetCellValue(s_Responsename5(6))
                ThinTopBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If

                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(0)
                cell.SetCellValue(s_ResponseUnit5(0))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(1)
                cell.SetCellValue(s_ResponseUnit5(1))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(2)
                cell.SetCellValue(s_ResponseUnit5(2))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(3)
                cell.SetCellValue(s_ResponseUnit5(3))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(4)
                cell.SetCellValue(s_ResponseUnit5(4))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(5)
                cell.SetCellValue(s_ResponseUnit5(5))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(3 + nPageOffset * 47).CreateCell(6)
                cell.SetCellValue(s_ResponseUnit5(6))
                ThinBottomBorderTaNText(ws, cell)

                If iCANCELBG = 1000 Then
                    iCANCELOUTPUT = 1
                    Exit Sub
                End If

                nmaxrow = 0 'row has header = 4 
            End If
            'write the responses data varible to the sheet

            Arg(0) = s_PointNo(nloopcount)
            Arg(1) = s_x(nloopcount)
            Arg(2) = s_y(nloopcount)
            Arg(3) = s_z(nloopcount)
            ' Displacement strings are reformatted by ScientificNumber, then parsed as
            ' invariant-culture doubles below.
            Arg(4) = ScientificNumber(4, s_d1(nloopcount))
            Arg(5) = ScientificNumber(4, s_d2(nloopcount))
            Arg(6) = ScientificNumber(4, s_d3(nloopcount))

            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(0)
            ' The point number must convert with CInt. Coordinates use CDbl on the current-culture
            ' text from Arg.
            cell.SetCellValue(CInt(Arg(0)))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(1)
            cell.SetCellValue(CDbl(Arg(1)))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(2)
            cell.SetCellValue(CDbl(Arg(2)))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(3)
            cell.SetCellValue(CDbl(Arg(3)))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(4)
            cell.SetCellValue(Double.Parse(Arg(4), Globalization.CultureInfo.InvariantCulture))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(5)
            cell.SetCellValue(Double.Parse(Arg(5), Globalization.CultureInfo.InvariantCulture))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If
            cell = ws.GetOrCreateRow(4 + nPageOffset * 47 + nmaxrow).CreateCell(6)
            cell.SetCellValue(Double.Parse(Arg(6), Globalization.CultureInfo.InvariantCulture))
            ThinBorderTaNText(ws, cell)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                Exit Sub
            End If


            ' With 100 points, index 99 is in block 2 at offset 13, so it lands on row 4 + 94 + 13
            ' = 111.
            nchkpagebreak = nchkpagebreak + 1
            nmaxrow = nmaxrow + 1
            ' After 43 points the header block is written again on the next page.
            If nchkpagebreak = 43 Then
                nchkpagebreak = 0
                nmaxrow = 0
                nPageOffset = nPageOffset + 1
            Else

            End If

        Next nloopcount
    End Sub

    ''' <summary>
    ''' Merges rows FRow to LRow and columns FCol to LCol, draws a thin border round the merged area
    ''' and gives its top-left cell a bold, centred 10-point font1. Row FRow and its cell FCol must
    ''' already exist, because GetRow and GetCell return Nothing for missing rows and cells.
    ''' </summary>
    Public Sub MCThinBorderTaTitleCC(ByVal ws As NPOI.HSSF.UserModel.HSSFSheet, ByVal FRow As Integer, ByVal FCol As Integer, ByVal LRow As Integer, ByVal LCol As Integer)

        Dim cell As NPOI.HSSF.UserModel.HSSFCell

        ' CellRangeAddress takes first row, last row, first column, last column, which is not the
        ' parameter order of this method.
        Dim region As CellRangeAddress = New CellRangeAddress(FRow, LRow, FCol, LCol)
        ws.AddMergedRegion(region)

        'Bottom border on the current cell 
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderBottom(CellBorderType.THIN, region, ws, wb)

        ' HSSFRegionUtil sets each side only along the outer edge of the region, so cells inside a
        ' merged block get no inner lines.
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderLeft(CellBorderType.THIN, region, ws, wb)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderRight(CellBorderType.THIN, region, ws, wb)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderTop(CellBorderType.THIN, region, ws, wb)

        'mergert cell 
        cell = ws.GetRow(FRow).GetCell(FCol)

        'font size and format 
        font1.FontName = "Segoe UI"
        ' font1 is set again on every call. Any change here restyles every cell already given
        ' font1 in this workbook.
        font1.Color = HSSFColor.BLACK.index
        font1.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Bold
        font1.Underline = 0
        font1.FontHeightInPoints = 10
        ' OwnStyle runs before cell.CellStyle is changed, and every following setting goes to
        ' whatever style the cell holds after that call.
        OwnStyle(cell)
        cell.CellStyle.SetFont(font1)

        'alignment style 
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
        cell.CellStyle.Alignment = CellHorizontalAlignment.CENTER

    End Sub

    ''' <summary>
    ''' Same merge and thin outline as MCThinBorderTaTitleCC, but with font2 and justified, wrapped
    ''' text, so a long caption breaks over lines inside the merged area.
    ''' </summary>
    Public Sub MCThinBorderTaTitleCJW(ByVal ws As NPOI.HSSF.UserModel.HSSFSheet, ByVal FRow As Integer, ByVal FCol As Integer, ByVal LRow As Integer, ByVal LCol As Integer)

        Dim cell As NPOI.HSSF.UserModel.HSSFCell

        Dim region As CellRangeAddress = New CellRangeAddress(FRow, LRow, FCol, LCol)
        ws.AddMergedRegion(region)

        'Bottom border on the current cell 
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderBottom(CellBorderType.THIN, region, ws, wb)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderLeft(CellBorderType.THIN, region, ws, wb)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderRight(CellBorderType.THIN, region, ws, wb)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderTop(CellBorderType.THIN, region, ws, wb)
        'mergert cell 
        cell = ws.GetRow(FRow).GetCell(FCol)

        'font cau truc
        font2.FontName = "Segoe UI"
        font2.Color = HSSFColor.BLACK.index
        font2.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Bold
        font2.Underline = 0
        font2.FontHeightInPoints = 10
        OwnStyle(cell)
        cell.CellStyle.SetFont(font2)


        'alignment
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
        ' Justify with WrapText spreads wrapped lines across the full merged width, and vertical
        ' centring keeps them in the middle of the block.
        cell.CellStyle.Alignment = CellHorizontalAlignment.JUSTIFY
        cell.CellStyle.WrapText = True

    End Sub

    ''' <summary>
    ''' Same merge and thin outline, centred, using font3. Its Boldweight is set to 1 rather than
    ''' the Bold constant the title helpers use.
    ''' </summary>
    Public Sub MCThinBorderTaNText(ByVal ws As NPOI.HSSF.UserModel.HSSFSheet, ByVal FRow As Integer, ByVal FCol As Integer, ByVal LRow As Integer, ByVal LCol As Integer)

        Dim cell As NPOI.HSSF.UserModel.HSSFCell

        Dim region As CellRangeAddress = New CellRangeAddress(FRow, LRow, FCol, LCol)
        ws.AddMergedRegion(region)

        'Bottom border on the current cell 
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderBottom(CellBorderType.THIN, region, ws, wb)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderLeft(CellBorderType.THIN, region, ws, wb)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderRight(CellBorderType.THIN, region, ws, wb)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderTop(CellBorderType.THIN, region, ws, wb)
        'mergert cell 
        cell = ws.GetRow(FRow).GetCell(FCol)

        'font cau truc
        font3.FontName = "Segoe UI"
        font3.Color = HSSFColor.BLACK.index
        font3.Boldweight = 1
        font3.Underline = 0
        font3.FontHeightInPoints = 10
        OwnStyle(cell)
        cell.CellStyle.SetFont(font3)


        'alignment
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
        cell.CellStyle.Alignment = CellHorizontalAlignment.CENTER

    End Sub

    ''' <summary>
    ''' Styles one caption cell of the header: thin top, left and right borders, bold 10-point
    ''' font4, solid 25 percent grey fill and centred text. The region covers only the cell itself.
    ''' </summary>
    Public Sub ThinTopBorderTaNText(ByVal ws As NPOI.HSSF.UserModel.HSSFSheet, ByVal cell As NPOI.HSSF.UserModel.HSSFCell)

        ' A one-cell region lets the region border helpers act on a single cell.
        Dim region As CellRangeAddress = New CellRangeAddress(cell.RowIndex, cell.RowIndex, cell.ColumnIndex, cell.ColumnIndex)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderLeft(CellBorderType.THIN, region, ws, wb)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderRight(CellBorderType.THIN, region, ws, wb)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderTop(CellBorderType.THIN, region, ws, wb)

        'font cau truc
        font4.FontName = "Segoe UI"
        font4.Color = HSSFColor.BLACK.index
        font4.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Bold
        font4.Underline = 0
        font4.FontHeightInPoints = 10
        OwnStyle(cell)
        cell.CellStyle.SetFont(font4)

        'cau truc mau 'backgraound 
        cell.CellStyle.FillForegroundColor = HSSFColor.Grey25Percent.index
        ' SolidForeground makes FillForegroundColor the visible fill, and the background colour is
        ' set to the same grey.
        cell.CellStyle.FillPattern = NPOI.SS.UserModel.FillPattern.SolidForeground
        cell.CellStyle.FillBackgroundColor = HSSFColor.Grey25Percent.index

        'alignment
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
        cell.CellStyle.Alignment = CellHorizontalAlignment.CENTER

    End Sub

    ''' <summary>
    ''' Counterpart for the unit row under the captions: bottom, left and right borders instead of
    ''' top, otherwise the same grey, bold and centred styling, with its own font5.
    ''' </summary>
    Public Sub ThinBottomBorderTaNText(ByVal ws As NPOI.HSSF.UserModel.HSSFSheet, ByVal cell As NPOI.HSSF.UserModel.HSSFCell)

        Dim region As CellRangeAddress = New CellRangeAddress(cell.RowIndex, cell.RowIndex, cell.ColumnIndex, cell.ColumnIndex)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderBottom(CellBorderType.THIN, region, ws, wb)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderLeft(CellBorderType.THIN, region, ws, wb)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderRight(CellBorderType.THIN, region, ws, wb)

        'font cau truc
        font5.FontName = "Segoe UI"
        font5.Color = HSSFColor.BLACK.index
        font5.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Bold
        font5.Underline = 0
        font5.FontHeightInPoints = 10
        OwnStyle(cell)
        cell.CellStyle.SetFont(font5)

        'cau truc mau 'backgraound 
        cell.CellStyle.FillForegroundColor = HSSFColor.Grey25Percent.index
        cell.CellStyle.FillPattern = NPOI.SS.UserModel.FillPattern.SolidForeground
        cell.CellStyle.FillBackgroundColor = HSSFColor.Grey25Percent.index

        'alignment
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
        cell.CellStyle.Alignment = CellHorizontalAlignment.CENTER


    End Sub
    ''' <summary>
    ''' Boxes one cell on all four sides with a bold, centred 11-point font6 and no fill.
    ''' </summary>
    Public Sub ThinBorderTaBoldText(ByVal ws As NPOI.HSSF.UserModel.HSSFSheet, ByVal cell As NPOI.HSSF.UserModel.HSSFCell)

        Dim region As CellRangeAddress = New CellRangeAddress(cell.RowIndex, cell.RowIndex, cell.ColumnIndex, cell.ColumnIndex)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderBottom(CellBorderType.THIN, region, ws, wb)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderLeft(CellBorderType.THIN, region, ws, wb)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderRight(CellBorderType.THIN, region, ws, wb)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderTop(CellBorderType.THIN, region, ws, wb)

        'font cau truc
        font6.FontName = "Segoe UI"
        font6.Color = HSSFColor.BLACK.index
        font6.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Bold
        font6.Underline = 0
        ' 11 points, one point larger than the bold header fonts.
        font6.FontHeightInPoints = 11
        OwnStyle(cell)
        cell.CellStyle.SetFont(font6)

        'alignment
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
        cell.CellStyle.Alignment = CellHorizontalAlignment.CENTER

    End Sub


    ''' <summary>
    ''' Styles each data cell the Generate* methods write: four thin sides, the 10-point font7 and
    ''' centred text. It runs once per cell, and font7 is set again each time while staying one font
    ''' object.
    ''' </summary>
    Public Sub ThinBorderTaNText(ByVal ws As NPOI.HSSF.UserModel.HSSFSheet, ByVal cell As NPOI.HSSF.UserModel.HSSFCell)

        Dim region As CellRangeAddress = New CellRangeAddress(cell.RowIndex, cell.RowIndex, cell.ColumnIndex, cell.ColumnIndex)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderBottom(CellBorderType.THIN, region, ws, wb)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderLeft(CellBorderType.THIN, region, ws, wb)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderRight(CellBorderType.THIN, region, ws, wb)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderTop(CellBorderType.THIN, region, ws, wb)

        'font cau truc
        font7.FontName = "Segoe UI"
        font7.Color = HSSFColor.BLACK.index
        font7.Boldweight = 1
        font7.Underline = 0
        font7.FontHeightInPoints = 10
        OwnStyle(cell)
        cell.CellStyle.SetFont(font7)

        'alignment
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
        cell.CellStyle.Alignment = CellHorizontalAlignment.CENTER
    End Sub

    ''' <summary>
    ''' Styles the A1 title: bold, single-underlined 11-point font8, left-aligned and vertically
    ''' centred. The font comes from the font8 field that SetFont filled.
    ''' </summary>
    Public Sub BoldUnTextFontL(ByVal wb As NPOI.HSSF.UserModel.HSSFWorkbook, ByVal cell As NPOI.HSSF.UserModel.HSSFCell)
        font8.FontName = "Segoe UI"
        font8.Color = HSSFColor.BLACK.index
        font8.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Bold
        ' Single underline is what sets the title apart from the bold header captions.
        font8.Underline = NPOI.SS.UserModel.FontUnderlineType.Single
        font8.FontHeightInPoints = 11
        OwnStyle(cell)
        cell.CellStyle.SetFont(font8)

        'alignment
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
        cell.CellStyle.Alignment = CellHorizontalAlignment.LEFT

    End Sub


    ''' <summary>
    ''' Draws a medium border round the outside of the rectangle from FRow, FCol to LRow, LCol
    ''' without merging it. Cells inside keep their own borders.
    ''' </summary>
    Public Sub OutLineBorder(ByVal ws As NPOI.HSSF.UserModel.HSSFSheet, ByVal FRow As Integer, ByVal FCol As Integer, ByVal LRow As Integer, ByVal LCol As Integer)

        Dim region As CellRangeAddress = New CellRangeAddress(FRow, LRow, FCol, LCol)


        ' MEDIUM gives a heavier line than the THIN borders used for cells and headers.
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderBottom(CellBorderType.MEDIUM, region, ws, wb)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderLeft(CellBorderType.MEDIUM, region, ws, wb)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderRight(CellBorderType.MEDIUM, region, ws, wb)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderTop(CellBorderType.MEDIUM, region, ws, wb)

    End Sub
    ''' <summary>
    ''' Turns a number string into the form sign, "0.", up to four fraction characters, exponent. An
    ''' optional leading "-" or "+" is kept as is. The one character right after it is skipped, and
    ''' up to four characters before the exponent become the fraction digits. Example: "-.12345E+03"
    ''' keeps "-", skips ".", takes "1234", keeps "E+03" and returns "-0.1234E+03". noofdigits does
    ''' not change the output.
    ''' </summary>
    Public Function ScientificNumber(ByVal noofdigits As Integer, ByVal Value As String) As String
        Dim ScienNum = ""
        Dim AftFrac As String
        Dim i As Integer
        Dim Frac = ""
        Dim RemDig = ""
        Dim PowNum = ""
        Dim Len = Value.Length
        Dim SignNum = ""

        ' Frac is always ".", so the result starts with "0." after any sign.
        Frac = "."
        PowNum = ""
        AftFrac = ""

        i = 0
        ' Value must hold at least one character, because its first character is read before any
        ' length test.
        If Value.Substring(0, 1) = "-" Or Value.Substring(0, 1) = "+" Then
            SignNum = Value.Substring(0, 1)
            i = 1
        End If

        ' Only an uppercase E marks the exponent. Without one, PowNum stays empty and the result
        ' ends after the fraction characters. If E appears more than once, the last one wins,
        ' because the loop never stops early.
        For n As Integer = 0 To Len - 1
            If Value.Substring(n, 1) = "E" Then PowNum = Value.Substring(n, Len - n)
        Next n
        ' Up to four characters before the exponent are taken. A shorter value takes what there
        ' is: ".1E-03" gives "0.1E-03" and a plain "0" gives "0.".
        RemDig = Value.Substring(i + 1, Math.Min(4, Len - i - 1 - PowNum.Length))

        ' Example: ".98765E-02" has no sign and PowNum "E-02", so the count is Min(4, 10 - 0 - 1 -
        ' 4) = 4, RemDig is "9876" and the result is "0.9876E-02", which later parses as 0.009876.
        ScienNum = SignNum & "0" & Frac & RemDig & PowNum

        Return ScienNum

    End Function
#End Region


End Class
