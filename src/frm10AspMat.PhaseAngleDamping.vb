' Handles the damping input of the dynamic-modulus material form. The user picks either one
' constant damping value or a phase-angle grid with temperature rows and frequency columns. Each
' handler validates the input, stores it in the form's arrays and sets per-input monitor counters.
' It then recomputes the form-wide monitor sum, and btnOK is enabled only when that sum equals an
' expected count and Globvar_frm01.iANALYSIS is 0. When i_SolverMonitor is 1 or 2 and
' i_frmloadindicator is 1, each handler first asks before changing existing results.
' dgVMatDTPhaseDampCell_TextChanged relies on the cell indices that CellBeginEdit records.
Imports MultiEditDataGridViewApplication
Partial Public Class frm10AspMat
    Inherits System.Windows.Forms.Form

    'Creep analysis of Dynamic Modulus

    'Below are complete monitor variable list for multiple input variables:
    'Monitor variable: for VMAT-DT Evd Analysis


    Private Sub rbVMatDTCostDamp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatDTCostDamp.CheckedChanged
        ' An i_SolverMonitor value of 0 is the plain editing state, and only in that state does a
        ' change take effect at once.
        If i_SolverMonitor = 0 Then
            ' CheckedChanged fires both when the button is checked and when it is unchecked, so
            ' the layout work runs only for the button that became checked.
            If rbVMatDTCostDamp.Checked = True Then

                'VMAT Rayleigh Damping Settings
                Me.dgVMatDTPhaseDamp.Enabled = False
                Me.dgVMatDTPhaseDamp.Visible = False
                txtVMatDTCostDamp.Enabled = True

                ' Constant mode shrinks the damping group to hold just the text box, and the
                ' Poisson group moves up to y=89 to close the gap. The phase-angle handler instead
                ' enlarges the group to 722x283 and puts the Poisson group at y=289.
                Me.gbVMatDTDamp.Size = New Size(394, 74)
                Me.gbVMatDTDamp.Location = New Point(9, 4)

                'Change the Location of Groupbox Unbound Poisson Ratio
                Me.gbVMatDTPoiss.Location = New Point(9, 89)

                'Change the Location of Groupbox Unbound UnboundWeight
                Me.gbVMatDTUW.Location = New Point(12, 309)

                ' Type 0 means constant damping; dgVMatDTPhaseDamp_CellValueChanged reads this
                ' value to decide how the damping monitor is counted.
                Me.i_vmatdtdamptype = 0 'Cost Constant Damping
                ' A stored nonzero constant is shown again and counts as every grid cell being
                ' filled, e.g. 3 temperatures by 4 frequencies gives 12. Setting Text also fires
                ' txtVMatDTCostDamp_TextChanged, which validates the value again; zero or an unset
                ' value leaves the box empty and the monitor at 0.
                If Me.d_vmatdtconstdamp <> 0 Then
                    txtVMatDTCostDamp.Text = CStr(Me.d_vmatdtconstdamp)
                    Me.i_mon_vmatdtpdampt = Me.i_dtevdnofreq * Me.i_dtevdnotemp
                Else
                    txtVMatDTCostDamp.Text = String.Empty
                    Me.i_mon_vmatdtpdampt = 0
                End If

                ' Completeness check used by every handler: the sum of all monitor counters must
                ' equal the expected count. With 3 temperatures, 4 frequencies,
                ' i_vmatdtfreqnoofcol 5 and 2 supertest temperatures, the target is
                ' 13+4+3+3+8+12+1+6+6+1 = 57, of which 12 must come from the damping monitor. Any
                ' missing input leaves the sum short and keeps btnOK disabled.
                If (Me.h + _
              Me.i_mon_vmatdtestatt + _
              Me.i_mon_vmatdtestatfreqt + _
              Me.i_mon_vmatdtestattempt + _
              Me.i_mon_vmatdtreftemp + _
              Me.i_mon_vmatdtpoiss(0) + Me.i_mon_vmatdtpoiss(1) + Me.i_mon_vmatdtfreqpoisst + _
              Me.i_mon_vmatdtpdampt + _
              Me.i_mon_vmatdtuw + _
              Me.i_mon_vmatdtsbtt + _
              Me.i_mon_vmatdtcbtt + _
              Me.i_mon_vmatdtanatemp = (1 + Me.i_dtevdnotemp * Me.i_dtevdnofreq) + Me.i_dtevdnofreq + Me.i_dtevdnotemp + 1 + 1 + 1 + (Me.i_vmatdtfreqnoofcol - 1) * 2 + Me.i_dtevdnotemp * Me.i_dtevdnofreq + 1 + Me.i_vmatdt_supertest_nooftemp * 3 + 6 + 1) And (Globvar_frm01.iANALYSIS = 0) Then
                    Me.btnOK.Enabled = True

                Else
                    btnOK.Enabled = False

                End If

                ' Focus moves to the text box so the constant can be typed straight away.
                Me.txtVMatDTCostDamp.Focus()

            End If

        ElseIf i_SolverMonitor = 1 And i_frmloadindicator = 1 Or i_SolverMonitor = 2 And i_frmloadindicator = 1 Then

            ' Reached only when i_frmloadindicator is 1 and i_SolverMonitor is 1 or 2, because And
            ' binds tighter than Or. Any other state, such as the -1 used during a revert, skips
            ' both branches.
            Dim retval12 As Int32
            'During Initialization of form no message box should be displayed.
            retval12 = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", _
                           MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, _
                           "3D-Move Analysis Warning")
            ' Clearing the analysis temperature and setting i_SolverMonitor to 0 unlocks editing.
            ' The recursive call then applies the change through the first branch, and later edits
            ' no longer prompt.
            If retval12 = vbYes Then
                Me.txtVMatDTAsGenAnaTemp.Text = "" 'Reset only that temperature which is to be modified
                i_SolverMonitor = 0
                rbVMatDTCostDamp_CheckedChanged(sender, e)

            ElseIf retval12 = vbNo Then
                ' With -1 set, the CheckedChanged handlers raised by checking rbVMatDTPhaseDamp
                ' again fall through both branches, so no second prompt appears. The value 1 is
                ' restored afterwards.
                i_frmloadindicator = -1
                'Set back the value of selected butten
                rbVMatDTPhaseDamp.Checked = True 'Constraint is selceted
                i_frmloadindicator = 1
            End If
        End If

    End Sub

    Private Sub txtVMatDTCostDamp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVMatDTCostDamp.TextChanged
        If i_SolverMonitor = 0 Then

            ' Accepted range is 0 to 100 inclusive: "12.5" is stored and counts as all cells
            ' filled, while "150" or "abc" turns red and zeroes the monitor. An empty box is not
            ' numeric, so clearing it also counts as missing. A rejected entry leaves
            ' d_vmatdtconstdamp at its last accepted value.
            If IsNumeric(txtVMatDTCostDamp.Text) = True Then
                If CDbl(txtVMatDTCostDamp.Text) >= 0 And CDbl(txtVMatDTCostDamp.Text) <= 100 Then
                    txtVMatDTCostDamp.ForeColor = Color.Black
                    d_vmatdtconstdamp = CDbl(txtVMatDTCostDamp.Text)
                    i_mon_vmatdtpdampt = i_dtevdnofreq * i_dtevdnotemp
                Else
                    txtVMatDTCostDamp.ForeColor = Color.Red
                    i_mon_vmatdtpdampt = 0
                End If
            Else
                txtVMatDTCostDamp.ForeColor = Color.Red
                i_mon_vmatdtpdampt = 0
            End If

            ' Rechecked on every keystroke so that btnOK follows the current text.
            If (Me.h + _
              Me.i_mon_vmatdtestatt + _
              Me.i_mon_vmatdtestatfreqt + _
              Me.i_mon_vmatdtestattempt + _
              Me.i_mon_vmatdtreftemp + _
              Me.i_mon_vmatdtpoiss(0) + Me.i_mon_vmatdtpoiss(1) + Me.i_mon_vmatdtfreqpoisst + _
              Me.i_mon_vmatdtpdampt + _
              Me.i_mon_vmatdtuw + _
              Me.i_mon_vmatdtsbtt + _
              Me.i_mon_vmatdtcbtt + _
              Me.i_mon_vmatdtanatemp = (1 + Me.i_dtevdnotemp * Me.i_dtevdnofreq) + Me.i_dtevdnofreq + Me.i_dtevdnotemp + 1 + 1 + 1 + (Me.i_vmatdtfreqnoofcol - 1) * 2 + Me.i_dtevdnotemp * Me.i_dtevdnofreq + 1 + Me.i_vmatdt_supertest_nooftemp * 3 + 6 + 1) And (Globvar_frm01.iANALYSIS = 0) Then
                Me.btnOK.Enabled = True

            Else
                btnOK.Enabled = False

            End If

        ElseIf i_SolverMonitor = 1 And i_frmloadindicator = 1 Or i_SolverMonitor = 2 And i_frmloadindicator = 1 Then

            Dim retval6 As Int32
            'During Initialization of form no message box should be displayed.
            retval6 = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", _
                           MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, _
                           "3D-Move Analysis Warning")
            ' Same unlock-and-rerun path as for the radio buttons, replayed with the original
            ' sender and event arguments.
            If retval6 = vbYes Then
                Me.txtVMatDTAsGenAnaTemp.Text = "" 'Reset only that temperature which is to be modified
                i_SolverMonitor = 0
                txtVMatDTCostDamp_TextChanged(sender, e)

            ElseIf retval6 = vbNo Then
                ' The No answer puts back the last accepted constant. That Text assignment
                ' re-enters this handler, and the -1 keeps it from prompting again.
                i_frmloadindicator = -1

                'Set back the value of selected butten
                txtVMatDTCostDamp.Text = CStr(d_vmatdtconstdamp)

                i_frmloadindicator = 1


            End If
        End If
    End Sub

    Private Sub rbVMatDTPhaseDamp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatDTPhaseDamp.CheckedChanged
        If i_SolverMonitor = 0 Then

            If rbVMatDTPhaseDamp.Checked = True Then
                ' The type is set to 1 before the grid is filled, because the fill loop writes
                ' labels only when the type is 1.
                i_vmatdtdamptype = 1 'Phase angle Constant Dampign "1" leave Database Point at earlier value
                Me.dgVMatDTPhaseDamp.Enabled = True
                txtVMatDTCostDamp.Enabled = False
                ' Clearing the text fires txtVMatDTCostDamp_TextChanged, which zeroes the damping
                ' monitor and refreshes btnOK. The monitor is then rebuilt from the grid cells
                ' further down, so this order matters.
                txtVMatDTCostDamp.Text = CStr(String.Empty)
                Me.dgVMatDTPhaseDamp.Visible = True
                ' Phase mode enlarges the damping group to show the grid and pushes the Poisson
                ' group down below it.
                Me.gbVMatDTDamp.Size = New Size(722, 283)
                Me.gbVMatDTDamp.Location = New Point(9, 4)
                Me.gbVMatDTPoiss.Location = New Point(9, 289)
                Me.gbVMatDTUW.Location = New Point(12, 309)

                ' Labels are rebuilt only when both counts are known, and the combo boxes are set
                ' to match them.
                If (Me.i_dtevdnofreq > 0 And Me.i_dtevdnotemp > 0) Then
                    cbbVMatDTEvDNoFreq.SelectedItem = CStr(Me.i_dtevdnofreq)
                    cbbVMatDTEvDNoTemp.SelectedItem = CStr(Me.i_dtevdnotemp)

                    ' In the grid, row 1 holds frequency labels, column 0 holds temperature
                    ' labels, and data cells start at column 1, row 2, mapping to index
                    ' (row-2)(col-1). For example, column 2 of row 3 maps to
                    ' d_vmatdtphasedamp(1)(1).
                    For row = 0 To Me.i_dtevdnotemp + 1
                        For col = 0 To Me.i_dtevdnofreq

                            'Assign Freq to its respective column 1.0 for e
                            If (row = 1 And col > 0) Then ' if Freq needs to be equal
                                If (Me.i_vmatdtdamptype = 1) Then
                                    ' A frequency of 10 in d_dtevdfreq(0) appears as "10 Hz" in
                                    ' column 1.
                                    Me.dgVMatDTPhaseDamp.Item(col, 1).Value = CStr(Me.d_dtevdfreq(col - 1)) + " " + "Hz"
                                End If
                            ElseIf row > 1 And col = 0 Then ' if temp needs to be equal
                                If (Me.i_vmatdtdamptype = 1) Then
                                    ' Temperature labels are written only when the column 0 cell
                                    ' of row 1 is non-empty. With a string comparison against
                                    ' Nothing, an empty string also counts as empty.
                                    If Not CStr(Me.dgVMatDTPhaseDamp.Item(col, 1).Value) = Nothing Then
                                        Me.dgVMatDTPhaseDamp.Item(0, row).Value = CStr(Me.d_dtevdtemp(row - 2))
                                    End If
                                End If
                            ElseIf row > 1 And col > 0 Then ' if other reading needs to be equal
                                If (Me.i_vmatdtdamptype = 1) Then ' if Other value is 1
                                    Me.d_vmatdtphasedamp(row - 2)(col - 1) = Me.d_vmatdtphasedamp(row - 2)(col - 1)
                                End If
                            End If
                        Next col
                    Next row
                End If

                ' The monitor is rebuilt from the per-cell flags: a full 3 by 4 grid of valid
                ' entries gives 12, matching the damping term of the target. Each missing or
                ' invalid cell lowers the total by 1.
                Me.i_mon_vmatdtpdampt = 0
                For row = 0 To Me.i_dtevdnotemp - 1
                    For col = 0 To Me.i_dtevdnofreq - 1
                        Me.i_mon_vmatdtpdampt = Me.i_mon_vmatdtpdampt + Me.i_mon_vmatdtpdamp(row)(col) 'Add all Evd Mon
                    Next col
                Next row



                ' Check to Allow Going forward to Analysis Screen
                If (Me.h + _
                Me.i_mon_vmatdtestatt + _
                Me.i_mon_vmatdtestatfreqt + _
                Me.i_mon_vmatdtestattempt + _
                Me.i_mon_vmatdtreftemp + _
                Me.i_mon_vmatdtpoiss(0) + Me.i_mon_vmatdtpoiss(1) + Me.i_mon_vmatdtfreqpoisst + _
                Me.i_mon_vmatdtpdampt + _
                Me.i_mon_vmatdtuw + _
                Me.i_mon_vmatdtsbtt + _
                Me.i_mon_vmatdtcbtt + _
                Me.i_mon_vmatdtanatemp = (1 + Me.i_dtevdnotemp * Me.i_dtevdnofreq) + Me.i_dtevdnofreq + Me.i_dtevdnotemp + 1 + 1 + 1 + (Me.i_vmatdtfreqnoofcol - 1) * 2 + Me.i_dtevdnotemp * Me.i_dtevdnofreq + 1 + Me.i_vmatdt_supertest_nooftemp * 3 + 6 + 1) And (Globvar_frm01.iANALYSIS = 0) Then
                    Me.btnOK.Enabled = True

                Else
                    btnOK.Enabled = False

                End If
                ' Focus moves to the grid so entry can start at once.
                Me.dgVMatDTPhaseDamp.Focus()


            End If

        ElseIf i_SolverMonitor = 1 And i_frmloadindicator = 1 Or i_SolverMonitor = 2 And i_frmloadindicator = 1 Then

            Dim retval As Int32
            'During Initialization of form no message box should be displayed.
            retval = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", _
                           MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, _
                           "3D-Move Analysis Warning")
            If retval = vbYes Then
                Me.txtVMatDTAsGenAnaTemp.Text = "" 'Reset only that temperature which is to be modified
                i_SolverMonitor = 0
                rbVMatDTPhaseDamp_CheckedChanged(sender, e)

            ElseIf retval = vbNo Then
                ' Checking the constant button again with -1 set keeps its handler from prompting.
                i_frmloadindicator = -1
                'Set back the value of selected butten
                rbVMatDTCostDamp.Checked = True
                i_frmloadindicator = 1

            End If
        End If

    End Sub

    'Cell Edit start event to initiate temporary value
    Private Sub dgVMatDTPhaseDamp_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgVMatDTPhaseDamp.CellBeginEdit

        ' The edited cell is recorded here because dgVMatDTPhaseDampCell_TextChanged receives only
        ' the editing text box. The No revert in that handler also uses these indices.
        i_vmatpdamprindex = Me.dgVMatDTPhaseDamp.CurrentCell.RowIndex
        i_vmatpdampcindex = Me.dgVMatDTPhaseDamp.CurrentCell.ColumnIndex

    End Sub

    'Addition of textvhanged event to retrive value during editing which is disabled in CellEndEdit_Event
    Private Sub dgVMatDTPhaseDamp_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgVMatDTPhaseDamp.EditingControlShowing
        If Not Me.dgVMatDTPhaseDamp.CurrentCell Is Nothing Then ' If Validated then only 
            ' The grid reuses its editing control from cell to cell. Removing the handler before
            ' adding it keeps one subscription, so each keystroke is validated once rather than
            ' once per past edit.
            RemoveHandler e.Control.TextChanged, AddressOf dgVMatDTPhaseDampCell_TextChanged
            AddHandler e.Control.TextChanged, AddressOf dgVMatDTPhaseDampCell_TextChanged
        End If
    End Sub

    'Validation as per data type in value changed event
    Private Sub dgVMatDTPhaseDampCell_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        If i_SolverMonitor = 0 Then

            ' The sender is the grid's editing control, subscribed in
            ' dgVMatDTPhaseDamp_EditingControlShowing.
            Dim Tbox As TextBox = TryCast(sender, TextBox)
            ' Only data cells (column above 0, row above 1) are validated. Label cells go straight
            ' to the total recount.
            If Me.i_vmatpdampcindex > 0 And Me.i_vmatpdamprindex > 1 Then 'Column 1 is used for frequency and Column 0 for row number
                Me.dgVMatDTPhaseDamp.Item(Me.i_vmatpdampcindex, Me.i_vmatpdamprindex).Style.ForeColor = Color.Black
                If IsNumeric(Tbox.Text) = True Then
                    ' Phase-angle entries must be strictly positive, unlike the constant, which
                    ' accepts 0. "35" is stored with flag 1, while "0", "-5" or "x" store 0 with
                    ' flag 0 and turn the cell red.
                    If CDbl(Tbox.Text) > 0 Then
                        ' Store value of temperature in array
                        Me.d_vmatdtphasedamp(Me.i_vmatpdamprindex - 2)(Me.i_vmatpdampcindex - 1) = CDbl(Tbox.Text)
                        Me.dgVMatDTPhaseDamp.Item(Me.i_vmatpdampcindex, Me.i_vmatpdamprindex).Style.ForeColor = Color.Black
                        'If Value entered is correct then assign monitor Variable = 1
                        Me.i_mon_vmatdtpdamp(Me.i_vmatpdamprindex - 2)(Me.i_vmatpdampcindex - 1) = 1
                    Else ' if value is less than Zero

                        Me.d_vmatdtphasedamp(Me.i_vmatpdamprindex - 2)(Me.i_vmatpdampcindex - 1) = 0
                        Me.dgVMatDTPhaseDamp.Item(Me.i_vmatpdampcindex, Me.i_vmatpdamprindex).Style.ForeColor = Color.Red
                        'If Value entered is wrong then assign monitor Variable = 0
                        Me.i_mon_vmatdtpdamp(Me.i_vmatpdamprindex - 2)(Me.i_vmatpdampcindex - 1) = 0

                    End If
                Else ' if Eneterd value is not a number
                    Me.d_vmatdtphasedamp(Me.i_vmatpdamprindex - 2)(Me.i_vmatpdampcindex - 1) = 0
                    Me.dgVMatDTPhaseDamp.Item(Me.i_vmatpdampcindex, Me.i_vmatpdamprindex).Style.ForeColor = Color.Red
                    'If Value entered is wrong then assign monitor Variable = 0
                    Me.i_mon_vmatdtpdamp(Me.i_vmatpdamprindex - 2)(Me.i_vmatpdampcindex - 1) = 0
                End If

            End If

            ' Validatation part 2 : Total Validation and assign monitor variable
            Me.i_mon_vmatdtpdampt = 0
            ' The total is recounted from the flags on every keystroke so that btnOK tracks
            ' partially typed values.
            For row = 0 To Me.i_dtevdnotemp - 1
                For col = 0 To Me.i_dtevdnofreq - 1
                    Me.i_mon_vmatdtpdampt = Me.i_mon_vmatdtpdampt + Me.i_mon_vmatdtpdamp(row)(col) 'Add all Evd Mon
                Next col
            Next row
            ' Same completeness check as in the other handlers.
            If (Me.h + _
                Me.i_mon_vmatdtestatt + _
                Me.i_mon_vmatdtestatfreqt + _
                Me.i_mon_vmatdtestattempt + _
                Me.i_mon_vmatdtreftemp + _
                Me.i_mon_vmatdtpoiss(0) + Me.i_mon_vmatdtpoiss(1) + Me.i_mon_vmatdtfreqpoisst + _
                Me.i_mon_vmatdtpdampt + _
                Me.i_mon_vmatdtuw + _
                Me.i_mon_vmatdtsbtt + _
                Me.i_mon_vmatdtcbtt + _
                Me.i_mon_vmatdtanatemp = (1 + Me.i_dtevdnotemp * Me.i_dtevdnofreq) + Me.i_dtevdnofreq + Me.i_dtevdnotemp + 1 + 1 + 1 + (Me.i_vmatdtfreqnoofcol - 1) * 2 + Me.i_dtevdnotemp * Me.i_dtevdnofreq + 1 + Me.i_vmatdt_supertest_nooftemp * 3 + 6 + 1) And (Globvar_frm01.iANALYSIS = 0) Then
                Me.btnOK.Enabled = True

            Else
                btnOK.Enabled = False

            End If

        ElseIf i_SolverMonitor = 1 And i_frmloadindicator = 1 Or i_SolverMonitor = 2 And i_frmloadindicator = 1 Then

            Dim retval9 As Int32
            'During Initialization of form no message box should be displayed.
            retval9 = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", _
                           MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, _
                           "3D-Move Analysis Warning")
            If retval9 = vbYes Then
                Me.txtVMatDTAsGenAnaTemp.Text = "" 'Reset only that temperature which is to be modified
                i_SolverMonitor = 0
                ' The handler reruns with the same editing box, now in editing state, so the typed
                ' text is validated normally.
                dgVMatDTPhaseDampCell_TextChanged(sender, e)

            ElseIf retval9 = vbNo Then
                ' Nothing in this branch wrote to d_vmatdtphasedamp, so the array still holds the
                ' value from before the edit. Writing it back restores the cell, and the -1 keeps
                ' the resulting CellValueChanged from prompting.
                i_frmloadindicator = -1

                'Set back the value of selected cell of selected grid for specific temp
                Me.dgVMatDTPhaseDamp.Item(i_vmatpdampcindex, i_vmatpdamprindex).Value = Me.d_vmatdtphasedamp(Me.i_vmatpdamprindex - 2)(Me.i_vmatpdampcindex - 1)
                i_frmloadindicator = 1

            End If
        End If

    End Sub

    'This is to handle any manual edit events on last cell of treeview to check for monitor variables for coloring button fore color
    Private Sub dgVMatDTPhaseDamp_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVMatDTPhaseDamp.CellValueChanged

        If i_SolverMonitor = 0 Then

            ' This fires for committed values, including labels written in code. Those labels lie
            ' in row 1 or column 0, so they skip validation.
            If (Me.i_vmatdtdamptype = 1) Then 'Only if value is entered in case of Phase angle
                If e.ColumnIndex > 0 And e.RowIndex > 1 Then
                    Me.dgVMatDTPhaseDamp.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black

                    ' Uses the same rule as the editing text: values above 0 are stored with flag
                    ' 1, and anything else is flagged 0 and shown red.
                    If IsNumeric(Me.dgVMatDTPhaseDamp.Item(e.ColumnIndex, e.RowIndex).Value) = True Then
                        If CDbl(Me.dgVMatDTPhaseDamp.Item(e.ColumnIndex, e.RowIndex).Value) > 0 Then

                            'Below array is zero based index
                            Me.d_vmatdtphasedamp(e.RowIndex - 2)(e.ColumnIndex - 1) = CDbl(Me.dgVMatDTPhaseDamp.Item(e.ColumnIndex, e.RowIndex).Value)

                            Me.dgVMatDTPhaseDamp.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black

                            Me.i_mon_vmatdtpdamp(e.RowIndex - 2)(e.ColumnIndex - 1) = 1
                        Else
                            Me.dgVMatDTPhaseDamp.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                            Me.i_mon_vmatdtpdamp(e.RowIndex - 2)(e.ColumnIndex - 1) = 0
                        End If
                    Else
                        Me.dgVMatDTPhaseDamp.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                        Me.i_mon_vmatdtpdamp(e.RowIndex - 2)(e.ColumnIndex - 1) = 0

                    End If
                End If
            End If

            ' In constant mode the damping monitor counts as complete whatever the grid holds
            ' (temperatures times frequencies). In phase mode it is the sum of the cell flags.
            If (Me.i_vmatdtdamptype = 0) Then 'Only if value is entered in case of Cost Constant Damp
                Me.i_mon_vmatdtpdampt = Me.i_dtevdnotemp * Me.i_dtevdnofreq
            Else
                Me.i_mon_vmatdtpdampt = 0
                For row = 0 To Me.i_dtevdnotemp - 1
                    For col = 0 To Me.i_dtevdnofreq - 1
                        Me.i_mon_vmatdtpdampt = Me.i_mon_vmatdtpdampt + Me.i_mon_vmatdtpdamp(row)(col) 'Add all Evd Mon
                    Next col
                Next row
            End If

            If (Me.h + _
               Me.i_mon_vmatdtestatt + _
               Me.i_mon_vmatdtestatfreqt + _
               Me.i_mon_vmatdtestattempt + _
               Me.i_mon_vmatdtreftemp + _
               Me.i_mon_vmatdtpoiss(0) + Me.i_mon_vmatdtpoiss(1) + Me.i_mon_vmatdtfreqpoisst + _
               Me.i_mon_vmatdtpdampt + _
               Me.i_mon_vmatdtuw + _
               Me.i_mon_vmatdtsbtt + _
               Me.i_mon_vmatdtcbtt + _
               Me.i_mon_vmatdtanatemp = (1 + Me.i_dtevdnotemp * Me.i_dtevdnofreq) + Me.i_dtevdnofreq + Me.i_dtevdnotemp + 1 + 1 + 1 + (Me.i_vmatdtfreqnoofcol - 1) * 2 + Me.i_dtevdnotemp * Me.i_dtevdnofreq + 1 + Me.i_vmatdt_supertest_nooftemp * 3 + 6 + 1) And (Globvar_frm01.iANALYSIS = 0) Then
                Me.btnOK.Enabled = True

            Else
                btnOK.Enabled = False

            End If
        ElseIf i_SolverMonitor = 1 And i_frmloadindicator = 1 Or i_SolverMonitor = 2 And i_frmloadindicator = 1 Then

            Dim retval11 As Int32
            'During Initialization of form no message box should be displayed.
            retval11 = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", _
                           MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, _
                           "3D-Move Analysis Warning")
            If retval11 = vbYes Then
                Me.txtVMatDTAsGenAnaTemp.Text = "" 'Reset only that temperature which is to be modified
                i_SolverMonitor = 0
                ' Same unlock-and-rerun path, now validating the committed cell through the first
                ' branch.
                dgVMatDTPhaseDamp_CellValueChanged(sender, e)

            ElseIf retval11 = vbNo Then
                i_frmloadindicator = -1

                'Set back the value of selected cell of selected grid for specific temp
                Me.dgVMatDTPhaseDamp.Item(e.ColumnIndex, e.RowIndex).Value = Me.d_vmatdtphasedamp(e.RowIndex - 2)(e.ColumnIndex - 1)
                i_frmloadindicator = 1

            End If
        End If

    End Sub

    ' Draw a Rectangle over dtevdcolumn and row header
    Private Sub dgVMatDTPhaseDamp_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles dgVMatDTPhaseDamp.Paint
        ' The font is built from family index 1 at 9 points and is disposed at the end of each
        ' paint.
        Dim Font As Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point)

        ' dgVMatDTPhaseDamp temperature header      
        Dim Rect As Rectangle = New Rectangle( _
                                    Me.dgVMatDTPhaseDamp.GetCellDisplayRectangle( _
                                       0, _
                                       0, _
                                       True).X, _
                                    Me.dgVMatDTPhaseDamp.GetCellDisplayRectangle( _
                                      0, _
                                      0, _
                                      True).Y, _
                                    Me.dgVMatDTPhaseDamp.GetColumnDisplayRectangle( _
                                       1, _
                                       True).Width - 1, _
                                    Me.dgVMatDTPhaseDamp.GetRowDisplayRectangle( _
                                      1, _
                                      True).Height + Me.dgVMatDTPhaseDamp.GetRowDisplayRectangle( _
                                      1, _
                                      True).Height - 2)
        ' The first rectangle covers column 0 across rows 0 and 1. Its height is twice the row 1
        ' height minus 2 and its width is taken from column 1. It is painted white so it reads as
        ' one merged temperature header.
        e.Graphics.FillRectangle(Brushes.White, Rect)

        ' Displaying the header text to each rectangle. 
        Dim SZMsg As SizeF = e.Graphics.MeasureString("Temperature ( " + GlobVar_frm02.sTEMPUNIT + " )", Font)

        ' The text is centred by subtracting half its measured size from the rectangle's centre.
        ' With X 0, width 100 and text 60 wide, the text starts at x = 20.
        Dim myX As Single = CSng((Rect.X + (Rect.Width / 2)) - (SZMsg.Width / 2))
        Dim myY As Single = CSng(Rect.Top + ((Rect.Height / 2) - (SZMsg.Height / 2)))

        e.Graphics.DrawString("Temperature ( " + GlobVar_frm02.sTEMPUNIT + " )", Font, _
        Brushes.Black, myX, myY)

        Dim col As Int32
        Dim RectWidth As Int32 = 0


        ' The displayed widths of frequency columns 1 to i_dtevdnofreq are added up so the second
        ' header spans all of them. A cell that is not displayed returns an empty rectangle and
        ' adds 0.
        For col = 1 To Me.i_dtevdnofreq
            RectWidth = RectWidth + Me.dgVMatDTPhaseDamp.GetCellDisplayRectangle(col, 0, True).Width
        Next

        ' The second rectangle covers row 0 from column 1 across the summed width and carries the
        ' merged "Phase Angle" header.
        Dim Rect1 As Rectangle = New Rectangle( _
                                Me.dgVMatDTPhaseDamp.GetCellDisplayRectangle( _
                                   1, _
                                   0, _
                                   True).X, _
                                Me.dgVMatDTPhaseDamp.GetCellDisplayRectangle( _
                                  1, _
                                  0, _
                                  True).Y, _
                                RectWidth - 1, _
                                Me.dgVMatDTPhaseDamp.GetRowDisplayRectangle( _
                                  0, _
                                  True).Height - 1)


        e.Graphics.FillRectangle(Brushes.White, Rect1)

        Dim SZMsg3 As SizeF = e.Graphics.MeasureString("Phase Angle ( deg )", Font)


        Dim myX3 As Single = CSng((Rect1.X + (Rect1.Width / 2)) - (SZMsg3.Width / 2))
        Dim myY3 As Single = CSng(Rect1.Top + ((Rect1.Height / 2) - (SZMsg3.Height / 2)))

        e.Graphics.DrawString("Phase Angle ( deg )", Font, _
        Brushes.Black, myX3, myY3)
        ' A new Font is created on every paint, so it is released here to avoid building up GDI
        ' handles.
        Font.Dispose()
    End Sub

End Class
