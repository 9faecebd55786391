' Handles the asphalt binder A-VTS inputs on this form: it picks the input level, picks the binder
' test type, sizes the test-temperature grid and checks each typed grid cell. Each handler first
' reads i_SolverMonitor. If it is nonzero and the form is live (i_frmloadindicator = 1), the user
' is asked whether to modify. On Yes the handler resets the solver flag and reruns its own logic;
' on No it restores the old choice with the load indicator at -1, so the events this raises do
' nothing. Typed cells set per-cell flags in i_mon_vmatdtsbt, and the sum of those flags plus the
' form's other completion counters must equal an expected total before btnOK is enabled. Only the
' temperature-count handler resizes the value arrays that the cell handler indexes by row, and A
' and VTS come from CalcAVTS once every cell holds a valid value.
Partial Public Class frm10AspMat
    Inherits System.Windows.Forms.Form

#Region "   DYNAMIC TEST SELECTION OF A-VTS :    "


    ''' <summary>
    ''' Switches the binder panel between level 1, where measured test data is typed in, and level
    ''' 2, where a grade is chosen. It then rechecks whether the form is complete.
    ''' </summary>
    Private Sub cbbVMatDTAsBPILevel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbVMatDTAsBPILevel.SelectedIndexChanged
        Dim iselect As Integer
