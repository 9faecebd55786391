''' <summary>
''' Collects per-point coordinates and response values from a caller and writes them with the
''' CarlosAg ExcelXmlWriter library as a workbook of five sheets: normal stress, shear stress,
''' normal strain, shear strain and displacement. The caller first sets the point count and the
''' labels (GetNooPoints, ReDefineVar, GetGenVar), then hands over arrays through the
''' Get...Response, GetPoints and GetOtherVar setters, which keep references to those arrays in
''' fields. GenerateNstress must run before the other Generate methods, because it alone creates the
''' workbook, its styles and all five worksheets; each later Generate method only fills its own
''' sheet. SaveXlsFile then writes the workbook to the file name built in GetGenVar. On every sheet
''' a four-row header block comes before each run of up to 42 data rows, and response values pass
''' through ScientificNumber before they are stored as number cells.
''' </summary>
Public Class FunWriteXMLStaticOut
    ''' <summary>
    ''' sheet1 to sheet5 are assigned only in generatesheet. Until GenerateNstress has run they are
    ''' Nothing, so calling GenerateSstress, GenerateNstrain, GenerateSstrain or GenerateDisp first
    ''' fails with a null reference.
    ''' </summary>
    Dim sheet1 As CarlosAg.ExcelXmlWriter.Worksheet
    Dim sheet2 As CarlosAg.ExcelXmlWriter.Worksheet
    Dim sheet3 As CarlosAg.ExcelXmlWriter.Worksheet
    Dim sheet4 As CarlosAg.ExcelXmlWriter.Worksheet
    Dim sheet5 As CarlosAg.ExcelXmlWriter.Worksheet
    ''' <summary>
    ''' Created only in GenerateNstress. Calling that method again replaces the workbook, and the
    ''' sheets already filled in the earlier one are dropped.
    ''' </summary>
    Dim book As CarlosAg.ExcelXmlWriter.Workbook
    ''' <summary>
    ''' 0 selects inch and psi labels and 1 selects metre and kPa labels. It changes only the header
    ''' text, never the numbers written.
    ''' </summary>
    Dim i_Unit As Integer
    Dim s_Outputpath As String
    Dim s_ProjectName As String
    ''' <summary>
    ''' Indices 0 to 4 give the tab names of sheet1 to sheet5 in that order. s_Title uses the same
    ''' indices for the title cell at the top of each header block.
    ''' </summary>
    Dim s_Sheetname(4) As String
    Dim i_SheetType As Integer
    ''' <summary>
    ''' Stays empty until GetGenVar builds the output path, so SaveXlsFile depends on that call
    ''' having happened.
    ''' </summary>
    Dim s_Filename As String = ""
    Dim s_Title(4) As String
    ''' <summary>
    ''' Bounds every writer loop and sizes the arrays in ReDefineVar. DeleteVar resets it to 0,
    ''' after which the writers add no rows.
    ''' </summary>
    Dim i_Noofpoints As Integer
    ''' <summary>
    ''' These are Shared, so when ReDefineVar resizes them in any instance, it resizes the single
    ''' copy that every instance sees.
    ''' </summary>
    Friend Shared P1 As String()
    Friend Shared P2 As String()
    Friend Shared P3 As String()
    ''' <summary>
    ''' One array per response column. Each writer reads three of them by point index: N for sheet1,
    ''' S for sheet2, E for sheet3, G for sheet4 and d for sheet5.
    ''' </summary>
    Dim s_N1 As String()
    Dim s_N2 As String()
    Dim s_N3 As String()
    Dim s_S1 As String()
    Dim s_S2 As String()
    Dim s_S3 As String()
    Dim s_E1 As String()
    Dim s_E2 As String()
    Dim s_E3 As String()
    Dim s_G1 As String()
    Dim s_G2 As String()
    Dim s_G3 As String()
    Dim s_d1 As String()
    Dim s_d2 As String()
    Dim s_d3 As String()
    ''' <summary>
    ''' These run in parallel with the response arrays: element i of each array belongs to the same
    ''' point, and the writers read them with the same index.
    ''' </summary>
    Dim s_PointNo As String()
    Dim s_x As Double()
    Dim s_y As Double()
    Dim s_z As Double()
    ''' <summary>
    ''' Only elements 4 to 6 of each name array reach a sheet, because the writers type the point
    ''' and coordinate headers themselves. The unit row also starts with a literal empty string, so
    ''' unit element 0 is never written.
    ''' </summary>
    Dim s_Responsename1(6) As String
    Dim s_ResponseUnit1(6) As String
    Dim s_Responsename2(6) As String
    Dim s_ResponseUnit2(6) As String
    Dim s_Responsename3(6) As String
    Dim s_ResponseUnit3(6) As String
    Dim s_Responsename4(6) As String
    Dim s_ResponseUnit4(6) As String
    Dim s_Responsename5(6) As String
    Dim s_ResponseUnit5(6) As String
    ''' <summary>
    ''' Stores the count only. It must come before ReDefineVar, which reads it to size the arrays.
    ''' </summary>
    Public Sub GetNooPoints(ByVal NoofPoints As Integer)
        i_Noofpoints = NoofPoints

    End Sub
    ''' <summary>
    ''' Allocates each array with exactly i_Noofpoints elements. With a count of 0, the bounds 0 To
    ''' -1 give empty arrays rather than an error. The setter methods later replace these field
    ''' references with the caller's arrays, so these allocations matter only for fields that are
    ''' never set.
    ''' </summary>
    Public Sub ReDefineVar()
        ReDim s_N1(0 To i_Noofpoints - 1)
        ReDim s_N2(0 To i_Noofpoints - 1)
        ReDim s_N3(0 To i_Noofpoints - 1)
        ReDim s_S1(0 To i_Noofpoints - 1)
        ReDim s_S2(0 To i_Noofpoints - 1)
        ReDim s_S3(0 To i_Noofpoints - 1)
        ReDim s_E1(0 To i_Noofpoints - 1)
        ReDim s_E2(0 To i_Noofpoints - 1)
        ReDim s_E3(0 To i_Noofpoints - 1)
        ReDim s_G1(0 To i_Noofpoints - 1)
        ReDim s_G2(0 To i_Noofpoints - 1)
        ReDim s_G3(0 To i_Noofpoints - 1)
        ReDim s_d1(0 To i_Noofpoints - 1)
        ReDim s_d2(0 To i_Noofpoints - 1)
        ReDim s_d3(0 To i_Noofpoints - 1)
        ReDim s_z(0 To i_Noofpoints - 1)
        ReDim s_x(0 To i_Noofpoints - 1)
        ReDim s_y(0 To i_Noofpoints - 1)
        ReDim s_PointNo(0 To i_Noofpoints - 1)
        ReDim P1(0 To i_Noofpoints - 1)
        ReDim P2(0 To i_Noofpoints - 1)
        ReDim P3(0 To i_Noofpoints - 1)
    End Sub
    ''' <summary>
    ''' Must run before GenerateNstress, because generatesheet reads s_Sheetname and the writers
    ''' read s_Title, s_Responsename and s_ResponseUnit, all of which are filled only here.
    ''' </summary>
    Public Sub GetGenVar(ByVal Unit As Integer, ByVal Outpath As String, ByVal ProjectName As String)
        i_Unit = Unit
        s_Outputpath = Outpath
        s_ProjectName = ProjectName
        ' Sets the sheet name, the column names and the block title for the normal stress sheet.
        ' Elements 4 to 6 of the name array become the three response headers.
        s_Sheetname(0) = "Noraml Stress" : s_Responsename1(0) = "Point No" : s_Responsename1(1) = "X" : s_Responsename1(2) = "Y" : s_Responsename1(3) = "Z" : s_Responsename1(4) = "Normal Stress X-X" : s_Responsename1(5) = "Normal Stress Y-Y" : s_Responsename1(6) = "Normal Stress Z-Z" : s_Title(0) = "Normal Stress"
        ' A unit value other than 0 or 1 matches neither branch. The unit strings then keep
        ' whatever they held before, which is Nothing on a first call.
        If i_Unit = 0 Then
            s_ResponseUnit1(0) = "" : s_ResponseUnit1(1) = "(in)" : s_ResponseUnit1(2) = "(in)" : s_ResponseUnit1(3) = "(in)" : s_ResponseUnit1(4) = "(psi)" : s_ResponseUnit1(5) = "(psi)" : s_ResponseUnit1(6) = "(psi)"
        ElseIf i_Unit = 1 Then
            s_ResponseUnit1(0) = " " : s_ResponseUnit1(1) = "(m)" : s_ResponseUnit1(2) = "(m)" : s_ResponseUnit1(3) = "(m)" : s_ResponseUnit1(4) = "(kPa)" : s_ResponseUnit1(5) = "(kPa)" : s_ResponseUnit1(6) = "(kPa)"
        End If
        s_Sheetname(1) = "Shear Stress" : s_Responsename2(0) = "Point No" : s_Responsename2(1) = "X" : s_Responsename2(2) = "Y" : s_Responsename2(3) = "Z" : s_Responsename2(4) = "Shear Stress XY" : s_Responsename2(5) = "Shear Stress XZ" : s_Responsename2(6) = "Shear Stress YZ" : s_Title(1) = "Shear Stress"
        If i_Unit = 0 Then
            s_ResponseUnit2(0) = "" : s_ResponseUnit2(1) = "(in)" : s_ResponseUnit2(2) = "(in)" : s_ResponseUnit2(3) = "(in)" : s_ResponseUnit2(4) = "(psi)" : s_ResponseUnit2(5) = "(psi)" : s_ResponseUnit2(6) = "(psi)"
        ElseIf i_Unit = 1 Then
            s_ResponseUnit2(0) = " " : s_ResponseUnit2(1) = "(m)" : s_ResponseUnit2(2) = "(m)" : s_ResponseUnit2(3) = "(m)" : s_ResponseUnit2(4) = "(kPa)" : s_ResponseUnit2(5) = "(kPa)" : s_ResponseUnit2(6) = "(kPa)"
        End If
        s_Sheetname(2) = "Normal Strain" : s_Responsename3(0) = "Point No" : s_Responsename3(1) = "X" : s_Responsename3(2) = "Y" : s_Responsename3(3) = "Z" : s_Responsename3(4) = "Normal Strain X-X" : s_Responsename3(5) = "Normal Strain Y-Y" : s_Responsename3(6) = "Normal Strain Z-Z" : s_Title(2) = "Normal Strain"
        If i_Unit = 0 Then
            ' Strain responses are labelled micro-strain in both unit systems. Only the three
            ' coordinate labels differ between the branches.
            s_ResponseUnit3(0) = "" : s_ResponseUnit3(1) = "(in)" : s_ResponseUnit3(2) = "(in)" : s_ResponseUnit3(3) = "(in)" : s_ResponseUnit3(4) = "(Micro-Strain)" : s_ResponseUnit3(5) = "(Micro-Strain)" : s_ResponseUnit3(6) = "(Micro-Strain)"
        ElseIf i_Unit = 1 Then
            s_ResponseUnit3(0) = " " : s_ResponseUnit3(1) = "(m)" : s_ResponseUnit3(2) = "(m)" : s_ResponseUnit3(3) = "(m)" : s_ResponseUnit3(4) = "(Micro-Strain)" : s_ResponseUnit3(5) = "(Micro-Strain)" : s_ResponseUnit3(6) = "(Micro-Strain)"
        End If
        s_Sheetname(3) = "Shear Strain" : s_Responsename4(0) = "Point No" : s_Responsename4(1) = "X" : s_Responsename4(2) = "Y" : s_Responsename4(3) = "Z" : s_Responsename4(4) = "Shear Strain XY" : s_Responsename4(5) = "Shear Strain XZ" : s_Responsename4(6) = "Shear Strain YZ" : s_Title(3) = "Shear Strain"
        If i_Unit = 0 Then
            s_ResponseUnit4(0) = "" : s_ResponseUnit4(1) = "(in)" : s_ResponseUnit4(2) = "(in)" : s_ResponseUnit4(3) = "(in)" : s_ResponseUnit4(4) = "(Micro-Strain)" : s_ResponseUnit4(5) = "(Micro-Strain)" : s_ResponseUnit4(6) = "(Micro-Strain)"
        ElseIf i_Unit = 1 Then
            s_ResponseUnit4(0) = " " : s_ResponseUnit4(1) = "(m)" : s_ResponseUnit4(2) = "(m)" : s_ResponseUnit4(3) = "(m)" : s_ResponseUnit4(4) = "(Micro-Strain)" : s_ResponseUnit4(5) = "(Micro-Strain)" : s_ResponseUnit4(6) = "(Micro-Strain)"
        End If
        ' The displacement sheet's tab name is the short "Disp", while its title row reads
        ' "Displacement".
        s_Sheetname(4) = "Disp" : s_Responsename5(0) = "Point No" : s_Responsename5(1) = "X" : s_Responsename5(2) = "Y" : s_Responsename5(3) = "Z" : s_Responsename5(4) = "Disp X" : s_Responsename5(5) = "Disp Y" : s_Responsename5(6) = "Disp Z" : s_Title(4) = "Displacement"
        If i_Unit = 0 Then
            ' Displacement columns carry length units, the same as the coordinates, unlike the
            ' stress and strain sheets.
            s_ResponseUnit5(0) = "" : s_ResponseUnit5(1) = "(in)" : s_ResponseUnit5(2) = "(in)" : s_ResponseUnit5(3) = "(in)" : s_ResponseUnit5(4) = "(in)" : s_ResponseUnit5(5) = "(in)" : s_ResponseUnit5(6) = "(in)"
        ElseIf i_Unit = 1 Then
            s_ResponseUnit5(0) = "" : s_ResponseUnit5(1) = "(m)" : s_ResponseUnit5(2) = "(m)" : s_ResponseUnit5(3) = "(m)" : s_ResponseUnit5(4) = "(m)" : s_ResponseUnit5(5) = "(m)" : s_ResponseUnit5(6) = "(m)"
        End If
        ' Joins the folder, a backslash and the project name with a fixed suffix. For example,
        ' folder "out" and project "P1" give "out\P1_Output.xls".
        s_Filename = s_Outputpath & "\" & s_ProjectName & "_Output.xls"
    End Sub
    ''' <summary>
    ''' Stores references to the caller's arrays, not copies, so later changes to those arrays
    ''' before a Generate call show up in the output. Each array must hold at least i_Noofpoints
    ''' elements, or the writer stops with an index out of range.
    ''' </summary>
    Public Sub GetStressResponse(ByVal N1 As String(), ByVal N2 As String(), ByVal N3 As String(), ByVal S1 As String(), ByVal S2 As String(), ByVal S3 As String())
        s_N1 = N1 : s_N2 = N2 : s_N3 = N3 : s_S1 = S1 : s_S2 = S2 : s_S3 = S3
    End Sub
    ''' <summary>
    ''' E1 to E3 feed the response columns of the normal strain sheet, and G1 to G3 feed those of
    ''' the shear strain sheet. The same length rule applies as for the stress arrays.
    ''' </summary>
    Public Sub GetStrainResponse(ByVal E1 As String(), ByVal E2 As String(), ByVal E3 As String(), ByVal G1 As String(), ByVal G2 As String(), ByVal G3 As String())
        s_E1 = E1 : s_E2 = E2 : s_E3 = E3 : s_G1 = G1 : s_G2 = G2 : s_G3 = G3
    End Sub

    ''' <summary>
    ''' These three arrays become the last three columns of the displacement sheet, after passing
    ''' through ScientificNumber.
    ''' </summary>
    Public Sub GetDispResponse(ByVal dx As String(), ByVal dy As String(), ByVal dz As String())
        s_d1 = dx : s_d2 = dy : s_d3 = dz
    End Sub
    ''' <summary>
    ''' Coordinates are Doubles and are written in the invariant form (a point for the decimals),
    ''' not through ScientificNumber. They keep full precision and never use the five-digit mantissa.
    ''' </summary>
    Public Sub GetPoints(ByVal x As Double(), ByVal y As Double(), ByVal z As Double())
        ' The same three arrays fill the coordinate columns of all five sheets, so they must cover
        ' i_Noofpoints elements for every writer.
        s_x = x : s_y = y : s_z = z
    End Sub
    ''' <summary>
    ''' The point labels go into the first column of every sheet as given, without ScientificNumber,
    ''' but in a cell typed as Number.
    ''' </summary>
    Public Sub GetOtherVar(ByVal Pointno As String())
        s_PointNo = Pointno
    End Sub
    ''' <summary>
    ''' Drops the array references and zeroes the count, but keeps the labels, the file name, the
    ''' workbook and the sheets. P1 to P3 are left as they are. A new output cycle needs
    ''' GetNooPoints and the setters again.
    ''' </summary>
    Public Sub DeleteVar()
        s_N1 = Nothing : s_N2 = Nothing : s_N3 = Nothing : s_S1 = Nothing : s_S2 = Nothing : s_S3 = Nothing : s_E1 = Nothing : s_E2 = Nothing : s_E3 = Nothing : s_G1 = Nothing : s_G2 = Nothing : s_G3 = Nothing : s_d1 = Nothing : s_d2 = Nothing : s_d3 = Nothing : s_x = Nothing : s_y = Nothing : s_z = Nothing : s_PointNo = Nothing : i_Noofpoints = 0

    End Sub
    ''' <summary>
    ''' Builds a fresh workbook, registers the styles, creates all five sheets and fills the normal
    ''' stress sheet. This order gives every later Generate call a sheet to write into.
    ''' </summary>
    Public Sub GenerateNstress()
        book = New CarlosAg.ExcelXmlWriter.Workbook
        book.Properties.Author = "Example Research Group"
        book.Properties.LastAuthor = "Example Faculty"
        ' Records the clock time at which the workbook object is built, not the time of saving.
        book.Properties.Created = Date.Now
        book.Properties.Company = "Example Institute"
        book.Properties.Version = "10.00"
        ' These values set the stored window size and position and the protection flags only. They
        ' have no effect on cell content.
        book.ExcelWorkbook.WindowHeight = 11445
        book.ExcelWorkbook.WindowWidth = 5535
        book.ExcelWorkbook.WindowTopX = 360
        book.ExcelWorkbook.WindowTopY = 45
        book.ExcelWorkbook.ProtectWindows = False
        book.ExcelWorkbook.ProtectStructure = False
        GenerateStyles(book.Styles)
        ' All five worksheets are created here, which is why the other Generate methods depend on
        ' this call.
        generatesheet(book.Worksheets)
        WriteNStress()
    End Sub
    Public Sub GenerateSstress()
        ' Writes into sheet2, which exists only after GenerateNstress.
        WriteSStress()
    End Sub
    Public Sub GenerateNstrain()
        ' Writes into sheet3, which exists only after GenerateNstress.
        WriteNStrain()
    End Sub
    Public Sub GenerateSstrain()
        ' Writes into sheet4, which exists only after GenerateNstress.
        WriteSStrain()
    End Sub
    Public Sub GenerateDisp()
        ' Writes into sheet5, which exists only after GenerateNstress.
        WriteDisp()
    End Sub
    Public Sub SaveXlsFile()
        ' Fails with a null reference if GenerateNstress never created the workbook. It writes to
        ' whatever path GetGenVar built.
        book.Save(s_Filename)
    End Sub


    ''' <summary>
    ''' The writers refer to these styles only by their ID strings ("s18", "s19", "s22", "s23").
    ''' Renaming an ID here without changing those strings leaves the cells pointing at a style that
    ''' doesn't exist.
    ''' </summary>
    Private Sub GenerateStyles(ByVal styles As CarlosAg.ExcelXmlWriter.WorksheetStyleCollection)

        ' Default Styles

        Dim s As CarlosAg.ExcelXmlWriter.WorksheetStyle = styles.Add("Default")
        ' The style with ID "Default" is the base style, and the named styles below set only what
        ' differs from it.
        s.Name = "Normal"
        s.Font.FontName = "Calibri"
        s.Font.Size = 11
        s.Font.Color = "#000000"
        s.Alignment.Vertical = CarlosAg.ExcelXmlWriter.StyleVerticalAlignment.Bottom

        ' s18
        s = styles.Add("s18")
        ' s18 is used for the block title and for the empty spacer row below it.
        s.Font.Bold = True
        s.Font.Underline = CarlosAg.ExcelXmlWriter.UnderlineStyle.Single
        s.Font.FontName = "Calibri"
        s.Font.Size = 10
        s.Font.Color = "#000000"

        ' s19
        s = styles.Add("s19")
        ' s19 is used for the column-name row. It has bottom, left and right borders but no top
        ' border.
        s.Font.Bold = True
        s.Font.FontName = "Calibri"
        s.Font.Size = 10
        s.Font.Color = "#000000"
        s.Alignment.Horizontal = CarlosAg.ExcelXmlWriter.StyleHorizontalAlignment.Center
        s.Alignment.Vertical = CarlosAg.ExcelXmlWriter.StyleVerticalAlignment.Center
        s.Borders.Add(CarlosAg.ExcelXmlWriter.StylePosition.Bottom, CarlosAg.ExcelXmlWriter.LineStyleOption.Continuous, 1)
        s.Borders.Add(CarlosAg.ExcelXmlWriter.StylePosition.Right, CarlosAg.ExcelXmlWriter.LineStyleOption.Continuous, 1)
        s.Borders.Add(CarlosAg.ExcelXmlWriter.StylePosition.Left, CarlosAg.ExcelXmlWriter.LineStyleOption.Continuous, 1)

        ' s20
        s = styles.Add("s20")
        s.Font.Bold = True
        s.Font.FontName = "Calibri"
        s.Font.Size = 10
        s.Font.Color = "#000000"
        s.Alignment.Horizontal = CarlosAg.ExcelXmlWriter.StyleHorizontalAlignment.Center
        s.Alignment.Vertical = CarlosAg.ExcelXmlWriter.StyleVerticalAlignment.Bottom
        s.Borders.Add(CarlosAg.ExcelXmlWriter.StylePosition.Top, CarlosAg.ExcelXmlWriter.LineStyleOption.Continuous, 1, "#000000")
        s.Borders.Add(CarlosAg.ExcelXmlWriter.StylePosition.Bottom, CarlosAg.ExcelXmlWriter.LineStyleOption.Continuous, 1, "#000000")
        s.Borders.Add(CarlosAg.ExcelXmlWriter.StylePosition.Right, CarlosAg.ExcelXmlWriter.LineStyleOption.Continuous, 1, "#000000")
        s.Borders.Add(CarlosAg.ExcelXmlWriter.StylePosition.Left, CarlosAg.ExcelXmlWriter.LineStyleOption.Continuous, 1, "#000000")

        ' s21
        s = styles.Add("s21")
        s.Font.Bold = True
        s.Font.FontName = "Calibri"
        s.Font.Size = 10
        s.Font.Color = "#000000"
        s.Alignment.Horizontal = CarlosAg.ExcelXmlWriter.StyleHorizontalAlignment.Center
        s.Alignment.Vertical = CarlosAg.ExcelXmlWriter.StyleVerticalAlignment.Bottom
        s.Borders.Add(CarlosAg.ExcelXmlWriter.StylePosition.Top, CarlosAg.ExcelXmlWriter.LineStyleOption.None, 1, "#000000")
        s.Borders.Add(CarlosAg.ExcelXmlWriter.StylePosition.Bottom, CarlosAg.ExcelXmlWriter.LineStyleOption.Continuous, 1, "#000000")
        s.Borders.Add(CarlosAg.ExcelXmlWriter.StylePosition.Right, CarlosAg.ExcelXmlWriter.LineStyleOption.Continuous, 1, "#000000")
        s.Borders.Add(CarlosAg.ExcelXmlWriter.StylePosition.Left, CarlosAg.ExcelXmlWriter.LineStyleOption.Continuous, 1, "#000000")

        ' s22
        s = styles.Add("s22")
        ' s22 is used for the unit row below the column names. Its left border is set to None
        ' while the top, bottom and right borders are drawn.
        s.Font.Bold = True
        s.Font.FontName = "Calibri"
        s.Font.Size = 10
        s.Font.Color = "#000000"
        s.Alignment.Horizontal = CarlosAg.ExcelXmlWriter.StyleHorizontalAlignment.Center
        s.Alignment.Vertical = CarlosAg.ExcelXmlWriter.StyleVerticalAlignment.Center
        s.Borders.Add(CarlosAg.ExcelXmlWriter.StylePosition.Top, CarlosAg.ExcelXmlWriter.LineStyleOption.Continuous, 1, "#000000")
        s.Borders.Add(CarlosAg.ExcelXmlWriter.StylePosition.Bottom, CarlosAg.ExcelXmlWriter.LineStyleOption.Continuous, 1, "#000000")
        s.Borders.Add(CarlosAg.ExcelXmlWriter.StylePosition.Right, CarlosAg.ExcelXmlWriter.LineStyleOption.Continuous, 1, "#000000")
        s.Borders.Add(CarlosAg.ExcelXmlWriter.StylePosition.Left, CarlosAg.ExcelXmlWriter.LineStyleOption.None, 1, "#000000")
        s.NumberFormat = "Scientific"

        ' s23
        s = styles.Add("s23")
        ' s23 is used for every data cell, in a smaller font and with all four borders drawn.
        s.Font.Bold = False
        s.Font.FontName = "Calibri"
        s.Font.Size = 9
        s.Font.Color = "#000000"
        s.Alignment.Horizontal = CarlosAg.ExcelXmlWriter.StyleHorizontalAlignment.Center
        s.Alignment.Vertical = CarlosAg.ExcelXmlWriter.StyleVerticalAlignment.Center
        s.Borders.Add(CarlosAg.ExcelXmlWriter.StylePosition.Left, CarlosAg.ExcelXmlWriter.LineStyleOption.Continuous, 1, "#000000")
        s.Borders.Add(CarlosAg.ExcelXmlWriter.StylePosition.Bottom, CarlosAg.ExcelXmlWriter.LineStyleOption.Continuous, 1, "#000000")
        s.Borders.Add(CarlosAg.ExcelXmlWriter.StylePosition.Right, CarlosAg.ExcelXmlWriter.LineStyleOption.Continuous, 1, "#000000")
        s.Borders.Add(CarlosAg.ExcelXmlWriter.StylePosition.Top, CarlosAg.ExcelXmlWriter.LineStyleOption.Continuous, 1, "#000000")

        ' s25
        s = styles.Add("s25")
        s.Font.FontName = "Calibri"
        s.Font.Size = 9
        s.Font.Color = "#000000"
        s.Alignment.Horizontal = CarlosAg.ExcelXmlWriter.StyleHorizontalAlignment.Center
        s.Alignment.Vertical = CarlosAg.ExcelXmlWriter.StyleVerticalAlignment.Center
        s.Borders.Add(CarlosAg.ExcelXmlWriter.StylePosition.Top, CarlosAg.ExcelXmlWriter.LineStyleOption.Continuous, 1, "#000000")
        s.Borders.Add(CarlosAg.ExcelXmlWriter.StylePosition.Bottom, CarlosAg.ExcelXmlWriter.LineStyleOption.Continuous, 1, "#000000")
        s.Borders.Add(CarlosAg.ExcelXmlWriter.StylePosition.Right, CarlosAg.ExcelXmlWriter.LineStyleOption.Continuous, 1, "#000000")
        s.Borders.Add(CarlosAg.ExcelXmlWriter.StylePosition.Left, CarlosAg.ExcelXmlWriter.LineStyleOption.Continuous, 1, "#000000")
    End Sub

    ''' <summary>
    ''' Creates the five sheets in index order, which also sets their tab order. Each gets the same
    ''' table size, margins and column layout, so a change to one sheet's layout needs repeating for
    ''' the others.
    ''' </summary>
    Private Sub generatesheet(ByVal sheets As CarlosAg.ExcelXmlWriter.WorksheetCollection)
        sheet1 = sheets.Add(s_Sheetname(0))
        sheet1.Table.DefaultRowHeight = 15.1875
        ' Seven columns match the seven cells each writer puts in a row: point, three coordinates
        ' and three responses.
        sheet1.Table.ExpandedColumnCount = 7
        ' This is a fixed number, not derived from i_Noofpoints. A writer adds i_Noofpoints rows
        ' plus four rows per header block.
        sheet1.Table.ExpandedRowCount = 10000
        sheet1.Table.FullColumns = 1
        sheet1.Table.FullRows = 1

        sheet1.Options.PageSetup.PageMargins.Top = 0.75!
        sheet1.Options.PageSetup.PageMargins.Bottom = 0.75!
        sheet1.Options.PageSetup.PageMargins.Left = 0.4!
        sheet1.Options.PageSetup.PageMargins.Right = 0.5!
        sheet1.Options.PageSetup.Footer.Margin = 0.3!
        sheet1.Options.PageSetup.Header.Margin = 0.3!

        ' The first column is 59 wide. The second column spec has Span 5, which in the spreadsheet
        ' XML format repeats it over five more columns, so columns 2 to 7 are each 75 wide. That
        ' gives 1 + 1 + 5 = 7 columns, matching ExpandedColumnCount.
        Dim r1c1 As CarlosAg.ExcelXmlWriter.WorksheetColumn = sheet1.Table.Columns.Add()
        Dim c2 As CarlosAg.ExcelXmlWriter.WorksheetColumn = sheet1.Table.Columns.Add()
        r1c1.Width = 59
        c2.Width = 75
        c2.Span = 5
        sheet2 = sheets.Add(s_Sheetname(1))
        sheet2.Table.DefaultRowHeight = 15.1875
        sheet2.Table.ExpandedColumnCount = 7
        sheet2.Table.ExpandedRowCount = 10000
        sheet2.Table.FullColumns = 1
        sheet2.Table.FullRows = 1

        sheet2.Options.PageSetup.PageMargins.Top = 0.75!
        sheet2.Options.PageSetup.PageMargins.Bottom = 0.75!
        sheet2.Options.PageSetup.PageMargins.Left = 0.4!
        sheet2.Options.PageSetup.PageMargins.Right = 0.5!
        sheet2.Options.PageSetup.Footer.Margin = 0.3!
        sheet2.Options.PageSetup.Header.Margin = 0.3!

        r1c1 = sheet2.Table.Columns.Add()
        c2 = sheet2.Table.Columns.Add()
        r1c1.Width = 59
        c2.Width = 75
        c2.Span = 5
        sheet3 = sheets.Add(s_Sheetname(2))
        sheet3.Table.DefaultRowHeight = 15.1875
        sheet3.Table.ExpandedColumnCount = 7
        sheet3.Table.ExpandedRowCount = 10000
        sheet3.Table.FullColumns = 1
        sheet3.Table.FullRows = 1

        sheet3.Options.PageSetup.PageMargins.Top = 0.75!
        sheet3.Options.PageSetup.PageMargins.Bottom = 0.75!
        sheet3.Options.PageSetup.PageMargins.Left = 0.4!
        sheet3.Options.PageSetup.PageMargins.Right = 0.5!
        sheet3.Options.PageSetup.Footer.Margin = 0.3!
        sheet3.Options.PageSetup.Header.Margin = 0.3!
        r1c1 = sheet3.Table.Columns.Add()
        c2 = sheet3.Table.Columns.Add()
        r1c1.Width = 59
        c2.Width = 75
        c2.Span = 5

        sheet4 = sheets.Add(s_Sheetname(3))
        sheet4.Table.DefaultRowHeight = 15.1875
        sheet4.Table.ExpandedColumnCount = 7
        sheet4.Table.ExpandedRowCount = 10000
        sheet4.Table.FullColumns = 1
        sheet4.Table.FullRows = 1

        sheet4.Options.PageSetup.PageMargins.Top = 0.75!
        sheet4.Options.PageSetup.PageMargins.Bottom = 0.75!
        sheet4.Options.PageSetup.PageMargins.Left = 0.4!
        sheet4.Options.PageSetup.PageMargins.Right = 0.5!
        sheet4.Options.PageSetup.Footer.Margin = 0.3!
        sheet4.Options.PageSetup.Header.Margin = 0.3!
        r1c1 = sheet4.Table.Columns.Add()
        c2 = sheet4.Table.Columns.Add()
        r1c1.Width = 59
        c2.Width = 75
        c2.Span = 5

        sheet5 = sheets.Add(s_Sheetname(4))
        sheet5.Table.DefaultRowHeight = 15.1875
        sheet5.Table.ExpandedColumnCount = 7
        sheet5.Table.ExpandedRowCount = 10000
        sheet5.Table.FullColumns = 1
        sheet5.Table.FullRows = 1


        sheet5.Options.PageSetup.PageMargins.Top = 0.75!
        sheet5.Options.PageSetup.PageMargins.Bottom = 0.75!
        sheet5.Options.PageSetup.PageMargins.Left = 0.4!
        sheet5.Options.PageSetup.PageMargins.Right = 0.5!
        sheet5.Options.PageSetup.Footer.Margin = 0.3!
        sheet5.Options.PageSetup.Header.Margin = 0.3!
        r1c1 = sheet5.Table.Columns.Add()
        c2 = sheet5.Table.Columns.Add()
        r1c1.Width = 59
        c2.Width = 75
        c2.Span = 5


    End Sub

    ''' <summary>
    ''' j counts the rows written in the current block. The header adds four rows (j becomes 4),
    ''' each point adds one, and at 46 the count resets, so a new header follows every 42 points.
    ''' With 100 points the blocks hold 42, 42 and 16 points, headers start at rows 1, 47 and 93,
    ''' and the sheet ends at row 112.
    ''' </summary>
    Private Sub WriteNStress()
        Dim i, j As Integer
        Dim s As Integer = 1
        j = 0
        ' Reused for every row. All seven elements are overwritten before each use, so no value
        ' carries over from the previous point.
        Dim TempCellArray(6) As String
        ' With a count of 0 the loop body never runs and the sheet keeps no rows at all, not even
        ' a header.
        For i = 0 To i_Noofpoints - 1
            ' A header is written only when a block starts, that is, before the first point and
            ' after each reset.
            If j = 0 Then
                Dim r21 As CarlosAg.ExcelXmlWriter.WorksheetRow = sheet1.Table.Rows.Add()
                r21.AutoFitHeight = False
                r21.Cells.Add(s_Title(0), CarlosAg.ExcelXmlWriter.DataType.String, "s18")
                j = j + 1
                Dim r22 As CarlosAg.ExcelXmlWriter.WorksheetRow = sheet1.Table.Rows.Add()
                r22.AutoFitHeight = False
                r22.Cells.Add(String.Empty, CarlosAg.ExcelXmlWriter.DataType.String, "s18")
                j = j + 1
                Dim r24 As CarlosAg.ExcelXmlWriter.WorksheetRow = sheet1.Table.Rows.Add()
                r24.AutoFitHeight = False
                r24.Cells.Add("Point No", CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add("X-Coord", CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add("Y-Coord", CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add("Z-Coord", CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add(s_Responsename1(4), CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add(s_Responsename1(5), CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add(s_Responsename1(6), CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                j = j + 1
                ' The first cell is a literal empty string, so the unit row leaves the
                ' point-number column blank whatever the unit system.
                Dim r25 As CarlosAg.ExcelXmlWriter.WorksheetRow = sheet1.Table.Rows.Add()
                r25.AutoFitHeight = False
                r25.Cells.Add("", CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit1(1), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit1(2), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit1(3), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit1(4), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit1(5), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit1(6), CarlosAg.ExcelXmlWriter.DataType.String, "s22")

                j = j + 1
            End If
            Dim r26 As CarlosAg.ExcelXmlWriter.WorksheetRow = sheet1.Table.Rows.Add()
            r26.AutoFitHeight = False

            TempCellArray(0) = s_PointNo(i)
            ' Number cells take the invariant form, whatever the current culture's decimal separator.
            TempCellArray(1) = s_x(i).ToString(Globalization.CultureInfo.InvariantCulture)
            TempCellArray(2) = s_y(i).ToString(Globalization.CultureInfo.InvariantCulture)
            TempCellArray(3) = s_z(i).ToString(Globalization.CultureInfo.InvariantCulture)
            ' Responses go through ScientificNumber, while the coordinates above keep full
            ' precision. Text that fails to parse becomes an empty string here.
            TempCellArray(4) = ScientificNumber(4, s_N1(i))
            TempCellArray(5) = ScientificNumber(4, s_N2(i))
            TempCellArray(6) = ScientificNumber(4, s_N3(i))
            ' All seven cells are typed as Number, including the point label, which is written as
            ' the caller supplied it.
            r26.Cells.Add(TempCellArray(0), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(1), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(2), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(3), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(4), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(5), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(6), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")

            j = j + 1
            ' Reached after the four header rows and 42 data rows. The reset makes the next point
            ' start a new header block.
            If j = 46 Then
                j = 0
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same block layout and row counting as WriteNStress, but it writes to sheet2 with title index
    ''' 1, the shear stress labels and S1 to S3.
    ''' </summary>
    Private Sub WriteSStress()
        Dim i, j As Integer
        Dim s As Integer = 1
        j = 0
        Dim TempCellArray(6) As String
        For i = 0 To i_Noofpoints - 1
            If j = 0 Then
                Dim r21 As CarlosAg.ExcelXmlWriter.WorksheetRow = sheet2.Table.Rows.Add()
                r21.AutoFitHeight = False
                r21.Cells.Add(s_Title(1), CarlosAg.ExcelXmlWriter.DataType.String, "s18")
                j = j + 1
                Dim r22 As CarlosAg.ExcelXmlWriter.WorksheetRow = sheet2.Table.Rows.Add()
                r22.AutoFitHeight = False
                r22.Cells.Add(String.Empty, CarlosAg.ExcelXmlWriter.DataType.String, "s18")
                j = j + 1
                Dim r24 As CarlosAg.ExcelXmlWriter.WorksheetRow = sheet2.Table.Rows.Add()
                r24.AutoFitHeight = False
                r24.Cells.Add("Point No", CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add("X-Coord", CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add("Y-Coord", CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add("Z-Coord", CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add(s_Responsename2(4), CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add(s_Responsename2(5), CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add(s_Responsename2(6), CarlosAg.ExcelXmlWriter.DataType.String, "s19")

                j = j + 1

                Dim r25 As CarlosAg.ExcelXmlWriter.WorksheetRow = sheet2.Table.Rows.Add()
                r25.AutoFitHeight = False
                r25.Cells.Add("", CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit2(1), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit2(2), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit2(3), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit2(4), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit2(5), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit2(6), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                j = j + 1
            End If
            Dim r26 As CarlosAg.ExcelXmlWriter.WorksheetRow = sheet2.Table.Rows.Add()
            r26.AutoFitHeight = False
            TempCellArray(0) = s_PointNo(i)
            TempCellArray(1) = s_x(i).ToString(Globalization.CultureInfo.InvariantCulture)
            TempCellArray(2) = s_y(i).ToString(Globalization.CultureInfo.InvariantCulture)
            TempCellArray(3) = s_z(i).ToString(Globalization.CultureInfo.InvariantCulture)
            ' The three shear stress arrays are read with the same point index as the coordinates.
            TempCellArray(4) = ScientificNumber(4, s_S1(i))
            TempCellArray(5) = ScientificNumber(4, s_S2(i))
            TempCellArray(6) = ScientificNumber(4, s_S3(i))
            r26.Cells.Add(TempCellArray(0), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(1), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(2), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(3), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(4), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(5), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(6), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            j = j + 1
            If j = 46 Then
                j = 0
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same block layout as WriteNStress, but it writes to sheet3 with title index 2, the normal
    ''' strain labels and E1 to E3.
    ''' </summary>
    Private Sub WriteNStrain()
        Dim i, j As Integer
        Dim s As Integer = 1
        j = 0
        Dim TempCellArray(6) As String
        For i = 0 To i_Noofpoints - 1
            If j = 0 Then
                Dim r21 As CarlosAg.ExcelXmlWriter.WorksheetRow = sheet3.Table.Rows.Add()
                r21.AutoFitHeight = False
                r21.Cells.Add(s_Title(2), CarlosAg.ExcelXmlWriter.DataType.String, "s18")
                j = j + 1
                Dim r22 As CarlosAg.ExcelXmlWriter.WorksheetRow = sheet3.Table.Rows.Add()
                r22.AutoFitHeight = False
                r22.Cells.Add(String.Empty, CarlosAg.ExcelXmlWriter.DataType.String, "s18")
                j = j + 1

                Dim r24 As CarlosAg.ExcelXmlWriter.WorksheetRow = sheet3.Table.Rows.Add()
                r24.AutoFitHeight = False
                r24.Cells.Add("Point No", CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add("X-Coord", CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add("Y-Coord", CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add("Z-Coord", CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add(s_Responsename3(4), CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add(s_Responsename3(5), CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add(s_Responsename3(6), CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                j = j + 1

                Dim r25 As CarlosAg.ExcelXmlWriter.WorksheetRow = sheet3.Table.Rows.Add()
                r25.AutoFitHeight = False
                r25.Cells.Add("", CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit3(1), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit3(2), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit3(3), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit3(4), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit3(5), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit3(6), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                j = j + 1
            End If
            Dim r26 As CarlosAg.ExcelXmlWriter.WorksheetRow = sheet3.Table.Rows.Add()
            r26.AutoFitHeight = False
            TempCellArray(0) = s_PointNo(i)
            TempCellArray(1) = s_x(i).ToString(Globalization.CultureInfo.InvariantCulture)
            TempCellArray(2) = s_y(i).ToString(Globalization.CultureInfo.InvariantCulture)
            TempCellArray(3) = s_z(i).ToString(Globalization.CultureInfo.InvariantCulture)
            ' The normal strain values go through the same truncating formatter as the stresses.
            TempCellArray(4) = ScientificNumber(4, s_E1(i))
            TempCellArray(5) = ScientificNumber(4, s_E2(i))
            TempCellArray(6) = ScientificNumber(4, s_E3(i))
            r26.Cells.Add(TempCellArray(0), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(1), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(2), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(3), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(4), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(5), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(6), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            j = j + 1
            If j = 46 Then
                j = 0
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same block layout as WriteNStress, but it writes to sheet4 with title index 3, the shear
    ''' strain labels and G1 to G3.
    ''' </summary>
    Private Sub WriteSStrain()
        Dim i, j As Integer
        Dim s As Integer = 1
        j = 0
        Dim TempCellArray(6) As String
        For i = 0 To i_Noofpoints - 1
            If j = 0 Then
                Dim r21 As CarlosAg.ExcelXmlWriter.WorksheetRow = sheet4.Table.Rows.Add()
                r21.AutoFitHeight = False
                r21.Cells.Add(s_Title(3), CarlosAg.ExcelXmlWriter.DataType.String, "s18")
                j = j + 1
                Dim r22 As CarlosAg.ExcelXmlWriter.WorksheetRow = sheet4.Table.Rows.Add()
                r22.AutoFitHeight = False
                r22.Cells.Add(String.Empty, CarlosAg.ExcelXmlWriter.DataType.String, "s18")
                j = j + 1
                Dim r24 As CarlosAg.ExcelXmlWriter.WorksheetRow = sheet4.Table.Rows.Add()
                r24.AutoFitHeight = False
                r24.Cells.Add("Point No", CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add("X-Coord", CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add("Y-Coord", CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add("Z-Coord", CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add(s_Responsename4(4), CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add(s_Responsename4(5), CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add(s_Responsename4(6), CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                j = j + 1
                Dim r25 As CarlosAg.ExcelXmlWriter.WorksheetRow = sheet4.Table.Rows.Add()
                r25.AutoFitHeight = False
                r25.Cells.Add("", CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit4(1), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit4(2), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit4(3), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit4(4), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit4(5), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit4(6), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                j = j + 1
            End If
            Dim r26 As CarlosAg.ExcelXmlWriter.WorksheetRow = sheet4.Table.Rows.Add()
            r26.AutoFitHeight = False
            TempCellArray(0) = s_PointNo(i)
            TempCellArray(1) = s_x(i).ToString(Globalization.CultureInfo.InvariantCulture)
            TempCellArray(2) = s_y(i).ToString(Globalization.CultureInfo.InvariantCulture)
            TempCellArray(3) = s_z(i).ToString(Globalization.CultureInfo.InvariantCulture)
            ' The shear strain arrays must hold at least i_Noofpoints elements, like all the
            ' others read in this loop.
            TempCellArray(4) = ScientificNumber(4, s_G1(i))
            TempCellArray(5) = ScientificNumber(4, s_G2(i))
            TempCellArray(6) = ScientificNumber(4, s_G3(i))
            r26.Cells.Add(TempCellArray(0), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(1), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(2), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(3), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(4), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(5), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(6), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            j = j + 1
            If j = 46 Then
                j = 0
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same block layout as WriteNStress, but it writes to sheet5 with title index 4, the
    ''' displacement labels and dx, dy and dz.
    ''' </summary>
    Private Sub WriteDisp()
        Dim i, j As Integer
        Dim s As Integer = 1
        j = 0
        Dim TempCellArray(6) As String
        For i = 0 To i_Noofpoints - 1
            If j = 0 Then
                Dim r21 As CarlosAg.ExcelXmlWriter.WorksheetRow = sheet5.Table.Rows.Add()
                r21.AutoFitHeight = False
                r21.Cells.Add(s_Title(4), CarlosAg.ExcelXmlWriter.DataType.String, "s18")
                j = j + 1
                Dim r22 As CarlosAg.ExcelXmlWriter.WorksheetRow = sheet5.Table.Rows.Add()
                r22.AutoFitHeight = False
                r22.Cells.Add(String.Empty, CarlosAg.ExcelXmlWriter.DataType.String, "s18")
                j = j + 1
                Dim r24 As CarlosAg.ExcelXmlWriter.WorksheetRow = sheet5.Table.Rows.Add()
                r24.AutoFitHeight = False
                r24.Cells.Add("Point No", CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add("X-Coord", CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add("Y-Coord", CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add("Z-Coord", CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add(s_Responsename5(4), CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add(s_Responsename5(5), CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                r24.Cells.Add(s_Responsename5(6), CarlosAg.ExcelXmlWriter.DataType.String, "s19")
                j = j + 1
                Dim r25 As CarlosAg.ExcelXmlWriter.WorksheetRow = sheet5.Table.Rows.Add()
                r25.AutoFitHeight = False
                r25.Cells.Add("", CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit5(1), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit5(2), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit5(3), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit5(4), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit5(5), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                r25.Cells.Add(s_ResponseUnit5(6), CarlosAg.ExcelXmlWriter.DataType.String, "s22")
                j = j + 1
            End If
            Dim r26 As CarlosAg.ExcelXmlWriter.WorksheetRow = sheet5.Table.Rows.Add()
            r26.AutoFitHeight = False
            TempCellArray(0) = s_PointNo(i)
            TempCellArray(1) = s_x(i).ToString(Globalization.CultureInfo.InvariantCulture)
            TempCellArray(2) = s_y(i).ToString(Globalization.CultureInfo.InvariantCulture)
            TempCellArray(3) = s_z(i).ToString(Globalization.CultureInfo.InvariantCulture)
            ' Displacements are shortened by ScientificNumber like the other responses, while the
            ' coordinates beside them are not.
            TempCellArray(4) = ScientificNumber(4, s_d1(i))
            TempCellArray(5) = ScientificNumber(4, s_d2(i))
            TempCellArray(6) = ScientificNumber(4, s_d3(i))
            r26.Cells.Add(TempCellArray(0), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(1), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(2), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(3), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(4), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(5), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            r26.Cells.Add(TempCellArray(6), CarlosAg.ExcelXmlWriter.DataType.Number, "s23")
            j = j + 1
            If j = 46 Then
                j = 0
            End If
        Next
    End Sub
    ''' <summary>
    ''' Reformats one numeric text value for output. The result always has the form sign, "0.", up to
    ''' five characters, then the exponent part. For example "-.12345E-03" becomes "-0.12345E-03", and
    ''' ".1234567E+02" becomes "0.12345E+02".
    ''' </summary>
    Public Function ScientificNumber(ByVal noofdigits As Integer, ByVal Value As String) As String
        Dim Number As String = ""
        ' Text that is no number in the invariant form the engine writes, including an empty string,
        ' returns "" unchanged. That empty text is then written into a Number-typed cell.
        If Double.TryParse(Value, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Nothing) Then
            Dim ll, i As Integer, end_char, digita, exponente, [partial], sign As String
            Dim message() As String
            ll = Value.Length
            sign = ""
            ' The decimal mark in the result is fixed to a point, whatever the current culture.
            end_char = "."
            digita = ""
            exponente = ""
            [partial] = ""
            i = 0
            ' Only the first character is checked for a sign. Setting i to 1 moves the start of
            ' the digit copy past it.
            If Value.Substring(0, 1) = "-" Or Value.Substring(0, 1) = "+" Then
                sign = Value.Substring(0, 1)
                i = 1
            End If
            ' Each uppercase "E" found overwrites the exponent part with the rest of the string
            ' from that position. For "-.12345E-03" it holds "E-03", whose length is taken off the
            ' digit count.
            For a As Integer = 0 To ll - 1
                If Value.Substring(a, 1) = "E" Then
                    [partial] = Value.Substring(a, ll - a)
                End If
            Next
            ' The character right after the optional sign is always skipped, and up to five
            ' characters before the exponent are taken. Extra digits are truncated, not rounded:
            ' "-.123456" gives "-0.12345". A shorter value takes what there is: ".1E-03" gives
            ' "0.1E-03" and a plain "0" gives "0.".
            digita = Value.Substring(i + 1, Math.Min(5, ll - i - 1 - [partial].Length))

            ' The pieces are joined as sign, "0", point, digits, exponent. For "+.25E-02": the
            ' length is 8, i is 1 and the exponent part has 4 characters, so min(5, 8-1-1-4) = 2,
            ' the digits are "25" and the result is "+0.25E-02".
            ReDim message(0 To 4)
            message(0) = sign
            message(1) = "0"
            message(2) = end_char
            message(3) = digita
            message(4) = [partial]
            Number = String.Concat(message)
        End If
        ' Returns the empty string set at the start when the text did not parse.
        Return Number
    End Function

End Class
