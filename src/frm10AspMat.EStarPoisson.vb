' Validates edits to the dgVMatDTEStar grid and the ConstPoiss/ModelPoiss controls, storing
' accepted numbers in shared arrays and fields and mirroring the grid's axis values into
' dgVMatDTPhaseDamp. The grid has temperatures in column 0 from row 2, frequencies in row 1 from
' column 1, and values in the body. Each input has a 0/1 completion flag: bad input is set to 0
' and painted red rather than rejected. After every change the handlers add these flags to the
' other form counters, and btnOK is enabled only when the sum equals the expected total and
' iANALYSIS is 0. The radio handlers assign text that fires the TextChanged handlers below, so the
' order of their flag assignments decides the final flags.
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Partial Public Class frm10AspMat
    Inherits System.Windows.Forms.Form

#Region "05.1 ASP MAT VOID VARIABLES"
#End Region

#Region "05.2.01 dgVMatDT_EStar, Edit"
    ''' <summary>
    ''' Sorts an edited cell by position, stores its value in d_dtevdtemp, d_dtevdfreq or the jagged
    ''' d_vmatdtestar[temperature][frequency], and sets its flag. It then recounts the flags for the
    ''' plot and the OK button. Row 2 maps to index 0 and column 1 maps to index 0. Row 0 and the
    ''' top-left cells change no stored value but still trigger the recount.
    ''' </summary>
    Private Sub dgVMatDTEStar_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVMatDTEStar.CellValueChanged
        Dim astr1, str2 As String
        Dim aint1, aint2, aint3, aint4 As Int32
        ' Edits are processed directly only while i_SolverMonitor is 0; the other states go
        ' through the confirmation branch at the bottom.
        If i_SolverMonitor = 0 Then
            ' Column 0, row 2 and below, holds the temperature axis.
            If e.ColumnIndex = 0 And e.RowIndex >= 2 Then
                'Temperatures Edit
                If IsNumeric(dgVMatDTEStar.Item(e.ColumnIndex, e.RowIndex).Value) = True Then
                    ' When iUNITS is neither 0 nor 1, a numeric temperature updates nothing: the
                    ' array, the flag and the colour all keep their previous values.
                    If iUNITS = 0 Then
                        ' When iUNITS is 0, a temperature must be strictly positive. For example,
                        ' 0 or -10 falls through to the red branch and clears the flag.
                        If CDbl(dgVMatDTEStar.Item(e.ColumnIndex, e.RowIndex).Value) > 0 Then 'US Units
                            d_dtevdtemp(e.RowIndex - 2) = dgVMatDTEStar.Item(e.ColumnIndex, e.RowIndex).Value
                            dgVMatDTEStar.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                            ' The temperature is copied into the same cell of dgVMatDTPhaseDamp,
                            ' which stays read-only, so the axis can only be edited here. A stored
                            ' 0 is not copied.
                            If d_dtevdtemp(e.RowIndex - 2) <> 0 Then dgVMatDTPhaseDamp.Item(e.ColumnIndex, e.RowIndex).Value = CStr(d_dtevdtemp(e.RowIndex - 2))
                            dgVMatDTPhaseDamp.Item(e.ColumnIndex, e.RowIndex).ReadOnly = True
                            dgVMatDTPhaseDamp.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                            'Tait Fit Parameter
                            i_mon_vmatdtestattemp(e.RowIndex - 2) = 1
                        Else
                            ' The stored value is reset to 0 instead of keeping the previous
                            ' entry, so d_dtevdtemp never holds a rejected number.
                            d_dtevdtemp(e.RowIndex - 2) = 0
                            dgVMatDTEStar.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                            dgVMatDTPhaseDamp.Item(e.ColumnIndex, e.RowIndex).ReadOnly = True
                            dgVMatDTPhaseDamp.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                            'WLF Fit Parameters
                            i_mon_vmatdtestattemp(e.RowIndex - 2) = 0
                        End If
                    ElseIf iUNITS = 1 Then
                        ' When iUNITS is 1, any numeric temperature is accepted, including zero or
                        ' negative values. Only the mirror into dgVMatDTPhaseDamp is skipped for
                        ' 0.
                        d_dtevdtemp(e.RowIndex - 2) = dgVMatDTEStar.Item(e.ColumnIndex, e.RowIndex).Value
                        dgVMatDTEStar.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                        If d_dtevdtemp(e.RowIndex - 2) <> 0 Then dgVMatDTPhaseDamp.Item(e.ColumnIndex, e.RowIndex).Value = CStr(d_dtevdtemp(e.RowIndex - 2))
                        dgVMatDTPhaseDamp.Item(e.ColumnIndex, e.RowIndex).ReadOnly = True
                        dgVMatDTPhaseDamp.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                        'Tait Fit Parameter
                        i_mon_vmatdtestattemp(e.RowIndex - 2) = 1
                    End If
                Else
                    ' Non-numeric text, including an empty cell, zeroes the entry and clears its
                    ' flag.
                    d_dtevdtemp(e.RowIndex - 2) = 0
                    dgVMatDTEStar.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                    dgVMatDTPhaseDamp.Item(e.ColumnIndex, e.RowIndex).ReadOnly = True
                    dgVMatDTPhaseDamp.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                    'Tait Fit Parameters
                    i_mon_vmatdtestattemp(e.RowIndex - 2) = 0
                End If
            ElseIf e.ColumnIndex > 0 And e.RowIndex = 1 Then
                'Frequencies Edit
                astr1 = Convert.ToString(dgVMatDTEStar.Item(e.ColumnIndex, e.RowIndex).Value)
                ' This keeps only digits, the characters . + - , and the double quote, and e or E. It strips
                ' the " Hz" suffix added below, so a cell that is already formatted can be parsed
                ' again when it is edited or re-fired.
                astr1 = Regex.Replace(astr1, "[^0-9.+,+""eE-]", "")
                ' For example, "1.5e3 Hz" is reduced to "1.5e3", which passes here and is stored
                ' as 1500 with the cell text "1.5e3 Hz". Text such as "abc" becomes empty and is
                ' rejected.
                If IsNumeric(astr1) Then
                    If CDbl(astr1) > 0 Then
                        ' Writing the cell raises CellValueChanged again. The regex above lets
                        ' that re-entry read "10 Hz" back as 10; an unchanged text is not written
                        ' again (Mono raises the event for an equal value too).
                        If CStr(dgVMatDTEStar.Item(e.ColumnIndex, e.RowIndex).Value) <> astr1 + " Hz" Then dgVMatDTEStar.Item(e.ColumnIndex, e.RowIndex).Value = astr1 + " Hz"
                        ' Unlike the temperature mirror, the frequency is written into
                        ' dgVMatDTPhaseDamp on every accepted edit.
                        dgVMatDTEStar.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                        'Frequencies Edit
                        d_dtevdfreq(e.ColumnIndex - 1) = CDbl(astr1)
                        'Phase Damping Angle
                        dgVMatDTPhaseDamp.Item(e.ColumnIndex, e.RowIndex).Value = astr1 + " Hz"
                        dgVMatDTPhaseDamp.Item(e.ColumnIndex, e.RowIndex).ReadOnly = True
                        dgVMatDTPhaseDamp.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                        'Tait Fit Parameter
                        i_mon_vmatdtestatfreq(e.ColumnIndex - 1) = 1
                    Else
                        ' A zero or negative frequency zeroes d_dtevdfreq for that column and
                        ' clears its flag.
                        d_dtevdfreq(e.ColumnIndex - 1) = 0
                        dgVMatDTEStar.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                        dgVMatDTPhaseDamp.Item(e.ColumnIndex, e.RowIndex).ReadOnly = True
                        dgVMatDTPhaseDamp.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                        'Frequencies Edit
                        i_mon_vmatdtestatfreq(e.ColumnIndex - 1) = 0
                    End If
                Else
                    ' This branch leaves the ReadOnly state of the dgVMatDTPhaseDamp cell
                    ' unchanged and only recolours it.
                    d_dtevdfreq(e.ColumnIndex - 1) = 0
                    dgVMatDTEStar.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                    dgVMatDTPhaseDamp.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                    'Frequencies Edit
                    i_mon_vmatdtestatfreq(e.ColumnIndex - 1) = 0
                End If
            ElseIf e.ColumnIndex > 0 And e.RowIndex > 1 Then
                'Loss Shear Modulus
                If IsNumeric(dgVMatDTEStar.Item(e.ColumnIndex, e.RowIndex).Value) = True Then
                    ' Body values must be strictly positive. Otherwise the array entry is forced
                    ' to 0 and its flag is cleared.
                    If CDbl(dgVMatDTEStar.Item(e.ColumnIndex, e.RowIndex).Value) > 0 Then
                        d_vmatdtestar(e.RowIndex - 2)(e.ColumnIndex - 1) = CDbl(dgVMatDTEStar.Item(e.ColumnIndex, e.RowIndex).Value)
                        dgVMatDTEStar.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                        'Loss Shear Modulus
                        i_mon_vmatdtestar(e.RowIndex - 2)(e.ColumnIndex - 1) = 1
                    Else
                        d_vmatdtestar(e.RowIndex - 2)(e.ColumnIndex - 1) = 0
                        dgVMatDTEStar.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                        'Loss Shear Modulus
                        i_mon_vmatdtestar(e.RowIndex - 2)(e.ColumnIndex - 1) = 0
                    End If
                Else
                    d_vmatdtestar(e.RowIndex - 2)(e.ColumnIndex - 1) = 0
                    dgVMatDTEStar.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                    'Loss Shear Modulus
                    i_mon_vmatdtestar(e.RowIndex - 2)(e.ColumnIndex - 1) = 0
                End If
            End If
            'This is to update the Loss Modulus, i_mon_vmatdtest frequencies and Tait Fit temperatures after modifications
            If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
                ' The totals are rebuilt from scratch on every edit, so they always match the
                ' per-cell flags regardless of which cell changed.
                i_mon_vmatdtestatt = 0
                i_mon_vmatdtestatfreqt = 0
                i_mon_vmatdtestattempt = 0
                ' The outer loop runs over temperatures and the inner loop over frequencies. Every
                ' flag in the body of d_vmatdtestar is summed.
                For aint1 = 0 To i_dtevdnotemp - 1
                    For aint2 = 0 To i_dtevdnofreq - 1
                        i_mon_vmatdtestatt = i_mon_vmatdtestatt + i_mon_vmatdtestar(aint1)(aint2)
                        ' Frequency flags are added only during the first temperature pass, so
                        ' each frequency is counted once rather than once per temperature.
                        If aint1 = 0 Then
                            i_mon_vmatdtestatfreqt = i_mon_vmatdtestatfreqt + i_mon_vmatdtestatfreq(aint2)
                        End If
                    Next
                    i_mon_vmatdtestattempt = i_mon_vmatdtestattempt + i_mon_vmatdtestattemp(aint1)
                Next
                ' The plot is redrawn only when every axis value and every body cell is flagged.
                ' For example, 3 temperatures and 4 frequencies need 4 + 3 + 12 = 19.
                If i_mon_vmatdtestatfreqt + i_mon_vmatdtestattempt + i_mon_vmatdtestatt = _
                    i_dtevdnofreq + i_dtevdnotemp + i_dtevdnofreq * i_dtevdnotemp Then
                    If iUNITS = 0 Then
                        str2 = s_ustemp
                    Else
                        str2 = s_sitemp
                    End If
                    drawEvsfreq()
                End If
                ' The same form-wide readiness sum is repeated in every handler below. With 3
                ' temperatures, 4 frequencies, 4 dgFreq columns and i_vmatdt_supertest_nooftemp =
                ' 2, the target is 1+12+4+3+1+1+1+6+12+1+6+6+1 = 55. VB evaluates the arithmetic
                ' first, then "=", then "And", so both the equality and iANALYSIS = 0 must hold.
                If h + i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + _
                    i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + _
                    i_mon_vmatdtuw + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt + i_mon_vmatdtanatemp = _
                        1 + i_dtevdnotemp * i_dtevdnofreq + i_dtevdnofreq + i_dtevdnotemp + 1 + 1 + 1 + (i_vmatdtfreqnoofcol - 1) * 2 + i_dtevdnotemp * i_dtevdnofreq + 1 + _
                        i_vmatdt_supertest_nooftemp * 3 + 6 + 1 And iANALYSIS = 0 Then
                    btnOK.Enabled = True
                Else
                    btnOK.Enabled = False
                End If
            End If
        ElseIf i_SolverMonitor = 1 And i_frmloadindicator = 1 Or _
               i_SolverMonitor = 2 And i_frmloadindicator = 1 Then
            ' Reached when i_SolverMonitor is 1 or 2 and i_frmloadindicator is 1, since And binds
            ' tighter than Or. The user is asked before the edited data is allowed to change.
            aint2 = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.ApplicationModal, _
                "3D-Move Analysis Warning")
            If aint2 = MsgBoxResult.Yes Then
                txtVMatDTAsGenAnaTemp.Text = ""
                i_SolverMonitor = 0
                ' After i_SolverMonitor is reset to 0, calling the handler again processes the
                ' same cell through the normal validation path. The analysis-temperature box has
                ' already been cleared at this point.
                dgVMatDTEStar_CellValueChanged(sender, e)
            ElseIf aint2 = MsgBoxResult.No Then
                ' Setting i_frmloadindicator to -1 means the restoring writes below re-fire this
                ' handler without matching either branch, so no second prompt appears.
                i_frmloadindicator = -1
                ' The cell is restored from the stored arrays using i_vmatestarcindex and
                ' i_vmatestarrindex, with the same row and column offsets as the edit path.
                If i_vmatestarcindex = 0 And i_vmatestarrindex > 1 Then
                    dgVMatDTEStar.Item(0, i_vmatestarrindex).Value = CStr(d_dtevdtemp(i_vmatestarrindex - 2))
                    dgVMatDTPhaseDamp.Item(0, i_vmatestarrindex).Value = CStr(d_dtevdtemp(i_vmatestarrindex - 2))
                ElseIf i_vmatestarcindex > 0 And i_vmatestarrindex = 1 Then
                    ' A restored frequency is written as the plain number without the " Hz"
                    ' suffix.
                    dgVMatDTEStar.Item(i_vmatestarcindex, 1).Value = CStr(d_dtevdfreq(i_vmatestarcindex - 1))
                    dgVMatDTPhaseDamp.Item(i_vmatestarcindex, 1).Value = CStr(d_dtevdfreq(i_vmatestarcindex - 1))
                ElseIf i_vmatestarcindex > 0 And i_vmatestarrindex > 1 Then
                    dgVMatDTEStar.Item(i_vmatestarcindex, i_vmatestarrindex).Value = CStr(d_vmatdtestar(i_vmatestarrindex - 2)(i_vmatestarcindex - 1))
                End If
                ' Setting i_frmloadindicator back to 1 re-arms the prompt for the next edit.
                i_frmloadindicator = 1
                Exit Sub
            End If
        End If
    End Sub