' The Yes answer below jumps back here after clearing i_SolverMonitor, so the normal update runs
' as if no analysis had been done.
CheckSolver:
        If i_SolverMonitor = 0 Then '     when analysis is not done
            If CInt(cbbVMatDTAsBPILevel.SelectedItem) = 1 Then '  Level -1 test
                rbVMatDTAsBPSuperBT.Visible = True
                rbVMatDTAsBPSuperBT.Checked = True
                rbVMatDTAsBPConvBT.Visible = True
                rbVMatDTAsBPACG.Visible = False
                rbVMatDTAsBPPenG.Visible = False
                rbVMatDTAsBPSuperBG.Visible = False

                gbVMatDTAsBPSuperBTD.Visible = True
                gbVMatDTAsBPCTestD.Visible = False
                gbVMatDTAsBPSuperG.Visible = False
                gbVMatDTAsBPACG.Visible = False
                gbVMatDTAsBPPenG.Visible = False
                ' i_vmatdtasbptype remembers the test type chosen earlier. For level 1 only types
                ' 1 and 2 are valid, so any other stored value falls back to the Superpave test
                ' radio button.
                If i_vmatdtasbptype = 1 Then
                    rbVMatDTAsBPSuperBT.Checked = True
                ElseIf i_vmatdtasbptype = 2 Then
                    rbVMatDTAsBPConvBT.Checked = True
                Else
                    rbVMatDTAsBPSuperBT.Checked = True
                End If
                lblVMatDTAsBPAVTS.Text = "A-VTS for Asphalt Binder"
                rtxtVMatDTNote.Text = "For level 1 , A-VTS for the asphalt binder is specified from the test data."
            ElseIf CInt(cbbVMatDTAsBPILevel.SelectedItem) = 2 Then '  Level-2 test
                rbVMatDTAsBPSuperBT.Visible = False
                rbVMatDTAsBPConvBT.Visible = False
                rbVMatDTAsBPACG.Visible = True
                rbVMatDTAsBPPenG.Visible = True
                rbVMatDTAsBPSuperBG.Visible = True
                rbVMatDTAsBPSuperBG.Checked = True
                rbVMatDTAsBPACG.Checked = False
                rbVMatDTAsBPPenG.Checked = False

                gbVMatDTAsBPSuperBTD.Visible = False
                gbVMatDTAsBPCTestD.Visible = False
                gbVMatDTAsBPSuperG.Visible = True
                gbVMatDTAsBPACG.Visible = False
                gbVMatDTAsBPPenG.Visible = False
                ' For level 2 only types 3 to 5 are valid, and any other stored value falls back
                ' to the Superpave grade option.
                If i_vmatdtasbptype = 3 Then
                    rbVMatDTAsBPSuperBG.Checked = True
                ElseIf i_vmatdtasbptype = 4 Then
                    rbVMatDTAsBPACG.Checked = True
                ElseIf i_vmatdtasbptype = 5 Then
                    rbVMatDTAsBPPenG.Checked = True
                Else
                    rbVMatDTAsBPSuperBG.Checked = True
                End If
                lblVMatDTAsBPAVTS.Text = "A-VTS for Short Term Aged " & vbNewLine & "Asphalt Binder - RTFO"
                rtxtVMatDTNote.Text = "For Level2 , Only the A - VTS for the short -term aged asphalt binder (RTFO -aged) is Provided."
            End If
            ' At level 2 the test grid is not used. Its counters are forced to their full values
            ' (3 per temperature row, plus 6) so they still match the expected total below.
            If cbbVMatDTAsBPILevel.SelectedIndex = 1 Then   ' Level-2 A-VTS DT
                i_mon_vmatdtsbtt = i_vmatdt_supertest_nooftemp * 3
                i_mon_vmatdtcbtt = 6
            End If
            ' Sums the completion counters and compares them with the count the current sizes
            ' need. For example, with 3 temperatures, 4 frequencies, 3 frequency columns and 2
            ' binder temperatures, the right side is 1+12+4+3+3+4+12+1+6+6+1 = 53. The OK button
            ' is enabled only on an exact match and only while Globvar_frm01.iANALYSIS is 0.
            If (h + i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + i_mon_vmatdtuw + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt + i_mon_vmatdtanatemp) = (1 + i_dtevdnotemp * i_dtevdnofreq + i_dtevdnofreq + i_dtevdnotemp + 1 + 1 + 1 + (i_vmatdtfreqnoofcol - 1) * 2 + i_dtevdnotemp * i_dtevdnofreq + 1 + i_vmatdt_supertest_nooftemp * 3 + 6 + 1) And Globvar_frm01.iANALYSIS = 0 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If
        ElseIf (i_SolverMonitor = 1 And i_frmloadindicator = 1) Or (i_SolverMonitor = 2 And i_frmloadindicator = 1) Then
            ' Reached only when an analysis result exists (monitor 1 or 2) and the form is not
            ' being loaded. Changing the input would make that master curve stale.
            iselect = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Exclamation, "3D-Move Analysis Warning")
            If iselect = vbYes Then  '6
                txtVMatDTAsGenAnaTemp.Text = ""
                i_SolverMonitor = 0
                GoTo CheckSolver
            ElseIf iselect = vbNo Then '7
                ' Setting the load indicator to -1 means the SelectedIndexChanged raised by the
                ' revert below matches neither branch, so it does nothing. The indicator is then
                ' set back to 1.
                i_frmloadindicator = -1
                ' Reverts the selection by swapping between the two indices, which assumes the
                ' combo box holds exactly two levels.
                If Me.cbbVMatDTAsBPILevel.SelectedIndex = 0 Then
                    Me.cbbVMatDTAsBPILevel.SelectedIndex = 1
                ElseIf Me.cbbVMatDTAsBPILevel.SelectedIndex = 1 Then
                    Me.cbbVMatDTAsBPILevel.SelectedIndex = 0
                End If
                i_frmloadindicator = 1
                Return
            End If
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for both checking and unchecking. Only the checked case does any work,
    ''' so turning the option off leaves the panel as it is.
    ''' </summary>
    Private Sub rbVMatDTAsBPSuperBT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatDTAsBPSuperBT.CheckedChanged
        Dim iselect, i, j, k, iep, ist, jj, kk As Integer
