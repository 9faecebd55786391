' Writes the dynamic response histories of a set of points into four .xls workbooks through NPOI's
' HSSF model: stress, strain, velocity with acceleration, and displacement. GetGenVar fixes the
' units, the output paths and all label text. GetNoofTimePoints reads the point and step counts,
' and GetRespnseVar fills the shared fields from DynamicResponseVar. Each generateXL routine
' starts a new workbook in wb, writes one 47-row block per 40 time steps of each point and saves
' the file. The style helpers share fonts that SetFont creates in the current workbook, and a flag
' on Globvar_frm01 polled between steps makes a routine return before saving when it holds 1000.
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.HPSF
Imports NPOI.HSSF.Util
Public Class FunWriteXLNPOI_DYOutput
    ''' <summary>
    ''' Unit system set by GetGenVar and read again by every generateXL routine for the coordinate
    ''' headers. Only 0 (inch-based labels such as psi, in and in/s) and 1 (kPa and metre labels)
    ''' are tested. Any other value leaves the stress, velocity and displacement unit labels unset
    ''' and writes no Y and Z coordinate headers.
    ''' </summary>
    Dim i_Unit As Integer
    ''' <summary>
    ''' Output folder handed to GetGenVar. The four paths in s_Filename are formed from the same
    ''' argument: folder, a backslash, the project name and a fixed suffix.
    ''' </summary>
    Dim s_Outputpath As String
    ''' <summary>
    ''' Project name used as the common prefix of the four file names, so two runs with the same
    ''' folder and name write to the same four files.
    ''' </summary>
    Dim s_ProjectName As String
    ''' <summary>
    ''' Full paths of the four workbooks, indexed 0 stress, 1 strain, 2 velocity and acceleration, 3
    ''' displacement. s_Sheetname uses the same index order, and each generateXL routine saves to
    ''' its own slot when it finishes.
    ''' </summary>
    Dim s_Filename(3) As String
    ''' <summary>
    ''' Response histories as strings, indexed (point, time step). They are set by GetRespnseVar and
    ''' parsed through ScientificNumber and Double.Parse when written.
    ''' </summary>
    Dim s_Sxx(,) As String
    ''' <summary>
    ''' The stress set s_Sxx to s_Tyz fills columns 1 to 6 of the stress sheet in this order: three
    ''' normal components, then three shear components.
    ''' </summary>
    Dim s_Syy(,) As String
    Dim s_Szz(,) As String
    Dim s_Txy(,) As String
    Dim s_Txz(,) As String
    Dim s_Tyz(,) As String
    ''' <summary>
    ''' Strain components for the strain workbook: s_exx, s_eyy and s_ezz go to the normal columns 1
    ''' to 3, and s_gxy, s_gxz and s_gyz to the shear columns 4 to 6.
    ''' </summary>
    Dim s_exx(,) As String
    Dim s_eyy(,) As String
    Dim s_ezz(,) As String
    Dim s_gxy(,) As String
    Dim s_gxz(,) As String
    Dim s_gyz(,) As String
    ''' <summary>
    ''' Acceleration and velocity components. The velocity and acceleration sheet writes velocity in
    ''' columns 1 to 3 and acceleration in 4 to 6, the reverse of their declaration order here.
    ''' </summary>
    Dim s_Az(,) As String
    Dim s_Ay(,) As String
    Dim s_Ax(,) As String
    Dim s_Vx(,) As String
    Dim s_Vy(,) As String
    Dim s_Vz(,) As String
    ''' <summary>
    ''' Displacement components, written in columns 1 to 3 of the displacement sheet, which has no
    ''' response columns 4 to 6.
    ''' </summary>
    Dim s_dx(,) As String
    Dim s_dy(,) As String
    Dim s_dz(,) As String
    ''' <summary>
    ''' Per-point labels and coordinates are indexed by point, and s_Time by time step. They start
    ''' with one element and are replaced by ReDefineVar and then GetRespnseVar. Point and layer
    ''' numbers go through CInt and coordinates through Double.Parse, so every entry must be text
    ''' those conversions accept.
    ''' </summary>
    Dim s_PointNo(0) As String
    Dim s_LayerNo(0) As String
    Dim s_Time(0) As String
    Dim s_x(0) As String
    Dim s_y(0) As String
    Dim s_z(0) As String
    ''' <summary>
    ''' Counts read by GetNoofTimePoints that bound every loop in the generateXL routines: points 0
    ''' to i_Noofpoints - 1 and steps 0 to i_Nooftime - 1. The arrays in use must be at least that
    ''' large in each dimension, or the indexing throws IndexOutOfRangeException part way through a
    ''' sheet. A zero in either count gives a workbook with no data rows.
    ''' </summary>
    Dim i_Nooftime As Integer
    Dim i_Noofpoints As Integer

    ''' <summary>
    ''' Column titles and unit labels for the four workbooks, with seven slots each in column order.
    ''' Slot 0 is time and slots 1 to 6 are the response components. Every block writes them into
    ''' its rows 5 and 6; the displacement set uses only slots 0 to 3.
    ''' </summary>
    Dim s_Responsename1(6) As String
    Dim s_ResponseUnit1(6) As String
    Dim s_Responsename2(6) As String
    Dim s_ResponseUnit2(6) As String
    Dim s_Responsename3(6) As String
    Dim s_ResponseUnit3(6) As String
    Dim s_Responsename4(6) As String
    Dim s_ResponseUnit4(6) As String
    ''' <summary>
    ''' Title text put in the first cell of every block, indexed like s_Filename. The sheet tabs are
    ''' named by the literals passed to CreateSheet, not by these entries.
    ''' </summary>
    Dim s_Sheetname(3) As String

    ''' <summary>
    ''' Workbook under construction. InitializeWorkbook replaces it at the start of each generateXL
    ''' routine, so only one of the four workbooks exists at a time. The style helpers that take no
    ''' workbook argument work on whichever one is current.
    ''' </summary>
    Dim wb As HSSFWorkbook
    ''' <summary>
    ''' Font records that SetFont creates inside the current wb. Each style helper uses one of them
    ''' and sets all of its properties again on every call, so all cells styled by one helper point
    ''' at the same font record with the same settings.
    ''' </summary>
    Dim font1 As HSSFFont
    Dim font2 As HSSFFont
    Dim font3 As HSSFFont
    Dim font4 As HSSFFont
    Dim font5 As HSSFFont
    Dim font6 As HSSFFont
    Dim font7 As HSSFFont
    Dim font8 As HSSFFont


    ''' <summary>
    ''' Fixes the unit system, the four output paths and all header text. It must run before any
    ''' generateXL routine, since those read s_Filename, s_Sheetname and the label arrays but never
    ''' set them. For unit 0 or 1, calling it again overwrites every label slot, so a second call
    ''' with another unit switches all four workbooks at once.
    ''' </summary>
    Sub GetGenVar(ByVal Unit As Integer, ByVal Outpath As String, ByVal ProjectName As String)
        i_Unit = Unit
        s_Outputpath = Outpath
        s_ProjectName = ProjectName


        '---------------------------------------------------------------------------------
        '   Excel File Name
        '   Stress History
        '---------------------------------------------------------------------------------
        s_Sheetname(0) = "Stress History"
        ' The four workbooks go to Outpath under the project's name. FileMode.Create in SaveXLFile
        ' replaces any file already there on every run.
        s_Filename(0) = Outpath & "\" & s_ProjectName & "_Stress.xls"

        '   Stress Excel Column title Parameter
        s_Responsename1(0) = "Time"
        ' Slot 0 titles the time column. Slots 1 to 6 follow the stress arrays in the order
        ' generateXLStress places them: normal XX, YY, ZZ, then shear XY, XZ, YZ.
        s_Responsename1(1) = "Normal Stress XX"
        s_Responsename1(2) = "Normal Stress YY"
        s_Responsename1(3) = "Normal Stress ZZ"
        s_Responsename1(4) = "Shear Stress XY"
        s_Responsename1(5) = "Shear Stress XZ"
        s_Responsename1(6) = "Shear Stress YZ"
        '   Stress Unit
        If i_Unit = 0 Then
            ' Unit 0 labels all six stresses in psi and unit 1 labels them in kPa. Time is in
            ' seconds in both.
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

        '---------------------------------------------------------------------------------
        '   Strain History
        '---------------------------------------------------------------------------------
        s_Sheetname(1) = "Strain History"
        ' Same folder and project-name prefix as the stress file with a different suffix, so the
        ' four workbooks of one run sit side by side in Outpath.
        s_Filename(1) = Outpath & "\" & s_ProjectName & "_Strain.xls"

        '   Strain Excel Column title Parameter
        s_Responsename2(0) = "Time"
        s_Responsename2(1) = "Normal Strain XX"
        s_Responsename2(2) = "Normal Strain YY"
        s_Responsename2(3) = "Normal Strain ZZ"
        s_Responsename2(4) = "Shear Strain XY"
        s_Responsename2(5) = "Shear Strain XZ"
        s_Responsename2(6) = "Shear Strain YZ"
        '   Strain Unit
        s_ResponseUnit2(0) = "(s)"
        ' Unlike the other three label sets, these strain units do not depend on i_Unit. The
        ' strain headers are therefore complete even when i_Unit is neither 0 nor 1.
        s_ResponseUnit2(1) = "(Micro-Strain)"
        s_ResponseUnit2(2) = "(Micro-Strain)"
        s_ResponseUnit2(3) = "(Micro-Strain)"
        s_ResponseUnit2(4) = "(Micro-Strain)"
        s_ResponseUnit2(5) = "(Micro-Strain)"
        s_ResponseUnit2(6) = "(Micro-Strain)"

        '-----------------------------------------------------------------------------------
        '   Velocity Acceleration History
        '-----------------------------------------------------------------------------------
        s_Sheetname(2) = "Accelaration and Velocity History"
        ' The velocity and acceleration workbook's block title comes from s_Sheetname(2), while
        ' generateXLAccVel names its tab with a shorter literal, so the title and the tab read
        ' differently.
        s_Filename(2) = Outpath & "\" & s_ProjectName & "_AccVel.xls"

        '   Acceleration Excel Column title Parameter
        s_Responsename3(0) = "Time"
        ' Columns 1 to 3 are velocity and 4 to 6 are acceleration. generateXLAccVel fills them
        ' from s_Vx, s_Vy, s_Vz and then s_Ax, s_Ay, s_Az, so this label order has to match that
        ' data order.
        s_Responsename3(1) = "Vel x"
        s_Responsename3(2) = "Vel y"
        s_Responsename3(3) = "Vel z"
        s_Responsename3(4) = "Acc X"
        s_Responsename3(5) = "Acc Y"
        s_Responsename3(6) = "Acc Z"
        '   Acceleration Unit
        If i_Unit = 0 Then
            s_ResponseUnit3(0) = "(s)"
            ' Velocity labels are per second and acceleration labels per second squared, written
            ' as /s/s. The metric branch below uses the same pattern with metres.
            s_ResponseUnit3(1) = "(in/s)"
            s_ResponseUnit3(2) = "(in/s)"
            s_ResponseUnit3(3) = "(in/s)"
            s_ResponseUnit3(4) = "(in/s/s)"
            s_ResponseUnit3(5) = "(in/s/s)"
            s_ResponseUnit3(6) = "(in/s/s)"
        ElseIf i_Unit = 1 Then
            s_ResponseUnit3(0) = "(s)"
            s_ResponseUnit3(1) = "(m/s)"
            s_ResponseUnit3(2) = "(m/s)"
            s_ResponseUnit3(3) = "(m/s)"
            s_ResponseUnit3(4) = "(m/s/s)"
            s_ResponseUnit3(5) = "(m/s/s)"
            s_ResponseUnit3(6) = "(m/s/s)"
        End If

        '---------------------------------------------------------------------------------
        '   Displacement History
        '---------------------------------------------------------------------------------
        s_Sheetname(3) = "Displacement History"
        ' Displacement file: fourth slot of s_Filename, saved last by generateXLDisp.
        s_Filename(3) = Outpath & "\" & s_ProjectName & "_Disp.xls"

        '   Displacement Excel Column title Parameter
        s_Responsename4(0) = "Time"
        s_Responsename4(1) = "Disp X"
        s_Responsename4(2) = "Disp Y"
        s_Responsename4(3) = "Disp Z"
        ' Slots 4 to 6 are blank because only three displacement components exist. generateXLDisp
        ' writes header and data cells for columns 0 to 3 only, so these blanks never reach the
        ' sheet.
        s_Responsename4(4) = ""
        s_Responsename4(5) = ""
        s_Responsename4(6) = ""

        '   Displacement Unit
        If i_Unit = 0 Then
            s_ResponseUnit4(0) = "(s)"
            ' Inch labels for unit 0 and metre labels for unit 1. The blank slots 4 to 6 mirror
            ' the blank titles above.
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

    End Sub 'GetGenVar()

    ''' <summary>
    ''' Reads the point and time-step counts from DynamicResponseVar. ReDefineVar sizes its arrays
    ''' from these counts, and the generateXL loops are bounded by them, so this must run before
    ''' both. A zero count makes ReDefineVar ask for an upper bound of -1, which VB accepts as an
    ''' empty array.
    ''' </summary>
    Sub GetNoofTimePoints()
        i_Noofpoints = DynamicResponseVar.iNoofPoints
        i_Nooftime = DynamicResponseVar.iNoofTime


    End Sub 'GetNoofTimePoints()

    ''' <summary>
    ''' Allocates each response array as (points, time steps) with upper bounds one less than the
    ''' counts. For 3 points and 200 steps, every 2-D array gets bounds (2, 199), which is 600
    ''' strings. ReDim without Preserve drops any earlier contents, and GetRespnseVar later assigns
    ''' other arrays to these same fields.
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


        ' Coordinates, point numbers and layer numbers have one entry per point, and s_Time has
        ' one per time step. This matches how the generateXL routines index them by k and by l.
        ReDim s_z(i_Noofpoints - 1)
        ReDim s_x(i_Noofpoints - 1)
        ReDim s_y(i_Noofpoints - 1)

        ReDim s_PointNo(i_Noofpoints - 1)
        ReDim s_LayerNo(i_Noofpoints - 1)
        ReDim s_Time(i_Nooftime - 1)

    End Sub 'ReDefineVar()

    ''' <summary>
    ''' Sets every response, coordinate, label and time field from the matching member of
    ''' DynamicResponseVar. The generateXL loops index these arrays up to i_Noofpoints - 1 and
    ''' i_Nooftime - 1, so the arrays obtained here must have at least those bounds.
    ''' </summary>
    Sub GetRespnseVar()
        s_Ax = DynamicResponseVar.sAx
        s_Ay = DynamicResponseVar.sAy
        s_Az = DynamicResponseVar.sAz

        s_Vx = DynamicResponseVar.sVx
        s_Vy = DynamicResponseVar.sVy
        s_Vz = DynamicResponseVar.sVz

        s_Sxx = DynamicResponseVar.sSxx
        s_Syy = DynamicResponseVar.sSyy
        s_Szz = DynamicResponseVar.sSzz
        s_Txy = DynamicResponseVar.sTxy
        s_Txz = DynamicResponseVar.sTxz
        s_Tyz = DynamicResponseVar.sTyz

        s_exx = DynamicResponseVar.sexx
        s_eyy = DynamicResponseVar.seyy
        s_ezz = DynamicResponseVar.sezz
        s_gxy = DynamicResponseVar.sgxy
        s_gxz = DynamicResponseVar.sgxz
        s_gyz = DynamicResponseVar.sgyz

        s_dx = DynamicResponseVar.sDx
        s_dy = DynamicResponseVar.sDy
        s_dz = DynamicResponseVar.sDz

        s_x = DynamicResponseVar.sX
        s_y = DynamicResponseVar.sY
        s_z = DynamicResponseVar.sZ

        ' Point and layer numbers are indexed by point only and are written once per block header,
        ' not once per data row.
        s_LayerNo = DynamicResponseVar.sLayerNo
        s_PointNo = DynamicResponseVar.sPointNo
        ' Time is a single vector shared by all points and indexed by step only, so every point's
        ' history in every workbook is written against the same time column.
        s_Time = DynamicResponseVar.sTime

    End Sub

    ''' <summary>
    ''' Clears the point, layer and time labels and sets both counts to zero. The response arrays,
    ''' labels, paths, fonts and wb stay as they are. Until GetNoofTimePoints and GetRespnseVar run
    ''' again, a generateXL routine writes no blocks and saves a workbook that holds only the
    ''' pre-built empty grid.
    ''' </summary>
    Sub DeleteVar()

        s_PointNo = Nothing
        s_LayerNo = Nothing
        s_Time = Nothing
        ' With both counts at zero, the generateXL loops become For 0 To -1, which never runs, so
        ' nothing is read from the cleared arrays.
        i_Noofpoints = 0
        i_Nooftime = 0

    End Sub 'DeleteVar()

    ''' <summary>
    ''' Starts a new empty HSSF workbook in wb. Whatever was built in the previous wb is dropped, so
    ''' each generateXL routine must reach SaveXLFile before the next one starts. The fonts made by
    ''' SetFont belong to the old workbook and have to be created again.
    ''' </summary>
    Sub InitializeWorkbook()
        wb = New HSSFWorkbook()
        ' Document summary and summary property sets are attached with fixed text, so every saved
        ' file carries the same company and subject properties whatever its content.
        Dim dsi As DocumentSummaryInformation = PropertySetFactory.CreateDocumentSummaryInformation()
        dsi.Company = "NPOI Team"
        wb.DocumentSummaryInformation = dsi

        Dim si As SummaryInformation = PropertySetFactory.CreateSummaryInformation()
        si.Subject = "NPOI SDK Example"
        wb.SummaryInformation = si
    End Sub 'InitializeWorkbook()


    ''' <summary>
    ''' Writes the current wb to the given path. FileMode.Create makes a new file or truncates an
    ''' existing one. A folder that does not exist, or a file held open by another program, makes
    ''' the FileStream constructor throw, and in that case nothing is written.
    ''' </summary>
    Sub SaveXLFile(ByVal s_filename As String)
        Dim file As New FileStream(s_filename, FileMode.Create)
        wb.Write(file)
        ' Close flushes the written bytes and releases the file handle, so the file can be opened
        ' again as soon as this returns.
        file.Close()
    End Sub

    ''' <summary>
    ''' Builds and saves the stress workbook. Each point gets its own run of 47-row blocks: a header
    ''' in rows 0 to 6 of a block, then up to 40 time steps in rows 7 to 46. For 2 points and 100
    ''' steps, point 0 fills blocks 0, 1 and 2 with 40, 40 and 20 data rows, and point 1 starts at
    ''' block 3, sheet row 141. Any early exit or exception leaves the stress file on disk
    ''' untouched.
    ''' </summary>
    Sub generateXLStress()
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim rowNo As Integer
        Dim rowincr As Integer
        Dim dataincr As Integer
        Dim cell As HSSFCell
        Dim ws As HSSFSheet

        '------------------------------------------------------------
        If Globvar_frm01.iCANCELBG = 1000 Then


            ' When the flag already holds 1000 on entry, this records it in iCANCELWRITEXLINPUT
            ' and returns before a workbook is created, so the previous wb and any earlier file
            ' stay as they were.
            Globvar_frm01.iCANCELWRITEXLINPUT = 1

            Exit Sub
        End If

        '---------------------------------------------------------------



        InitializeWorkbook()
        ' The tab name comes from this literal. s_Sheetname(0) holds the same words but supplies
        ' only the block titles.
        ws = wb.CreateSheet("Stress History")


        ' With gridlines hidden, the only lines in the displayed and printed sheet are the borders
        ' drawn by the style helpers.
        ws.DisplayGridlines = False
        ' SetFont must come after InitializeWorkbook, because it creates font1 to font8 inside the
        ' new wb, and every style helper called below assigns those records to cells of this
        ' workbook.
        SetFont()
        ws.Footer.Left = "3D-Move Analysis"
        ' &P is the Excel header and footer code for the current page number, so each printed page
        ' is numbered in the centre of its footer.
        ws.Footer.Center = "&P"
        ws.Footer.Right = "Output Summary"
        ' The footer margin and the four page margins set next are in inches, the unit of Excel
        ' page setup.
        ws.PrintSetup.FooterMargin = 0.3


        ws.SetMargin(MarginType.LeftMargin, 0.75)
        ws.SetMargin(MarginType.RightMargin, 0.6)
        ws.SetMargin(MarginType.TopMargin, 0.7)
        ws.SetMargin(MarginType.BottomMargin, 0.5)

        '----------------------------------------------------------------
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        '----------------------------------------------------------------
        For i = 0 To 60
            ' Pre-builds rows 0 to 60 and columns 0 to 60, a grid of 61 × 61 cells, with a row
            ' height of 15 points. Rows from 61 on are not touched by this loop, so they keep the
            ' default height when the data reaches them.
            For j = 0 To 60
                ws.GetOrCreateRow(i).CreateCell(j)
                ws.GetOrCreateRow(i).HeightInPoints = 15
            Next
        Next i

        '--------------------------------------
        ws.SetColumnWidth(0, 3072)
        ' Together with column 0, columns 0 to 7 all get width 3072. Widths are in 1/256 of a
        ' character, so that is 12 characters each. Columns 0 to 6 receive data.
        ws.SetColumnWidth(1, 3072)
        ws.SetColumnWidth(2, 3072)
        ws.SetColumnWidth(3, 3072)
        ws.SetColumnWidth(4, 3072)
        ws.SetColumnWidth(5, 3072)
        ws.SetColumnWidth(6, 3072)
        ws.SetColumnWidth(7, 3072)

        '--------------------------------------------
        If Globvar_frm01.iCANCELBG = 1000 Then

            ' Checks made before the data loop record a stop in iCANCELWRITEXLINPUT; checks inside
            ' the loop use iCANCELOUTPUT. In both cases the routine returns without reaching
            ' SaveXLFile.
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' rowNo is the block index, so a block starts at sheet row rowNo × 47. rowincr counts the
        ' rows used in the current block, including its 7 header rows. dataincr is the offset of
        ' the data row from block row 7. Starting rowincr at 0 makes the first pass write a
        ' header.
        rowNo = 0
        rowincr = 0
        ' s_data holds the seven rebuilt strings of one time step, time first and then the six
        ' components, in the column order of s_Responsename1.
        Dim s_data(6) As String
        dataincr = 0

        '------------------------------------------------
        For k = 0 To i_Noofpoints - 1
            ' Points are the outer loop and time steps the inner one, so all steps of a point are
            ' written before the next point starts. Each point's history runs down the sheet in
            ' consecutive blocks.
            For l = 0 To i_Nooftime - 1

                ' A header is written at the start of every block. rowincr is 0 after a block
                ' fills up or after the previous point ends, and l = 0 marks a new point. Setting
                ' rowincr to 7 accounts for header rows 0 to 6, which leaves 47 - 7 = 40 data rows
                ' before the next block.
                If rowincr = 0 Or l = 0 Then
                    rowincr = 7
                    ' Block rowNo occupies rows rowNo * 47 to rowNo * 47 + 46. For rowNo = 2, the
                    ' title is at row 94, the point values at 97, the column labels at 99, their
                    ' units at 100 and the data from 101.
                    cell = ws.GetOrCreateRow(rowNo * 47).CreateCell(0)
                    cell.SetCellValue(s_Sheetname(0))
                    ' BoldUnTextFontL gives the title bold, single-underlined, 11-point,
                    ' left-aligned text with no border.
                    BoldUnTextFontL(wb, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    '--------------------------------------------------------------------
                    cell = ws.GetOrCreateRow(2 + rowNo * 47).CreateCell(0)
                    ' Rows 2 and 3 of each block form a small table naming the point, with labels
                    ' in row 2 and values in row 3. The table is repeated in every block, so a
                    ' point whose history spans three blocks shows its number three times.
                    cell.SetCellValue("Point No")
                    ThinBorderTaBoldText(ws, cell)
                    cell = ws.GetOrCreateRow(2 + rowNo * 47).CreateCell(1)
                    cell.SetCellValue("Layer No")
                    ThinBorderTaBoldText(ws, cell)

                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If


                    ' Coordinate labels depend on i_Unit. For any value other than 0 or 1, columns
                    ' 2 and 3 of this row get neither text nor borders, while the coordinate
                    ' values below are still written.
                    If i_Unit = 0 Then

                        cell = ws.GetOrCreateRow(2 + rowNo * 47).CreateCell(2)
                        cell.SetCellValue("Y-Coord (in)")
                        ThinBorderTaBoldText(ws, cell)
                        cell = ws.GetOrCreateRow(2 + rowNo * 47).CreateCell(3)
                        cell.SetCellValue("Z-Coord (in)")
                        ThinBorderTaBoldText(ws, cell)
                    ElseIf i_Unit = 1 Then
                        cell = ws.GetOrCreateRow(2 + rowNo * 47).CreateCell(2)
                        cell.SetCellValue("Y-Coord (m)")
                        ThinBorderTaBoldText(ws, cell)
                        cell = ws.GetOrCreateRow(2 + rowNo * 47).CreateCell(3)
                        cell.SetCellValue("Z-Coord (m)")
                        ThinBorderTaBoldText(ws, cell)

                    End If

                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(3 + rowNo * 47).CreateCell(0)
                    ' CInt stores the point label as an integer cell. Text that is not numeric
                    ' throws InvalidCastException and ends the routine before saving. A fractional
                    ' value is rounded to the nearest integer, with halves going to the even
                    ' neighbour.
                    cell.SetCellValue(CInt(s_PointNo(k)))

                    ThinBorderTaNText(ws, cell)
                    cell = ws.GetOrCreateRow(3 + rowNo * 47).CreateCell(1)
                    cell.SetCellValue(CInt(s_LayerNo(k)))
                    ThinBorderTaNText(ws, cell)

                    cell = ws.GetOrCreateRow(3 + rowNo * 47).CreateCell(2)
                    ' Coordinates are parsed in the invariant culture, the engine's form, so a
                    ' fractional value such as a depth of 0.05 m keeps its decimals in any culture.
                    cell.SetCellValue(Double.Parse(s_y(k), Globalization.CultureInfo.InvariantCulture))
                    ThinBorderTaNText(ws, cell)
                    cell = ws.GetOrCreateRow(3 + rowNo * 47).CreateCell(3)
                    cell.SetCellValue(Double.Parse(s_z(k), Globalization.CultureInfo.InvariantCulture))
                    ThinBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(5 + rowNo * 47).CreateCell(0)
                    ' Row 5 carries the column titles with top, left and right borders and a grey
                    ' fill. Row 6 carries the units with bottom, left and right borders, so each
                    ' title and its unit read as one shaded box.
                    cell.SetCellValue(s_Responsename1(0))
                    ThinTopBorderTaNText(ws, cell)

                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(5 + rowNo * 47).CreateCell(1)
                    cell.SetCellValue(s_Responsename1(1))
                    ThinTopBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(5 + rowNo * 47).CreateCell(2)
                    cell.SetCellValue(s_Responsename1(2))
                    ThinTopBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If


                    cell = ws.GetOrCreateRow(5 + rowNo * 47).CreateCell(3)
                    cell.SetCellValue(s_Responsename1(3))
                    ThinTopBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(5 + rowNo * 47).CreateCell(4)
                    cell.SetCellValue(s_Responsename1(4))
                    ThinTopBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(5 + rowNo * 47).CreateCell(5)
                    cell.SetCellValue(s_Responsename1(5))
                    ThinTopBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(5 + rowNo * 47).CreateCell(6)
                    cell.SetCellValue(s_Responsename1(6))
                    ThinTopBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(6 + rowNo * 47).CreateCell(0)
                    ' Units come from s_ResponseUnit1, which GetGenVar fills only for i_Unit 0 or
                    ' 1. The time unit in slot 0 is seconds in both cases.
                    cell.SetCellValue(s_ResponseUnit1(0))
                    ThinBottomBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(6 + rowNo * 47).CreateCell(1)
                    cell.SetCellValue(s_ResponseUnit1(1))
                    ThinBottomBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(6 + rowNo * 47).CreateCell(2)
                    cell.SetCellValue(s_ResponseUnit1(2))


                    ThinBottomBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(6 + rowNo * 47).CreateCell(3)
                    cell.SetCellValue(s_ResponseUnit1(3))
                    ThinBottomBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(6 + rowNo * 47).CreateCell(4)
                    cell.SetCellValue(s_ResponseUnit1(4))
                    ThinBottomBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(6 + rowNo * 47).CreateCell(5)
                    cell.SetCellValue(s_ResponseUnit1(5))
                    ThinBottomBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(6 + rowNo * 47).CreateCell(6)
                    cell.SetCellValue(s_ResponseUnit1(6))
                    ThinBottomBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If


                End If
                ' Every value goes through ScientificNumber, so each time and response string must
                ' have the "[sign].digits[E±exp]" shape that function expects. Any other shape
                ' throws there or in the Double.Parse calls below.
                s_data(0) = ScientificNumber(4, s_Time(l))
                s_data(1) = ScientificNumber(4, s_Sxx(k, l))
                s_data(2) = ScientificNumber(4, s_Syy(k, l))
                s_data(3) = ScientificNumber(4, s_Szz(k, l))
                '---------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                ' The shear components are rebuilt only after the flag check that follows the
                ' normal components. A stop between the two groups leaves s_data half filled, and
                ' nothing from this step is written to the sheet.
                s_data(4) = ScientificNumber(4, s_Txy(k, l))
                s_data(5) = ScientificNumber(4, s_Txz(k, l))
                s_data(6) = ScientificNumber(4, s_Tyz(k, l))
                '---------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                ' Data row for this step: block row 7 plus dataincr. For rowNo = 1 and dataincr =
                ' 39 it is 47 + 7 + 39 = 93, the last row of block 1. The next step then starts
                ' block 2 with its header at row 94.
                cell = ws.GetOrCreateRow(7 + rowNo * 47 + dataincr).CreateCell(0)
                ' Double.Parse turns the rebuilt string, whose decimal point is always ".", into a
                ' number in the invariant culture, so Excel stores a numeric cell rather than text.
                ' A string it cannot parse throws FormatException and ends the export without saving.
                cell.SetCellValue(Double.Parse(s_data(0), Globalization.CultureInfo.InvariantCulture))
                ThinBorderTaNText(ws, cell)
                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(7 + rowNo * 47 + dataincr).CreateCell(1)
                cell.SetCellValue(Double.Parse(s_data(1), Globalization.CultureInfo.InvariantCulture))
                ThinBorderTaNText(ws, cell)
                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(7 + rowNo * 47 + dataincr).CreateCell(2)
                cell.SetCellValue(Double.Parse(s_data(2), Globalization.CultureInfo.InvariantCulture))
                ThinBorderTaNText(ws, cell)
                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(7 + rowNo * 47 + dataincr).CreateCell(3)
                cell.SetCellValue(Double.Parse(s_data(3), Globalization.CultureInfo.InvariantCulture))
                ThinBorderTaNText(ws, cell)
                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(7 + rowNo * 47 + dataincr).CreateCell(4)
                cell.SetCellValue(Double.Parse(s_data(4), Globalization.CultureInfo.InvariantCulture))
                ThinBorderTaNText(ws, cell)
                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(7 + rowNo * 47 + dataincr).CreateCell(5)
                cell.SetCellValue(Double.Parse(s_data(5), Globalization.CultureInfo.InvariantCulture))
                ThinBorderTaNText(ws, cell)
                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(7 + rowNo * 47 + dataincr).CreateCell(6)
                cell.SetCellValue(Double.Parse(s_data(6), Globalization.CultureInfo.InvariantCulture))
                ThinBorderTaNText(ws, cell)
                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If

                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If

                '------------------------------------------------
                dataincr = dataincr + 1
                ' Both counters advance together, so within a block rowincr always equals 7 +
                ' dataincr.
                rowincr = rowincr + 1

                ' A full block (rowincr 47, that is 40 data rows) or the last step of a point
                ' moves on to the next block and resets both counters, so the next pass writes a
                ' fresh header. When the 40th row is also the last step, only the first branch
                ' runs and rowNo advances once. With exactly 40 steps, each point takes one block.
                If rowincr = 47 Then
                    rowincr = 0
                    rowNo = rowNo + 1
                    dataincr = 0
                ElseIf l = i_Nooftime - 1 Then
                    rowincr = 0
                    rowNo = rowNo + 1
                    dataincr = 0
                Else

                End If

            Next l
        Next k
        ' Reached only after every point and step is written. For 5 points × 100 steps the sheet
        ' holds 15 blocks, with the last data row at 14 × 47 + 7 + 19 = 684. The .xls format
        ' allows at most 65,536 rows per sheet, so the number of blocks times 47 has to stay
        ' within that.
        SaveXLFile(s_Filename(0))
    End Sub 'GenerateXLStress()


    ''' <summary>
    ''' Builds and saves the strain workbook in the same 47-row block layout, with normal strains in
    ''' columns 1 to 3 and shear strains in 4 to 6. For one point with 81 steps, the data take
    ''' blocks 0, 1 and 2 with 40, 40 and 1 rows, the last at sheet row 94 + 7 = 101.
    ''' </summary>
    Sub generateXLStrain()
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim rowNo As Integer
        Dim rowincr As Integer
        Dim dataincr As Integer
        Dim cell As HSSFCell
        Dim ws As HSSFSheet
        '------------------------------------------------------------
        If Globvar_frm01.iCANCELBG = 1000 Then


            ' A stop flagged before any work returns here with no workbook created, so the stress
            ' workbook built just before remains in wb until the next InitializeWorkbook.
            Globvar_frm01.iCANCELWRITEXLINPUT = 1

            Exit Sub
        End If

        '---------------------------------------------------------------



        InitializeWorkbook()
        ' Tab name given as a literal. s_Sheetname(1) supplies only the block title text.
        ws = wb.CreateSheet("Strain History")


        ws.DisplayGridlines = False
        ' Fonts are recreated for this workbook. The records made during the stress export belong
        ' to the replaced wb and cannot style these cells.
        SetFont()
        ws.Footer.Left = "3D-Move Analysis"
        ws.Footer.Center = "&P"
        ' The right footer text is a fixed literal for this workbook and appears on every printed
        ' page beside the page number.
        ws.Footer.Right = "Input Summary"
        ws.PrintSetup.FooterMargin = 0.3


        ws.SetMargin(MarginType.LeftMargin, 0.75)
        ws.SetMargin(MarginType.RightMargin, 0.6)
        ws.SetMargin(MarginType.TopMargin, 0.7)
        ws.SetMargin(MarginType.BottomMargin, 0.5)

        '----------------------------------------------------------------
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        '----------------------------------------------------------------
        For i = 0 To 60
            For j = 0 To 60
                ' The same 61 × 61 pre-built grid as in the stress sheet. Rows 0 to 60 get
                ' 15-point height, and later writes in this range create their cells again.
                ws.GetOrCreateRow(i).CreateCell(j)
                ws.GetOrCreateRow(i).HeightInPoints = 15
            Next
        Next i

        '--------------------------------------
        ws.SetColumnWidth(0, 3072)
        ws.SetColumnWidth(1, 3072)
        ws.SetColumnWidth(2, 3072)
        ws.SetColumnWidth(3, 3072)
        ws.SetColumnWidth(4, 3072)
        ws.SetColumnWidth(5, 3072)
        ws.SetColumnWidth(6, 3072)
        ws.SetColumnWidth(7, 3072)

        '--------------------------------------------
        If Globvar_frm01.iCANCELBG = 1000 Then

            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' The counters are local and start from zero here, so the strain sheet's block numbering
        ' does not depend on the stress sheet written before it.
        rowNo = 0
        rowincr = 0
        Dim s_data(6) As String
        dataincr = 0

        '------------------------------------------------
        For k = 0 To i_Noofpoints - 1
            ' Inner loop over time steps. Each step reads s_Time(l) and the six strain values of
            ' point k at step l.
            For l = 0 To i_Nooftime - 1

                ' Same header trigger as the stress sheet: a new block after 40 data rows, or a
                ' new point when l = 0.
                If rowincr = 0 Or l = 0 Then
                    rowincr = 7
                    cell = ws.GetOrCreateRow(rowNo * 47).CreateCell(0)
                    cell.SetCellValue(s_Sheetname(1))
                    BoldUnTextFontL(wb, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    '--------------------------------------------------------------------
                    cell = ws.GetOrCreateRow(2 + rowNo * 47).CreateCell(0)
                    cell.SetCellValue("Point No")
                    ThinBorderTaBoldText(ws, cell)
                    cell = ws.GetOrCreateRow(2 + rowNo * 47).CreateCell(1)
                    cell.SetCellValue("Layer No")
                    ThinBorderTaBoldText(ws, cell)

                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If


                    If i_Unit = 0 Then

                        cell = ws.GetOrCreateRow(2 + rowNo * 47).CreateCell(2)
                        cell.SetCellValue("Y-Coord (in)")
                        ThinBorderTaBoldText(ws, cell)
                        cell = ws.GetOrCreateRow(2 + rowNo * 47).CreateCell(3)
                        cell.SetCellValue("Z-Coord (in)")
                        ThinBorderTaBoldText(ws, cell)
                    ElseIf i_Unit = 1 Then
                        cell = ws.GetOrCreateRow(2 + rowNo * 47).CreateCell(2)
                        cell.SetCellValue("Y-Coord (m)")
                        ThinBorderTaBoldText(ws, cell)
                        cell = ws.GetOrCreateRow(2 + rowNo * 47).CreateCell(3)
                        cell.SetCellValue("Z-Coord (m)")
                        ThinBorderTaBoldText(ws, cell)

                    End If

                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(3 + rowNo * 47).CreateCell(0)
                    ' CInt converts the point and layer labels to integer cells. Non-numeric text
                    ' throws InvalidCastException before the strain file is saved.
                    cell.SetCellValue(CInt(s_PointNo(k)))

                    ThinBorderTaNText(ws, cell)
                    cell = ws.GetOrCreateRow(3 + rowNo * 47).CreateCell(1)
                    cell.SetCellValue(CInt(s_LayerNo(k)))
                    ThinBorderTaNText(ws, cell)

                    cell = ws.GetOrCreateRow(3 + rowNo * 47).CreateCell(2)
                    ' Coordinates are parsed in the invariant culture as in the stress sheet. A
                    ' Nothing entry makes Double.Parse throw ArgumentNullException.
                    cell.SetCellValue(Double.Parse(s_y(k), Globalization.CultureInfo.InvariantCulture))
                    ThinBorderTaNText(ws, cell)
                    cell = ws.GetOrCreateRow(3 + rowNo * 47).CreateCell(3)
                    cell.SetCellValue(Double.Parse(s_z(k), Globalization.CultureInfo.InvariantCulture))
                    ThinBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(5 + rowNo * 47).CreateCell(0)
                    ' Column titles come from s_Responsename2: time, three normal strains, then
                    ' three shear strains, matching the order in which s_data is filled below.
                    cell.SetCellValue(s_Responsename2(0))
                    ThinTopBorderTaNText(ws, cell)

                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(5 + rowNo * 47).CreateCell(1)
                    cell.SetCellValue(s_Responsename2(1))
                    ThinTopBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(5 + rowNo * 47).CreateCell(2)
                    cell.SetCellValue(s_Responsename2(2))
                    ThinTopBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If


                    cell = ws.GetOrCreateRow(5 + rowNo * 47).CreateCell(3)
                    cell.SetCellValue(s_Responsename2(3))
                    ThinTopBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(5 + rowNo * 47).CreateCell(4)
                    cell.SetCellValue(s_Responsename2(4))
                    ThinTopBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(5 + rowNo * 47).CreateCell(5)
                    cell.SetCellValue(s_Responsename2(5))
                    ThinTopBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(5 + rowNo * 47).CreateCell(6)
                    cell.SetCellValue(s_Responsename2(6))
                    ThinTopBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(6 + rowNo * 47).CreateCell(0)
                    ' Strain units are always set by GetGenVar, so unlike the other workbooks this
                    ' row is labelled even when i_Unit is neither 0 nor 1.
                    cell.SetCellValue(s_ResponseUnit2(0))
                    ThinBottomBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(6 + rowNo * 47).CreateCell(1)
                    cell.SetCellValue(s_ResponseUnit2(1))
                    ThinBottomBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(6 + rowNo * 47).CreateCell(2)
                    cell.SetCellValue(s_ResponseUnit2(2))


                    ThinBottomBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(6 + rowNo * 47).CreateCell(3)
                    cell.SetCellValue(s_ResponseUnit2(3))
                    ThinBottomBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(6 + rowNo * 47).CreateCell(4)
                    cell.SetCellValue(s_ResponseUnit2(4))
                    ThinBottomBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(6 + rowNo * 47).CreateCell(5)
                    cell.SetCellValue(s_ResponseUnit2(5))
                    ThinBottomBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(6 + rowNo * 47).CreateCell(6)
                    cell.SetCellValue(s_ResponseUnit2(6))
                    ThinBottomBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If


                End If
                ' Each strain string is rebuilt by ScientificNumber and parsed back below, so the
                ' cell holds a number with at most four mantissa digits.
                s_data(0) = ScientificNumber(4, s_Time(l))
                s_data(1) = ScientificNumber(4, s_exx(k, l))
                s_data(2) = ScientificNumber(4, s_eyy(k, l))
                s_data(3) = ScientificNumber(4, s_ezz(k, l))
                '---------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                ' Shear strains fill slots 4 to 6 for columns 4 to 6, after the normal strains in
                ' slots 1 to 3.
                s_data(4) = ScientificNumber(4, s_gxy(k, l))
                s_data(5) = ScientificNumber(4, s_gxz(k, l))
                s_data(6) = ScientificNumber(4, s_gyz(k, l))
                '---------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                ' Data row = 7 + rowNo × 47 + dataincr. For the 41st step of the only point (rowNo
                ' = 1, dataincr = 0) this is row 54.
                cell = ws.GetOrCreateRow(7 + rowNo * 47 + dataincr).CreateCell(0)
                cell.SetCellValue(Double.Parse(s_data(0), Globalization.CultureInfo.InvariantCulture))
                ThinBorderTaNText(ws, cell)
                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(7 + rowNo * 47 + dataincr).CreateCell(1)
                cell.SetCellValue(Double.Parse(s_data(1), Globalization.CultureInfo.InvariantCulture))
                ThinBorderTaNText(ws, cell)
                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(7 + rowNo * 47 + dataincr).CreateCell(2)
                cell.SetCellValue(Double.Parse(s_data(2), Globalization.CultureInfo.InvariantCulture))
                ThinBorderTaNText(ws, cell)
                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(7 + rowNo * 47 + dataincr).CreateCell(3)
                cell.SetCellValue(Double.Parse(s_data(3), Globalization.CultureInfo.InvariantCulture))
                ThinBorderTaNText(ws, cell)
                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(7 + rowNo * 47 + dataincr).CreateCell(4)
                cell.SetCellValue(Double.Parse(s_data(4), Globalization.CultureInfo.InvariantCulture))
                ThinBorderTaNText(ws, cell)
                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(7 + rowNo * 47 + dataincr).CreateCell(5)
                cell.SetCellValue(Double.Parse(s_data(5), Globalization.CultureInfo.InvariantCulture))
                ThinBorderTaNText(ws, cell)
                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(7 + rowNo * 47 + dataincr).CreateCell(6)
                cell.SetCellValue(Double.Parse(s_data(6), Globalization.CultureInfo.InvariantCulture))
                ThinBorderTaNText(ws, cell)
                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If

                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If

                '------------------------------------------------
                dataincr = dataincr + 1
                ' rowincr tracks rows used in the block and reaches 47 after 40 steps, when the
                ' check below moves to the next block.
                rowincr = rowincr + 1

                ' Advances to a new block when this block is full or the point's last step was
                ' written, and resets both counters so the next header starts at row rowNo × 47.
                If rowincr = 47 Then
                    rowincr = 0
                    rowNo = rowNo + 1
                    dataincr = 0
                ElseIf l = i_Nooftime - 1 Then
                    rowincr = 0
                    rowNo = rowNo + 1
                    dataincr = 0
                Else

                End If

            Next l
        Next k
        ' Saved only after all points are written. An exit on the flag or any exception earlier
        ' leaves the strain file from an earlier run as it was.
        SaveXLFile(s_Filename(1))

    End Sub 'GenerateXLStrain()

    ''' <summary>
    ''' Builds and saves the velocity and acceleration workbook in the same block layout, with
    ''' velocities in columns 1 to 3 and accelerations in columns 4 to 6. For a point with 45 steps,
    ''' block 0 holds 40 rows and block 1 holds the other 5 at sheet rows 54 to 58.
    ''' </summary>
    Sub generateXLAccVel()
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim rowNo As Integer
        Dim rowincr As Integer
        Dim dataincr As Integer
        Dim cell As HSSFCell
        Dim ws As HSSFSheet
        '------------------------------------------------------------
        If Globvar_frm01.iCANCELBG = 1000 Then


            ' A stop flagged before any work returns with no new workbook and no save, so the
            ' velocity and acceleration file keeps its earlier content.
            Globvar_frm01.iCANCELWRITEXLINPUT = 1

            Exit Sub
        End If

        '---------------------------------------------------------------



        InitializeWorkbook()
        ' The tab gets this short literal, while the longer s_Sheetname(2) text appears as the
        ' title of each block.
        ws = wb.CreateSheet("AccVel History")


        ws.DisplayGridlines = False
        ' SetFont comes right after InitializeWorkbook so that font1 to font8 are records of this
        ' new wb before any helper styles a cell.
        SetFont()
        ws.Footer.Left = "3D-Move Analysis"
        ws.Footer.Center = "&P"
        ws.Footer.Right = "Input Summary"
        ws.PrintSetup.FooterMargin = 0.3


        ws.SetMargin(MarginType.LeftMargin, 0.75)
        ws.SetMargin(MarginType.RightMargin, 0.6)
        ws.SetMargin(MarginType.TopMargin, 0.7)
        ws.SetMargin(MarginType.BottomMargin, 0.5)

        '----------------------------------------------------------------
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        '----------------------------------------------------------------
        For i = 0 To 60
            For j = 0 To 60
                ' Pre-builds rows and columns 0 to 60 with 15-point rows. The header and data
                ' writes below create their cells again in these rows.
                ws.GetOrCreateRow(i).CreateCell(j)
                ws.GetOrCreateRow(i).HeightInPoints = 15
            Next
        Next i

        '--------------------------------------
        ws.SetColumnWidth(0, 3072)
        ws.SetColumnWidth(1, 3072)
        ws.SetColumnWidth(2, 3072)
        ws.SetColumnWidth(3, 3072)
        ws.SetColumnWidth(4, 3072)
        ws.SetColumnWidth(5, 3072)
        ws.SetColumnWidth(6, 3072)
        ws.SetColumnWidth(7, 3072)

        '--------------------------------------------
        If Globvar_frm01.iCANCELBG = 1000 Then

            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' Block index and row counters start from zero for this sheet, independent of the stress
        ' and strain sheets.
        rowNo = 0
        rowincr = 0
        Dim s_data(6) As String
        dataincr = 0

        '------------------------------------------------
        For k = 0 To i_Noofpoints - 1
            ' Steps run inside points, so each point's velocity and acceleration history occupies
            ' its own consecutive blocks.
            For l = 0 To i_Nooftime - 1

                ' A header is written for each new point (l = 0) and after every 40 data rows
                ' (rowincr reset to 0). Setting rowincr to 7 counts the seven header rows.
                If rowincr = 0 Or l = 0 Then
                    rowincr = 7
                    cell = ws.GetOrCreateRow(rowNo * 47).CreateCell(0)
                    ' Block title from s_Sheetname(2), written in the first column of the block's
                    ' first row.
                    cell.SetCellValue(s_Sheetname(2))
                    BoldUnTextFontL(wb, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    '--------------------------------------------------------------------
                    cell = ws.GetOrCreateRow(2 + rowNo * 47).CreateCell(0)
                    cell.SetCellValue("Point No")
                    ThinBorderTaBoldText(ws, cell)
                    cell = ws.GetOrCreateRow(2 + rowNo * 47).CreateCell(1)
                    cell.SetCellValue("Layer No")
                    ThinBorderTaBoldText(ws, cell)

                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If


                    If i_Unit = 0 Then

                        cell = ws.GetOrCreateRow(2 + rowNo * 47).CreateCell(2)
                        cell.SetCellValue("Y-Coord (in)")
                        ThinBorderTaBoldText(ws, cell)
                        cell = ws.GetOrCreateRow(2 + rowNo * 47).CreateCell(3)
                        cell.SetCellValue("Z-Coord (in)")
                        ThinBorderTaBoldText(ws, cell)
                    ElseIf i_Unit = 1 Then
                        cell = ws.GetOrCreateRow(2 + rowNo * 47).CreateCell(2)
                        cell.SetCellValue("Y-Coord (m)")
                        ThinBorderTaBoldText(ws, cell)
                        cell = ws.GetOrCreateRow(2 + rowNo * 47).CreateCell(3)
                        cell.SetCellValue("Z-Coord (m)")
                        ThinBorderTaBoldText(ws, cell)

                    End If

                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(3 + rowNo * 47).CreateCell(0)
                    ' Point and layer numbers are stored as integers through CInt. Text such as
                    ' "3" becomes 3, and non-numeric text throws InvalidCastException.
                    cell.SetCellValue(CInt(s_PointNo(k)))

                    ThinBorderTaNText(ws, cell)
                    cell = ws.GetOrCreateRow(3 + rowNo * 47).CreateCell(1)
                    cell.SetCellValue(CInt(s_LayerNo(k)))
                    ThinBorderTaNText(ws, cell)

                    cell = ws.GetOrCreateRow(3 + rowNo * 47).CreateCell(2)
                    ' Y and Z coordinates are parsed with the invariant culture, so a decimal
                    ' point is read as such in any system culture.
                    cell.SetCellValue(Double.Parse(s_y(k), Globalization.CultureInfo.InvariantCulture))
                    ThinBorderTaNText(ws, cell)
                    cell = ws.GetOrCreateRow(3 + rowNo * 47).CreateCell(3)
                    cell.SetCellValue(Double.Parse(s_z(k), Globalization.CultureInfo.InvariantCulture))
                    ThinBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(5 + rowNo * 47).CreateCell(0)
                    ' Titles follow s_Responsename3: time, three velocity components, then three
                    ' acceleration components. The data order below matches this.
                    cell.SetCellValue(s_Responsename3(0))
                    ThinTopBorderTaNText(ws, cell)

                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(5 + rowNo * 47).CreateCell(1)
                    cell.SetCellValue(s_Responsename3(1))
                    ThinTopBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(5 + rowNo * 47).CreateCell(2)
                    cell.SetCellValue(s_Responsename3(2))
                    ThinTopBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If


                    cell = ws.GetOrCreateRow(5 + rowNo * 47).CreateCell(3)
                    cell.SetCellValue(s_Responsename3(3))
                    ThinTopBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(5 + rowNo * 47).CreateCell(4)
                    cell.SetCellValue(s_Responsename3(4))
                    ThinTopBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(5 + rowNo * 47).CreateCell(5)
                    cell.SetCellValue(s_Responsename3(5))
                    ThinTopBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(5 + rowNo * 47).CreateCell(6)
                    cell.SetCellValue(s_Responsename3(6))
                    ThinTopBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(6 + rowNo * 47).CreateCell(0)
                    ' Units from s_ResponseUnit3 use in/s and in/s/s for unit 0 and m/s and m/s/s
                    ' for unit 1. Time is in seconds in both.
                    cell.SetCellValue(s_ResponseUnit3(0))
                    ThinBottomBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(6 + rowNo * 47).CreateCell(1)
                    cell.SetCellValue(s_ResponseUnit3(1))
                    ThinBottomBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(6 + rowNo * 47).CreateCell(2)
                    cell.SetCellValue(s_ResponseUnit3(2))


                    ThinBottomBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(6 + rowNo * 47).CreateCell(3)
                    cell.SetCellValue(s_ResponseUnit3(3))
                    ThinBottomBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(6 + rowNo * 47).CreateCell(4)
                    cell.SetCellValue(s_ResponseUnit3(4))
                    ThinBottomBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(6 + rowNo * 47).CreateCell(5)
                    cell.SetCellValue(s_ResponseUnit3(5))
                    ThinBottomBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(6 + rowNo * 47).CreateCell(6)
                    cell.SetCellValue(s_ResponseUnit3(6))
                    ThinBottomBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If


                End If
                s_data(0) = ScientificNumber(4, s_Time(l))
                ' Velocity components go into slots 1 to 3 and so into columns 1 to 3, under the
                ' Vel titles.
                s_data(1) = ScientificNumber(4, s_Vx(k, l))
                s_data(2) = ScientificNumber(4, s_Vy(k, l))
                s_data(3) = ScientificNumber(4, s_Vz(k, l))
                '---------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                ' Acceleration components go into slots 4 to 6 and so into columns 4 to 6, under
                ' the Acc titles.
                s_data(4) = ScientificNumber(4, s_Ax(k, l))
                s_data(5) = ScientificNumber(4, s_Ay(k, l))
                s_data(6) = ScientificNumber(4, s_Az(k, l))
                '---------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                ' Each cell gets the Double parsed from the rebuilt string in the invariant
                ' culture. A value ScientificNumber cannot shape correctly throws FormatException
                ' here, and no file is saved.
                cell = ws.GetOrCreateRow(7 + rowNo * 47 + dataincr).CreateCell(0)
                cell.SetCellValue(Double.Parse(s_data(0), Globalization.CultureInfo.InvariantCulture))
                ThinBorderTaNText(ws, cell)
                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(7 + rowNo * 47 + dataincr).CreateCell(1)
                cell.SetCellValue(Double.Parse(s_data(1), Globalization.CultureInfo.InvariantCulture))
                ThinBorderTaNText(ws, cell)
                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(7 + rowNo * 47 + dataincr).CreateCell(2)
                cell.SetCellValue(Double.Parse(s_data(2), Globalization.CultureInfo.InvariantCulture))
                ThinBorderTaNText(ws, cell)
                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(7 + rowNo * 47 + dataincr).CreateCell(3)
                cell.SetCellValue(Double.Parse(s_data(3), Globalization.CultureInfo.InvariantCulture))
                ThinBorderTaNText(ws, cell)
                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(7 + rowNo * 47 + dataincr).CreateCell(4)
                cell.SetCellValue(Double.Parse(s_data(4), Globalization.CultureInfo.InvariantCulture))
                ThinBorderTaNText(ws, cell)
                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(7 + rowNo * 47 + dataincr).CreateCell(5)
                cell.SetCellValue(Double.Parse(s_data(5), Globalization.CultureInfo.InvariantCulture))
                ThinBorderTaNText(ws, cell)
                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(7 + rowNo * 47 + dataincr).CreateCell(6)
                cell.SetCellValue(Double.Parse(s_data(6), Globalization.CultureInfo.InvariantCulture))
                ThinBorderTaNText(ws, cell)
                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If

                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If

                '------------------------------------------------
                dataincr = dataincr + 1
                ' The counters move in step: after the 40th data row of a block, rowincr is 47 and
                ' dataincr is 40.
                rowincr = rowincr + 1

                ' A full block, or the point's last step, ends the block. With 45 steps, the first
                ' branch fires at step 39 and the second at step 44.
                If rowincr = 47 Then
                    rowincr = 0
                    rowNo = rowNo + 1
                    dataincr = 0
                ElseIf l = i_Nooftime - 1 Then
                    rowincr = 0
                    rowNo = rowNo + 1
                    dataincr = 0
                Else

                End If

            Next l
        Next k
        ' Written only after every point is done. The fourth workbook, displacement, is built next
        ' in a fresh wb.
        SaveXLFile(s_Filename(2))
    End Sub 'GenerateXLAccVel()

    ''' <summary>
    ''' Builds and saves the displacement workbook with the same blocks, but only columns 0 to 3
    ''' carry headers and data. For 3 points × 10 steps, each point takes one block, and point 2's
    ''' data fill rows 101 to 110.
    ''' </summary>
    Sub generateXLDisp()
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim rowNo As Integer
        Dim rowincr As Integer
        Dim dataincr As Integer
        Dim cell As HSSFCell
        Dim ws As HSSFSheet
        '------------------------------------------------------------
        If Globvar_frm01.iCANCELBG = 1000 Then


            ' A stop flagged on entry returns before a workbook is created or saved.
            Globvar_frm01.iCANCELWRITEXLINPUT = 1

            Exit Sub
        End If

        '---------------------------------------------------------------

        InitializeWorkbook()

        ' The tab is named by this literal, and s_Sheetname(3) titles the blocks. Footer and
        ' gridline settings here come before SetFont, which has no effect on them.
        ws = wb.CreateSheet("Displacement History")
        ws.DisplayGridlines = False
        ws.Footer.Left = "3D-Move Analysis"
        ws.Footer.Center = "&P"
        ws.Footer.Right = "Input Summary"
        ws.PrintSetup.FooterMargin = 0.3

        ' SetFont only has to follow InitializeWorkbook. Its place after the footer setup still
        ' comes before the first style helper call.
        SetFont()

        ws.SetMargin(MarginType.LeftMargin, 0.75)
        ws.SetMargin(MarginType.RightMargin, 0.6)
        ws.SetMargin(MarginType.TopMargin, 0.7)
        ws.SetMargin(MarginType.BottomMargin, 0.5)

        '----------------------------------------------------------------
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If
        '----------------------------------------------------------------

        For i = 0 To 60
            ' Same 61 × 61 pre-built grid with 15-point rows as in the other sheets, although this
            ' sheet writes only columns 0 to 3.
            For j = 0 To 60
                ws.GetOrCreateRow(i).CreateCell(j)
                ws.GetOrCreateRow(i).HeightInPoints = 15
            Next
        Next i

        ws.SetColumnWidth(0, 3072)
        ws.SetColumnWidth(1, 3072)
        ws.SetColumnWidth(2, 3072)
        ws.SetColumnWidth(3, 3072)
        ws.SetColumnWidth(4, 3072)
        ws.SetColumnWidth(5, 3072)
        ws.SetColumnWidth(6, 3072)
        ws.SetColumnWidth(7, 3072)

        '--------------------------------------------
        If Globvar_frm01.iCANCELBG = 1000 Then

            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' Counters start fresh for this sheet, with block 0 at row 0.
        rowNo = 0
        rowincr = 0
        Dim s_data(6) As String
        dataincr = 0

        '------------------------------------------------
        For k = 0 To i_Noofpoints - 1
            ' Each step reads s_Time(l) and the three displacement values of point k.
            For l = 0 To i_Nooftime - 1

                ' Header on a new point or after 40 data rows. rowincr = 7 counts header rows 0 to
                ' 6 of the block.
                If rowincr = 0 Or l = 0 Then
                    rowincr = 7
                    cell = ws.GetOrCreateRow(rowNo * 47).CreateCell(0)
                    cell.SetCellValue(s_Sheetname(3))
                    BoldUnTextFontL(wb, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    '--------------------------------------------------------------------
                    cell = ws.GetOrCreateRow(2 + rowNo * 47).CreateCell(0)
                    cell.SetCellValue("Point No")
                    ThinBorderTaBoldText(ws, cell)
                    cell = ws.GetOrCreateRow(2 + rowNo * 47).CreateCell(1)
                    cell.SetCellValue("Layer No")
                    ThinBorderTaBoldText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If


                    If i_Unit = 0 Then

                        cell = ws.GetOrCreateRow(2 + rowNo * 47).CreateCell(2)
                        cell.SetCellValue("Y-Coord (in)")
                        ThinBorderTaBoldText(ws, cell)
                        cell = ws.GetOrCreateRow(2 + rowNo * 47).CreateCell(3)
                        cell.SetCellValue("Z-Coord (in)")
                        ThinBorderTaBoldText(ws, cell)
                    ElseIf i_Unit = 1 Then
                        cell = ws.GetOrCreateRow(2 + rowNo * 47).CreateCell(2)
                        cell.SetCellValue("Y-Coord (m)")
                        ThinBorderTaBoldText(ws, cell)
                        cell = ws.GetOrCreateRow(2 + rowNo * 47).CreateCell(3)
                        cell.SetCellValue("Z-Coord (m)")
                        ThinBorderTaBoldText(ws, cell)

                    End If
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(3 + rowNo * 47).CreateCell(0)
                    ' Point and layer numbers become integer cells through CInt and are repeated
                    ' in every block of the point.
                    cell.SetCellValue(CInt(s_PointNo(k)))

                    ThinBorderTaNText(ws, cell)
                    cell = ws.GetOrCreateRow(3 + rowNo * 47).CreateCell(1)
                    cell.SetCellValue(CInt(s_LayerNo(k)))
                    ThinBorderTaNText(ws, cell)

                    cell = ws.GetOrCreateRow(3 + rowNo * 47).CreateCell(2)
                    cell.SetCellValue(Double.Parse(s_y(k), Globalization.CultureInfo.InvariantCulture))
                    ThinBorderTaNText(ws, cell)
                    cell = ws.GetOrCreateRow(3 + rowNo * 47).CreateCell(3)
                    cell.SetCellValue(Double.Parse(s_z(k), Globalization.CultureInfo.InvariantCulture))
                    ThinBorderTaNText(ws, cell)

                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    ' Titles are written for columns 0 to 3 only. Slots 4 to 6 of s_Responsename4
                    ' are blank and are not read.
                    cell = ws.GetOrCreateRow(5 + rowNo * 47).CreateCell(0)
                    cell.SetCellValue(s_Responsename4(0))
                    ThinTopBorderTaNText(ws, cell)

                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(5 + rowNo * 47).CreateCell(1)
                    cell.SetCellValue(s_Responsename4(1))
                    ThinTopBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(5 + rowNo * 47).CreateCell(2)
                    cell.SetCellValue(s_Responsename4(2))
                    ThinTopBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If


                    cell = ws.GetOrCreateRow(5 + rowNo * 47).CreateCell(3)
                    cell.SetCellValue(s_Responsename4(3))
                    ThinTopBorderTaNText(ws, cell)
                    ' Unit labels for time and the three displacements. These are in or m for
                    ' units 0 and 1, and unset for other values.
                    cell = ws.GetOrCreateRow(6 + rowNo * 47).CreateCell(0)
                    cell.SetCellValue(s_ResponseUnit4(0))
                    ThinBottomBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(6 + rowNo * 47).CreateCell(1)
                    cell.SetCellValue(s_ResponseUnit4(1))
                    ThinBottomBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(6 + rowNo * 47).CreateCell(2)
                    cell.SetCellValue(s_ResponseUnit4(2))


                    ThinBottomBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If
                    cell = ws.GetOrCreateRow(6 + rowNo * 47).CreateCell(3)
                    cell.SetCellValue(s_ResponseUnit4(3))
                    ThinBottomBorderTaNText(ws, cell)
                    '--------------------------------------------------------------------
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELOUTPUT = 1
                        Exit Sub
                    End If

                End If
                ' Only slots 0 to 3 of s_data are filled for this sheet: time and the three
                ' displacement components.
                s_data(0) = ScientificNumber(4, s_Time(l))
                s_data(1) = ScientificNumber(4, s_dx(k, l))
                s_data(2) = ScientificNumber(4, s_dy(k, l))
                s_data(3) = ScientificNumber(4, s_dz(k, l))

                '---------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                ' Data rows use the same formula as the other sheets, 7 + rowNo × 47 + dataincr,
                ' but stop at column 3.
                cell = ws.GetOrCreateRow(7 + rowNo * 47 + dataincr).CreateCell(0)
                cell.SetCellValue(Double.Parse(s_data(0), Globalization.CultureInfo.InvariantCulture))
                ThinBorderTaNText(ws, cell)
                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(7 + rowNo * 47 + dataincr).CreateCell(1)
                cell.SetCellValue(Double.Parse(s_data(1), Globalization.CultureInfo.InvariantCulture))
                ThinBorderTaNText(ws, cell)
                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(7 + rowNo * 47 + dataincr).CreateCell(2)
                cell.SetCellValue(Double.Parse(s_data(2), Globalization.CultureInfo.InvariantCulture))
                ThinBorderTaNText(ws, cell)
                '--------------------------------------------------------------------
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELOUTPUT = 1
                    Exit Sub
                End If
                cell = ws.GetOrCreateRow(7 + rowNo * 47 + dataincr).CreateCell(3)
                cell.SetCellValue(Double.Parse(s_data(3), Globalization.CultureInfo.InvariantCulture))
                ThinBorderTaNText(ws, cell)

                ' The counters advance once per step; after 40 steps in a block, rowincr reaches
                ' 47.
                dataincr = dataincr + 1
                rowincr = rowincr + 1
                ' A full block or the last step of a point starts a new block. For 10 steps per
                ' point, only the second branch fires, at l = 9.
                If rowincr = 47 Then
                    rowincr = 0
                    rowNo = rowNo + 1
                    dataincr = 0
                ElseIf l = i_Nooftime - 1 Then
                    rowincr = 0
                    rowNo = rowNo + 1
                    dataincr = 0
                Else

                End If

            Next l
        Next k
        ' Saved after the last point. An early exit or an exception leaves the earlier
        ' displacement file unchanged.
        SaveXLFile(s_Filename(3))
    End Sub 'GenerateXLDisp()


    ''' <summary>
    ''' Merges the rectangle from (FRow, FCol) to (LRow, LCol), draws a border on all four sides of
    ''' the merged area and styles its top-left cell with 10-point text centred both ways. That cell
    ''' must already exist, as the pre-built grid provides for rows and columns 0 to 60. Otherwise
    ''' GetRow or GetCell returns Nothing, and the style step throws NullReferenceException.
    ''' </summary>
    Sub MCThinBorderTaNText(ByVal ws As HSSFSheet, ByVal FRow As Integer, ByVal FCol As Integer, ByVal LRow As Integer, ByVal LCol As Integer)
        Dim cell As HSSFCell
        ' CellRangeAddress takes first row, last row, first column and last column, which differs
        ' from this method's parameter order (FRow, FCol, LRow, LCol).
        Dim cellRangeAddress As CellRangeAddress = New CellRangeAddress(FRow, LRow, FCol, LCol)
        ws.AddMergedRegion(cellRangeAddress)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderBottom(1, cellRangeAddress, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderLeft(1, cellRangeAddress, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderRight(1, cellRangeAddress, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderTop(1, cellRangeAddress, ws, wb)
        ' Only the top-left cell of a merged region is shown, so that cell alone gets the font and
        ' alignment.
        cell = ws.GetRow(FRow).GetCell(FCol)
        font3.FontName = "Segoe UI"
        font3.Color = HSSFColor.BLACK.index
        font3.Boldweight = 1
        font3.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font3.FontHeightInPoints = 10
        ' OwnStyle runs before the font and alignment are set, and those settings go onto whatever
        ' style the cell holds after it.
        OwnStyle(cell)
        cell.CellStyle.SetFont(font3)
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
        cell.CellStyle.Alignment = CellHorizontalAlignment.CENTER
    End Sub
    ''' <summary>
    ''' Styles a column-title cell with thin top, left and right borders but no bottom border, bold
    ''' 10-point text and a solid 25% grey fill. Together with ThinBottomBorderTaNText on the unit
    ''' cell below, it forms one box with no line between title and unit.
    ''' </summary>
    Sub ThinTopBorderTaNText(ByVal ws As HSSFSheet, ByVal cell As HSSFCell)
        ' A one-cell range, because HSSFRegionUtil sets borders on a range. Its first and last row
        ' and column are all the cell's own indexes.
        Dim cellRangeAddress As CellRangeAddress = New CellRangeAddress(cell.RowIndex, cell.RowIndex, cell.ColumnIndex, cell.ColumnIndex)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderLeft(CellBorderType.THIN, cellRangeAddress, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderRight(CellBorderType.THIN, cellRangeAddress, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderTop(CellBorderType.THIN, cellRangeAddress, ws, wb)
        font4.FontName = "Segoe UI"
        font4.Color = HSSFColor.BLACK.index
        font4.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Bold
        font4.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font4.FontHeightInPoints = 10
        OwnStyle(cell)
        cell.CellStyle.SetFont(font4)
        ' With a solid-foreground pattern the visible fill is FillForegroundColor. The background
        ' colour is set to the same grey.
        cell.CellStyle.FillForegroundColor = HSSFColor.Grey25Percent.index
        cell.CellStyle.FillPattern = NPOI.SS.UserModel.FillPattern.SolidForeground
        cell.CellStyle.FillBackgroundColor = HSSFColor.Grey25Percent.index
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
        cell.CellStyle.Alignment = CellHorizontalAlignment.CENTER


    End Sub


    ''' <summary>
    ''' Styles a unit cell with thin bottom, left and right borders, bold 10-point text and the same
    ''' grey fill as the title cell above it, closing the box that ThinTopBorderTaNText opens.
    ''' </summary>
    Sub ThinBottomBorderTaNText(ByVal ws As HSSFSheet, ByVal cell As HSSFCell)
        Dim cellRangeAddress As CellRangeAddress = New CellRangeAddress(cell.RowIndex, cell.RowIndex, cell.ColumnIndex, cell.ColumnIndex)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderBottom(CellBorderType.THIN, cellRangeAddress, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderLeft(CellBorderType.THIN, cellRangeAddress, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderRight(CellBorderType.THIN, cellRangeAddress, ws, wb)
        font5.FontName = "Segoe UI"
        font5.Color = HSSFColor.BLACK.index
        font5.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Bold
        font5.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font5.FontHeightInPoints = 10
        OwnStyle(cell)
        cell.CellStyle.SetFont(font5)
        ' The same grey and solid pattern as the title row, so the two header rows share one
        ' shade.
        cell.CellStyle.FillForegroundColor = HSSFColor.Grey25Percent.index
        cell.CellStyle.FillPattern = NPOI.SS.UserModel.FillPattern.SolidForeground
        cell.CellStyle.FillBackgroundColor = HSSFColor.Grey25Percent.index
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
        cell.CellStyle.Alignment = CellHorizontalAlignment.CENTER

    End Sub

    ''' <summary>
    ''' Draws a border on all four sides of one cell and gives it bold 11-point centred text. It is
    ''' used for the Point No, Layer No and coordinate labels in row 2 of each block.
    ''' </summary>
    Sub ThinBorderTaBoldText(ByVal ws As HSSFSheet, ByVal cell As HSSFCell)
        Dim cellRangeAddress As CellRangeAddress = New CellRangeAddress(cell.RowIndex, cell.RowIndex, cell.ColumnIndex, cell.ColumnIndex)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderBottom(1, cellRangeAddress, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderLeft(1, cellRangeAddress, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderRight(1, cellRangeAddress, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderTop(1, cellRangeAddress, ws, wb)
        font6.FontName = "Segoe UI"
        font6.Color = HSSFColor.BLACK.index
        font6.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Bold
        font6.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        ' 11 points, one point larger than the data and column-title text, which sets the point
        ' labels apart.
        font6.FontHeightInPoints = 11

        OwnStyle(cell)
        cell.CellStyle.SetFont(font6)


        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
        cell.CellStyle.Alignment = CellHorizontalAlignment.CENTER


    End Sub
    ''' <summary>
    ''' Draws a border on all four sides of one cell with 10-point centred text. It styles the point
    ''' values and every data cell, so it runs seven times per time step in the first three sheets
    ''' and four times in the displacement sheet.
    ''' </summary>
    Sub ThinBorderTaNText(ByVal ws As HSSFSheet, ByVal cell As HSSFCell)
        Dim cellRangeAddress As CellRangeAddress = New CellRangeAddress(cell.RowIndex, cell.RowIndex, cell.ColumnIndex, cell.ColumnIndex)

        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderBottom(1, cellRangeAddress, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderLeft(1, cellRangeAddress, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderRight(1, cellRangeAddress, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderTop(1, cellRangeAddress, ws, wb)
        font7.FontName = "Segoe UI"
        font7.Color = HSSFColor.BLACK.index
        font7.Boldweight = 1
        font7.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font7.FontHeightInPoints = 10

        OwnStyle(cell)
        cell.CellStyle.SetFont(font7)


        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
        cell.CellStyle.Alignment = CellHorizontalAlignment.CENTER


    End Sub
    ''' <summary>
    ''' Title style: bold, single-underlined, 11-point text with no border. The font comes from the
    ''' font8 field, so SetFont must have run on the current workbook before any title is written.
    ''' </summary>
    Sub BoldUnTextFontL(ByVal wb As HSSFWorkbook, ByVal cell As HSSFCell)

        font8.FontName = "Segoe UI"
        font8.Color = HSSFColor.BLACK.index
        font8.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Bold
        font8.Underline = NPOI.SS.UserModel.FontUnderlineType.Single
        font8.FontHeightInPoints = 11
        OwnStyle(cell)
        cell.CellStyle.SetFont(font8)

        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
        ' The title is left aligned in column 0; with no merge it can run across the empty cells
        ' to its right.
        cell.CellStyle.Alignment = CellHorizontalAlignment.LEFT
    End Sub
    ''' <summary>
    ''' Draws a medium border along the edges of the rectangle from (FRow, FCol) to (LRow, LCol).
    ''' Unlike MCThinBorderTaNText, it neither merges the cells nor changes their text style.
    ''' </summary>
    Sub OutLineBorder(ByVal ws As HSSFSheet, ByVal FRow As Integer, ByVal FCol As Integer, ByVal LRow As Integer, ByVal LCol As Integer)
        Dim cellRangeAddress As CellRangeAddress = New CellRangeAddress(FRow, LRow, FCol, LCol)
        ' CellBorderType.MEDIUM on all four sides gives the rectangle a heavier frame than the
        ' thin single-cell borders used elsewhere.
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderBottom(CellBorderType.MEDIUM, cellRangeAddress, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderLeft(CellBorderType.MEDIUM, cellRangeAddress, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderRight(CellBorderType.MEDIUM, cellRangeAddress, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderTop(CellBorderType.MEDIUM, cellRangeAddress, ws, wb)

    End Sub
    ''' <summary>
    ''' Rebuilds a numeric string as sign, "0.", up to four mantissa characters and the exponent,
    ''' for Double.Parse to read in the invariant culture in the generateXL* routines. The result is
    ''' text, so a malformed input only fails later, when Double.Parse cannot convert it.
    ''' </summary>
    Function ScientificNumber(ByVal noofdigits As Integer, ByVal Value As String) As String
        Dim s_Sign, s_DecimalPoint, s_Exponent As String
        Dim s_Digits As String
        Dim i, j, L As Integer
        Dim s_stringvalue As String = ""
        ' L is the full input length. Reading the first character below throws
        ' ArgumentOutOfRangeException when Value is empty, and a Nothing Value throws
        ' NullReferenceException here.
        L = Value.Length()
        s_Sign = ""
        s_DecimalPoint = "."
        s_Digits = ""
        s_Exponent = ""
        j = 0

        ' A leading sign is kept apart, and j moves past it so the digit extraction skips it.
        ' Without a sign, j stays 0.
        If Value.Substring(0, 1) = "-" Or Value.Substring(0, 1) = "+" Then
            s_Sign = Value.Substring(0, 1)
            j = 1
        End If
        ' The scan covers every character, so if more than one uppercase E appears, the last one
        ' sets the exponent. A lowercase e is not matched. ".12e+03" gives digits "12e+" and the
        ' text "0.12e+", which Double.Parse then rejects.
        For i = 0 To L - 1
            If Value.Substring(i, 1) = "E" Then
                s_Exponent = Value.Substring(i, L - i)
            End If
        Next
        ' The character at index j is skipped and up to the next four are kept. The input must
        ' therefore be a mantissa whose decimal point sits right after the optional sign. For example,
        ' "-.12345E+02" gives sign "-", digits "1234" and exponent "E+02", so the result is
        ' "-0.1234E+02", which is -12.34. The fifth mantissa digit is cut off, not rounded. A
        ' shorter value takes what there is before the exponent: ".1E-03" gives "0.1E-03" and a
        ' plain "0" gives "0.".
        s_Digits = Value.Substring(j + 1, Math.Min(4, L - j - 1 - s_Exponent.Length))
        ' The leading 0 turns ".5E+01" into "0.5E+01", which Double.Parse reads as 5 in the
        ' invariant culture. A sign stays in front of the 0.
        s_stringvalue = s_Sign & "0" & s_DecimalPoint & s_Digits & s_Exponent
        Return s_stringvalue

    End Function
    ''' <summary>
    ''' Creates eight fresh fonts in the current wb and replaces the previous font fields. Each
    ''' generateXL routine calls it right after InitializeWorkbook. Before its first call the fields
    ''' are Nothing, and any style helper throws NullReferenceException.
    ''' </summary>
    Sub SetFont()
        font1 = wb.CreateFont()
        font2 = wb.CreateFont()
        font3 = wb.CreateFont()
        font4 = wb.CreateFont()
        font5 = wb.CreateFont()
        font6 = wb.CreateFont()
        font7 = wb.CreateFont()
        font8 = wb.CreateFont()
    End Sub
End Class
