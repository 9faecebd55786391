Imports System.Windows.Forms
Imports System.Math
Imports MultiEditDataGridViewApplication


''' <summary>
''' Dialog for option F, a user-defined contact-pressure load. Points come either from a text file
''' or from the grid, with the mesh size DX and DY. On OK the points are stored in the shared
''' settings and the loaded-area size and mesh counts are worked out.
''' </summary>
Public Class frm06UserLoadCase
    Dim d_dx As Double                 'Define the load area grid size along X-Direction  
    Dim d_dy As Double                 'Define the load area grid size along Y-Direction 
    Dim i_rowscount As Integer         'no of rows in user defined contact stress distribution Data Grid View
    Dim i_pointx() As Integer          'To hold the value of X grid No entered by user
    Dim i_pointy() As Integer          'To hold the value of Y grid No entered by user
    Dim d_szz() As Double              'to hold the value of sxx stress in the cell
    Dim d_sxz() As Double              'to hold the value of sxy stress in the cell
    Dim d_syz() As Double              'to hold the value of syy stress in the cell
    Dim erowindex As Integer
    ''' <summary>
    ''' One flag per grid row for the matching editable column, 1 when the cell holds a valid value
    ''' (black text) and 0 when it doesn't (red). Their totals are compared with noofcell to enable
    ''' OK.
    ''' </summary>
    Dim countblackcell1(0) As Double    'collect the total black cells in the datagridview 
    Dim countblackcell2(0) As Double    'collect the total black cells in the datagridview 
    Dim countblackcell3(0) As Double    'collect the total black cells in the datagridview 
    Dim countblackcell4(0) As Double    'collect the total black cells in the datagridview 
    Dim countblackcell5(0) As Double    'collect the total black cells in the datagridview 
    Dim countblackcell1t As Double     'collect the total black cells in the datagridview 
    Dim countblackcell2t As Double     'collect the total black cells in the datagridview 
    Dim countblackcell3t As Double     'collect the total black cells in the datagridview 
    Dim countblackcell4t As Double     'collect the total black cells in the datagridview 
    Dim countblackcell5t As Double     'collect the total black cells in the datagridview 
    Dim validation As Integer = 0
    Dim noofcell As Integer = 0
    Dim i_noofpoints As Integer
    Dim i_loadtxttype As Integer = 1  'Load point type : 0 - Direct Input 1- Load the Point from text File
    Dim s_loadtxtfile As String = ""  'User Defined Text File
    ''' <summary>
    ''' Result of ExtractNumbers_LoadFile for the latest line, read by CheckandAssign and by the OK
    ''' handler.
    ''' </summary>
    Dim res As Boolean = True         'Structure Modified or not
    Dim textline(0) As String         'Zero Based Array
    ''' <summary>
    ''' Index of the last line read, so the point count is lineno + 1.
    ''' </summary>
    Dim lineno As Integer = -1        'Total Text lines
    Dim i_wronglineno As Integer = 0  'To collect no of wrong text lines 

    ''' <summary>
    ''' Reads every line of s_loadtxtfile into textline. lineno ends as the index of the last line,
    ''' or -1 for an empty file.
    ''' </summary>
    Private Sub ReadFile()
        Dim textfilename As String = s_loadtxtfile
        Dim R As IO.StreamReader = New IO.StreamReader(textfilename)

        lineno = -1
        ' Drops the lines of any earlier read, so a shorter second file leaves nothing behind.
        ReDim textline(0)

        'To Get the no of Text Line in the Text File 
        Do While R.Peek <> -1
            lineno = lineno + 1
            ReDim Preserve textline(lineno)
            textline(lineno) = R.ReadLine()
        Loop
        R.Close()

    End Sub

    ''' <summary>
    ''' Converts each text line into the shared point and stress arrays, which are sized to one
    ''' element per line. It stops at the first line without five values. At that point res is False
    ''' and i_wronglineno holds that line's 1-based number, and lines after it stay zero. An empty
    ''' file has no point, so it is refused as a wrong line 1.
    ''' </summary>
    Private Sub CheckandAssign()
        res = lineno >= 0
        i_wronglineno = 1

        'To Increase Array upper bound based on a total number of Text lines in Text File.
        ReDim GlobVar_frm06.iPOINTX(lineno)
        ReDim GlobVar_frm06.iPOINTY(lineno)
        ReDim GlobVar_frm06.dSZZ(lineno)
        ReDim GlobVar_frm06.dSXZ(lineno)
        ReDim GlobVar_frm06.dSYZ(lineno)
        Dim s() As String
        For p As Integer = 0 To lineno
            'Increment the wrong line no by 1 to display the wrong text line number.
            i_wronglineno = p + 1

            'Extract the Numeric value from the Text String. 
            s = ExtractNumbers_LoadFile(textline(p))

            'Assign the Extracted Numeric value to the program's variable   
            If res = True Then
                GlobVar_frm06.iPOINTX(p) = CInt(s(0))
                GlobVar_frm06.iPOINTY(p) = CInt(s(1))
                GlobVar_frm06.dSZZ(p) = CDbl(s(2))
                GlobVar_frm06.dSXZ(p) = CDbl(s(3))
                GlobVar_frm06.dSYZ(p) = CDbl(s(4))
            Else
                GoTo GoEndProc
            End If
        Next

GoEndProc:

    End Sub

    Private Sub SetFonts()
        Me.Font = New Font(CGetFonts.FntFC.Families(1), 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblEleSizeDX.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblEleSizeDY.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblEleSizeDXUnit.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblEleSizeDYUnit.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        gbMeshDeatils.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        gbUserContactPressDist.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtEleSizeDX.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtEleSizeDY.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtUserLoadFile.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnAdd.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnBrowse.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnCancel.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnDelete.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnHelp.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnNext.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnOK.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnPrevious.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnUConvLength.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnUConvPress.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        rbUserLoadBrowse.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        rbUserLoadDirect.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        dgUserContactPressDist.Font = New Font(CGetFonts.FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        dgUserContactPressDist.ColumnHeadersDefaultCellStyle.Font = New Font(CGetFonts.FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        dgUserContactPressDist.DefaultCellStyle.Font = New Font(CGetFonts.FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        dgUserContactPressDist.RowsDefaultCellStyle.Font = New Font(CGetFonts.FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        dgcPointNo.DefaultCellStyle.Font = New Font(CGetFonts.FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        dgcXCoord.DefaultCellStyle.Font = New Font(CGetFonts.FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        dgcYCoord.DefaultCellStyle.Font = New Font(CGetFonts.FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        dgcSZZ.DefaultCellStyle.Font = New Font(CGetFonts.FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        dgcSXZ.DefaultCellStyle.Font = New Font(CGetFonts.FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        dgcSYZ.DefaultCellStyle.Font = New Font(CGetFonts.FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    End Sub

    Private Sub frm06UserLoadCase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BringToFront()
        btnOK.Enabled = False
        ' Every exit path through OK or Cancel turns these back on.
        frm01NEW.Enabled = False                                                ' disable the main input window
        frm01NEW.tvInput.Enabled = False
        frm01NEW.tvProject.Enabled = False
        frm01NEW.tvProInfo.Enabled = False
        frm01NEW.tvResults.Enabled = False
        frm01NEW.tvInput.Nodes(0).Nodes(0).BackColor = Color.FromKnownColor(KnownColor.Highlight)
        GlobVar_frm04.iFRMLOADFINISH = 0
        dgUserContactPressDist.ColumnHeadersHeight = 60
        lblEleSizeDXUnit.Text = sLENGTHUNIT          ' Data Grid size unit incorpared from Form02 ( Assign Notations)
        lblEleSizeDYUnit.Text = sLENGTHUNIT          ' Data Grid size unit incorpared from Form02 ( Assign Notations)
        ' Data Grid Heading and Unit
        dgUserContactPressDist.Columns(1).HeaderText = "No"
        dgUserContactPressDist.Columns(1).HeaderText = "Location Number - N " & ControlChars.CrLf & "(X - Direction)"
        dgUserContactPressDist.Columns(2).HeaderText = "Location Number - M " & ControlChars.CrLf & "(Y - Direction)"
        dgUserContactPressDist.Columns(3).HeaderText = "Normal Vertical Stress in Z Direction  ( " & sSTRESSUNIT & ")"
        dgUserContactPressDist.Columns(4).HeaderText = "Contact Shear Stress in XZ Direction ( " & sSTRESSUNIT & ")"
        dgUserContactPressDist.Columns(5).HeaderText = "Contact Shear Stress in YZ Direction ( " & sSTRESSUNIT & ")"

        ' A count of 0 means this option was never confirmed, so defaults are used. Otherwise the
        ' values saved by an earlier OK are restored.
        If iFRM06NOOFLOAD = 0 Then
            ReDim i_pointx(0)                                               ' X Grid Coordinate
            ReDim i_pointy(0)                                               ' Y Grid Coordinate
            ReDim d_szz(0)
            ReDim d_sxz(0)
            ReDim d_syz(0)

            If iUNITS = 0 Then
                d_dx = 0.4                                                  ' Default Load Area grid size along X-Direction (15.75 mil = 0.4 mm - Default Unit )
                d_dy = 0.4
            ElseIf iUNITS = 1 Then
                d_dx = 0.01
                d_dy = 0.01
            End If

            ' Setting the text raises TextChanged, which parses the value back into d_dx.
            txtEleSizeDX.Text = d_dx
            txtEleSizeDY.Text = d_dy
            rbUserLoadBrowse.Checked = True
            btnOK.Enabled = False
        ElseIf iFRM06NOOFLOAD > 0 Then
            ' Clearing both buttons first means the later Checked = True always raises
            ' CheckedChanged, so the grid or file box is rebuilt from the restored values.
            rbUserLoadBrowse.Checked = False
            rbUserLoadDirect.Checked = False
            d_dx = dDX                                                      ' Assign the Variables in GlobVar_Frm06 (Already Created )
            d_dy = dDY
            txtEleSizeDX.Text = d_dx
            txtEleSizeDY.Text = d_dy

            i_loadtxttype = iLOADTXTTYPE
            i_noofpoints = iNOOFLOADPOINTS

            If i_loadtxttype = 0 Then                                      ' Define The Point Load Type - Direct input 
                ReDim i_pointx(iNOOFLOADPOINTS - 1)                        ' X Grid Coordinate
                ReDim i_pointy(iNOOFLOADPOINTS - 1)                        ' Y Grid Coordinate
                ReDim d_szz(iNOOFLOADPOINTS - 1)
                ReDim d_sxz(iNOOFLOADPOINTS - 1)
                ReDim d_syz(iNOOFLOADPOINTS - 1)
                ReDim countblackcell1(i_noofpoints - 1)
                ReDim countblackcell2(i_noofpoints - 1)
                ReDim countblackcell3(i_noofpoints - 1)
                ReDim countblackcell4(i_noofpoints - 1)
                ReDim countblackcell5(i_noofpoints - 1)

                i_pointx = iPOINTX.Clone()
                i_pointy = iPOINTY.Clone()
                d_szz = dSZZ.Clone()
                d_sxz = dSXZ.Clone()
                d_syz = dSYZ.Clone()
                ' The direct-input handler rebuilds the grid from i_noofpoints and the point
                ' arrays, so these must be assigned before this line.
                rbUserLoadDirect.Checked = True
            Else
                ' The file's points are not grid rows, so direct input starts from an empty grid.
                i_noofpoints = 0
                s_loadtxtfile = sLOADTXTFILE                                        ' Define The Point Load Type - Load from Text
                rbUserLoadBrowse.Checked = True
            End If

            ' When iANALYSIS is 1000 the saved load is shown without OK, Add or Delete.
            If iANALYSIS = 1000 Then
                btnOK.Enabled = False
                btnAdd.Enabled = False
                btnDelete.Enabled = False
            Else
                btnOK.Enabled = True
                btnAdd.Enabled = True
                btnDelete.Enabled = True
            End If
        End If
        Call SetFonts()
    End Sub

    Private Sub cbtOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim iMeshcounterDYX As Integer = 0
        Dim dMesscounterDYX As Double = 0.0

        'Change other variables when load case changed
        If iLCASENO <> iLCASENOc Then
            'Set the flags again so that the program runs fresh
            iFRM12DONE = 0                  'Set the flag for form12 load as uninitialized
            iFRM12NOOFLOAD = 0              'Set the no of load as 0
            iFRM13DONE = 0                  'Set the flag for form13 load as uninitialized
            iFRM13NOOFLOAD = 0              'Set the no of load as 0
            iFRM14DONE = 0                  'Set the flag for form14 load as uninitialized
            iFRM14NOOFLOAD = 0              'Set the no of load as 0
            frm01NEW.tvInput.Nodes(1).SelectedImageIndex = 0
            frm01NEW.tvInput.Nodes(1).ImageIndex = 0
            frm01NEW.tvInput.Nodes(2).SelectedImageIndex = 0
            frm01NEW.tvInput.Nodes(2).ImageIndex = 0
        End If

        dDX = d_dx
        dDY = d_dy

        If i_loadtxttype = 0 Then
            iLOADTXTTYPE = i_loadtxttype
            i_rowscount = dgUserContactPressDist.RowCount                       'Total no of rows in Data Grid View
            ' Every row is counted as a load point, so all grid rows must be complete before OK
            ' can be pressed.
            ReDim iPOINTX(i_rowscount - 1)
            ReDim iPOINTY(i_rowscount - 1)
            ReDim dSZZ(i_rowscount - 1)
            ReDim dSXZ(i_rowscount - 1)
            ReDim dSYZ(i_rowscount - 1)

            i_pointx.CopyTo(iPOINTX, 0)
            iPOINTY = i_pointy
            dSZZ = d_szz
            dSXZ = d_sxz
            dSYZ = d_syz

            'Call the methods to calculate the needed initial variables
            iTLTYPE = 0                                                         'Set the type of load to specified points
            iNOOFLOADPOINTS = i_rowscount                                       'Set the number of load points
            Array.Sort(i_pointx)
            ' Location numbers start at 1, so the largest M of 1 gives zero width. Example:
            ' largest M 11 with dy 0.4 gives 4.0.
            dLOADAREAWIDTH = (MaxXorY(iPOINTY) - 1) * d_dy                      'width of the loaded area
            dLOADAREALENGTH = (MaxXorY(iPOINTX) - 1) * d_dx                     'length of the loaded area
            ' The count comes from the X length and dx only, and the same value is used for both
            ' the X and Y division counts.
            iMeshcounterDYX = NoofFourierAreaDiv(dLOADAREALENGTH, d_dx)
            ' Span of the expanded mesh along X. Example: 513 divisions * 0.4 = 205.2.
            dMesscounterDYX = iMeshcounterDYX * d_dx
            iLOADNOOFDIVX = iMeshcounterDYX
            iLOADNOOFDIVY = iMeshcounterDYX

            ' Example: (205.2 + 10) / 2 = 107.6.
            dLOADINGAREACENTER = (dMesscounterDYX + dLOADAREALENGTH) / 2                ' Calculate the Loaded area centerpoint in Y dir
            dRESDYX = dLOADINGAREACENTER

            ' This clears only the form's references. The shared variables assigned above still
            ' refer to the point data.
            i_pointx = Nothing
            i_pointy = Nothing
            d_szz = Nothing
            d_sxz = Nothing
            d_syz = Nothing

        ElseIf txtUserLoadFile.Text <> "" Then
            ' The box shows the browsed name and takes a typed one, so its text is the file read.
            s_loadtxtfile = txtUserLoadFile.Text
            Dim exists As Boolean
            exists = System.IO.File.Exists(s_loadtxtfile)
            If exists = True Then

                ' CheckandAssign refills the shared arrays, so a file with a wrong line gets the
                ' saved points back.
                Dim savedpoints() As Object = {iPOINTX, iPOINTY, dSZZ, dSXZ, dSYZ}
                ReadFile()
                CheckandAssign()

                If res = False Then
                    iPOINTX = savedpoints(0) : iPOINTY = savedpoints(1) : dSZZ = savedpoints(2) : dSXZ = savedpoints(3) : dSYZ = savedpoints(4)
                    MsgBox("Check the line no " & i_wronglineno & ".", MsgBoxStyle.Critical, "Error")
                    Exit Sub
                Else
                    sLOADTXTFILE = s_loadtxtfile
                    iLOADTXTTYPE = i_loadtxttype
                    iNOOFLOADPOINTS = lineno + 1
                End If
            Else
                MsgBox("File """ & s_loadtxtfile & """ does not exist.", , )
                Exit Sub
            End If

            ' In file mode MaxXorY reads the shared arrays filled by CheckandAssign. They need at
            ' least one element.
            dLOADAREAWIDTH = (MaxXorY(iPOINTY) - 1) * d_dy                      'width of the loaded area
            dLOADAREALENGTH = (MaxXorY(iPOINTX) - 1) * d_dx                     'length of the loaded area
            iMeshcounterDYX = NoofFourierAreaDiv(dLOADAREALENGTH, d_dx)
            dMesscounterDYX = iMeshcounterDYX * d_dx
            iLOADNOOFDIVX = iMeshcounterDYX
            iLOADNOOFDIVY = iMeshcounterDYX

            dLOADINGAREACENTER = (dMesscounterDYX + dLOADAREALENGTH) / 2                ' Calculate the Loaded area centerpoint in Y dir
            dRESDYX = dLOADINGAREACENTER
        Else
            MsgBox("Select the Loading File.", MsgBoxStyle.Information, "Help")
            Exit Sub
        End If

        'Change the LOADCASE NAME from Option d to  Option F
        sLCASE = sLCASEc
        'Change the LOADCASE No from 5 to 6
        iLCASENO = iLCASENOc
        ' A non-zero count makes the next Load restore from the shared values instead of the
        ' defaults.
        iFRM06NOOFLOAD = iFRM06NOOFLOAD + 1
        iFRM06DONE = 1  'Selected Tire and Contect Pressure from Database
        frm01NEW.tvInput.Nodes(0).Nodes(0).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(0).Nodes(0).ImageIndex = 1

        iFRMLOADSIGNAL = 1  'To Say the Program one Load Case Ready to Calculate
        iFRM05DONE = 0      ' Re-Adjust to Built the Flange Image
        iFRM07DONE = 0      ' Re - Adust to Built the Flange Image
        iFRM07_2DONE = 0    'Re-Adjust to built the Flange Image
        iFRM07_4DONE = 0    'Re ~ Adjust to build Flange image 
        iFRM07_06DONE = 0   'Re ~ Adjust to Build Flange Image 
        iFRM06DONE = 1      'Selected Tire and Contect Pressure from Database
        iFRMLOADFINISH = 1

        frm01NEW.Enabled = True                                                ' enable the main input window
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvResults.Enabled = True
        frm01NEW.tvInput.SelectedNode = Nothing
        frm01NEW.btnRunAnalysis_enabled()
        GC.Collect()
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Picks the mesh division count for the expanded area, always of the form 2^n+1 with n from 9
    ''' to 11. Example: length 10 and dx 0.4 give CInt(3.2*10/0.4 - 1) = 79, which is at most 512,
    ''' so 513. A base count of 513-1024 gives 1025, and 1025 or more gives 2049.
    ''' </summary>
    Private Function NoofFourierAreaDiv(ByVal _LoadAreaLength As Double, ByVal _Dx As Double) As Integer
        Dim i_NoofDiv As Integer = 1                                             'This will hold the base number of divisions, to be expanded later
        Dim i_divfinal As Integer = 1
        i_NoofDiv = CInt(3.2 * _LoadAreaLength / _Dx - 1)                        'Per the Modified Fourier method necessary expanded area is 3.2 times the loaded area
        If i_NoofDiv <= 512 Then                                                 'For computation purposes, number of divisions should be in the form 2^n+1
            i_divfinal = 2 ^ 9 + 1
        ElseIf i_NoofDiv <= 1024 And i_NoofDiv >= 513 Then
            i_divfinal = 2 ^ 10 + 1
        ElseIf i_NoofDiv >= 1025 Then
            i_divfinal = 2 ^ 11 + 1
        End If
        NoofFourierAreaDiv = i_divfinal
    End Function

    Private Sub btnUConvPress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUConvPress.Click
        If iUCPRESSURE = 0 Then frmUConvertPressure.Show(Me)
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' The arrays grow before the row is added. Rows.Add and the numbering below raise
        ' CellValueChanged, which indexes these arrays by the new row's index (the old row count).
        ReDim Preserve i_pointx(dgUserContactPressDist.Rows.Count)
        ReDim Preserve i_pointy(dgUserContactPressDist.Rows.Count)
        ReDim Preserve d_szz(dgUserContactPressDist.Rows.Count)
        ReDim Preserve d_sxz(dgUserContactPressDist.Rows.Count)
        ReDim Preserve d_syz(dgUserContactPressDist.Rows.Count)
        ReDim Preserve countblackcell1(dgUserContactPressDist.Rows.Count)
        ReDim Preserve countblackcell2(dgUserContactPressDist.Rows.Count)
        ReDim Preserve countblackcell3(dgUserContactPressDist.Rows.Count)
        ReDim Preserve countblackcell4(dgUserContactPressDist.Rows.Count)
        ReDim Preserve countblackcell5(dgUserContactPressDist.Rows.Count)
        ' Five editable cells per row. OK is enabled only when every one of them is valid.
        noofcell = (dgUserContactPressDist.Rows.Count + 1) * 5
        i_noofpoints = dgUserContactPressDist.Rows.Count + 1
        dgUserContactPressDist.Rows.Add(1)
        dgUserContactPressDist.Item(0, dgUserContactPressDist.RowCount - 1).Value = CStr(dgUserContactPressDist.RowCount)
        ' The new row is empty, so OK stays off until all its cells pass validation.
        btnOK.Enabled = False

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If dgUserContactPressDist.Rows.Count > 0 Then
            ' The row's element is removed from every array at the same index, so arrays and grid
            ' rows stay aligned.
            i_pointx = IArrayremove(dgUserContactPressDist.CurrentRow.Index, i_pointx)
            i_pointy = IArrayremove(dgUserContactPressDist.CurrentRow.Index, i_pointy)
            d_szz = Arrayremove(dgUserContactPressDist.CurrentRow.Index, d_szz)
            d_sxz = Arrayremove(dgUserContactPressDist.CurrentRow.Index, d_sxz)
            d_syz = Arrayremove(dgUserContactPressDist.CurrentRow.Index, d_syz)
            countblackcell1 = Arrayremove(dgUserContactPressDist.CurrentRow.Index, countblackcell1)
            countblackcell2 = Arrayremove(dgUserContactPressDist.CurrentRow.Index, countblackcell2)
            countblackcell3 = Arrayremove(dgUserContactPressDist.CurrentRow.Index, countblackcell3)
            countblackcell4 = Arrayremove(dgUserContactPressDist.CurrentRow.Index, countblackcell4)
            countblackcell5 = Arrayremove(dgUserContactPressDist.CurrentRow.Index, countblackcell5)

            dgUserContactPressDist.Rows.RemoveAt(dgUserContactPressDist.CurrentRow.Index)
            noofcell = dgUserContactPressDist.Rows.Count * 5
            countblackcell1t = 0
            countblackcell2t = 0
            countblackcell3t = 0
            countblackcell4t = 0
            countblackcell5t = 0

            ' Column 0 is renumbered from 1 after the removal, and the column totals are summed
            ' again from the shortened flag arrays.
            For x As Integer = 0 To dgUserContactPressDist.Rows.Count - 1
                dgUserContactPressDist.Item(0, x).Value = CStr(x + 1)
                countblackcell1t = countblackcell1t + countblackcell1(x)
                countblackcell2t = countblackcell2t + countblackcell2(x)
                countblackcell3t = countblackcell3t + countblackcell3(x)
                countblackcell4t = countblackcell4t + countblackcell4(x)
                countblackcell5t = countblackcell5t + countblackcell5(x)
            Next
            ' As in CellValueChanged, an empty grid leaves OK off.
            If countblackcell1t + countblackcell2t + countblackcell3t + countblackcell4t + countblackcell5t = noofcell And noofcell > 0 And iANALYSIS = 0 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If
            i_noofpoints = dgUserContactPressDist.Rows.Count
        End If

    End Sub

    Private Sub btnUConvLength_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUConvLength.Click
        If iUCLENGTH = 0 Then frmUConvertLength.Show(Me)
    End Sub

    ''' <summary>
    ''' Checks each edited cell and keeps the valid-cell flags and totals up to date. Columns 1 and
    ''' 2 must be integers of at least 1, and columns 3 to 5 any Double. A red cell leaves the array
    ''' at its last valid value, but OK stays disabled while any cell is red.
    ''' </summary>
    Private Sub dgUserContactPressDist_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgUserContactPressDist.CellValidating

    End Sub

    Private Sub dgUserContactPressDist_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgUserContactPressDist.CellValueChanged

        Dim i As Integer
        Dim j As Integer
        Dim k As Double
        Dim l As Double
        Dim m As Double
        Dim x As Integer
        Dim y As Integer
        Dim a As Integer
        Dim b As Integer
        Dim c As Integer

        If dgUserContactPressDist.Rows.Count > 0 Then
            If e.RowIndex >= 0 Then

                If e.ColumnIndex = 1 Then
                    If Not (Integer.TryParse(dgUserContactPressDist.Item(e.ColumnIndex, e.RowIndex).Value, i) = True AndAlso i >= 1) Then
                        dgUserContactPressDist.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                        countblackcell1(e.RowIndex) = 0
                    ElseIf Integer.TryParse(dgUserContactPressDist.Item(e.ColumnIndex, e.RowIndex).Value, i) = True And i >= 1 Then
                        dgUserContactPressDist.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                        i_pointx(e.RowIndex) = CInt(dgUserContactPressDist.Item(1, e.RowIndex).Value)
                        countblackcell1(e.RowIndex) = 1
                    End If
                    countblackcell1t = 0
                    For x = 0 To dgUserContactPressDist.Rows.Count - 1
                        countblackcell1t = countblackcell1t + countblackcell1(x)
                    Next

                ElseIf e.ColumnIndex = 2 Then

                    If Not (Integer.TryParse(dgUserContactPressDist.Item(e.ColumnIndex, e.RowIndex).Value, j) = True AndAlso j >= 1) Then
                        dgUserContactPressDist.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                        countblackcell2(e.RowIndex) = 0
                    ElseIf Integer.TryParse(dgUserContactPressDist.Item(e.ColumnIndex, e.RowIndex).Value, j) = True And j >= 1 Then
                        dgUserContactPressDist.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                        i_pointy(e.RowIndex) = CInt(dgUserContactPressDist.Item(2, e.RowIndex).Value)
                        countblackcell2(e.RowIndex) = 1
                    End If
                    countblackcell2t = 0
                    For y = 0 To dgUserContactPressDist.Rows.Count - 1
                        countblackcell2t = countblackcell2t + countblackcell2(y)
                    Next
                ElseIf e.ColumnIndex = 3 Then

                    If Double.TryParse(dgUserContactPressDist.Item(e.ColumnIndex, e.RowIndex).Value, k) = False Then
                        dgUserContactPressDist.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                        countblackcell3(e.RowIndex) = 0
                    ElseIf Double.TryParse(dgUserContactPressDist.Item(e.ColumnIndex, e.RowIndex).Value, k) = True Then
                        dgUserContactPressDist.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                        d_szz(e.RowIndex) = CDbl(dgUserContactPressDist.Item(3, e.RowIndex).Value)
                        countblackcell3(e.RowIndex) = 1
                    End If
                    countblackcell3t = 0
                    For a = 0 To dgUserContactPressDist.Rows.Count - 1
                        countblackcell3t = countblackcell3t + countblackcell3(a)
                    Next
                ElseIf e.ColumnIndex = 4 Then

                    If Double.TryParse(dgUserContactPressDist.Item(e.ColumnIndex, e.RowIndex).Value, l) = False Then
                        dgUserContactPressDist.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                        countblackcell4(e.RowIndex) = 0
                    ElseIf Double.TryParse(dgUserContactPressDist.Item(e.ColumnIndex, e.RowIndex).Value, l) = True Then
                        dgUserContactPressDist.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                        d_sxz(e.RowIndex) = CDbl(dgUserContactPressDist.Item(4, e.RowIndex).Value)
                        countblackcell4(e.RowIndex) = 1
                    End If
                    countblackcell4t = 0
                    For b = 0 To dgUserContactPressDist.Rows.Count - 1
                        countblackcell4t = countblackcell4t + countblackcell4(b)
                    Next
                ElseIf e.ColumnIndex = 5 Then

                    If Double.TryParse(dgUserContactPressDist.Item(e.ColumnIndex, e.RowIndex).Value, m) = False Then
                        dgUserContactPressDist.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                        countblackcell5(e.RowIndex) = 0
                    ElseIf Double.TryParse(dgUserContactPressDist.Item(e.ColumnIndex, e.RowIndex).Value, m) = True Then
                        dgUserContactPressDist.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                        d_syz(e.RowIndex) = CDbl(dgUserContactPressDist.Item(5, e.RowIndex).Value)
                        countblackcell5(e.RowIndex) = 1
                    End If
                    countblackcell5t = 0
                    For c = 0 To dgUserContactPressDist.Rows.Count - 1
                        countblackcell5t = countblackcell5t + countblackcell5(c)
                    Next
                End If
                ' Example: 3 rows need all 15 flags set. OK is also enabled only while iANALYSIS
                ' is 0.
                If countblackcell1t + countblackcell2t + countblackcell3t + countblackcell4t + countblackcell5t = noofcell And iANALYSIS = 0 Then
                    btnOK.Enabled = True
                Else
                    btnOK.Enabled = False
                End If

            End If

        Else
            btnOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' d_dx changes only for a numeric value above 0. Otherwise the text turns red and OK still
    ''' uses the last valid d_dx.
    ''' </summary>
    Private Sub txtEleSizeDX_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEleSizeDX.TextChanged
        If IsNumeric(txtEleSizeDX.Text) Then
            If CDbl(txtEleSizeDX.Text) > 0 Then
                d_dx = CDbl(txtEleSizeDX.Text)
                txtEleSizeDX.ForeColor = Color.Black
            Else
                txtEleSizeDX.ForeColor = Color.Red
            End If
        Else
            txtEleSizeDX.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Same rule as DX: d_dy keeps its last valid value while the text is red.
    ''' </summary>
    Private Sub txtEleSizeDY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEleSizeDY.TextChanged
        If IsNumeric(txtEleSizeDY.Text) Then
            If CDbl(txtEleSizeDY.Text) > 0 Then
                d_dy = CDbl(txtEleSizeDY.Text)
                txtEleSizeDY.ForeColor = Color.Black
            Else
                txtEleSizeDY.ForeColor = Color.Red
            End If
        Else
            txtEleSizeDY.ForeColor = Color.Red
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click


        'Reset all values and cancel

        'Set that no other load cases have been entered
        If iLCASENO <> 6 Then iFRM06DONE = 0

        ' Restores the description and flags of the load case that was active before. This option
        ' becomes current only through OK, which copies sLCASEc and iLCASENOc.
        If iLCASENO = 1 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "Pre-Defined Load Cases"
            iFRM05DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 2 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "User-Selected  Pre-Defined " & ControlChars.NewLine & "Axle/Tire Configuration (Uniform Pressure)"
            iFRM07DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 3 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "User-Selected Tire Configuration and Contact Pressure Distribution from Database"
            iFRM07_1DONE = 1
            iFRM07_2DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 4 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "Semi-Trailor Truck Including Vehicle Dynamics"
            iFRM07_3DONE = 1
            iFRM07_4DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 5 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "Special Non-Highway Vehicles"
            iFRM07_05DONE = 1
            iFRM07_06DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 6 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "User-Input Tire Configuration and Contact Pressure Distribution"
            iFRM06DONE = 1
            iFRM06DONE = 1
            iFRMLOADFINISH = 1
        End If

        i_pointx = Nothing
        i_pointy = Nothing
        d_szz = Nothing
        d_sxz = Nothing
        d_syz = Nothing

        frm01NEW.Enabled = True                                                ' enable the main input window
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvResults.Enabled = True
        frm01NEW.tvInput.SelectedNode = Nothing
        GC.Collect()
        Me.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns a copy one element shorter, with the item at indexx removed and later items moved
    ''' down. Example: {a, b, c} with indexx 1 gives {a, c}. A one-element array gives an empty
    ''' array.
    ''' </summary>
    Private Function Arrayremove(ByVal indexx As Integer, ByVal ParamArray array1() As Double) As Double()
        Dim temparr(array1.GetUpperBound(0) - 1) As Double
        For counterd As Integer = 0 To array1.GetUpperBound(0) - 1
            If counterd < indexx Then
                temparr(counterd) = array1(counterd)

            ElseIf counterd >= indexx Then
                temparr(counterd) = array1(counterd + 1)
            End If
        Next
        ReDim array1(array1.GetUpperBound(0) - 1)
        array1 = temparr
        Return array1
    End Function

    ''' <summary>
    ''' Integer version of Arrayremove, with the same rules.
    ''' </summary>
    Private Function IArrayremove(ByVal indexx As Integer, ByVal ParamArray array1() As Integer) As Integer()
        Dim temparr(array1.GetUpperBound(0) - 1) As Integer
        For counterd As Integer = 0 To array1.GetUpperBound(0) - 1
            If counterd < indexx Then
                temparr(counterd) = array1(counterd)

            ElseIf counterd >= indexx Then
                temparr(counterd) = array1(counterd + 1)
            End If
        Next
        ReDim array1(array1.GetUpperBound(0) - 1)
        array1 = temparr
        Return array1
    End Function

    ''' <summary>
    ''' Rounds up any fractional part. Example: 2.2 gives 3 and 2.5 gives 3, while -2.5 gives -2
    ''' because Math.Round rounds halves to even.
    ''' </summary>
    Private Function SRound(ByVal Real As Double) As Integer
        Dim rnd As Integer
        rnd = CInt(Math.Round(Real, 0))


        If Real - rnd > 0 Then
            SRound = rnd + 1
        Else
            SRound = rnd
        End If


        SRound = SRound

    End Function

    ''' <summary>
    ''' Largest value in the array. It starts from Point(0), so the array must not be empty.
    ''' </summary>
    Private Function MaxXorY(ByVal Point() As Integer) As Integer
        Dim maxNos As Integer = Point(0)

        For x As Integer = 0 To Point.GetUpperBound(0)
            If maxNos < Point(x) Then
                maxNos = Point(x)
            End If
        Next

        Return maxNos
    End Function

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim Str1 As String = ""
        Dim Str As String = ""

        ' The dialog opens at the root of the drive that holds the system directory.
        ' Mono gives an empty system folder; the separator makes its root the file system's root.
        Str1 = System.Environment.SystemDirectory
        Str = System.IO.Directory.GetDirectoryRoot(Str1 & System.IO.Path.DirectorySeparatorChar)


        fdlg.Title = "Open Loading File "
        fdlg.InitialDirectory = Str

        fdlg.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
        fdlg.FilterIndex = 2
        fdlg.RestoreDirectory = True

        If fdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' FileOk runs before ShowDialog returns and has already stored the chosen name in
            ' s_loadtxtfile, so this line shows the newly picked file, not the previous one.
            txtUserLoadFile.Text = s_loadtxtfile
            s_loadtxtfile = fdlg.FileName
            btnOK.Enabled = True
        End If

    End Sub

    Private Sub rbUserLoadBrowse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUserLoadBrowse.CheckedChanged
        If rbUserLoadBrowse.Checked = True Then
            i_loadtxttype = 1
            txtUserLoadFile.Enabled = True
            btnBrowse.Enabled = True
            btnHelp.Enabled = True
            btnAdd.Enabled = False
            btnDelete.Enabled = False
            dgUserContactPressDist.Enabled = False
            ' Only the grid rows are removed. The point arrays and i_noofpoints are kept, so
            ' switching back to direct input rebuilds the same rows.
            If dgUserContactPressDist.Rows.Count > 0 Then
                For j As Integer = 0 To dgUserContactPressDist.Rows.Count - 1
                    dgUserContactPressDist.Rows.RemoveAt(0)
                Next
            End If

            If s_loadtxtfile <> "" Then
                txtUserLoadFile.Text = s_loadtxtfile
            Else
                txtUserLoadFile.Text = ""
            End If
        End If
    End Sub

    Private Sub rbUserLoadDirect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUserLoadDirect.CheckedChanged
        If rbUserLoadDirect.Checked = True Then
            i_loadtxttype = 0
            txtUserLoadFile.Text = ""
            txtUserLoadFile.Enabled = False                   'Disable  Load File Browse Button
            btnBrowse.Enabled = False
            btnHelp.Enabled = False
            dgUserContactPressDist.Enabled = True
            btnAdd.Enabled = True
            btnDelete.Enabled = True
            If i_noofpoints > 0 Then
                For counting As Integer = 0 To dgUserContactPressDist.Rows.Count - 1
                    dgUserContactPressDist.Rows.RemoveAt(0)
                Next
                ' Filling the cells raises CellValueChanged for each one, which validates them
                ' again and sets the valid-cell flags. The arrays must hold at least i_noofpoints
                ' elements.
                dgUserContactPressDist.Rows.Add(i_noofpoints)
                noofcell = i_noofpoints * 5
                For i As Integer = 0 To i_noofpoints - 1
                    dgUserContactPressDist.Item(0, i).Value = CStr(i + 1)

                    dgUserContactPressDist.Item(1, i).Value = CStr(i_pointx(i))
                    dgUserContactPressDist.Item(2, i).Value = CStr(i_pointy(i))
                    dgUserContactPressDist.Item(3, i).Value = CStr(d_szz(i))
                    dgUserContactPressDist.Item(4, i).Value = CStr(d_sxz(i))
                    dgUserContactPressDist.Item(5, i).Value = CStr(d_syz(i))
                Next

            Else
                btnOK.Enabled = False
            End If
        End If
    End Sub

    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        'Reset all values and cancel

        'Set that no other load cases have been entered
        If iLCASENO <> 6 Then iFRM06DONE = 0

        ' Same restore as Cancel, then control returns to the load-case list.
        If iLCASENO = 1 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "Pre-Defined Load Cases"
            iFRM05DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 2 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "User-Selected  Pre-Defined " & ControlChars.NewLine & "Axle/Tire Configuration (Uniform Pressure)"
            iFRM07DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 3 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "User-Selected Tire Configuration and Contact Pressure Distribution from Database"
            iFRM07_1DONE = 1
            iFRM07_2DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 4 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "Semi-Trailor Truck Including Vehicle Dynamics"
            iFRM07_3DONE = 1
            iFRM07_4DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 5 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "Special Non-Highway Vehicles"
            iFRM07_05DONE = 1
            iFRM07_06DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 6 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "User-Input Tire Configuration and Contact Pressure Distribution"
            iFRM06DONE = 1
            iFRM06DONE = 1
            iFRMLOADFINISH = 1
        End If
        frm04LoadCases.Show()
        frm04LoadCases.BringToFront()

        Me.Close()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        If iUSERLOADLHELP = 0 Then UserLoadHelp.Show(Me)
    End Sub

    ''' <summary>
    ''' Splits a file line on commas, or on tabs if there are fewer than five comma fields. Fields
    ''' that don't parse are skipped, not rejected. The first two values kept must be integers above
    ''' 0, and the next three may be any Double. res is True only when exactly five values are found.
    ''' Example: "0,3,2,100,0,0" skips the leading 0 and gives {"3","2","100","0","0"}. A blank line
    ''' gives no values, so it is reported as wrong.
    ''' </summary>
    Private Function ExtractNumbers_LoadFile(ByVal TextString As String) As String()
        Dim test As String() = New String(4) {}
        Dim i As Integer
        Dim d As Double
        Dim tempstring As String()

        tempstring = TextString.Split(",")
        If (tempstring.GetUpperBound(0) < 4) Then
            tempstring = TextString.Split(vbTab)
        End If

        Dim k As Integer = 0
        res = True

        For z As Integer = 0 To tempstring.GetUpperBound(0)
            ' The first two slots are the N and M location numbers, which are 1-based, so a 0 or a
            ' negative value is passed over.
            If k <= 1 Then
                If Integer.TryParse(tempstring(z), i) Then 'ignore if not
                    If CInt(tempstring(z)) > 0 Then
                        test(k) = tempstring(z)
                        k += 1
                    End If
                End If
            ElseIf k > 1 Then
                If Double.TryParse(tempstring(z), d) Then 'ignore if not
                    ' A value past the fifth is counted but not kept, so the line is reported wrong.
                    If k < 5 Then test(k) = tempstring(z)
                    k += 1
                End If
            End If
        Next

        ' res is a form field. CheckandAssign reads it right after this call to decide whether to
        ' stop.
        If Not k = 5 Then
            res = False
        Else
            res = True
        End If
        ExtractNumbers_LoadFile = test
    End Function

    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles fdlg.FileOk
        ' This puts the previous name in the box. The browse handler sets the box to the new name
        ' once the dialog closes.
        txtUserLoadFile.Text = s_loadtxtfile
        s_loadtxtfile = fdlg.FileName
    End Sub

    Private Sub gbMeshDeatils_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbMeshDeatils.Enter

    End Sub

End Class