CheckSolver:
        If i_SolverMonitor = 0 Then

            If rbVMatDTAsBPSuperBT.Checked = True Then
                gbVMatDTAsBPSuperBTD.Visible = True
                gbVMatDTAsBPCTestD.Visible = False
                gbVMatDTAsBPSuperG.Visible = False
                gbVMatDTAsBPACG.Visible = False
                gbVMatDTAsBPPenG.Visible = False
                zchtVMatDtL11.Visible = True
                ' The column headers show the unit strings from GlobVar_frm02, so they follow the
                ' project's current temperature and stress units.
                dgchVMatdtSbtTemp.HeaderText = "Temperature (" & GlobVar_frm02.sTEMPUNIT & ")"
                dgchVMatdtSbtG.HeaderText = " G* (" & GlobVar_frm02.sSTRESSUNIT & ")"
                dgchVMatdtSbtPAngle.HeaderText = " Phase Angle (deg)"
                i_vmatdtasbptype = 1
                ' Refills the grid from the stored arrays. A value of 0 means "not entered", so
                ' only positive values are written back, and cells for missing data stay blank.
                If i_vmatdt_supertest_nooftemp > 0 Then
                    Me.cbbVMatDTAsBPSuperBTDNoTemp.SelectedItem = CStr(i_vmatdt_supertest_nooftemp)

                    For i = 0 To i_vmatdt_supertest_nooftemp - 1
                        If d_vmatdt_supertest_temp(i) > 0 Then
                            dgVMatDTAsBPSuperBTD.Item(0, i).Value = CStr(d_vmatdt_supertest_temp(i))
                        End If
                        If d_vmatdt_supertest_g(i) > 0 Then
                            dgVMatDTAsBPSuperBTD.Item(1, i).Value = CStr(d_vmatdt_supertest_g(i))
                        End If
                        If d_vmatdt_supertest_pangle(i) > 0 Then
                            dgVMatDTAsBPSuperBTD.Item(2, i).Value = CStr(d_vmatdt_supertest_pangle(i))
                        End If
                    Next
                    ' A and VTS are shown only when both are nonzero and finite. Otherwise both
                    ' boxes are cleared together, so a half-filled pair never appears.
                    If d_vmatdt_supertest_a <> 0 And d_vmatdt_supertest_vts <> 0 And Not Double.IsNaN(d_vmatdt_supertest_a) And Not Double.IsNaN(d_vmatdt_supertest_vts) Then
                        If FormatNumber(d_vmatdt_supertest_a, 3) = "NaN" Then
                            Me.txtVMatDTAsBPA.Text = ""
                        Else
                            txtVMatDTAsBPA.Text = FormatNumber(d_vmatdt_supertest_a, 3)
                        End If
                        If FormatNumber(d_vmatdt_supertest_vts, 3) = "NaN" Then
                            Me.txtVMatDTAsBPVTS.Text = ""
                        Else
                            txtVMatDTAsBPVTS.Text = FormatNumber(d_vmatdt_supertest_vts, 3)
                        End If
                    Else
                        Me.txtVMatDTAsBPA.Text = ""
                        Me.txtVMatDTAsBPVTS.Text = ""
                    End If

                End If

                ' Rebuilds the binder-test counter from the per-cell flags, one per temperature
                ' and column. The fixed 6 for the other test counter keeps that term from blocking
                ' the total.
                i_mon_vmatdtsbtt = 0
                i_mon_vmatdtcbtt = 6
                For i = 0 To i_vmatdt_supertest_nooftemp - 1
                    For j = 0 To 2
                        i_mon_vmatdtsbtt = i_mon_vmatdtsbtt + i_mon_vmatdtsbt(i)(j)
                    Next
                Next

                If (h + i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + i_mon_vmatdtuw + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt + i_mon_vmatdtanatemp) = (1 + i_dtevdnotemp * i_dtevdnofreq + i_dtevdnofreq + i_dtevdnotemp + 1 + 1 + 1 + (i_vmatdtfreqnoofcol - 1) * 2 + i_dtevdnotemp * i_dtevdnofreq + 1 + i_vmatdt_supertest_nooftemp * 3 + 6 + 1) And Globvar_frm01.iANALYSIS = 0 Then
                    btnOK.Enabled = True
                Else
                    btnOK.Enabled = False
                End If
                ' Puts focus on the grid so the user can start typing test data straight away.
                dgVMatDTAsBPSuperBTD.Focus()

            End If

        ElseIf (i_SolverMonitor = 1 And i_frmloadindicator = 1) Or (i_SolverMonitor = 2 And i_frmloadindicator = 1) Then
            iselect = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Exclamation, "3D-Move Analysis Warning")
            If iselect = vbYes Then  '6
                txtVMatDTAsGenAnaTemp.Text = ""
                i_SolverMonitor = 0
                GoTo CheckSolver
            ElseIf iselect = vbNo Then '7
                ' Re-checks the radio button that matches the stored type. With the load indicator
                ' at -1, the CheckedChanged events this raises fall through both branches.
                i_frmloadindicator = -1
                If i_vmatdtasbptype = 1 Then
                    rbVMatDTAsBPSuperBT.Checked = True
                ElseIf i_vmatdtasbptype = 2 Then
                    rbVMatDTAsBPConvBT.Checked = True
                ElseIf i_vmatdtasbptype = 3 Then
                    rbVMatDTAsBPSuperBG.Checked = True
                ElseIf i_vmatdtasbptype = 4 Then
                    rbVMatDTAsBPACG.Checked = True
                ElseIf i_vmatdtasbptype = 5 Then
                    rbVMatDTAsBPPenG.Checked = True
                End If
                i_frmloadindicator = 1
                Return
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resizes everything tied to the number of binder test temperatures: the value arrays, the
    ''' grid rows and size, and the per-cell completion flags.
    ''' </summary>
    Private Sub cbbVMatDTAsBPSuperBTDNoTemp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbVMatDTAsBPSuperBTDNoTemp.SelectedIndexChanged

        Dim b As Int32 'rowcount of the datagridview (ie number of rows)
        Dim c As Int32 'change of rowcount
        Dim eb, eab As Int32
        Dim i, j, k, jj, iselect As Int32
        Dim sb As Int32