#End Region

#Region "05.2.09 Frames, rbVMatDTConstPoiss"
    ''' <summary>
    ''' Switching to the constant mode disables dgFreq and its buttons, clears the model inputs,
    ''' sets i_vmatdtpoisstype to 0, and reloads the last stored constant.
    ''' </summary>
    Private Sub rbVMatDTConstPoiss_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbVMatDTConstPoiss.CheckedChanged
        Dim aint1 As Int32
        If rbVMatDTConstPoiss.Checked = True Then
            ' The dgFreq reset runs only when leaving mode 2. It assumes dgFreq.Columns.Count
            ' equals i_vmatdtfreqnoofcol: for example, 7 columns leads to 3 removals at index 4,
            ' which leaves 4.
            If i_vmatdtpoisstype = 2 Then
                If i_vmatdtfreqnoofcol > 4 Then
                    For aint1 = 4 To i_vmatdtfreqnoofcol - 1
                        dgFreq.Columns.RemoveAt(4)
                    Next
                End If
                ' This blanks rows 0 and 1 of every data column, leaving column 0 unchanged.
                If dgFreq.Columns.Count >= 4 Then
                    For aint1 = 1 To dgFreq.Columns.Count - 1
                        dgFreq.Item(aint1, 0).Value = ""
                        dgFreq.Item(aint1, 1).Value = ""
                    Next
                End If
                ' The width allows 50 per data column plus 128. For example, 4 columns gives
                ' 3*50+3+125 = 278. Beyond 10 columns the grid is set to a fixed 578 by 70.
                If dgFreq.Columns.Count <= 10 Then
                    dgFreq.Width = (dgFreq.Columns.Count - 1) * 50 + 3 + 125
                    dgFreq.Height = 53
                Else
                    dgFreq.Width = 578
                    dgFreq.Height = 70
                End If
            End If
            dgFreq.Enabled = False
            btnAdd.Enabled = False
            btnDelete.Enabled = False
            dgFreq.ClearSelection()

            ' Clearing these boxes fires their TextChanged handlers, which set both
            ' i_mon_vmatdtpoiss flags to 0. The assignment i_mon_vmatdtpoiss(1) = 1 further down
            ' must therefore come after these lines.
            txtVMatDTModelPoissa.Text = ""
            txtVMatDTModelPoissb.Text = ""
            txtVMatDTModelPoissa.Enabled = False
            txtVMatDTModelPoissb.Enabled = False
            btnVMatDTModelPoissEqn.Enabled = False
            i_vmatdtpoisstype = 0
            ' The dgFreq counter is set to its full expected value, (columns - 1) * 2, so the
            ' unused table does not block btnOK in this mode.
            i_mon_vmatdtfreqpoisst = (i_vmatdtfreqnoofcol - 1) * 2
            txtVMatDTConstPoiss.Enabled = True
            txtVMatDTModelPoissa.Enabled = False
            txtVMatDTModelPoissb.Enabled = False
            i_mon_vmatdtpoiss(1) = 1
            ' A stored 0 is treated as unset and leaves the box empty. Assigning a non-empty text
            ' fires txtVMatDTConstPoiss_TextChanged, which then sets i_mon_vmatdtpoiss(0).
            If d_vmatdtconstpoiss <> 0 Then
                txtVMatDTConstPoiss.Text = CStr(d_vmatdtconstpoiss)
            Else
                txtVMatDTConstPoiss.Text = Nothing
            End If
            If h + i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + _
                        i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + _
                        i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + _
                        i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + _
                        i_mon_vmatdtuw + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt + i_mon_vmatdtanatemp = _
                        1 + i_dtevdnotemp * i_dtevdnofreq + i_dtevdnofreq + i_dtevdnotemp + 1 + 1 + 1 + (i_vmatdtfreqnoofcol - 1) * 2 + _
                        i_dtevdnotemp * i_dtevdnofreq + 1 + i_vmatdt_supertest_nooftemp * 3 + 6 + 1 And iANALYSIS = 0 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' In constant mode the single box drives both Poisson flags: index 1 is always set to 1 and
    ''' index 0 reflects validity.
    ''' </summary>
    Private Sub txtVMatDTConstPoiss_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVMatDTConstPoiss.TextChanged
        If IsNumeric(txtVMatDTConstPoiss.Text) = True Then
            ' Inclusive range: 0.01 and 0.495 are accepted, while 0.5 or 0.005 is painted red and
            ' clears flag 0.
            If CDbl(txtVMatDTConstPoiss.Text) >= 0.01 And CDbl(txtVMatDTConstPoiss.Text) <= 0.495 Then
                txtVMatDTConstPoiss.ForeColor = System.Drawing.Color.Black
                d_vmatdtconstpoiss = CDbl(txtVMatDTConstPoiss.Text)
                i_mon_vmatdtpoiss(0) = 1
                i_mon_vmatdtpoiss(1) = 1
                i_mon_vmatdtfreqpoisst = (i_vmatdtfreqnoofcol - 1) * 2
            Else
                ' An out-of-range value leaves d_vmatdtconstpoiss at its last accepted value, so
                ' switching modes later reloads that value instead.
                txtVMatDTConstPoiss.ForeColor = System.Drawing.Color.Red
                i_mon_vmatdtpoiss(0) = 0
                i_mon_vmatdtpoiss(1) = 1
            End If
        Else
            txtVMatDTConstPoiss.ForeColor = System.Drawing.Color.Red
            i_mon_vmatdtpoiss(0) = 0
            i_mon_vmatdtpoiss(1) = 1
        End If
        If h + i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + _
                        i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + _
                        i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + _
                        i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + _
                        i_mon_vmatdtuw + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt + i_mon_vmatdtanatemp = _
                        1 + i_dtevdnotemp * i_dtevdnofreq + i_dtevdnofreq + i_dtevdnotemp + 1 + 1 + 1 + (i_vmatdtfreqnoofcol - 1) * 2 + _
                        i_dtevdnotemp * i_dtevdnofreq + 1 + i_vmatdt_supertest_nooftemp * 3 + 6 + 1 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub
