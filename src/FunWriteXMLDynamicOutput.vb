' Writes time histories of dynamic responses to four spreadsheet files (stress, strain,
' acceleration with velocity, and displacement), using CarlosAg.ExcelXmlWriter to build each
' workbook. GetGenVar sets the sheet titles, column labels, unit labels and output paths.
' GetNoofTimePoints and GetRespnseVar then copy the point and time counts and the response arrays
' from DynamicResponseVar into fields. Each Generate method afterwards builds a fresh workbook,
' adds the styles and one sheet, writes the rows and saves. For every point the rows come in
' blocks of 46: a seven-row header, then one row per time step, with blank rows padding the last
' block. Every stage polls Globvar_frm01.iCANCELBG; at 1000 it sets iCANCELOUTPUT to 1 and returns
' before saving.
Option Strict Off
Imports Microsoft.VisualBasic
Imports CarlosAg.ExcelXmlWriter
Public Class FunWriteXMLDynamicOutput

    ''' <summary>
    ''' Worksheet created by the latest generatesheet call. The Write methods append every row to
    ''' this field, so generatesheet must run first in each Generate method.
    ''' </summary>
    Private sheet As CarlosAg.ExcelXmlWriter.Worksheet
    ''' <summary>
    ''' Workbook being built. Each Generate method replaces it with a new instance, so one call
    ''' never writes another call's rows, and book.Save writes out only what that call added.
    ''' </summary>
    Private book As CarlosAg.ExcelXmlWriter.Workbook
    ''' <summary>
    ''' Unit code stored by GetGenVar. 0 picks inch, psi and in/s labels and 1 picks metre, kPa and
    ''' m/s labels. The Write methods test it again when they build the coordinate header.
    ''' </summary>
    Dim i_Unit As Integer
    Dim s_Outputpath As String
    Dim s_ProjectName As String
    ''' <summary>
    ''' Output paths, one per workbook. Index 0 is stress, 1 strain, 2 acceleration/velocity and 3
    ''' displacement, the same order as s_Sheetname.
    ''' </summary>
    Dim s_Filename(3) As String
    ''' <summary>
    ''' Response arrays indexed (point, time). Each entry is number text that ScientificNumber
    ''' reformats before it goes into a cell.
    ''' </summary>
    Dim s_Sxx, s_Syy, s_Szz As String(,)
    Dim s_Txy, s_Txz, s_Tyz As String(,)
    Dim s_exx, s_eyy, s_ezz As String(,)
    Dim s_gxy, s_gxz, s_gyz As String(,)
    Dim s_Az, s_Ay, s_Ax As String(,)
    Dim s_Vx, s_Vy, s_Vz As String(,)
    Dim s_dx, s_dy, s_dz As String(,)
    ''' <summary>
    ''' Per-point identifiers sized by point count, and s_Time sized by time-step count. A point's
    ''' values go on the header row of each of its blocks; s_Time supplies the first column of every
    ''' data row.
    ''' </summary>
    Dim s_PointNo(0), s_LayerNo(0), s_Time(0) As String
    ''' <summary>
    ''' Coordinates per point. Only y and z are written to the sheets.
    ''' </summary>
    Dim s_x(0), s_y(0), s_z(0) As String
    ''' <summary>
    ''' Loop bounds for every Write method, copied from DynamicResponseVar by GetNoofTimePoints and
    ''' zeroed by DeleteVar.
    ''' </summary>
    Dim i_Nooftime, i_Noofpoints As Integer
    ''' <summary>
    ''' Column names and unit labels for the seven columns (0 to 6). Index 0 is always the time
    ''' column; indices 1 to 6 follow the order of the data cells in each data row.
    ''' </summary>
    Dim s_Responsename1(6), s_ResponseUnit1(6), s_Responsename2(6), s_ResponseUnit2(6) As String
    Dim s_Responsename3(6), s_ResponseUnit3(6), s_Responsename4(6), s_ResponseUnit4(6) As String
    ''' <summary>
    ''' Worksheet names, also written as the title text in the first row of every block.
    ''' </summary>
    Dim s_Sheetname(3) As String


    ''' <summary>
    ''' Fills everything that does not depend on the response data: sheet names, file paths, column
    ''' names and unit labels. It must run before any Generate method, because those read these
    ''' fields. Only codes 0 and 1 assign unit labels. With any other code the unit arrays keep what
    ''' they held before, which on a first call is Nothing.
    ''' </summary>
    Sub GetGenVar(ByVal Unit As Integer, ByVal Outpath As String, ByVal ProjectName As String)
        i_Unit = Unit
        s_Outputpath = Outpath
        s_ProjectName = ProjectName

        'stress
        s_Sheetname(0) = "Stress History"
        ' Each path is the folder, a backslash, the project name and a fixed suffix. A folder
        ' "out" and project "P1" give "out\P1_Stress.xls".
        s_Filename(0) = Outpath & "\" & s_ProjectName & "_Stress.xls"


        ' Column 0 of every workbook is the time column, labelled in seconds under both unit
        ' codes.
        s_Responsename1(0) = "Time"

        s_Responsename1(1) = "Normal Stress X-X"
        s_Responsename1(2) = "Normal Stress Y-Y"
        s_Responsename1(3) = "Normal Stress Z-Z"
        s_Responsename1(4) = "Shear Stress XY"
        s_Responsename1(5) = "Shear Stress XZ"
        s_Responsename1(6) = "Shear Stress YZ"


        ' The six stress components share one unit label, chosen by the unit code.
        If i_Unit = 0 Then
            s_ResponseUnit1(0) = "(s)"
            s_ResponseUnit1(1) = "(psi)"
            s_ResponseUnit1(2) = "(psi)"
            s_ResponseUnit1(3) = "(psi)"
            s_ResponseUnit1(4) = "(psi)"
            s_ResponseUnit1(5) = "(psi)"
            s_ResponseUnit1(6) = "(psi)"
        ElseIf i_Unit = 1 Then
            s_ResponseUnit1(0) = "(s)"
            s_ResponseUnit1(1) = "(kPa)"
            s_ResponseUnit1(2) = "(kPa)"
            s_ResponseUnit1(3) = "(kPa)"
            s_ResponseUnit1(4) = "(kPa)"
            s_ResponseUnit1(5) = "(kPa)"
            s_ResponseUnit1(6) = "(kPa)"
        End If

        'strain
        s_Sheetname(1) = "Strain History"
        ' Strain labels do not depend on the unit code: all six strain columns are labelled
        ' micro-strain.
        s_Filename(1) = Outpath & "\" & s_ProjectName & "_Strain.xls"
        s_Responsename2(0) = "Time"
        s_Responsename2(1) = "Normal Strain X-X"
        s_Responsename2(2) = "Normal Strain Y-Y"
        s_Responsename2(3) = "Normal Strain Z-Z"
        s_Responsename2(4) = "Shear Strain XY"
        s_Responsename2(5) = "Shear Strain XZ"
        s_Responsename2(6) = "Shear Strain YZ"

        s_ResponseUnit2(0) = "(s)"
        s_ResponseUnit2(1) = "(Micro-Strain)"
        s_ResponseUnit2(2) = "(Micro-Strain)"
        s_ResponseUnit2(3) = "(Micro-Strain)"
        s_ResponseUnit2(4) = "(Micro-Strain)"
        s_ResponseUnit2(5) = "(Micro-Strain)"
        s_ResponseUnit2(6) = "(Micro-Strain)"

        'accel and vel
        s_Sheetname(2) = "Acc and Vel History"
        ' Acceleration/velocity workbook path, index 2.
        s_Filename(2) = Outpath & "\" & s_ProjectName & "_AccVel.xls"
        s_Responsename3(0) = "Time"
        ' The assignments are out of order, but the index sets the column: 1 to 3 are acceleration
        ' and 4 to 6 are velocity. This matches WriteAccVel, which writes s_Ax..s_Az before
        ' s_Vx..s_Vz.
        s_Responsename3(4) = "Vel x"
        s_Responsename3(5) = "Vel y"
        s_Responsename3(6) = "Vel z"
        s_Responsename3(1) = "Acc X"
        s_Responsename3(2) = "Acc Y"
        s_Responsename3(3) = "Acc Z"

        ' Velocity and acceleration units follow the length unit chosen by the code: inches or
        ' metres per second, and per second squared.
        If i_Unit = 0 Then
            s_ResponseUnit3(0) = "(s)"
            s_ResponseUnit3(4) = "(in/s)"
            s_ResponseUnit3(5) = "(in/s)"
            s_ResponseUnit3(6) = "(in/s)"
            s_ResponseUnit3(1) = "(in/s/s)"
            s_ResponseUnit3(2) = "(in/s/s)"
            s_ResponseUnit3(3) = "(in/s/s)"
        ElseIf i_Unit = 1 Then
            s_ResponseUnit3(0) = "(s)"
            s_ResponseUnit3(4) = "(m/s)"
            s_ResponseUnit3(5) = "(m/s)"
            s_ResponseUnit3(6) = "(m/s)"
            s_ResponseUnit3(1) = "(m/s/s)"
            s_ResponseUnit3(2) = "(m/s/s)"
            s_ResponseUnit3(3) = "(m/s/s)"
        End If


        'deformation
        s_Sheetname(3) = "Displacement History"
        ' Displacement workbook path, index 3.
        s_Filename(3) = Outpath & "\" & s_ProjectName & "_Disp.xls"
        s_Responsename4(0) = "Time"
        s_Responsename4(1) = "Disp X"
        s_Responsename4(2) = "Disp Y"
        s_Responsename4(3) = "Disp Z"

        s_Responsename4(4) = ""
        s_Responsename4(5) = ""
        s_Responsename4(6) = ""

        ' WriteDisp writes only indices 0 to 3 of the displacement labels, so its header and data
        ' rows are four cells wide.
        If i_Unit = 0 Then
            s_ResponseUnit4(0) = "(s)"
            s_ResponseUnit4(1) = "(in)"
            s_ResponseUnit4(2) = "(in)"
            s_ResponseUnit4(3) = "(in)"

            s_ResponseUnit4(4) = ""
            s_ResponseUnit4(5) = ""
            s_ResponseUnit4(6) = ""
        ElseIf i_Unit = 1 Then
            s_ResponseUnit4(0) = "(s)"
            s_ResponseUnit4(1) = "(m)"
            s_ResponseUnit4(2) = "(m)"
            s_ResponseUnit4(3) = "(m)"

            s_ResponseUnit4(4) = ""
            s_ResponseUnit4(5) = ""
            s_ResponseUnit4(6) = ""
        End If


    End Sub
    ''' <summary>
    ''' Copies the point and time counts that bound every loop. It must run before ReDefineVar and
    ''' before any Write method. Counts larger than the arrays supplied by GetRespnseVar make the
    ''' Write methods index past an array end.
    ''' </summary>
    Sub GetNoofTimePoints()
        i_Noofpoints = DynamicResponseVar.iNoofPoints
        i_Nooftime = DynamicResponseVar.iNoofTime

    End Sub
    ''' <summary>
    ''' Sizes each (point, time) array to i_Noofpoints by i_Nooftime and each per-point array to
    ''' i_Noofpoints, using zero-based upper bounds of count minus one. With 3 points and 10 time
    ''' steps, each response array becomes 3 by 10 and s_Time gets 10 entries. It relies on
    ''' GetNoofTimePoints having already set the counts.
    ''' </summary>
    Sub ReDefineVar()
        ReDim s_Szz(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_Syy(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_Sxx(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_Txy(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_Txz(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_Tyz(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_exx(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_eyy(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_ezz(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_gxy(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_gxz(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_gyz(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_Ax(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_Ay(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_Az(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_Vx(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_Vy(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_Vz(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_dz(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_dx(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_dy(i_Noofpoints - 1, i_Nooftime - 1)

        ReDim s_z(i_Noofpoints - 1)
        ReDim s_x(i_Noofpoints - 1)
        ReDim s_y(i_Noofpoints - 1)

        ReDim s_PointNo(i_Noofpoints - 1)
        ReDim s_LayerNo(i_Noofpoints - 1)
        ReDim s_Time(i_Nooftime - 1)
    End Sub
    ''' <summary>
    ''' Points every field at the matching array in DynamicResponseVar, so the Write methods read
    ''' those arrays directly. The first index must be the point and the second the time step,
    ''' because every data row reads (point, time) and s_Time by time step alone.
    ''' </summary>
    Sub GetRespnseVar()

        s_Ax = DynamicResponseVar.sAx
        s_Ay = DynamicResponseVar.sAy
        s_Az = DynamicResponseVar.sAz
        s_Vx = DynamicResponseVar.sVx
        s_Vy = DynamicResponseVar.sVy
        s_Vz = DynamicResponseVar.sVz

        'stress array
        s_Sxx = DynamicResponseVar.sSxx
        s_Syy = DynamicResponseVar.sSyy
        s_Szz = DynamicResponseVar.sSzz
        s_Txy = DynamicResponseVar.sTxy
        s_Txz = DynamicResponseVar.sTxz
        s_Tyz = DynamicResponseVar.sTyz
        'strain array
        s_exx = DynamicResponseVar.sexx
        s_eyy = DynamicResponseVar.seyy
        s_ezz = DynamicResponseVar.sezz
        s_gxy = DynamicResponseVar.sgxy
        s_gxz = DynamicResponseVar.sgxz
        s_gyz = DynamicResponseVar.sgyz

        'displace
        s_dx = DynamicResponseVar.sDx
        s_dy = DynamicResponseVar.sDy
        s_dz = DynamicResponseVar.sDz

        ' Only s_y and s_z are read later. They and the identifier arrays must have at least
        ' i_Noofpoints entries.
        s_x = DynamicResponseVar.sX
        s_y = DynamicResponseVar.sY
        s_z = DynamicResponseVar.sZ

        s_LayerNo = DynamicResponseVar.sLayerNo
        s_PointNo = DynamicResponseVar.sPointNo
        s_Time = DynamicResponseVar.sTime

    End Sub
    ''' <summary>
    ''' Drops the references to the identifier and time arrays and zeroes both counts. A Write
    ''' method run afterwards does nothing, because its point loop runs from 0 to -1 and never
    ''' enters its body. The response arrays are left as they are.
    ''' </summary>
    Sub DeleteVar()
        s_PointNo = Nothing
        s_LayerNo = Nothing
        s_Time = Nothing
        i_Noofpoints = 0
        i_Nooftime = 0

    End Sub


    ''' <summary>
    ''' Builds and saves the stress workbook. The steps are: new workbook with properties, window
    ''' settings, styles, one sheet named s_Sheetname(0), WriteStress, then save to s_Filename(0).
    ''' The cancel flag is checked between steps. GenerateStyles and WriteStress can return early on
    ''' cancel, so the check after each call stops the method before book.Save, and no stress file
    ''' is written.
    ''' </summary>
    Sub GenerateStress()
        ' A cancel flag of 1000 stops output. iCANCELOUTPUT = 1 records that the output stage
        ' ended on cancel.
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        ' A new workbook for every call, so rows from a previous Generate call are not carried
        ' over.
        book = New CarlosAg.ExcelXmlWriter.Workbook() ' Creates a new workbook
        book.Properties.Author = "Deparment of Pavement Engineering"
        book.Properties.LastAuthor = "College of Engineering"
        ' Stamps the workbook with the local time at which it is generated.
        book.Properties.Created = System.DateTime.Now
        book.Properties.Company = "University of Tornevel"
        book.Properties.Version = "10.00"

        ' Sets some data needed to display the workbook correctly in Excel
        book.ExcelWorkbook.WindowHeight = 11445
        ' These window settings are stored in the workbook and only affect how Excel opens it.
        book.ExcelWorkbook.WindowWidth = 5535
        book.ExcelWorkbook.WindowTopX = 360
        book.ExcelWorkbook.WindowTopY = 45
        book.ExcelWorkbook.ProtectWindows = False
        book.ExcelWorkbook.ProtectStructure = False

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        ' Styles must exist in book.Styles before rows refer to them by ID ("s18" to "s23").
        GenerateStyles(book.Styles)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        ' Also sets the shared sheet field that WriteStress fills.
        generatesheet(book.Worksheets, s_Sheetname(0))

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        ' Appends every stress row to the sheet. It may return early on cancel, which the next
        ' check catches.
        WriteStress()

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        ' Writes the workbook built above. The library produces an XML spreadsheet, even though
        ' the path ends in .xls.
        book.Save(s_Filename(0))

    End Sub
    ''' <summary>
    ''' Same sequence as GenerateStress, but with the strain sheet name (index 1), WriteStrain and
    ''' the strain path. Cancellation is handled the same way: a flag of 1000 at any check returns
    ''' before the save.
    ''' </summary>
    Sub GenerateStrain()
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        ' A fresh workbook, so the strain file holds only strain rows even after GenerateStress
        ' ran on this instance.
        book = New CarlosAg.ExcelXmlWriter.Workbook() ' Creates a new workbook
        book.Properties.Author = "Deparment of Pavement Engineering"
        book.Properties.LastAuthor = "College of Engineering"
        book.Properties.Created = System.DateTime.Now
        book.Properties.Company = "University of Tornevel"
        book.Properties.Version = "10.00"

        ' Sets some data needed to display the workbook correctly in Excel
        book.ExcelWorkbook.WindowHeight = 11445
        book.ExcelWorkbook.WindowWidth = 5535
        book.ExcelWorkbook.WindowTopX = 360
        book.ExcelWorkbook.WindowTopY = 45
        book.ExcelWorkbook.ProtectWindows = False
        book.ExcelWorkbook.ProtectStructure = False

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        ' Re-adds the full style set, because the new workbook starts without the styles that the
        ' rows reference.
        GenerateStyles(book.Styles)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        ' Replaces the sheet field with the new strain sheet before WriteStrain uses it.
        generatesheet(book.Worksheets, s_Sheetname(1))

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        WriteStrain()

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        ' Saves to s_Filename(1), which GetGenVar set.
        book.Save(s_Filename(1))

    End Sub
    ''' <summary>
    ''' Same sequence as GenerateStress, for the acceleration and velocity histories: sheet index 2,
    ''' WriteAccVel, and the path at s_Filename(2).
    ''' </summary>
    Sub GenerateAccVel()
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        ' A new workbook per call keeps acceleration/velocity rows out of the other files.
        book = New CarlosAg.ExcelXmlWriter.Workbook() ' Creates a new workbook
        book.Properties.Author = "Deparment of Pavement Engineering"
        book.Properties.LastAuthor = "College of Engineering"
        book.Properties.Created = System.DateTime.Now
        book.Properties.Company = "University of Tornevel"
        book.Properties.Version = "10.00"

        ' Sets some data needed to display the workbook correctly in Excel
        book.ExcelWorkbook.WindowHeight = 11445
        book.ExcelWorkbook.WindowWidth = 5535
        book.ExcelWorkbook.WindowTopX = 360
        book.ExcelWorkbook.WindowTopY = 45
        book.ExcelWorkbook.ProtectWindows = False
        book.ExcelWorkbook.ProtectStructure = False

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        GenerateStyles(book.Styles)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        ' Sets the sheet field for WriteAccVel.
        generatesheet(book.Worksheets, s_Sheetname(2))

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        WriteAccVel()

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        ' Skipped whenever any earlier check found the cancel flag at 1000.
        book.Save(s_Filename(2))

    End Sub
    ''' <summary>
    ''' Same sequence as GenerateStress, for displacement: sheet index 3, WriteDisp, and
    ''' s_Filename(3). The sheet setup still allows seven columns, but the displacement rows fill
    ''' only four.
    ''' </summary>
    Sub GenerateDisp()
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        ' Fresh workbook for the displacement file.
        book = New CarlosAg.ExcelXmlWriter.Workbook() ' Creates a new workbook
        book.Properties.Author = "Deparment of Pavement Engineering"
        book.Properties.LastAuthor = "College of Engineering"
        book.Properties.Created = System.DateTime.Now
        book.Properties.Company = "University of Tornevel"
        book.Properties.Version = "10.00"

        ' Sets some data needed to display the workbook correctly in Excel
        book.ExcelWorkbook.WindowHeight = 11445
        book.ExcelWorkbook.WindowWidth = 5535
        book.ExcelWorkbook.WindowTopX = 360
        book.ExcelWorkbook.WindowTopY = 45
        book.ExcelWorkbook.ProtectWindows = False
        book.ExcelWorkbook.ProtectStructure = False

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        GenerateStyles(book.Styles)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        ' Sets the sheet field for WriteDisp.
        generatesheet(book.Worksheets, s_Sheetname(3))

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        WriteDisp()

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        ' Writes the displacement file only if no check found the cancel flag.
        book.Save(s_Filename(3))

    End Sub

#Region "Style"
    ' Generates the styles used on this document.
    Private Sub GenerateStyles(ByVal styles As WorksheetStyleCollection)
        Dim style As WorksheetStyle

        ' Changes the Normal style, which is the default style for all cells
        style = styles.Add("Default")
        ' The style added with ID "Default" and named "Normal" is the base style for cells without
        ' their own style: Calibri 11, black, bottom-aligned.
        style.Name = "Normal"
        style.Font.FontName = "Calibri"
        style.Font.Size = 11
        style.Font.Color = "#000000"
        style.Alignment.Vertical = StyleVerticalAlignment.Bottom

        ' A cancel here leaves the rest of the styles unadded. The calling Generate method checks
        ' the same flag right after this returns and stops before any row uses a missing style.
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        ' Creates a new Style used for the Header of the document
        Dim s18 As WorksheetStyle
        ' Bold, underlined 10-point text. The Write methods use it for the title row, the spacer
        ' rows and the blank padding rows.
        s18 = styles.Add("s18")
        s18.Font.Bold = True
        s18.Font.Underline = UnderlineStyle.Single
        s18.Font.FontName = "Calibri"
        s18.Font.Size = 10
        s18.Font.Color = "#000000"

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        Dim s19 As WorksheetStyle
        ' Bold, centred, with borders on the bottom, left and right. Used for the "Point No /
        ' Layer No / Y-Coord / Z-Coord" header cells.
        s19 = styles.Add("s19")
        s19.Font.Bold = True
        s19.Font.FontName = "Calibri"
        s19.Font.Size = 10
        s19.Font.Color = "#000000"
        s19.Alignment.Horizontal = StyleHorizontalAlignment.Center
        s19.Alignment.Vertical = StyleVerticalAlignment.Center
        s19.Borders.Add(StylePosition.Bottom, LineStyleOption.Continuous, 1)
        s19.Borders.Add(StylePosition.Left, LineStyleOption.Continuous, 1)
        s19.Borders.Add(StylePosition.Right, LineStyleOption.Continuous, 1)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        Dim s199 As WorksheetStyle
        s199 = styles.Add("s199")
        s199.Font.Bold = True
        s199.Font.FontName = "Calibri"
        s199.Font.Size = 10
        s199.Font.Color = "#000000"
        s199.Alignment.Horizontal = StyleHorizontalAlignment.Center
        s199.Alignment.Vertical = StyleVerticalAlignment.Center
        s199.Borders.Add(StylePosition.Bottom, LineStyleOption.Continuous, 1)
        s199.Borders.Add(StylePosition.Left, LineStyleOption.Continuous, 1)
        s199.Borders.Add(StylePosition.Top, LineStyleOption.Continuous, 1)


        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        Dim s20 As WorksheetStyle
        ' Bold, centred, boxed on all four sides. Used for the point number, layer number and
        ' coordinate values under the point header.
        s20 = styles.Add("s20")
        s20.Font.Bold = True
        s20.Font.FontName = "Calibri"
        s20.Font.Size = 10
        s20.Font.Color = "#000000"
        s20.Alignment.Horizontal = StyleHorizontalAlignment.Center
        s20.Alignment.Vertical = StyleVerticalAlignment.Bottom
        s20.Borders.Add(StylePosition.Top, LineStyleOption.Continuous, 1, "#000000")
        s20.Borders.Add(StylePosition.Bottom, LineStyleOption.Continuous, 1, "#000000")
        s20.Borders.Add(StylePosition.Left, LineStyleOption.Continuous, 1, "#000000")
        s20.Borders.Add(StylePosition.Right, LineStyleOption.Continuous, 1, "#000000")

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        Dim s21 As WorksheetStyle
        ' Bold, centred, bordered on the bottom, left and right. Used for the response-name header
        ' row.
        s21 = styles.Add("s21")
        s21.Font.Bold = True
        s21.Font.FontName = "Calibri"
        s21.Font.Size = 10
        s21.Font.Color = "#000000"
        s21.Alignment.Horizontal = StyleHorizontalAlignment.Center
        s21.Alignment.Vertical = StyleVerticalAlignment.Bottom
        s21.Borders.Add(StylePosition.Bottom, LineStyleOption.Continuous, 1, "#000000")
        s21.Borders.Add(StylePosition.Left, LineStyleOption.Continuous, 1, "#000000")
        s21.Borders.Add(StylePosition.Right, LineStyleOption.Continuous, 1, "#000000")

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If

        Dim s22 As WorksheetStyle
        ' Bold, centred, bordered on the top, bottom and left, and named "Scientific" as its
        ' number format. Used for the unit-label row under the response names.
        s22 = styles.Add("s22")
        s22.Font.Bold = True
        s22.Font.FontName = "Calibri"
        s22.Font.Size = 10
        s22.Font.Color = "#000000"
        s22.Alignment.Horizontal = StyleHorizontalAlignment.Center
        s22.Alignment.Vertical = StyleVerticalAlignment.Center
        s22.Borders.Add(StylePosition.Top, LineStyleOption.Continuous, 1, "#000000")
        s22.Borders.Add(StylePosition.Bottom, LineStyleOption.Continuous, 1, "#000000")
        s22.Borders.Add(StylePosition.Left, LineStyleOption.Continuous, 1, "#000000")
        s22.NumberFormat = "Scientific"

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        Dim s23 As WorksheetStyle
        ' Regular 9-point, centred, boxed on all sides. Used for every data cell written from
        ' ScientificNumber.
        s23 = styles.Add("s23")
        s23.Font.Bold = False
        s23.Font.FontName = "Calibri"
        s23.Font.Size = 9
        s23.Font.Color = "#000000"
        s23.Alignment.Horizontal = StyleHorizontalAlignment.Center
        s23.Alignment.Vertical = StyleVerticalAlignment.Center
        s23.Borders.Add(StylePosition.Right, LineStyleOption.Continuous, 1, "#000000")
        s23.Borders.Add(StylePosition.Bottom, LineStyleOption.Continuous, 1, "#000000")
        s23.Borders.Add(StylePosition.Left, LineStyleOption.Continuous, 1, "#000000")
        s23.Borders.Add(StylePosition.Top, LineStyleOption.Continuous, 1, "#000000")

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If
        Dim s25 As WorksheetStyle
        s25 = styles.Add("s25")
        s25.Font.FontName = "Calibri"
        s25.Font.Size = 9
        s25.Font.Color = "#000000"
        s25.Alignment.Horizontal = StyleHorizontalAlignment.Center
        s25.Alignment.Vertical = StyleVerticalAlignment.Center
        s25.Borders.Add(StylePosition.Top, LineStyleOption.Continuous, 1, "#000000")
        s25.Borders.Add(StylePosition.Bottom, LineStyleOption.Continuous, 1, "#000000")
        s25.Borders.Add(StylePosition.Left, LineStyleOption.Continuous, 1, "#000000")
        s25.Borders.Add(StylePosition.Right, LineStyleOption.Continuous, 1, "#000000")

        ' A flag set after the last style is still caught here. The caller rechecks it before
        ' adding the sheet.
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELOUTPUT = 1
            Exit Sub
        End If

    End Sub
#End Region

#Region "sheet"
    ' Adds a sheet for the response history.
    Private Sub generatesheet(ByVal sheets As WorksheetCollection, ByVal sheetname As String)

        ' Retrieves a new sheet
        sheet = sheets.Add(sheetname)
        ' Sets up the default sizes for columns and rows
        sheet.Table.DefaultRowHeight = 15.1875F
        ' Seven columns matches the widest row the Write methods produce: time plus six responses.
        sheet.Table.ExpandedColumnCount = 7
        sheet.Table.ExpandedRowCount = 1000000
        ' FullColumns and FullRows are written to the sheet's table, alongside the expanded column
        ' and row counts set above.
        sheet.Table.FullColumns = 1
        sheet.Table.FullRows = 1

        ' Print margins and header/footer margins stored in the page setup. They do not affect the
        ' cell contents.
        sheet.Options.PageSetup.PageMargins.Top = 0.75
        sheet.Options.PageSetup.PageMargins.Bottom = 0.75
        sheet.Options.PageSetup.PageMargins.Left = 0.4
        sheet.Options.PageSetup.PageMargins.Right = 0.5
        sheet.Options.PageSetup.Footer.Margin = 0.3
        sheet.Options.PageSetup.Header.Margin = 0.3

        ' Two column definitions cover all seven columns. col1 sets the first (time) column to 59,
        ' and col2 sets column 2 to 78.
        Dim col1 As WorksheetColumn = sheet.Table.Columns.Add()
        Dim col2 As WorksheetColumn = sheet.Table.Columns.Add()
        col1.Width = 59
        col2.Width = 78
        ' In SpreadsheetML, Span = 5 repeats this definition for the next five columns, so columns
        ' 2 to 7 all get width 78.
        col2.Span = 5

    End Sub
#End Region

#Region "Write"
    ''' <summary>
    ''' Writes the stress history for every point into the current sheet, in blocks of 46 rows. A
    ''' block opens with seven header rows: title, spacer, coordinate labels, the point's values,
    ''' spacer, response names and units. Then come one data row per time step. idx counts rows in
    ''' the current block. When it reaches 46 it resets to 0, which makes the next time step start a
    ''' new header. After a point's last time step, blank rows fill the block up to 46.
    ''' </summary>
    Private Sub WriteStress()
        'write stress xml

        Dim ii, idx, i_Colcount, i_NoofPointsDummyIdx, i_NoofTimeDummyIdx As Integer
        Dim s_Temp(6) As String
        ' i_Colcount is changed at block boundaries and reset after padding. The sheet contents
        ' depend only on idx.
        i_Colcount = 1
        idx = 0


        ' One pass per point. If i_Noofpoints is 0, nothing is written.
        For i_NoofPointsDummyIdx = 0 To i_Noofpoints - 1
            i_NoofTimeDummyIdx = 0
            ' Runs once per time step. Leaving happens through Exit Do at the last step, not
            ' through this condition, except when i_Nooftime is 0 and the loop body never runs.
            Do While (i_NoofTimeDummyIdx <= i_Nooftime - 1)
                ' A header is written at the first time step of each point (time index 0) and
                ' whenever the previous block filled to 46 (idx = 0). Long histories therefore
                ' repeat the point header in each block.
                If idx = 0 Or i_NoofTimeDummyIdx = 0 Then
                    Dim row As WorksheetRow = sheet.Table.Rows.Add()
                    row.AutoFitHeight = False
                    ' The title cell holds the sheet name, so every block names its response type.
                    row.Cells.Add(s_Sheetname(0), DataType.String, "s18")
                    idx = idx + 1
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If

                    Dim row20 As WorksheetRow = sheet.Table.Rows.Add()
                    row20.AutoFitHeight = False
                    row20.Cells.Add(String.Empty, DataType.String, "s18")
                    idx = idx + 1
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    Dim row21 As WorksheetRow = sheet.Table.Rows.Add()
                    row21.AutoFitHeight = False
                    row21.Cells.Add("Point No", DataType.String, "s19")
                    row21.Cells.Add("Layer No", DataType.String, "s19")
                    ' idx goes up only under unit codes 0 and 1. With another code the coordinate
                    ' labels are not added, the header counts six rows, and each block then holds
                    ' 40 data rows instead of 39.
                    If i_Unit = 0 Then
                        row21.Cells.Add("Y-Coord (in)", DataType.String, "s19")
                        row21.Cells.Add("Z-Coord (in)", DataType.String, "s19")
                        idx = idx + 1
                    ElseIf i_Unit = 1 Then
                        row21.Cells.Add("Y-Coord (m)", DataType.String, "s19")
                        row21.Cells.Add("Z-Coord (m)", DataType.String, "s19")
                        idx = idx + 1
                    End If

                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If

                    Dim row211 As WorksheetRow = sheet.Table.Rows.Add()
                    row211.AutoFitHeight = False
                    ' Point number, layer number and coordinates are written as Number cells
                    ' straight from their strings. They are not passed through ScientificNumber.
                    row211.Cells.Add(s_PointNo(i_NoofPointsDummyIdx), DataType.Number, "s20")
                    row211.Cells.Add(s_LayerNo(i_NoofPointsDummyIdx), DataType.Number, "s20")
                    row211.Cells.Add(s_y(i_NoofPointsDummyIdx), DataType.Number, "s20")
                    row211.Cells.Add(s_z(i_NoofPointsDummyIdx), DataType.Number, "s20")
                    idx = idx + 1
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If

                    Dim row3 As WorksheetRow = sheet.Table.Rows.Add()
                    row3.AutoFitHeight = False
                    row3.Cells.Add(String.Empty, DataType.String, "s18")
                    idx = idx + 1
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If

                    Dim row4 As WorksheetRow = sheet.Table.Rows.Add()
                    row4.AutoFitHeight = False
                    ' Seven name cells in the order of the data row below: time, then the three
                    ' normal and three shear stresses.
                    row4.Cells.Add(s_Responsename1(0), DataType.String, "s21")
                    row4.Cells.Add(s_Responsename1(1), DataType.String, "s21")
                    row4.Cells.Add(s_Responsename1(2), DataType.String, "s21")
                    row4.Cells.Add(s_Responsename1(3), DataType.String, "s21")
                    row4.Cells.Add(s_Responsename1(4), DataType.String, "s21")
                    row4.Cells.Add(s_Responsename1(5), DataType.String, "s21")
                    row4.Cells.Add(s_Responsename1(6), DataType.String, "s21")
                    idx = idx + 1
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If

                    Dim row4a As WorksheetRow = sheet.Table.Rows.Add()
                    row4a.AutoFitHeight = False
                    ' Unit labels come from GetGenVar's choice for i_Unit, aligned under each
                    ' name.
                    row4a.Cells.Add(s_ResponseUnit1(0), DataType.String, "s22")
                    row4a.Cells.Add(s_ResponseUnit1(1), DataType.String, "s22")
                    row4a.Cells.Add(s_ResponseUnit1(2), DataType.String, "s22")
                    row4a.Cells.Add(s_ResponseUnit1(3), DataType.String, "s22")

                    row4a.Cells.Add(s_ResponseUnit1(4), DataType.String, "s22")
                    row4a.Cells.Add(s_ResponseUnit1(5), DataType.String, "s22")
                    row4a.Cells.Add(s_ResponseUnit1(6), DataType.String, "s22")
                    idx = idx + 1
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If

                End If

                ' One row per (point, time step) pair. Every value passes through ScientificNumber
                ' with 4 as the digit argument.
                Dim row5 As WorksheetRow = sheet.Table.Rows.Add()
                row5.AutoFitHeight = False

                ' Time comes from s_Time by time index alone, so all points share the same time
                ' column values.
                s_Temp(0) = ScientificNumber(4, s_Time(i_NoofTimeDummyIdx))
                s_Temp(1) = ScientificNumber(4, s_Sxx(i_NoofPointsDummyIdx, i_NoofTimeDummyIdx))
                s_Temp(2) = ScientificNumber(4, s_Syy(i_NoofPointsDummyIdx, i_NoofTimeDummyIdx))
                s_Temp(3) = ScientificNumber(4, s_Szz(i_NoofPointsDummyIdx, i_NoofTimeDummyIdx))
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If

                s_Temp(4) = ScientificNumber(4, s_Txy(i_NoofPointsDummyIdx, i_NoofTimeDummyIdx))
                s_Temp(5) = ScientificNumber(4, s_Txz(i_NoofPointsDummyIdx, i_NoofTimeDummyIdx))
                s_Temp(6) = ScientificNumber(4, s_Tyz(i_NoofPointsDummyIdx, i_NoofTimeDummyIdx))

                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If

                ' The reformatted text is written as Number cells, so the mantissa-and-exponent
                ' form is what the cell holds as a number.
                row5.Cells.Add(s_Temp(0), DataType.Number, "s23")
                row5.Cells.Add(s_Temp(1), DataType.Number, "s23")
                row5.Cells.Add(s_Temp(2), DataType.Number, "s23")
                row5.Cells.Add(s_Temp(3), DataType.Number, "s23")
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                row5.Cells.Add(s_Temp(4), DataType.Number, "s23")
                row5.Cells.Add(s_Temp(5), DataType.Number, "s23")
                row5.Cells.Add(s_Temp(6), DataType.Number, "s23")

                ' Counts the data row toward the 46-row block.
                idx = idx + 1

                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If

                ' With unit code 0 or 1, a block fills after the 7 header rows and 39 data rows.
                ' Resetting idx to 0 makes the next time step write a new header. With 50 time
                ' steps, steps 0 to 38 fill the first block and step 39 starts a second block with
                ' its own header.
                If idx = 46 Then
                    idx = 0
                    i_Colcount = i_Colcount + 1
                End If

                ' At a point's last time step, the current block is finished and the inner loop
                ' ends, so the next point always begins with a header at time index 0.
                If i_NoofTimeDummyIdx = i_Nooftime - 1 Then
                    If idx > 0 And idx < 46 Then
                        ' Adds 46 - idx blank rows to complete the block. With 10 time steps and
                        ' unit code 1, idx is 7 + 10 = 17, so 29 blank rows are added and the
                        ' point takes 46 rows. With 50 steps the second block ends at 7 + 11 = 18,
                        ' so 28 rows are added and the point takes 92 rows. When idx has just
                        ' reset to 0, no padding is added.
                        For ii = 0 To 46 - idx - 1
                            Dim row100 As WorksheetRow = sheet.Table.Rows.Add()
                            row100.AutoFitHeight = False
                            row100.Cells.Add(String.Empty, DataType.String, "s18")
                            If Globvar_frm01.iCANCELBG = 1000 Then
                                Globvar_frm01.iCANCELOUTPUT = 1
                                Exit Sub
                            End If
                        Next
                        ' Starts the next point's block count from zero.
                        idx = 0
                        i_Colcount = 1
                    End If
                    Exit Do
                Else
                    ' Moves on to the next time step.
                    i_NoofTimeDummyIdx = i_NoofTimeDummyIdx + 1
                End If
            Loop

        Next


    End Sub
    ''' <summary>
    ''' Same layout and 46-row block logic as WriteStress, but the title is s_Sheetname(1) and the
    ''' data columns are time plus the three normal and three shear strains from s_exx..s_gyz. A
    ''' cancel at any check returns at once. GenerateStrain catches that and skips the save.
    ''' </summary>
    Private Sub WriteStrain()
        'write strain xml

        Dim ii, idx, i_Colcount, i_NoofPointsDummyIdx, i_NoofTimeDummyIdx As Integer
        Dim s_Temp(6) As String
        i_Colcount = 1
        idx = 0


        ' One pass per point; nothing is written for zero points.
        For i_NoofPointsDummyIdx = 0 To i_Noofpoints - 1
            i_NoofTimeDummyIdx = 0
            Do While (i_NoofTimeDummyIdx <= i_Nooftime - 1)
                ' A header appears at time index 0 for each point, and again after every full
                ' 46-row block.
                If idx = 0 Or i_NoofTimeDummyIdx = 0 Then
                    Dim row As WorksheetRow = sheet.Table.Rows.Add()
                    row.AutoFitHeight = False
                    row.Cells.Add(s_Sheetname(1), DataType.String, "s18")
                    idx = idx + 1
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If

                    Dim row20 As WorksheetRow = sheet.Table.Rows.Add()
                    row20.AutoFitHeight = False
                    row20.Cells.Add(String.Empty, DataType.String, "s18")
                    idx = idx + 1
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    Dim row21 As WorksheetRow = sheet.Table.Rows.Add()
                    row21.AutoFitHeight = False
                    row21.Cells.Add("Point No", DataType.String, "s19")
                    row21.Cells.Add("Layer No", DataType.String, "s19")
                    ' Coordinate labels and their idx step depend on the unit code being 0 or 1,
                    ' as in WriteStress.
                    If i_Unit = 0 Then
                        row21.Cells.Add("Y-Coord (in)", DataType.String, "s19")
                        row21.Cells.Add("Z-Coord (in)", DataType.String, "s19")
                        idx = idx + 1
                    ElseIf i_Unit = 1 Then
                        row21.Cells.Add("Y-Coord (m)", DataType.String, "s19")
                        row21.Cells.Add("Z-Coord (m)", DataType.String, "s19")
                        idx = idx + 1
                    End If

                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If

                    Dim row211 As WorksheetRow = sheet.Table.Rows.Add()
                    row211.AutoFitHeight = False
                    ' The point's identifiers and y/z coordinates are written unchanged as Number
                    ' cells.
                    row211.Cells.Add(s_PointNo(i_NoofPointsDummyIdx), DataType.Number, "s20")
                    row211.Cells.Add(s_LayerNo(i_NoofPointsDummyIdx), DataType.Number, "s20")
                    row211.Cells.Add(s_y(i_NoofPointsDummyIdx), DataType.Number, "s20")
                    row211.Cells.Add(s_z(i_NoofPointsDummyIdx), DataType.Number, "s20")
                    idx = idx + 1
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If

                    Dim row3 As WorksheetRow = sheet.Table.Rows.Add()
                    row3.AutoFitHeight = False
                    row3.Cells.Add(String.Empty, DataType.String, "s18")
                    idx = idx + 1
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If

                    Dim row4 As WorksheetRow = sheet.Table.Rows.Add()
                    row4.AutoFitHeight = False
                    ' Strain names in column order, matching the value order in the data row
                    ' below.
                    row4.Cells.Add(s_Responsename2(0), DataType.String, "s21")
                    row4.Cells.Add(s_Responsename2(1), DataType.String, "s21")
                    row4.Cells.Add(s_Responsename2(2), DataType.String, "s21")
                    row4.Cells.Add(s_Responsename2(3), DataType.String, "s21")
                    row4.Cells.Add(s_Responsename2(4), DataType.String, "s21")
                    row4.Cells.Add(s_Responsename2(5), DataType.String, "s21")
                    row4.Cells.Add(s_Responsename2(6), DataType.String, "s21")
                    idx = idx + 1
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If

                    Dim row4a As WorksheetRow = sheet.Table.Rows.Add()
                    row4a.AutoFitHeight = False
                    ' All six strain columns show the same micro-strain label, set in GetGenVar
                    ' regardless of unit code.
                    row4a.Cells.Add(s_ResponseUnit2(0), DataType.String, "s22")
                    row4a.Cells.Add(s_ResponseUnit2(1), DataType.String, "s22")
                    row4a.Cells.Add(s_ResponseUnit2(2), DataType.String, "s22")
                    row4a.Cells.Add(s_ResponseUnit2(3), DataType.String, "s22")

                    row4a.Cells.Add(s_ResponseUnit2(4), DataType.String, "s22")
                    row4a.Cells.Add(s_ResponseUnit2(5), DataType.String, "s22")
                    row4a.Cells.Add(s_ResponseUnit2(6), DataType.String, "s22")
                    idx = idx + 1
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If

                End If

                Dim row5 As WorksheetRow = sheet.Table.Rows.Add()
                row5.AutoFitHeight = False

                ' Each value is reformatted by ScientificNumber before it is written. Time again
                ' comes from s_Time for all points.
                s_Temp(0) = ScientificNumber(4, s_Time(i_NoofTimeDummyIdx))
                s_Temp(1) = ScientificNumber(4, s_exx(i_NoofPointsDummyIdx, i_NoofTimeDummyIdx))
                s_Temp(2) = ScientificNumber(4, s_eyy(i_NoofPointsDummyIdx, i_NoofTimeDummyIdx))
                s_Temp(3) = ScientificNumber(4, s_ezz(i_NoofPointsDummyIdx, i_NoofTimeDummyIdx))
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If

                s_Temp(4) = ScientificNumber(4, s_gxy(i_NoofPointsDummyIdx, i_NoofTimeDummyIdx))
                s_Temp(5) = ScientificNumber(4, s_gxz(i_NoofPointsDummyIdx, i_NoofTimeDummyIdx))
                s_Temp(6) = ScientificNumber(4, s_gyz(i_NoofPointsDummyIdx, i_NoofTimeDummyIdx))


                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If

                row5.Cells.Add(s_Temp(0), DataType.Number, "s23")
                row5.Cells.Add(s_Temp(1), DataType.Number, "s23")
                row5.Cells.Add(s_Temp(2), DataType.Number, "s23")
                row5.Cells.Add(s_Temp(3), DataType.Number, "s23")
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                row5.Cells.Add(s_Temp(4), DataType.Number, "s23")
                row5.Cells.Add(s_Temp(5), DataType.Number, "s23")
                row5.Cells.Add(s_Temp(6), DataType.Number, "s23")


                ' One data row counted toward the 46-row block.
                idx = idx + 1

                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If

                ' A full block resets idx, so the next time step writes a new header.
                If idx = 46 Then
                    idx = 0
                    i_Colcount = i_Colcount + 1
                End If

                ' The last time step closes the point's block with blank padding rows unless idx
                ' is already 0. For example, 20 time steps with unit code 0 give idx = 27 and 19
                ' blank rows.
                If i_NoofTimeDummyIdx = i_Nooftime - 1 Then
                    If idx > 0 And idx < 46 Then
                        For ii = 0 To 46 - idx - 1
                            Dim row100 As WorksheetRow = sheet.Table.Rows.Add()
                            row100.AutoFitHeight = False
                            row100.Cells.Add(String.Empty, DataType.String, "s18")
                            If Globvar_frm01.iCANCELBG = 1000 Then
                                Globvar_frm01.iCANCELOUTPUT = 1
                                Exit Sub
                            End If
                        Next
                        idx = 0
                        i_Colcount = 1
                    End If
                    ' Leaves the time loop; the For loop then moves to the next point.
                    Exit Do
                Else
                    i_NoofTimeDummyIdx = i_NoofTimeDummyIdx + 1
                End If
            Loop

        Next

    End Sub
    ''' <summary>
    ''' Same block layout as WriteStress, with title s_Sheetname(2). Data columns are time,
    ''' acceleration x/y/z from s_Ax..s_Az, then velocity x/y/z from s_Vx..s_Vz, matching the label
    ''' indices set in GetGenVar.
    ''' </summary>
    Private Sub WriteAccVel()

        'acceleration and velocity

        Dim ii, idx, i_Colcount, i_NoofPointsDummyIdx, i_NoofTimeDummyIdx As Integer
        Dim s_Temp(6) As String
        i_Colcount = 1
        idx = 0


        ' One pass per point, reading each array at (point, time).
        For i_NoofPointsDummyIdx = 0 To i_Noofpoints - 1
            i_NoofTimeDummyIdx = 0
            Do While (i_NoofTimeDummyIdx <= i_Nooftime - 1)
                ' The header repeats at the start of each point and after each filled 46-row
                ' block.
                If idx = 0 Or i_NoofTimeDummyIdx = 0 Then
                    Dim row As WorksheetRow = sheet.Table.Rows.Add()
                    row.AutoFitHeight = False
                    row.Cells.Add(s_Sheetname(2), DataType.String, "s18")
                    idx = idx + 1
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If

                    Dim row20 As WorksheetRow = sheet.Table.Rows.Add()
                    row20.AutoFitHeight = False
                    row20.Cells.Add(String.Empty, DataType.String, "s18")
                    idx = idx + 1
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    Dim row21 As WorksheetRow = sheet.Table.Rows.Add()
                    row21.AutoFitHeight = False
                    row21.Cells.Add("Point No", DataType.String, "s19")
                    row21.Cells.Add("Layer No", DataType.String, "s19")
                    ' The coordinate unit label follows i_Unit. Only codes 0 and 1 add the row
                    ' count here.
                    If i_Unit = 0 Then
                        row21.Cells.Add("Y-Coord (in)", DataType.String, "s19")
                        row21.Cells.Add("Z-Coord (in)", DataType.String, "s19")
                        idx = idx + 1
                    ElseIf i_Unit = 1 Then
                        row21.Cells.Add("Y-Coord (m)", DataType.String, "s19")
                        row21.Cells.Add("Z-Coord (m)", DataType.String, "s19")
                        idx = idx + 1
                    End If

                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If

                    Dim row211 As WorksheetRow = sheet.Table.Rows.Add()
                    row211.AutoFitHeight = False
                    ' Point identifiers and coordinates, written as given.
                    row211.Cells.Add(s_PointNo(i_NoofPointsDummyIdx), DataType.Number, "s20")
                    row211.Cells.Add(s_LayerNo(i_NoofPointsDummyIdx), DataType.Number, "s20")
                    row211.Cells.Add(s_y(i_NoofPointsDummyIdx), DataType.Number, "s20")
                    row211.Cells.Add(s_z(i_NoofPointsDummyIdx), DataType.Number, "s20")
                    idx = idx + 1
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If

                    Dim row3 As WorksheetRow = sheet.Table.Rows.Add()
                    row3.AutoFitHeight = False
                    row3.Cells.Add(String.Empty, DataType.String, "s18")
                    idx = idx + 1
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If

                    Dim row4 As WorksheetRow = sheet.Table.Rows.Add()
                    row4.AutoFitHeight = False
                    ' Names 1 to 3 are acceleration and 4 to 6 velocity, in line with the value
                    ' order below.
                    row4.Cells.Add(s_Responsename3(0), DataType.String, "s21")
                    row4.Cells.Add(s_Responsename3(1), DataType.String, "s21")
                    row4.Cells.Add(s_Responsename3(2), DataType.String, "s21")
                    row4.Cells.Add(s_Responsename3(3), DataType.String, "s21")
                    row4.Cells.Add(s_Responsename3(4), DataType.String, "s21")
                    row4.Cells.Add(s_Responsename3(5), DataType.String, "s21")
                    row4.Cells.Add(s_Responsename3(6), DataType.String, "s21")
                    idx = idx + 1
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If

                    Dim row4a As WorksheetRow = sheet.Table.Rows.Add()
                    row4a.AutoFitHeight = False
                    ' Units are length per second squared for acceleration and length per second
                    ' for velocity, in inches or metres depending on the unit code.
                    row4a.Cells.Add(s_ResponseUnit3(0), DataType.String, "s22")
                    row4a.Cells.Add(s_ResponseUnit3(1), DataType.String, "s22")
                    row4a.Cells.Add(s_ResponseUnit3(2), DataType.String, "s22")
                    row4a.Cells.Add(s_ResponseUnit3(3), DataType.String, "s22")

                    row4a.Cells.Add(s_ResponseUnit3(4), DataType.String, "s22")
                    row4a.Cells.Add(s_ResponseUnit3(5), DataType.String, "s22")
                    row4a.Cells.Add(s_ResponseUnit3(6), DataType.String, "s22")
                    idx = idx + 1
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If

                End If

                Dim row5 As WorksheetRow = sheet.Table.Rows.Add()
                row5.AutoFitHeight = False

                ' Acceleration values fill cells 1 to 3 and velocity values cells 4 to 6, each
                ' through ScientificNumber.
                s_Temp(0) = ScientificNumber(4, s_Time(i_NoofTimeDummyIdx))
                s_Temp(1) = ScientificNumber(4, s_Ax(i_NoofPointsDummyIdx, i_NoofTimeDummyIdx))
                s_Temp(2) = ScientificNumber(4, s_Ay(i_NoofPointsDummyIdx, i_NoofTimeDummyIdx))
                s_Temp(3) = ScientificNumber(4, s_Az(i_NoofPointsDummyIdx, i_NoofTimeDummyIdx))
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If

                s_Temp(4) = ScientificNumber(4, s_Vx(i_NoofPointsDummyIdx, i_NoofTimeDummyIdx))
                s_Temp(5) = ScientificNumber(4, s_Vy(i_NoofPointsDummyIdx, i_NoofTimeDummyIdx))
                s_Temp(6) = ScientificNumber(4, s_Vz(i_NoofPointsDummyIdx, i_NoofTimeDummyIdx))
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If

                row5.Cells.Add(s_Temp(0), DataType.Number, "s23")
                row5.Cells.Add(s_Temp(1), DataType.Number, "s23")
                row5.Cells.Add(s_Temp(2), DataType.Number, "s23")
                row5.Cells.Add(s_Temp(3), DataType.Number, "s23")
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                row5.Cells.Add(s_Temp(4), DataType.Number, "s23")
                row5.Cells.Add(s_Temp(5), DataType.Number, "s23")
                row5.Cells.Add(s_Temp(6), DataType.Number, "s23")

                ' Counts the data row; 39 data rows after a 7-row header fill a block.
                idx = idx + 1

                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If

                ' idx back to 0 forces a header at the next time step.
                If idx = 46 Then
                    idx = 0
                    i_Colcount = i_Colcount + 1
                End If

                ' After the last time step, any partly filled block is padded to 46 rows so the
                ' next point starts on a block boundary.
                If i_NoofTimeDummyIdx = i_Nooftime - 1 Then
                    If idx > 0 And idx < 46 Then
                        For ii = 0 To 46 - idx - 1
                            Dim row100 As WorksheetRow = sheet.Table.Rows.Add()
                            row100.AutoFitHeight = False
                            row100.Cells.Add(String.Empty, DataType.String, "s18")
                            If Globvar_frm01.iCANCELBG = 1000 Then
                                Globvar_frm01.iCANCELOUTPUT = 1
                                Exit Sub
                            End If
                        Next
                        idx = 0
                        i_Colcount = 1
                    End If
                    ' Ends this point's time loop.
                    Exit Do
                Else
                    i_NoofTimeDummyIdx = i_NoofTimeDummyIdx + 1
                End If
            Loop

        Next

    End Sub
    ''' <summary>
    ''' Same block layout as WriteStress, with title s_Sheetname(3). Only four columns are written:
    ''' time and displacement x/y/z. The 46-row block size and the padding are unchanged, so each
    ''' block has the same row count as in the other workbooks.
    ''' </summary>
    Private Sub WriteDisp()

        'deformation
        Dim ii, idx, i_Colcount, i_NoofPointsDummyIdx, i_NoofTimeDummyIdx As Integer
        Dim s_Temp(6) As String
        i_Colcount = 1
        idx = 0


        ' One pass per point; zero points write nothing.
        For i_NoofPointsDummyIdx = 0 To i_Noofpoints - 1
            i_NoofTimeDummyIdx = 0
            Do While (i_NoofTimeDummyIdx <= i_Nooftime - 1)
                ' A header is written at time index 0 and after each full block.
                If idx = 0 Or i_NoofTimeDummyIdx = 0 Then
                    Dim row As WorksheetRow = sheet.Table.Rows.Add()
                    row.AutoFitHeight = False
                    row.Cells.Add(s_Sheetname(3), DataType.String, "s18")
                    idx = idx + 1
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If

                    Dim row20 As WorksheetRow = sheet.Table.Rows.Add()
                    row20.AutoFitHeight = False
                    row20.Cells.Add(String.Empty, DataType.String, "s18")
                    idx = idx + 1
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    Dim row21 As WorksheetRow = sheet.Table.Rows.Add()
                    row21.AutoFitHeight = False
                    row21.Cells.Add("Point No", DataType.String, "s19")
                    row21.Cells.Add("Layer No", DataType.String, "s19")
                    ' As in the other Write methods, idx counts the coordinate label row only for
                    ' unit codes 0 and 1.
                    If i_Unit = 0 Then
                        row21.Cells.Add("Y-Coord (in)", DataType.String, "s19")
                        row21.Cells.Add("Z-Coord (in)", DataType.String, "s19")
                        idx = idx + 1
                    ElseIf i_Unit = 1 Then
                        row21.Cells.Add("Y-Coord (m)", DataType.String, "s19")
                        row21.Cells.Add("Z-Coord (m)", DataType.String, "s19")
                        idx = idx + 1
                    End If

                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If

                    Dim row211 As WorksheetRow = sheet.Table.Rows.Add()
                    row211.AutoFitHeight = False
                    ' Point identifiers and y/z coordinates, unchanged.
                    row211.Cells.Add(s_PointNo(i_NoofPointsDummyIdx), DataType.Number, "s20")
                    row211.Cells.Add(s_LayerNo(i_NoofPointsDummyIdx), DataType.Number, "s20")
                    row211.Cells.Add(s_y(i_NoofPointsDummyIdx), DataType.Number, "s20")
                    row211.Cells.Add(s_z(i_NoofPointsDummyIdx), DataType.Number, "s20")
                    idx = idx + 1
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If

                    Dim row3 As WorksheetRow = sheet.Table.Rows.Add()
                    row3.AutoFitHeight = False
                    row3.Cells.Add(String.Empty, DataType.String, "s18")
                    idx = idx + 1
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If

                    Dim row4 As WorksheetRow = sheet.Table.Rows.Add()
                    row4.AutoFitHeight = False
                    ' Only names 0 to 3 are written, so the displacement header is four cells
                    ' wide.
                    row4.Cells.Add(s_Responsename4(0), DataType.String, "s21")
                    row4.Cells.Add(s_Responsename4(1), DataType.String, "s21")
                    row4.Cells.Add(s_Responsename4(2), DataType.String, "s21")
                    row4.Cells.Add(s_Responsename4(3), DataType.String, "s21")
                    idx = idx + 1
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If

                    Dim row4a As WorksheetRow = sheet.Table.Rows.Add()
                    row4a.AutoFitHeight = False
                    ' Unit labels 0 to 3 only: seconds, then inches or metres for the three
                    ' displacements.
                    row4a.Cells.Add(s_ResponseUnit4(0), DataType.String, "s22")
                    row4a.Cells.Add(s_ResponseUnit4(1), DataType.String, "s22")
                    row4a.Cells.Add(s_ResponseUnit4(2), DataType.String, "s22")
                    row4a.Cells.Add(s_ResponseUnit4(3), DataType.String, "s22")

                    idx = idx + 1
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If

                End If

                Dim row5 As WorksheetRow = sheet.Table.Rows.Add()
                row5.AutoFitHeight = False

                ' Time and the three displacement components for this (point, time) pair, each
                ' reformatted by ScientificNumber.
                s_Temp(0) = ScientificNumber(4, s_Time(i_NoofTimeDummyIdx))
                s_Temp(1) = ScientificNumber(4, s_dx(i_NoofPointsDummyIdx, i_NoofTimeDummyIdx))
                s_Temp(2) = ScientificNumber(4, s_dy(i_NoofPointsDummyIdx, i_NoofTimeDummyIdx))
                s_Temp(3) = ScientificNumber(4, s_dz(i_NoofPointsDummyIdx, i_NoofTimeDummyIdx))

                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If

                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If

                ' Four data cells per row, matching the four-column header above.
                row5.Cells.Add(s_Temp(0), DataType.Number, "s23")
                row5.Cells.Add(s_Temp(1), DataType.Number, "s23")
                row5.Cells.Add(s_Temp(2), DataType.Number, "s23")
                row5.Cells.Add(s_Temp(3), DataType.Number, "s23")
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If

                ' Counts the data row toward the 46-row block, as in the seven-column sheets.
                idx = idx + 1

                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If

                ' A full block starts a new header at the next time step.
                If idx = 46 Then
                    idx = 0
                    i_Colcount = i_Colcount + 1
                End If

                ' On the last time step, pad to 46 rows unless the block just filled, then end the
                ' point's loop.
                If i_NoofTimeDummyIdx = i_Nooftime - 1 Then
                    If idx > 0 And idx < 46 Then
                        ' Adds 46 - idx blank rows. For example, 5 time steps with unit code 1
                        ' give idx = 12 and 34 blank rows.
                        For ii = 0 To 46 - idx - 1
                            Dim row100 As WorksheetRow = sheet.Table.Rows.Add()
                            row100.AutoFitHeight = False
                            row100.Cells.Add(String.Empty, DataType.String, "s18")
                            If Globvar_frm01.iCANCELBG = 1000 Then
                                Globvar_frm01.iCANCELOUTPUT = 1
                                Exit Sub
                            End If
                        Next
                        idx = 0
                        i_Colcount = 1
                    End If
                    Exit Do
                Else
                    i_NoofTimeDummyIdx = i_NoofTimeDummyIdx + 1
                End If
            Loop

        Next


    End Sub
#End Region


    ''' <summary>
    ''' Rewrites a number string as an optional sign, then "0.", then up to five mantissa
    ''' characters, then the exponent part copied unchanged. It assumes the character after the sign
    ''' is the decimal point, as in ".123456E+01", and skips it. An empty Value makes the first
    ''' Substring call throw. A Nothing Value fails at Value.Length.
    ''' </summary>
    Public Function ScientificNumber(ByVal noofdigits As Integer, ByVal Value As String) As String
        Dim returnvalue As String = ""

        ' The length bounds the exponent scan and the number of mantissa characters taken.
        Dim ivalue As Integer = Value.Length
        Dim dot As String
        Dim integerpart As String = ""
        Dim expPart As String = ""
        Dim decimalpart As String = ""
        Dim sign As String = ""

        Dim ii As Integer = 0

        dot = "."

        ' A leading "+" or "-" is kept and moves the start one character right (ii = 1). Unsigned
        ' input starts at 0, so ".123456E+01" skips the "." at index 0 and takes "12345" from
        ' index 1.
        If Value.Substring(0, 1) = "-" Or Value.Substring(0, 1) = "+" Then
            sign = Value.Substring(0, 1)
            ii = 1
        End If

        ' Checks every character. Each match overwrites expPart, so the last uppercase "E" wins. A
        ' lowercase "e" is not matched, and expPart then stays empty.
        For i = 0 To ivalue - 1
            If Value.Substring(i, 1) = "E" Then
                ' The exponent part runs from the "E" to the end of the string, including its sign
                ' and digits, such as "E+01".
                expPart = Value.Substring(i, ivalue - i)
            End If
        Next

        ' The character right after the sign is dropped and up to five before the exponent are
        ' copied. For input "-.123456E-02" that dropped character is the decimal point: sign "-",
        ' ii = 1, Substring(2, 5) = "12345". Any later mantissa digits are cut off without
        ' rounding. A shorter value takes what there is: ".1E-03" gives "0.1E-03", "0" gives "0.".
        decimalpart = Value.Substring(ii + 1, Math.Min(5, ivalue - ii - 1 - expPart.Length))

        ' Puts the pieces together. ".123456E+01" gives "0.12345E+01", and "-.123456E-02" gives
        ' "-0.12345E-02".
        returnvalue = sign & "0" & dot & decimalpart & expPart

        Return returnvalue

    End Function



End Class
