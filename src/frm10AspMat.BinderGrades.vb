' Handles several ways of giving the form two values, A and VTS, plus a shared check on whether OK
' may be pressed. The grid handler turns up to five value pairs into log10 of an absolute
' temperature and a double log of eta, then fits a line with Regression to get A and VTS. The
' radio and combo handlers instead take A and VTS from the d_a/d_vts tables or from fixed
' per-grade constants. All of them write form-wide fields and re-check completion by comparing the
' sum of the i_mon_* counters with an expected total before enabling btnOK. When i_SolverMonitor
' is 1 or 2 and i_frmloadindicator is 1, an edit first asks whether to proceed, and on Yes sets
' i_SolverMonitor to 0 and replays itself.
Imports System
Imports System.Drawing.Color 'Define color variables more easier
Imports System.Math

Partial Public Class frm10AspMat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does its work only while i_SolverMonitor is 0. Column 1 holds temperatures in rows 0-4 and
    ''' d_vmatdtcbtgrat in row 5; column 2 holds values in rows 0-4 and d_vmatdtcbtgra in row 5. A
    ''' valid entry is stored with its derived logs and drawn black. A rejected entry zeroes what
    ''' that row stores, clears its flag and is drawn red. The six flags in i_mon_vmatdtcbt come
    ''' from column 1 row 0 (index 0) and column 2 rows 1-5 (indices 1-5).
    ''' </summary>
    Private Sub dgVMatDTAsBPCTestD_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVMatDTAsBPCTestD.CellValueChanged
        If i_SolverMonitor = 0 Then
            Dim aTemp As Double()
            Dim MyTextBox As TextBox

            MyTextBox = TryCast(sender, TextBox)
            ' Row -1 is the header row, so it never reaches the arrays.
            If e.ColumnIndex = 1 And e.RowIndex >= 0 Then
                ' IsNumeric is tested before CDbl, so a non-numeric entry takes the reset branch
                ' instead of raising a conversion error.
                If (IsNumeric(dgVMatDTAsBPCTestD(e.ColumnIndex, e.RowIndex).Value)) Then
                    If CDbl(dgVMatDTAsBPCTestD(e.ColumnIndex, e.RowIndex).Value) > 0 Then
                        ' Each temperature row writes the same index of the three temperature
                        ' arrays, which are the x values passed to Regression.
                        If e.RowIndex <= 4 Then
                            d_vmatdttempcbt(e.RowIndex) = dgVMatDTAsBPCTestD(e.ColumnIndex, e.RowIndex).Value
                            If GlobVar_frm02.iUNITS = 1 Then
                                ' The temperature is shifted to an absolute scale before the log.
                                ' With iUNITS = 1 it is scaled by 1.8 and offset by 491.67;
                                ' otherwise it is only offset by 459.67. Example: 25 with iUNITS =
                                ' 1 gives 536.67 and a log10 of 2.7297.
                                d_vmatdttrcbt(e.RowIndex) = 491.67 + d_vmatdttempcbt(e.RowIndex) * 1.8
                            Else
                                d_vmatdttrcbt(e.RowIndex) = 459.67 + d_vmatdttempcbt(e.RowIndex)
                            End If
                            d_vmatdtlogtrcbt(e.RowIndex) = Math.Log10(d_vmatdttrcbt(e.RowIndex))
                            dgVMatDTAsBPCTestD(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                            ' Only row 0 of column 1 sets a flag; a valid temperature in rows 1-4
                            ' changes no counter.
                            If e.RowIndex = 0 Then
                                i_mon_vmatdtcbt(e.RowIndex) = 1
                            End If
                        ElseIf e.RowIndex = 5 Then
                            ' Row 5 of column 1 is stored as typed, with no log and no flag.
                            d_vmatdtcbtgrat = dgVMatDTAsBPCTestD(e.ColumnIndex, e.RowIndex).Value
                            dgVMatDTAsBPCTestD(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                        End If
                    Else
                        ' Zero or negative input: rows 0-4 clear all three temperature values, and
                        ' any other row clears d_vmatdtcbtgrat.
                        If e.RowIndex <= 4 Then
                            d_vmatdttempcbt(e.RowIndex) = 0.0
                            d_vmatdttrcbt(e.RowIndex) = 0.0
                            d_vmatdtlogtrcbt(e.RowIndex) = 0.0
                        Else
                            d_vmatdtcbtgrat = 0.0
                        End If
                        If e.RowIndex = 0 Then i_mon_vmatdtcbt(e.RowIndex) = 0
                        dgVMatDTAsBPCTestD(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                    End If
                Else
                    ' Non-numeric text is treated exactly like a non-positive number.
                    If e.RowIndex <= 4 Then
                        d_vmatdttempcbt(e.RowIndex) = 0.0
                        d_vmatdttrcbt(e.RowIndex) = 0.0
                        d_vmatdtlogtrcbt(e.RowIndex) = 0.0
                    Else
                        d_vmatdtcbtgrat = 0.0
                    End If
                    If e.RowIndex = 0 Then i_mon_vmatdtcbt(e.RowIndex) = 0
                    dgVMatDTAsBPCTestD(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                End If
            ElseIf e.ColumnIndex = 2 And e.RowIndex >= 0 Then
                If (IsNumeric(dgVMatDTAsBPCTestD(e.ColumnIndex, e.RowIndex).Value)) Then
                    ' Rows 2, 3 and 5 only need a positive value, while rows 0, 1 and 4 also need
                    ' more than 0.01. Example: 0.01 is rejected in row 1 but accepted in row 2.
                    ' VB's And and Or evaluate every operand here.
                    If CDbl(dgVMatDTAsBPCTestD(e.ColumnIndex, e.RowIndex).Value) > 0 And Not ((e.RowIndex = 0 Or e.RowIndex = 1 Or e.RowIndex = 4) And CDbl(dgVMatDTAsBPCTestD(e.ColumnIndex, e.RowIndex).Value) <= 0.01) Then
                        ' Column 2 never sets flag 0, which column 1 owns, so a valid row-0 value
                        ' here leaves the counter unchanged.
                        If e.RowIndex > 0 Then
                            i_mon_vmatdtcbt(e.RowIndex) = 1
                        End If
                        dgVMatDTAsBPCTestD(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                        If e.RowIndex = 0 Then
                            d_vmatdtviscbt(e.RowIndex) = dgVMatDTAsBPCTestD(e.ColumnIndex, e.RowIndex).Value
                            d_vmatdtetacbt(e.RowIndex) = d_vmatdtviscbt(e.RowIndex) * 100 'eta
                            ' The double log needs eta above 1, so rows 0, 1 and 4 take only
                            ' values above 0.01. Example: 2
                            ' gives eta 200, log10 2.301, double log 0.362.
                            d_vmatdtllogetacbt(e.RowIndex) = Math.Log10(Math.Log10(d_vmatdtetacbt(e.RowIndex)))
                        ElseIf e.RowIndex = 1 Then
                            d_vmatdtviscbt(e.RowIndex) = dgVMatDTAsBPCTestD(e.ColumnIndex, e.RowIndex).Value
                            d_vmatdtetacbt(e.RowIndex) = d_vmatdtviscbt(e.RowIndex) * 100 'eta
                            d_vmatdtllogetacbt(e.RowIndex) = Math.Log10(Math.Log10(d_vmatdtetacbt(e.RowIndex)))
                        ElseIf e.RowIndex = 2 Then
                            d_vmatdtviscbt(e.RowIndex) = dgVMatDTAsBPCTestD(e.ColumnIndex, e.RowIndex).Value
                            ' Row 2's eta also uses the row-5 factor, so the row 5 branch below
                            ' rebuilds it whenever the factor changes. Example: 300 with factor
                            ' 1.03 gives eta 300 * 0.98 * 1.03 = 302.82.
                            d_vmatdtetacbt(e.RowIndex) = d_vmatdtviscbt(e.RowIndex) * 0.98 * d_vmatdtcbtgra 'eta
                            d_vmatdtllogetacbt(e.RowIndex) = Math.Log10(Math.Log10(d_vmatdtetacbt(e.RowIndex)))
                        ElseIf e.RowIndex = 3 Then
                            ' Row 3 sets no eta, so d_vmatdtetacbt(3) keeps whatever it held
                            ' before.
                            d_vmatdtviscbt(e.RowIndex) = dgVMatDTAsBPCTestD(e.ColumnIndex, e.RowIndex).Value
                            ' Row 3 gets its double log from a closed form in log10 of the entered
                            ' value, not from a scaled eta. The last term uses the square of that log. Example:
                            ' 100 gives 3.9965 inside the outer log, which gives 0.6017.
                            d_vmatdtllogetacbt(3) = Math.Log10(10.5012 - 2.26011 * Math.Log10(d_vmatdtviscbt(3)) + 0.00389 * Math.Log10(d_vmatdtviscbt(3)) * Math.Log10(d_vmatdtviscbt(3)) - 2)
                        ElseIf e.RowIndex = 4 Then
                            d_vmatdtviscbt(e.RowIndex) = dgVMatDTAsBPCTestD(e.ColumnIndex, e.RowIndex).Value
                            d_vmatdtetacbt(e.RowIndex) = d_vmatdtviscbt(e.RowIndex) * 100 'eta
                            d_vmatdtllogetacbt(e.RowIndex) = Math.Log10(Math.Log10(d_vmatdtetacbt(e.RowIndex)))
                        ElseIf e.RowIndex = 5 Then
                            ' Row 5 changes only the factor; row 2's eta and double log are
                            ' rebuilt from the stored row-2 value so both edit orders end the
                            ' same. Example: stored 300 and factor 1.0 give eta 294.
                            d_vmatdtcbtgra = dgVMatDTAsBPCTestD(e.ColumnIndex, e.RowIndex).Value
                            d_vmatdtetacbt(2) = d_vmatdtviscbt(2) * 0.98 * d_vmatdtcbtgra 'eta
                            d_vmatdtllogetacbt(2) = Math.Log10(Math.Log10(d_vmatdtetacbt(2)))
                        End If
                    Else
                        ' Clearing the factor does not rebuild row 2, which keeps its last eta and
                        ' double log.
                        If e.RowIndex <= 4 Then
                            d_vmatdtviscbt(e.RowIndex) = 0.0
                            d_vmatdtetacbt(e.RowIndex) = 0.0
                            d_vmatdtllogetacbt(e.RowIndex) = 0.0
                        Else
                            d_vmatdtcbtgra = 0.0
                        End If
                        ' Flag 0 is left alone here for the same reason a valid row-0 value does
                        ' not set it.
                        If e.RowIndex > 0 Then i_mon_vmatdtcbt(e.RowIndex) = 0
                        dgVMatDTAsBPCTestD(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                    End If
                Else
                    If e.RowIndex <= 4 Then
                        d_vmatdtviscbt(e.RowIndex) = 0.0
                        d_vmatdtetacbt(e.RowIndex) = 0.0
                        d_vmatdtllogetacbt(e.RowIndex) = 0.0
                    Else
                        d_vmatdtcbtgra = 0.0
                    End If
                    If e.RowIndex > 0 Then i_mon_vmatdtcbt(e.RowIndex) = 0
                    dgVMatDTAsBPCTestD(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                End If
            End If

            aTemp = New Double(1) {}
            ' The regression runs after every edit, even when rows are incomplete. Index 0 (the
            ' intercept) is A and index 1 (the slope) is VTS.
            aTemp = Regression(d_vmatdtlogtrcbt, d_vmatdtllogetacbt)
            d_cbtvts = aTemp(1)
            d_cbta = aTemp(0)
            ' Sets i_mon_vmatdtsbtt to its full share of the expected total, so in this mode only
            ' the grid's own flags can keep the sum short.
            i_mon_vmatdtsbtt = i_vmatdt_supertest_nooftemp * 3
            i_mon_vmatdtcbtt = 0
            ' A and VTS are shown only when all six flags are set; otherwise the boxes are
            ' blanked, although d_cbta and d_cbtvts were still updated above.
            For i = 0 To 5
                i_mon_vmatdtcbtt = i_mon_vmatdtcbtt + i_mon_vmatdtcbt(i)
            Next
            If i_mon_vmatdtcbtt = 6 Then
                ' FormatNumber with 4 digits rounds for display only. Example: 10.98765 shows as
                ' 10.9877.
                txtVMatDTAsBPA.Text = FormatNumber(CStr(d_cbta), 4)
                txtVMatDTAsBPVTS.Text = FormatNumber(CStr(d_cbtvts), 4)
            Else
                txtVMatDTAsBPA.Text = ""
                txtVMatDTAsBPVTS.Text = ""
            End If

            ' The left side sums the form's completion counters and the right side gives the total
            ' they must reach. Its i_vmatdt_supertest_nooftemp * 3 and 6 terms equal the full
            ' values of i_mon_vmatdtsbtt and i_mon_vmatdtcbtt. Comparison binds tighter than And,
            ' so this reads (sum = total) And (iANALYSIS = 0). The same expression is repeated in
            ' the radio handlers, and all copies must change together.
            If h + i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + i_mon_vmatdtuw + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt + i_mon_vmatdtanatemp = 1 + i_dtevdnotemp * i_dtevdnofreq + i_dtevdnofreq + i_dtevdnotemp + 1 + 1 + 1 + (i_vmatdtfreqnoofcol - 1) * 2 + i_dtevdnotemp * i_dtevdnofreq + 1 + i_vmatdt_supertest_nooftemp * 3 + 6 + 1 And iANALYSIS = 0 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If
        ElseIf (i_SolverMonitor = 1 And i_frmloadindicator = 1) _
        OrElse (i_SolverMonitor = 2 And i_frmloadindicator = 1) Then
            Dim _reply As Integer
            ' Yes clears txtVMatDTAsGenAnaTemp, drops i_SolverMonitor to 0 and replays the edit;
            ' No and Cancel leave the stored arrays and flags as they were. MsgBox returns
            ' MsgBoxResult, whose Yes and No share the values 6 and 7 with DialogResult, so these
            ' comparisons match.
            _reply = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", MsgBoxStyle.YesNoCancel)
            If _reply = Windows.Forms.DialogResult.Yes Then
                txtVMatDTAsGenAnaTemp.Text = ""
                i_SolverMonitor = 0
                ' A fresh DataGridViewCellEventArgs with the same column and row re-enters the
                ' mode-0 branch, which now processes the cell as a normal edit.
                Call dgVMatDTAsBPCTestD_CellValueChanged(dgVMatDTAsBPCTestD, New DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex))
            ElseIf _reply = Windows.Forms.DialogResult.No Then
                Return
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switches to the table mode (i_vmatdtasbptype 3). It shows gbVMatDTAsBPSuperG at the shared
    ''' position (165, 127), hides the other input boxes and the chart, and restores the stored
    ''' grade selection. In mode 0 an uncheck does nothing.
    ''' </summary>
    Private Sub rbVMatDTAsBPSuperBG_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbVMatDTAsBPSuperBG.CheckedChanged
        If i_SolverMonitor = 0 Then
            If rbVMatDTAsBPSuperBG.Checked Then
                i_vmatdtasbptype = 3
                gbVMatDTAsBPSuperBTD.Visible = False
                gbVMatDTAsBPCTestD.Visible = False
                gbVMatDTAsBPSuperG.Visible = True
                gbVMatDTAsBPSuperG.Location = New Point(165, 127)
                gbVMatDTAsBPACG.Visible = False
                gbVMatDTAsBPPenG.Visible = False
                zchtVMatDtL11.Visible = False

                ' Setting -1 first makes the next assignment raise SelectedIndexChanged even if
                ' that index is already selected. This rebuilds the low list, the label and A/VTS.
                cbbVMatDTAsBPSuperGHT.SelectedIndex = -1
                cbbVMatDTAsBPSuperGHT.SelectedIndex = i_vmatdtsbghtempindex
                ' A and VTS come from tables in this mode, so both grid-related counters are set
                ' to their full values before the OK check.
                i_mon_vmatdtsbtt = i_vmatdt_supertest_nooftemp * 3
                i_mon_vmatdtcbtt = 6
                If h + i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + i_mon_vmatdtuw + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt + i_mon_vmatdtanatemp = 1 + i_dtevdnotemp * i_dtevdnofreq + i_dtevdnofreq + i_dtevdnotemp + 1 + 1 + 1 + (i_vmatdtfreqnoofcol - 1) * 2 + i_dtevdnotemp * i_dtevdnofreq + 1 + i_vmatdt_supertest_nooftemp * 3 + 6 + 1 And iANALYSIS = 0 Then
                    btnOK.Enabled = True
                Else
                    btnOK.Enabled = False
                End If
                cbbVMatDTAsBPSuperGHT.Focus()
            End If
        ElseIf (i_SolverMonitor = 1 And i_frmloadindicator = 1) _
        OrElse (i_SolverMonitor = 2 And i_frmloadindicator = 1) Then
            Dim _reply As Integer
            ' Unlike the grid prompt, this offers only Yes and No, with No as the default button.
            _reply = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", _
                            MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "3D-Move Analysis Warning")
            If _reply = Windows.Forms.DialogResult.Yes Then
                txtVMatDTAsGenAnaTemp.Text = ""
                i_SolverMonitor = 0
                Call rbVMatDTAsBPSuperBG_CheckedChanged(rbVMatDTAsBPSuperBG, New System.EventArgs)
            ElseIf _reply = Windows.Forms.DialogResult.No Then
                ' The value -1 keeps the re-triggered radio handlers out of their prompt branch
                ' while the previous button is re-checked, and 1 is restored afterwards.
                ' i_vmatdtasbptype 1-5 picks the button to restore.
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
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the low-temperature list for the chosen high grade and clamps the stored low index
    ''' into it: -1 or past the last item becomes 0. Example: with stored index 6 and "76" (items
    ''' 0-4), the selection falls back to 0, which is "-10". A value matching no case leaves the old
    ''' list in place.
    ''' </summary>
    Private Sub cbbVMatDTAsBPSuperGHT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbbVMatDTAsBPSuperGHT.SelectedIndexChanged
        If cbbVMatDTAsBPSuperGHT.SelectedIndex > -1 Then
            s_vmatdtsbghtemp = cbbVMatDTAsBPSuperGHT.SelectedItem
            Select Case s_vmatdtsbghtemp
                Case "46"
                    cbbVMatDTAsBPSuperGLT.Items.Clear()
                    cbbVMatDTAsBPSuperGLT.Items.Add("-34")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-40")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-46")
                    If i_vmatdtsbgltempindex > 2 Or i_vmatdtsbgltempindex = -1 Then i_vmatdtsbgltempindex = 0
                Case "52"
                    cbbVMatDTAsBPSuperGLT.Items.Clear()
                    cbbVMatDTAsBPSuperGLT.Items.Add("-10")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-16")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-22")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-28")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-34")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-40")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-46")
                    If i_vmatdtsbgltempindex > 6 Or i_vmatdtsbgltempindex = -1 Then i_vmatdtsbgltempindex = 0
                Case "58"
                    cbbVMatDTAsBPSuperGLT.Items.Clear()
                    cbbVMatDTAsBPSuperGLT.Items.Add("-10")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-16")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-22")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-28")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-34")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-40")
                    If i_vmatdtsbgltempindex > 5 Or i_vmatdtsbgltempindex = -1 Then i_vmatdtsbgltempindex = 0
                Case "64"
                    cbbVMatDTAsBPSuperGLT.Items.Clear()
                    cbbVMatDTAsBPSuperGLT.Items.Add("-10")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-16")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-22")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-28")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-34")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-40")
                    If i_vmatdtsbgltempindex > 5 Or i_vmatdtsbgltempindex = -1 Then i_vmatdtsbgltempindex = 0
                Case "70"
                    cbbVMatDTAsBPSuperGLT.Items.Clear()
                    cbbVMatDTAsBPSuperGLT.Items.Add("-10")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-16")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-22")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-28")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-34")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-40")
                    If i_vmatdtsbgltempindex > 5 Or i_vmatdtsbgltempindex = -1 Then i_vmatdtsbgltempindex = 0
                Case "76"
                    cbbVMatDTAsBPSuperGLT.Items.Clear()
                    cbbVMatDTAsBPSuperGLT.Items.Add("-10")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-16")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-22")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-28")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-34")
                    If i_vmatdtsbgltempindex > 4 Or i_vmatdtsbgltempindex = -1 Then i_vmatdtsbgltempindex = 0
                Case "82"
                    cbbVMatDTAsBPSuperGLT.Items.Clear()
                    cbbVMatDTAsBPSuperGLT.Items.Add("-10")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-16")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-22")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-28")
                    cbbVMatDTAsBPSuperGLT.Items.Add("-34")
                    If i_vmatdtsbgltempindex > 4 Or i_vmatdtsbgltempindex = -1 Then i_vmatdtsbgltempindex = 0

            End Select
            ' Forcing the reselection runs the low-temperature handler, which sets
            ' s_vmatdtsbgltemp before the label below is built. Moving these two lines later would
            ' show the previous low grade.
            cbbVMatDTAsBPSuperGLT.SelectedIndex = -1
            cbbVMatDTAsBPSuperGLT.SelectedIndex = i_vmatdtsbgltempindex
            i_vmatdtsbghtempindex = cbbVMatDTAsBPSuperGHT.SelectedIndex
            i_vmatdtsbgltempindex = cbbVMatDTAsBPSuperGLT.SelectedIndex

            ' Example: "64" and "-22" give "Selected Binder Grade - PG64-22".
            lblVMatDTAsBPSuperG.Text = "Selected Binder Grade - PG" & s_vmatdtsbghtemp & s_vmatdtsbgltemp
            ' d_a and d_vts are indexed by high-grade index, then by position in the low list just
            ' built. Each table row must therefore follow that list's order.
            txtVMatDTAsBPA.Text = d_a(i_vmatdtsbghtempindex)(i_vmatdtsbgltempindex).ToString
            txtVMatDTAsBPVTS.Text = d_vts(i_vmatdtsbghtempindex)(i_vmatdtsbgltempindex).ToString
            d_vmatdtsbga = d_a(i_vmatdtsbghtempindex)(i_vmatdtsbgltempindex)
            d_vmatdtsbgvts = d_vts(i_vmatdtsbghtempindex)(i_vmatdtsbgltempindex)

            i_vmatdtsbghtemppreindex = cbbVMatDTAsBPSuperGHT.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Runs on user picks and on the forced reselection above, while the guard skips the transient
    ''' -1. It reloads the same table cell that the high-grade handler reads.
    ''' </summary>
    Private Sub cbbVMatDTAsBPSuperGLT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbbVMatDTAsBPSuperGLT.SelectedIndexChanged
        If cbbVMatDTAsBPSuperGLT.SelectedIndex > -1 Then
            s_vmatdtsbgltemp = cbbVMatDTAsBPSuperGLT.SelectedItem
            i_vmatdtsbghtempindex = cbbVMatDTAsBPSuperGHT.SelectedIndex
            i_vmatdtsbgltempindex = cbbVMatDTAsBPSuperGLT.SelectedIndex

            lblVMatDTAsBPSuperG.Text = "Selected Binder Grade - PG" & s_vmatdtsbghtemp & s_vmatdtsbgltemp
            txtVMatDTAsBPA.Text = d_a(i_vmatdtsbghtempindex)(i_vmatdtsbgltempindex).ToString
            txtVMatDTAsBPVTS.Text = d_vts(i_vmatdtsbghtempindex)(i_vmatdtsbgltempindex).ToString
            d_vmatdtsbga = d_a(i_vmatdtsbghtempindex)(i_vmatdtsbgltempindex)
            d_vmatdtsbgvts = d_vts(i_vmatdtsbghtempindex)(i_vmatdtsbgltempindex)
        End If
    End Sub

    ''' <summary>
    ''' Switches to fixed-grade mode (i_vmatdtasbptype 4) with gbVMatDTAsBPACG at the shared
    ''' position, then reselects the grade named in s_vmatdtacno so its A and VTS are written again.
    ''' </summary>
    Private Sub rbVMatDTAsBPACG_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbVMatDTAsBPACG.CheckedChanged
        If i_SolverMonitor = 0 Then
            If rbVMatDTAsBPACG.Checked Then
                i_vmatdtasbptype = 4
                gbVMatDTAsBPSuperBTD.Visible = False
                gbVMatDTAsBPSuperG.Visible = False
                gbVMatDTAsBPCTestD.Visible = False
                gbVMatDTAsBPACG.Visible = True
                gbVMatDTAsBPACG.Location = New Point(165, 127)
                gbVMatDTAsBPPenG.Visible = False
                zchtVMatDtL11.Visible = False
                ' Unchecking and then checking makes CheckedChanged fire even if the button is
                ' already checked. A name matching none of the six leaves A and VTS unchanged.
                If s_vmatdtacno = "AC 2.5" Then
                    rbVMatDTAsBPACG2.Checked = False
                    rbVMatDTAsBPACG2.Checked = True
                ElseIf s_vmatdtacno = "AC 5" Then
                    rbVMatDTAsBPACG5.Checked = False
                    rbVMatDTAsBPACG5.Checked = True
                ElseIf s_vmatdtacno = "AC 10" Then
                    rbVMatDTAsBPACG10.Checked = False
                    rbVMatDTAsBPACG10.Checked = True
                ElseIf s_vmatdtacno = "AC 20" Then
                    rbVMatDTAsBPACG20.Checked = False
                    rbVMatDTAsBPACG20.Checked = True
                ElseIf s_vmatdtacno = "AC 30" Then
                    rbVMatDTAsBPACG30.Checked = False
                    rbVMatDTAsBPACG30.Checked = True
                ElseIf s_vmatdtacno = "AC 40" Then
                    rbVMatDTAsBPACG40.Checked = False
                    rbVMatDTAsBPACG40.Checked = True
                End If

                i_mon_vmatdtsbtt = i_vmatdt_supertest_nooftemp * 3
                i_mon_vmatdtcbtt = 6
                If h + i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + i_mon_vmatdtuw + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt + i_mon_vmatdtanatemp = 1 + i_dtevdnotemp * i_dtevdnofreq + i_dtevdnofreq + i_dtevdnotemp + 1 + 1 + 1 + (i_vmatdtfreqnoofcol - 1) * 2 + i_dtevdnotemp * i_dtevdnofreq + 1 + i_vmatdt_supertest_nooftemp * 3 + 6 + 1 And iANALYSIS = 0 Then
                    btnOK.Enabled = True
                Else
                    btnOK.Enabled = False
                End If
            End If
        ElseIf (i_SolverMonitor = 1 And i_frmloadindicator = 1) _
        OrElse (i_SolverMonitor = 2 And i_frmloadindicator = 1) Then
            Dim _reply As Integer
            _reply = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", _
                            MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "3D-Move Analysis Warning")
            If _reply = Windows.Forms.DialogResult.Yes Then
                txtVMatDTAsGenAnaTemp.Text = ""
                i_SolverMonitor = 0
                Call rbVMatDTAsBPACG_CheckedChanged(rbVMatDTAsBPACG, New System.EventArgs)
            ElseIf _reply = Windows.Forms.DialogResult.No Then
                ' Same restore sequence as in the table-mode handler, guarded by
                ' i_frmloadindicator = -1.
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
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the AC 2.5 constants for A and VTS to the boxes and fields, and records the grade for
    ''' rbVMatDTAsBPACG_CheckedChanged to reselect. With no Checked test, it writes them on an
    ''' uncheck as well.
    ''' </summary>
    Private Sub rbVMatDTAsBPACG2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbVMatDTAsBPACG2.CheckedChanged
        txtVMatDTAsBPA.Text = "11.5167"
        txtVMatDTAsBPVTS.Text = "-3.89"
        d_vmatdtaca = 11.5167
        d_vmatdtacvts = -3.89
        d_vmatdtacno = 2.5
        s_vmatdtacno = "AC 2.5"
    End Sub

    ''' <summary>
    ''' Same as the AC 2.5 handler with the AC 5 constants. d_vmatdtacno holds the grade number and
    ''' s_vmatdtacno the name matched when the mode is reselected.
    ''' </summary>
    Private Sub rbVMatDTAsBPACG5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbVMatDTAsBPACG5.CheckedChanged
        txtVMatDTAsBPA.Text = "11.2614"
        txtVMatDTAsBPVTS.Text = "-3.7914"
        d_vmatdtaca = 11.2614
        d_vmatdtacvts = -3.7914
        d_vmatdtacno = 5.0
        s_vmatdtacno = "AC 5"
    End Sub

End Class