#End Region

#Region "05.2.10 Frames, rbVMatDTModelPoiss"

    ''' <summary>
    ''' Switching to the model mode resets dgFreq as in the constant handler, enables the two
    ''' coefficient boxes, and fills them from the stored values or from the built-in defaults.
    ''' </summary>
    Private Sub rbVMatDTModelPoiss_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbVMatDTModelPoiss.CheckedChanged
        Dim aint1 As Int32
        If rbVMatDTModelPoiss.Checked = True Then
            If i_vmatdtpoisstype = 2 Then
                If i_vmatdtfreqnoofcol > 4 Then
                    For aint1 = 4 To i_vmatdtfreqnoofcol - 1
                        dgFreq.Columns.RemoveAt(4)
                    Next
                End If
                If dgFreq.Columns.Count >= 4 Then
                    For aint1 = 1 To dgFreq.Columns.Count - 1
                        dgFreq.Item(aint1, 0).Value = ""
                        dgFreq.Item(aint1, 1).Value = ""
                    Next
                End If
                If dgFreq.Columns.Count <= 10 Then
                    dgFreq.Width = (dgFreq.Columns.Count - 1) * 50 + 3 + 125
                    dgFreq.Height = 53
                Else
                    dgFreq.Width = 578
                    dgFreq.Height = 70
                End If
            End If
            dgFreq.Enabled = False
            btnAdd.Enabled = False
            btnDelete.Enabled = False
            dgFreq.ClearSelection()

            i_vmatdtpoisstype = 1
            txtVMatDTConstPoiss.Enabled = False
            ' Clearing this box fires its handler, which sets i_mon_vmatdtpoiss(1) to 1. The lines
            ' that zero both flags must follow it.
            txtVMatDTConstPoiss.Text = ""
            txtVMatDTModelPoissa.Enabled = True
            txtVMatDTModelPoissb.Enabled = True
            btnVMatDTModelPoissEqn.Enabled = True
            ' Both flags start at 0 here. Assigning the coefficient texts below fires their
            ' handlers, which set each flag back to 1 when the text is numeric.
            i_mon_vmatdtpoiss(0) = 0
            i_mon_vmatdtpoiss(1) = 0
            i_mon_vmatdtfreqpoisst = (i_vmatdtfreqnoofcol - 1) * 2
            ' A stored coefficient of 0 counts as unset and is replaced by the default text, so 0
            ' itself can never be restored into either box.
            If d_vmatdtmodelpoissa <> 0 Then
                txtVMatDTModelPoissa.Text = CStr(d_vmatdtmodelpoissa)
            Else
                txtVMatDTModelPoissa.Text = "-1.63"
            End If
            If d_vmatdtmodelpoissb <> 0 Then
                txtVMatDTModelPoissb.Text = CStr(d_vmatdtmodelpoissb)
            Else
                txtVMatDTModelPoissb.Text = "3.84E-6"
            End If
            If h + i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + _
                        i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + _
                        i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + _
                        i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + _
                        i_mon_vmatdtuw + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt + i_mon_vmatdtanatemp = _
                        1 + i_dtevdnotemp * i_dtevdnofreq + i_dtevdnofreq + i_dtevdnotemp + 1 + 1 + 1 + (i_vmatdtfreqnoofcol - 1) * 2 + _
                        i_dtevdnotemp * i_dtevdnofreq + 1 + i_vmatdt_supertest_nooftemp * 3 + 6 + 1 And iANALYSIS = 0 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If
            txtVMatDTModelPoissa.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Any numeric text is accepted with no range check. It fills d_vmatdtmodelpoissa and flag 0.
    ''' The dgFreq counter is set to full because this mode does not use the table.
    ''' </summary>
    Private Sub txtVMatDTModelPoissa_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVMatDTModelPoissa.TextChanged
        If IsNumeric(txtVMatDTModelPoissa.Text) = True Then
            i_mon_vmatdtfreqpoisst = (i_vmatdtfreqnoofcol - 1) * 2
            txtVMatDTModelPoissa.ForeColor = System.Drawing.Color.Black
            d_vmatdtmodelpoissa = CDbl(txtVMatDTModelPoissa.Text)
            i_mon_vmatdtpoiss(0) = 1
        Else
            txtVMatDTModelPoissa.ForeColor = System.Drawing.Color.Red
            i_mon_vmatdtpoiss(0) = 0
        End If
        If h + i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + _
                        i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + _
                        i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + _
                        i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + _
                        i_mon_vmatdtuw + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt + i_mon_vmatdtanatemp = _
                        1 + i_dtevdnotemp * i_dtevdnofreq + i_dtevdnofreq + i_dtevdnotemp + 1 + 1 + 1 + (i_vmatdtfreqnoofcol - 1) * 2 + _
                        i_dtevdnotemp * i_dtevdnofreq + 1 + i_vmatdt_supertest_nooftemp * 3 + 6 + 1 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' This mirrors the handler for coefficient a, but for d_vmatdtmodelpoissb and flag 1. For
    ''' example, "3.84E-6" passes IsNumeric and is stored as 0.00000384.
    ''' </summary>
    Private Sub txtVMatDTModelPoissb_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVMatDTModelPoissb.TextChanged
        If IsNumeric(txtVMatDTModelPoissb.Text) = True Then
            i_mon_vmatdtfreqpoisst = (i_vmatdtfreqnoofcol - 1) * 2
            txtVMatDTModelPoissb.ForeColor = System.Drawing.Color.Black
            d_vmatdtmodelpoissb = CDbl(txtVMatDTModelPoissb.Text)
            i_mon_vmatdtpoiss(1) = 1
        Else
            txtVMatDTModelPoissb.ForeColor = System.Drawing.Color.Red
            i_mon_vmatdtpoiss(1) = 0
        End If
        If h + i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + _
                        i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + _
                        i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + _
                        i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + _
                        i_mon_vmatdtuw + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt + i_mon_vmatdtanatemp = _
                        1 + i_dtevdnotemp * i_dtevdnofreq + i_dtevdnofreq + i_dtevdnotemp + 1 + 1 + 1 + (i_vmatdtfreqnoofcol - 1) * 2 + _
                        i_dtevdnotemp * i_dtevdnofreq + 1 + i_vmatdt_supertest_nooftemp * 3 + 6 + 1 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub
#End Region

End Class