CheckSolver:
        If i_SolverMonitor = 0 Then

            i_vmatdt_supertest_nooftemp = CInt(cbbVMatDTAsBPSuperBTDNoTemp.SelectedItem.ToString)
            b = dgVMatDTAsBPSuperBTD.RowCount
            ' Grid height allows 25 pixels per row plus 40 for the header and border. For example,
            ' 3 temperatures give 115.
            eb = 25 * i_vmatdt_supertest_nooftemp + 40
            ' ReDim Preserve keeps the values of rows that remain, so shrinking drops only the
            ' last temperatures and growing adds zeroed entries, which count as "not entered".
            ReDim Preserve d_vmatdt_supertest_g(i_vmatdt_supertest_nooftemp - 1)
            ReDim Preserve d_vmatdt_supertest_pangle(i_vmatdt_supertest_nooftemp - 1)
            ReDim Preserve d_vmatdt_supertest_temp(i_vmatdt_supertest_nooftemp - 1)
            ReDim Preserve d_vmatdtsbgltr(i_vmatdt_supertest_nooftemp - 1)
            ReDim Preserve d_vmatdtsbglneeta(i_vmatdt_supertest_nooftemp - 1)
            ' c is the row difference. Rows are added at the end, or removed from the last index
            ' backwards so the indices still to be removed stay valid.
            c = i_vmatdt_supertest_nooftemp - b

            If c > 0 Then
                dgVMatDTAsBPSuperBTD.Rows.Add(c)
            ElseIf c < 0 Then
                For k = 1 To b - i_vmatdt_supertest_nooftemp
                    dgVMatDTAsBPSuperBTD.Rows.RemoveAt(b - k)
                Next k
            End If

            For eab = 1 To i_vmatdt_supertest_nooftemp
                dgVMatDTAsBPSuperBTD.Rows.Item(eab - 1).Height = 25
            Next eab
            ' Up to 4 rows the grid grows to fit them. Beyond that the height is fixed at 140, and
            ' the grid is made wider so the rows scroll inside it.
            If i_vmatdt_supertest_nooftemp <= 4 Then
                dgVMatDTAsBPSuperBTD.Height = eb
                dgVMatDTAsBPSuperBTD.Width = 270
            Else
                dgVMatDTAsBPSuperBTD.Width = 287
                dgVMatDTAsBPSuperBTD.Height = 140
            End If

            ' Each row gets a three-entry flag array for temperature, G* and phase angle. Flags
            ' kept by Preserve stay set, while new rows start at 0 and keep OK disabled until they
            ' are filled.
            ReDim Preserve i_mon_vmatdtsbt(i_vmatdt_supertest_nooftemp - 1)
            For i = 0 To i_vmatdt_supertest_nooftemp - 1
                ReDim Preserve i_mon_vmatdtsbt(i)(2)
            Next
            i_mon_vmatdtsbtt = 0
            For i = 0 To i_vmatdt_supertest_nooftemp - 1
                For j = 0 To 2
                    i_mon_vmatdtsbtt = i_mon_vmatdtsbtt + i_mon_vmatdtsbt(i)(j)
                Next
            Next
            If (h + i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + i_mon_vmatdtuw + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt + i_mon_vmatdtanatemp) = (1 + i_dtevdnotemp * i_dtevdnofreq + i_dtevdnofreq + i_dtevdnotemp + 1 + 1 + 1 + (i_vmatdtfreqnoofcol - 1) * 2 + i_dtevdnotemp * i_dtevdnofreq + 1 + i_vmatdt_supertest_nooftemp * 3 + 6 + 1) And Globvar_frm01.iANALYSIS = 0 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If

        ElseIf (i_SolverMonitor = 1 And i_frmloadindicator = 1) Or (i_SolverMonitor = 2 And i_frmloadindicator = 1) Then
            ' This prompt uses Yes/No/Cancel. No returns at once, and Cancel matches neither
            ' branch, so in both cases nothing is changed.
            iselect = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", MsgBoxStyle.YesNoCancel, Nothing)
            If iselect = vbYes Then  '6
                txtVMatDTAsGenAnaTemp.Text = ""
                i_SolverMonitor = 0
                GoTo CheckSolver
            ElseIf iselect = vbNo Then '7
                Return
            End If
        End If

    End Sub

    ''' <summary>
    ''' Records which cell is being edited. The TextChanged handler receives only the editing
    ''' TextBox, so it relies on these indices to know which array and flag to update.
    ''' </summary>
    Private Sub dgVMatDTAsBPSuperBTD_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgVMatDTAsBPSuperBTD.CellBeginEdit
        i_vmatL11rindex = dgVMatDTAsBPSuperBTD.CurrentCell.RowIndex
        i_vmatL11cindex = dgVMatDTAsBPSuperBTD.CurrentCell.ColumnIndex
    End Sub

    ''' <summary>
    ''' The grid reuses its editing control from cell to cell. Removing the handler before adding it
    ''' keeps it attached once, so each keystroke is handled a single time.
    ''' </summary>
    Private Sub dgVMatDTAsBPSuperBTD_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgVMatDTAsBPSuperBTD.EditingControlShowing
        If dgVMatDTAsBPSuperBTD.CurrentCell IsNot Nothing Then
            RemoveHandler e.Control.TextChanged, AddressOf dgVMatDTAsBPSuperBTDCell_TextChanged
            AddHandler e.Control.TextChanged, New System.EventHandler(AddressOf dgVMatDTAsBPSuperBTDCell_TextChanged)
        End If
    End Sub


    ''' <summary>
    ''' Runs on every keystroke in a test cell. It validates the text, stores it in the array for
    ''' that column, colours the cell and updates the completion flag. It then recomputes A and VTS
    ''' once all cells are valid.
    ''' </summary>
    Private Sub dgVMatDTAsBPSuperBTDCell_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim textBox As System.Windows.Forms.TextBox = TryCast(sender, System.Windows.Forms.TextBox)
        Dim index1, iselect, jj, kk As Int32
        Dim avtss() As Double

CheckSolver:
        If i_SolverMonitor = 0 Then

            ' Values are stored only while the form is live. During load or a revert (indicator
            ' not 1) the stored data is left alone, though the counters and graph below are still
            ' refreshed.
            If i_frmloadindicator = 1 Then

                ' Column 0 holds temperature, column 1 G* and column 2 phase angle. Each accepts
                ' only a positive number: anything else, including 0 or text that is not numeric,
                ' stores 0, turns the cell red and clears its flag.
                If i_vmatL11cindex = 0 And i_vmatL11rindex >= 0 Then
                    If IsNumeric(textBox.Text) = True Then
                        If CDbl(textBox.Text) > 0 Then
                            d_vmatdt_supertest_temp(i_vmatL11rindex) = CDbl(textBox.Text)
                            Me.dgVMatDTAsBPSuperBTD.Item(i_vmatL11cindex, i_vmatL11rindex).Style.ForeColor = Color.Black
                            i_mon_vmatdtsbt(i_vmatL11rindex)(i_vmatL11cindex) = 1
                        Else
                            d_vmatdt_supertest_temp(i_vmatL11rindex) = 0
                            Me.dgVMatDTAsBPSuperBTD.Item(i_vmatL11cindex, i_vmatL11rindex).Style.ForeColor = Color.Red
                            i_mon_vmatdtsbt(i_vmatL11rindex)(i_vmatL11cindex) = 0
                        End If
                    Else
                        d_vmatdt_supertest_temp(i_vmatL11rindex) = 0
                        Me.dgVMatDTAsBPSuperBTD.Item(i_vmatL11cindex, i_vmatL11rindex).Style.ForeColor = Color.Red
                        i_mon_vmatdtsbt(i_vmatL11rindex)(i_vmatL11cindex) = 0
                    End If

                ElseIf i_vmatL11cindex = 1 And i_vmatL11rindex >= 0 Then
                    If IsNumeric(textBox.Text) = True Then
                        If CDbl(textBox.Text) > 0 Then
                            d_vmatdt_supertest_g(i_vmatL11rindex) = CDbl(textBox.Text)
                            Me.dgVMatDTAsBPSuperBTD.Item(i_vmatL11cindex, i_vmatL11rindex).Style.ForeColor = Color.Black
                            i_mon_vmatdtsbt(i_vmatL11rindex)(i_vmatL11cindex) = 1
                        Else
                            d_vmatdt_supertest_g(i_vmatL11rindex) = 0
                            Me.dgVMatDTAsBPSuperBTD.Item(i_vmatL11cindex, i_vmatL11rindex).Style.ForeColor = Color.Red
                            i_mon_vmatdtsbt(i_vmatL11rindex)(i_vmatL11cindex) = 0
                        End If
                    Else
                        d_vmatdt_supertest_g(i_vmatL11rindex) = 0
                        Me.dgVMatDTAsBPSuperBTD.Item(i_vmatL11cindex, i_vmatL11rindex).Style.ForeColor = Color.Red
                        i_mon_vmatdtsbt(i_vmatL11rindex)(i_vmatL11cindex) = 0
                    End If

                ElseIf i_vmatL11cindex = 2 And i_vmatL11rindex >= 0 Then
                    If IsNumeric(textBox.Text) = True Then
                        If CDbl(textBox.Text) > 0 Then
                            d_vmatdt_supertest_pangle(i_vmatL11rindex) = CDbl(textBox.Text)
                            Me.dgVMatDTAsBPSuperBTD.Item(i_vmatL11cindex, i_vmatL11rindex).Style.ForeColor = Color.Black
                            i_mon_vmatdtsbt(i_vmatL11rindex)(i_vmatL11cindex) = 1
                        Else
                            d_vmatdt_supertest_pangle(i_vmatL11rindex) = 0
                            Me.dgVMatDTAsBPSuperBTD.Item(i_vmatL11cindex, i_vmatL11rindex).Style.ForeColor = Color.Red
                            i_mon_vmatdtsbt(i_vmatL11rindex)(i_vmatL11cindex) = 0
                        End If
                    Else
                        d_vmatdt_supertest_pangle(i_vmatL11rindex) = 0
                        Me.dgVMatDTAsBPSuperBTD.Item(i_vmatL11cindex, i_vmatL11rindex).Style.ForeColor = Color.Red
                        i_mon_vmatdtsbt(i_vmatL11rindex)(i_vmatL11cindex) = 0
                    End If
                End If

            End If

            ' Keeps the flag array matched to the current temperature count before summing. This
            ' avoids an index error if the count changed after the flags were last sized.
            ReDim Preserve i_mon_vmatdtsbt(i_vmatdt_supertest_nooftemp - 1)
            For index1 = 0 To i_vmatdt_supertest_nooftemp - 1
                ReDim Preserve i_mon_vmatdtsbt(index1)(2)
            Next
            i_mon_vmatdtsbtt = 0
            i_mon_vmatdtcbtt = 6
            For kk = 0 To i_vmatdt_supertest_nooftemp - 1
                For jj = 0 To 2
                    i_mon_vmatdtsbtt = i_mon_vmatdtsbtt + i_mon_vmatdtsbt(kk)(jj)
                Next
            Next
            ' The fit is run only when all 3 × count flags are set. For example, 4 temperatures
            ' need 12 valid cells.
            If i_mon_vmatdtsbtt = i_vmatdt_supertest_nooftemp * 3 Then
                ReDim avtss(1)
                ' CalcAVTS returns a two-element result: index 0 is stored as A and index 1 as
                ' VTS. The two extra arrays passed to it are then plotted with that line on
                ' zchtVMatDtL11.
                avtss = CalcAVTS(d_vmatdt_supertest_temp, d_vmatdt_supertest_g, d_vmatdt_supertest_pangle, d_vmatdtsbglneeta, d_vmatdtsbgltr)
                drawAVTSGraph(d_vmatdtsbglneeta, d_vmatdtsbgltr, avtss(0), avtss(1), zchtVMatDtL11)
                zchtVMatDtL11.Refresh()
                d_vmatdt_supertest_a = avtss(0)
                d_vmatdt_supertest_vts = avtss(1)
            Else
                ' While data is incomplete the chart is reset to its empty state. The A and VTS
                ' values from the last complete fit are not cleared here.
                drawAVTSGraphInitial(zchtVMatDtL11)
            End If
            ' Because the stored pair is not cleared while data is incomplete, the boxes keep
            ' showing the last computed A and VTS until a new complete fit replaces them.
            If d_vmatdt_supertest_a <> 0 And d_vmatdt_supertest_vts <> 0 Then
                txtVMatDTAsBPA.Text = FormatNumber(d_vmatdt_supertest_a, 3)
                txtVMatDTAsBPVTS.Text = FormatNumber(d_vmatdt_supertest_vts, 3)
            Else
                txtVMatDTAsBPA.Text = ""
                txtVMatDTAsBPVTS.Text = ""
            End If

            If (h + i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + i_mon_vmatdtuw + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt + i_mon_vmatdtanatemp) = (1 + i_dtevdnotemp * i_dtevdnofreq + i_dtevdnofreq + i_dtevdnotemp + 1 + 1 + 1 + (i_vmatdtfreqnoofcol - 1) * 2 + i_dtevdnotemp * i_dtevdnofreq + 1 + i_vmatdt_supertest_nooftemp * 3 + 6 + 1) And Globvar_frm01.iANALYSIS = 0 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If
        ElseIf (i_SolverMonitor = 1 And i_frmloadindicator = 1) Or (i_SolverMonitor = 2 And i_frmloadindicator = 1) Then
            ' As in the grid-size handler, No and Cancel both leave the edit unrecorded. Yes
            ' clears the analysis temperature and reruns the handler as an unsolved form.
            iselect = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", MsgBoxStyle.YesNoCancel, Nothing)
            If iselect = vbYes Then  '6
                txtVMatDTAsGenAnaTemp.Text = ""
                i_SolverMonitor = 0
                GoTo CheckSolver
            ElseIf iselect = vbNo Then '7
                Return
            End If
        End If
    End Sub


#End Region


End Class
