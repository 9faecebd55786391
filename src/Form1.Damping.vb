' Handles the damping and Poisson input on a material form. Damping is either one constant value
' or a phase-angle grid of temperatures by frequencies, and a separate grid holds
' frequency/Poisson columns. Each handler checks the input and keeps per-cell 0/1 validity flags,
' then totals them into i_mon_vmatampt_pdampt or i_mon_vmatampt_freqpoisst. When
' i_vmatampt_SolverMonitor is 1 or 2 and i_frmloadindicator is 1, an edit first asks for
' confirmation. Yes clears txtVMatAMPTAsGenAnaTemp, resets the monitor to 0 and jumps to label a1
' to apply the edit. No puts the control back while i_frmloadindicator is -1, so the change events
' raised by that revert fall through both branches without prompting again.
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selecting constant damping hides the phase grid, shrinks the damping group box to 394x74 and
    ''' moves the Poisson group up to y=89. It then sets i_vmatampt_damptype to 0.
    ''' </summary>
    Private Sub rbVMatDTCostDamp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatAMPTConstDamp.CheckedChanged
        ' A monitor value of 0 means there is no solved state to protect, so the change is applied
        ' straight away.
        If i_vmatampt_SolverMonitor = 0 Then
' Target of the GoTo after the user confirms; by then the monitor is 0, so the change runs as if
' it were unprotected.
a1:
            If rbVMatAMPTConstDamp.Checked = True Then
                dgVMatAMPTPhaseDamp.Enabled = False
                dgVMatAMPTPhaseDamp.Visible = False
                txtVMatAMPTConstDamp.Enabled = True
                gbVMatAMPTDamp.Size = New System.Drawing.Size(394, 74)
                gbVMatAMPTDamp.Location = New System.Drawing.Point(9, 4)
                gbVMatAMPTPoiss.Location = New System.Drawing.Point(9, 89)
                gbVMatAMPTUW.Location = New System.Drawing.Point(12, 309)
                i_vmatampt_damptype = 0
                ' A stored constant of 0 counts as unset and clears the box. A nonzero one marks
                ' the whole grid as satisfied, so 3 frequencies by 4 temperatures gives a count of
                ' 12.
                If d_vmatampt_constdamp <> 0 Then
                    txtVMatAMPTConstDamp.Text = d_vmatampt_constdamp
                    i_mon_vmatampt_pdampt = i_vmatampt_estarnofreq * i_vmatampt_estarnotemp
                Else
                    txtVMatAMPTConstDamp.Text = String.Empty
                    i_mon_vmatampt_pdampt = 0
                End If
                txtVMatAMPTConstDamp.Focus()
            End If
        ElseIf (i_vmatampt_SolverMonitor = 1 And i_frmloadindicator = 1) Or (i_vmatampt_SolverMonitor = 2 And i_frmloadindicator = 1) Then
            Dim inti_ans As Integer
            Dim mrep As Integer
            inti_ans = i_vmatampt_SolverMonitor
            ' vbDefaultButton2 makes No the default answer.
            mrep = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", vbCritical + vbQuestion + vbYesNo + vbDefaultButton2, "3D-Move Analysis Warning")
            If mrep = vbYes Then
                txtVMatAMPTAsGenAnaTemp.Text = ""
                i_vmatampt_SolverMonitor = 0
                GoTo a1
            ElseIf mrep = vbNo Then
                ' Checking the phase button unchecks this one, which raises CheckedChanged on both
                ' buttons; with the indicator at -1 and the monitor nonzero, both handlers do
                ' nothing.
                i_frmloadindicator = -1
                rbVMatAMPTPhaseDamp.Checked = True
                i_frmloadindicator = 1
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Accepts a numeric value from 0 to 100 inclusive. For example, "12.5" is stored in black and
    ''' the count becomes freq*temp, while "150" or "abc" turns red, sets the count to 0 and leaves
    ''' d_vmatampt_constdamp at its previous value.
    ''' </summary>
    Private Sub txtVMatDTCostDamp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVMatAMPTConstDamp.TextChanged
        If i_vmatampt_SolverMonitor = 0 Then
a1:
            If IsNumeric(txtVMatAMPTConstDamp.Text) Then
                If CDbl(txtVMatAMPTConstDamp.Text) >= 0 And CDbl(txtVMatAMPTConstDamp.Text) <= 100 Then

                    txtVMatAMPTConstDamp.ForeColor = Color.Black
                    d_vmatampt_constdamp = CDbl(txtVMatAMPTConstDamp.Text)
                    i_mon_vmatampt_pdampt = i_vmatampt_estarnofreq * i_vmatampt_estarnotemp
                Else
                    txtVMatAMPTConstDamp.ForeColor = Color.Red
                    i_mon_vmatampt_pdampt = 0
                End If
            Else
                txtVMatAMPTConstDamp.ForeColor = Color.Red
                i_mon_vmatampt_pdampt = 0
            End If
        ElseIf (i_vmatampt_SolverMonitor = 1 And i_frmloadindicator = 1) Or (i_vmatampt_SolverMonitor = 2 And i_frmloadindicator = 1) Then
            Dim mrep As Integer
            mrep = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", vbCritical + vbQuestion + vbYesNo + vbDefaultButton2, "3D-Move Analysis Warning")
            If mrep = vbYes Then
                txtVMatAMPTAsGenAnaTemp.Text = ""
                i_vmatampt_SolverMonitor = 0
                GoTo a1
            ElseIf mrep = vbNo Then
                i_frmloadindicator = -1
                ' Writes the stored constant back into the box; the indicator at -1 keeps the
                ' TextChanged event this raises from prompting again.
                txtVMatAMPTConstDamp.Text = d_vmatampt_constdamp
                i_frmloadindicator = 1
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Selecting phase-angle damping shows the grid, enlarges the group box to 722x283 and refills
    ''' the grid from the stored arrays.
    ''' </summary>
    Private Sub rbVMatDTPhaseDamp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatAMPTPhaseDamp.CheckedChanged
        If i_vmatampt_SolverMonitor = 0 Then
a1:
            If rbVMatAMPTPhaseDamp.Checked = True Then

                ' Set before the fill below, because every fill branch and the CellValueChanged
                ' handler check damptype 1.
                i_vmatampt_damptype = 1

                dgVMatAMPTPhaseDamp.Enabled = True
                txtVMatAMPTConstDamp.Enabled = False
                ' Clearing the text raises txtVMatDTCostDamp_TextChanged, which sets the count to
                ' 0 because empty text is not numeric; the count is recomputed further down.
                txtVMatAMPTConstDamp.Text = ""
                dgVMatAMPTPhaseDamp.Visible = True
                gbVMatAMPTDamp.Size = New System.Drawing.Size(722, 283)
                gbVMatAMPTDamp.Location = New System.Drawing.Point(9, 4)
                gbVMatAMPTPoiss.Location = New System.Drawing.Point(9, 289)
                gbVMatAMPTUW.Location = New System.Drawing.Point(12, 309)
                ' Fills the grid only once both dimensions are known.
                If i_vmatampt_estarnofreq > 0 And i_vmatampt_estarnotemp > 0 Then
                    cbbVMatAMPTEstarNoFreq.SelectedItem = i_vmatampt_estarnofreq
                    cbbVMatAMPTEstarNoTemp.SelectedItem = i_vmatampt_estarnotemp
                    ' The grid indexer takes (column, row), so r is the column and c the row. Row
                    ' 1 holds frequency labels, column 0 of rows 2 and up holds temperatures, and
                    ' the other cells hold phase angles. For example, with 2 temperatures and 3
                    ' frequencies, cell (column 2, row 3) receives d_vmatampt_phasedamp(1)(1).
                    For c = 0 To i_vmatampt_estarnotemp + 1
                        For r = 0 To i_vmatampt_estarnofreq
                            If c = 1 And r > 0 Then
                                If i_vmatampt_damptype = 1 Then
                                    dgVMatAMPTPhaseDamp(r, 1).Value = d_vmatampt_estarfreq(r - 1) & " Hz"
                                End If
                            ElseIf c > 1 And r = 0 Then
                                ' Temperature labels are written only when the cell in column 0,
                                ' row 1 is non-empty, because VB treats an empty string as equal
                                ' to Nothing.
                                If i_vmatampt_damptype = 1 And CStr(dgVMatAMPTPhaseDamp(r, 1).Value) <> Nothing Then
                                    dgVMatAMPTPhaseDamp(0, c).Value = CStr(d_vmatampt_estartemp(c - 2))
                                End If
                            ElseIf c > 1 And r > 0 Then
                                If i_vmatampt_damptype = 1 Then
                                    ' This write raises CellValueChanged, which sets the validity
                                    ' flag for the cell from the loaded value.
                                    dgVMatAMPTPhaseDamp(r, c).Value = d_vmatampt_phasedamp(c - 2)(r - 1)
                                End If

                            End If

                        Next r
                    Next c

                End If

                ' The count is the sum of the per-cell flags and equals temperatures times
                ' frequencies only when every cell holds a positive value.
                i_mon_vmatampt_pdampt = 0
                For ts = 0 To i_vmatampt_estarnotemp - 1
                    For fs = 0 To i_vmatampt_estarnofreq - 1
                        i_mon_vmatampt_pdampt = i_mon_vmatampt_pdampt + i_mon_vmatampt_pdamp(ts)(fs)

                    Next fs
                Next ts
                dgVMatAMPTPhaseDamp.Focus()
            End If
        ElseIf (i_vmatampt_SolverMonitor = 1 And i_frmloadindicator = 1) Or (i_vmatampt_SolverMonitor = 2 And i_frmloadindicator = 1) Then
            Dim mrep As Integer
            mrep = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", vbCritical + vbQuestion + vbYesNo + vbDefaultButton2, "3D-Move Analysis Warning")
            If mrep = vbYes Then
                txtVMatAMPTAsGenAnaTemp.Text = ""
                i_vmatampt_SolverMonitor = 0
                GoTo a1
            ElseIf mrep = vbNo Then
                i_frmloadindicator = -1
                rbVMatAMPTConstDamp.Checked = True
                i_frmloadindicator = 1
                Exit Sub
            End If
        End If

    End Sub


    ''' <summary>
    ''' Records the edited cell so the editing control's TextChanged handler, whose sender carries
    ''' no cell position, knows which array slot to update.
    ''' </summary>
    Private Sub dgVMatAMPTPhaseDamp_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgVMatAMPTPhaseDamp.CellBeginEdit
        i_vmatampt_pdamprindex = dgVMatAMPTPhaseDamp.CurrentCell.RowIndex
        i_vmatampt_pdampcindex = dgVMatAMPTPhaseDamp.CurrentCell.ColumnIndex
    End Sub

    ''' <summary>
    ''' The editing control is reused between edits, so removing the handler before adding it keeps
    ''' it attached only once.
    ''' </summary>
    Private Sub dgVMatAMPTPhaseDamp_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles dgVMatAMPTPhaseDamp.EditingControlShowing
        If dgVMatAMPTPhaseDamp.CurrentCell IsNot Nothing Then
            RemoveHandler e.Control.TextChanged, AddressOf dgVMatAMPTPhaseDampCell_TextChanged
            AddHandler e.Control.TextChanged, AddressOf dgVMatAMPTPhaseDampCell_TextChanged
        End If

    End Sub

    ''' <summary>
    ''' Checks the cell on every keystroke. Only row 2 and below and column 1 and up are data cells,
    ''' mapped to d_vmatampt_phasedamp(row-2)(column-1).
    ''' </summary>
    Private Sub dgVMatAMPTPhaseDampCell_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If i_vmatampt_SolverMonitor = 0 Then
a1:
            Dim msend As TextBox
            msend = TryCast(sender, TextBox)
            If i_vmatampt_pdampcindex > 0 And i_vmatampt_pdamprindex > 1 Then

                dgVMatAMPTPhaseDamp(i_vmatampt_pdampcindex, i_vmatampt_pdamprindex).Style.ForeColor = Color.Black
                'CRED IF VALUE IS ILLEGAL
                If IsNumeric(msend.Text) = True Then
                    ' A value of zero or below is stored as 0 and flagged invalid; text that is
                    ' not a number is treated the same way.
                    If CDbl(msend.Text) > 0 Then
                        d_vmatampt_phasedamp(i_vmatampt_pdamprindex - 2)(i_vmatampt_pdampcindex - 1) = CDbl(msend.Text)
                        dgVMatAMPTPhaseDamp(i_vmatampt_pdampcindex, i_vmatampt_pdamprindex).Style.ForeColor = Color.Black
                        i_mon_vmatampt_pdamp(i_vmatampt_pdamprindex - 2)(i_vmatampt_pdampcindex - 1) = 1
                    Else
                        d_vmatampt_phasedamp(i_vmatampt_pdamprindex - 2)(i_vmatampt_pdampcindex - 1) = 0
                        dgVMatAMPTPhaseDamp(i_vmatampt_pdampcindex, i_vmatampt_pdamprindex).Style.ForeColor = Color.Red
                        i_mon_vmatampt_pdamp(i_vmatampt_pdamprindex - 2)(i_vmatampt_pdampcindex - 1) = 0
                    End If
                Else
                    d_vmatampt_phasedamp(i_vmatampt_pdamprindex - 2)(i_vmatampt_pdampcindex - 1) = 0
                    dgVMatAMPTPhaseDamp(i_vmatampt_pdampcindex, i_vmatampt_pdamprindex).Style.ForeColor = Color.Red
                    i_mon_vmatampt_pdamp(i_vmatampt_pdamprindex - 2)(i_vmatampt_pdampcindex - 1) = 0
                End If
            End If
            ' Recounts the flags after every keystroke, including edits to header cells.
            i_mon_vmatampt_pdampt = 0
            For ts = 0 To i_vmatampt_estarnotemp - 1
                For fs = 0 To i_vmatampt_estarnofreq - 1
                    i_mon_vmatampt_pdampt = i_mon_vmatampt_pdampt + i_mon_vmatampt_pdamp(ts)(fs)

                Next fs
            Next ts

        ElseIf (i_vmatampt_SolverMonitor = 1 And i_frmloadindicator = 1) Or (i_vmatampt_SolverMonitor = 2 And i_frmloadindicator = 1) Then
            Dim mrep As Integer
            mrep = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", vbCritical + vbQuestion + vbYesNo + vbDefaultButton2, "3D-Move Analysis Warning")
            If mrep = vbYes Then
                txtVMatAMPTAsGenAnaTemp.Text = ""
                i_vmatampt_SolverMonitor = 0
                GoTo a1
            ElseIf mrep = vbNo Then
                i_frmloadindicator = -1
                ' Reverts using the indices saved in CellBeginEdit, with the indicator at -1 so
                ' the resulting value change does not prompt.
                dgVMatAMPTPhaseDamp(i_vmatampt_pdampcindex, i_vmatampt_pdamprindex).Value = d_vmatampt_phasedamp(i_vmatampt_pdamprindex - 2)(i_vmatampt_pdampcindex - 1)
                i_frmloadindicator = 1
                Exit Sub
            End If
        End If

    End Sub
    ''' <summary>
    ''' Runs on committed edits and on programmatic writes such as the grid fill. Unlike the
    ''' keystroke handler, a value of zero or below only clears the flag and leaves the stored array
    ''' value unchanged.
    ''' </summary>
    Private Sub dgVMatAMPTPhaseDamp_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgVMatAMPTPhaseDamp.CellValueChanged
        If i_vmatampt_SolverMonitor = 0 Then
a1:
            If i_vmatampt_damptype = 1 Then
                ' Skips the header rows 0 and 1 and the temperature column 0.
                If e.ColumnIndex > 0 And e.RowIndex > 1 Then

                    dgVMatAMPTPhaseDamp(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                    'CRED IF VALUE IS ILLEGAL
                    If IsNumeric(dgVMatAMPTPhaseDamp(e.ColumnIndex, e.RowIndex).Value) = True Then
                        If CDbl(dgVMatAMPTPhaseDamp(e.ColumnIndex, e.RowIndex).Value) > 0 Then
                            d_vmatampt_phasedamp(e.RowIndex - 2)(e.ColumnIndex - 1) = CDbl(dgVMatAMPTPhaseDamp(e.ColumnIndex, e.RowIndex).Value)
                            dgVMatAMPTPhaseDamp(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                            i_mon_vmatampt_pdamp(e.RowIndex - 2)(e.ColumnIndex - 1) = 1
                        Else

                            dgVMatAMPTPhaseDamp(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                            i_mon_vmatampt_pdamp(e.RowIndex - 2)(e.ColumnIndex - 1) = 0
                        End If
                    Else
                        dgVMatAMPTPhaseDamp(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                        i_mon_vmatampt_pdamp(e.RowIndex - 2)(e.ColumnIndex - 1) = 0
                    End If
                End If
            End If

            ' In constant mode every cell counts as satisfied, so the count is the full grid size.
            If i_vmatampt_damptype = 0 Then
                i_mon_vmatampt_pdampt = i_vmatampt_estarnotemp * i_vmatampt_estarnofreq
            Else
                i_mon_vmatampt_pdampt = 0
                For ts = 0 To i_vmatampt_estarnotemp - 1
                    For fs = 0 To i_vmatampt_estarnofreq - 1
                        i_mon_vmatampt_pdampt = i_mon_vmatampt_pdampt + i_mon_vmatampt_pdamp(ts)(fs)

                    Next fs
                Next ts
            End If

        ElseIf (i_vmatampt_SolverMonitor = 1 And i_frmloadindicator = 1) Or (i_vmatampt_SolverMonitor = 2 And i_frmloadindicator = 1) Then
            Dim mrep As Integer
            mrep = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", vbCritical + vbQuestion + vbYesNo + vbDefaultButton2, "3D-Move Analysis Warning")
            If mrep = vbYes Then
                txtVMatAMPTAsGenAnaTemp.Text = ""
                i_vmatampt_SolverMonitor = 0
                GoTo a1
            ElseIf mrep = vbNo Then
                i_frmloadindicator = -1
                ' The stored value is written back while the indicator is -1, so this call returns
                ' without action when it comes back into this handler.
                dgVMatAMPTPhaseDamp(e.ColumnIndex, e.RowIndex).Value = d_vmatampt_phasedamp(e.RowIndex - 2)(e.ColumnIndex - 1)
                i_frmloadindicator = 1
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Paints over the header cells to look like merged headers. Column 0 across rows 0 and 1 gets
    ''' "Temperature (unit)", and row 0 across columns 1 to the frequency count gets "Phase Angle (
    ''' deg )".
    ''' </summary>
    Private Sub dgVMatAMPTPhaseDamp_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles dgVMatAMPTPhaseDamp.Paint
        ' A new font is built on each paint and disposed at the end of the handler.
        Dim font As New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point)
        ' The box is as tall as two rows of row 1's height minus 2 and as wide as column 1 minus
        ' 1, so it stops just short of the adjacent grid lines.
        Dim r As New Rectangle(dgVMatAMPTPhaseDamp.GetCellDisplayRectangle(0, 0, True).X, dgVMatAMPTPhaseDamp.GetCellDisplayRectangle(0, 0, True).Y, dgVMatAMPTPhaseDamp.GetColumnDisplayRectangle(1, True).Width - 1, dgVMatAMPTPhaseDamp.GetRowDisplayRectangle(1, True).Height + dgVMatAMPTPhaseDamp.GetRowDisplayRectangle(1, True).Height - 2)
        e.Graphics.FillRectangle(Brushes.White, r)

        Dim sizeOfString As SizeF = e.Graphics.MeasureString("Temperature ( " & GlobVar_frm02.sTEMPUNIT & " )", font)

        ' Centres the text in the box: a 100-wide box with 60-wide text places it at r.X+20.
        Dim stringX As Single = r.X + r.Width / 2 - sizeOfString.Width / 2
        Dim stringY As Single = r.Top + (r.Height / 2 - sizeOfString.Height / 2)
        e.Graphics.DrawString("Temperature ( " & GlobVar_frm02.sTEMPUNIT & " )", font, Brushes.Black, stringX, stringY)

        Dim myWidth% = 0
        ' Adds up the displayed widths of the frequency columns; with cutOverflow set, columns
        ' scrolled out of view add their visible width, possibly 0.
        For cn = 1 To i_vmatampt_estarnofreq
            myWidth = myWidth + dgVMatAMPTPhaseDamp.GetCellDisplayRectangle(cn, 0, True).Width
        Next

        Dim r1 As New Rectangle(dgVMatAMPTPhaseDamp.GetCellDisplayRectangle(1, 0, True).X, dgVMatAMPTPhaseDamp.GetCellDisplayRectangle(1, 0, True).Y, myWidth - 1, dgVMatAMPTPhaseDamp.GetRowDisplayRectangle(0, True).Height - 1)

        e.Graphics.FillRectangle(Brushes.White, r1)

        Dim sizeOfString1 As SizeF = e.Graphics.MeasureString("Phase Angle ( deg )", font)

        Dim stringX1 As Single = r1.X + r1.Width / 2 - sizeOfString1.Width / 2
        Dim stringY1 As Single = r1.Top + (r1.Height / 2 - sizeOfString1.Height / 2)
        e.Graphics.DrawString("Phase Angle ( deg )", font, Brushes.Black, stringX1, stringY1)
        font.Dispose()
    End Sub


    Private Sub btnVMatamptModelPoissEqn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVMatAMPTModelPoissEqn.Click
        ' The Poisson model window opens, owned by this form, only while iPOISSMODELHELP is 0.
        If iPOISSMODELHELP = 0 Then frmPOISSMODEL.Show(Me)
    End Sub
    ''' <summary>
    ''' Column 0 is a label column, so the number of columns before the add equals the number of
    ''' data columns after it. With 4 columns (3 data), the four parallel arrays are grown to upper
    ''' bound 3 (length 4); Preserve keeps the old entries and the new slot starts at 0.
    ''' </summary>
    Private Sub btnVMatAMPTFreqPoissAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVMatAMPTFreqPoissAdd.Click
        Dim i As Integer
        i = dgVMatAMPTFreqPoiss.Columns.Count
        ReDim Preserve d_vmatampt_freqfreq(i - 1)
        ReDim Preserve d_vmatampt_freqpoiss(i - 1)
        ReDim Preserve i_mon_vmatampt_freqfreq(i - 1)
        ReDim Preserve i_mon_vmatampt_freqpoiss(i - 1)

        ' The new column is named "Col" plus the next count and given the header "Hz" and a width
        ' of 50.
        dgVMatAMPTFreqPoiss.Columns.Add("Col" & dgVMatAMPTFreqPoiss.Columns.Count + 1, "Hz")
        dgVMatAMPTFreqPoiss.Columns(dgVMatAMPTFreqPoiss.Columns.Count - 1).Width = 50
        i_vmatampt_freqnoofcol = dgVMatAMPTFreqPoiss.Columns.Count

        ' Up to 10 columns the grid is 125 for the label column plus 50 per data column plus 3, so
        ' 5 columns give 4*50+3+125=328. Above 10 it stays 578 wide and grows to 70 high.
        If dgVMatAMPTFreqPoiss.Columns.Count <= 10 Then
            dgVMatAMPTFreqPoiss.Width = (dgVMatAMPTFreqPoiss.Columns.Count - 1) * 50 + 3 + 125
            dgVMatAMPTFreqPoiss.Height = 53
        Else
            dgVMatAMPTFreqPoiss.Width = 578
            dgVMatAMPTFreqPoiss.Height = 70
        End If

        ' Counts valid entries across both rows, so a column with a valid frequency and a valid
        ' Poisson ratio adds 2. The loop covers data indices 0 to Count-2.
        i_mon_vmatampt_freqpoisst = 0
        For f1 = 0 To dgVMatAMPTFreqPoiss.Columns.Count - 2
            If i_mon_vmatampt_freqfreq(f1) = 1 Then i_mon_vmatampt_freqpoisst = i_mon_vmatampt_freqpoisst + 1
            If i_mon_vmatampt_freqpoiss(f1) = 1 Then i_mon_vmatampt_freqpoisst = i_mon_vmatampt_freqpoisst + 1
        Next

    End Sub

    ''' <summary>
    ''' Deletion needs more than 4 columns, so at least 3 data columns remain, and a data column
    ''' (index above 0) must be selected.
    ''' </summary>
    Private Sub btnVMatAMPTFreqPoissDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVMatAMPTFreqPoissDelete.Click
        If dgVMatAMPTFreqPoiss.Columns.Count > 4 Then
            If dgVMatAMPTFreqPoiss.CurrentCell.ColumnIndex > 0 Then
                ' The data index is the grid column minus 1, and it is passed in the same way for
                ' all four parallel arrays so they stay aligned.
                d_vmatampt_freqfreq = DArrayremove(dgVMatAMPTFreqPoiss.CurrentCell.ColumnIndex - 1, d_vmatampt_freqfreq)
                d_vmatampt_freqpoiss = DArrayremove(dgVMatAMPTFreqPoiss.CurrentCell.ColumnIndex - 1, d_vmatampt_freqpoiss)
                i_mon_vmatampt_freqfreq = IArrayremove(dgVMatAMPTFreqPoiss.CurrentCell.ColumnIndex - 1, i_mon_vmatampt_freqfreq)
                i_mon_vmatampt_freqpoiss = IArrayremove(dgVMatAMPTFreqPoiss.CurrentCell.ColumnIndex - 1, i_mon_vmatampt_freqpoiss)
                i_mon_vmatampt_freqpoisst = 0
                ' Runs before the column is removed, so Count is one higher than afterwards;
                ' Count-3 is therefore the last data index left after deletion.
                For f1 = 0 To dgVMatAMPTFreqPoiss.Columns.Count - 3
                    If i_mon_vmatampt_freqfreq(f1) = 1 Then i_mon_vmatampt_freqpoisst = i_mon_vmatampt_freqpoisst + 1
                    If i_mon_vmatampt_freqpoiss(f1) = 1 Then i_mon_vmatampt_freqpoisst = i_mon_vmatampt_freqpoisst + 1
                Next
                ' CurrentCell still refers to the selected column here, because the arrays above
                ' were updated using the same index.
                dgVMatAMPTFreqPoiss.Columns.RemoveAt(dgVMatAMPTFreqPoiss.CurrentCell.ColumnIndex)
                If dgVMatAMPTFreqPoiss.Columns.Count <= 10 Then
                    dgVMatAMPTFreqPoiss.Width = (dgVMatAMPTFreqPoiss.Columns.Count - 1) * 50 + 3 + 125
                    dgVMatAMPTFreqPoiss.Height = 53
                Else
                    dgVMatAMPTFreqPoiss.Width = 578
                    dgVMatAMPTFreqPoiss.Height = 70
                End If

                i_vmatampt_freqnoofcol = dgVMatAMPTFreqPoiss.Columns.Count

            End If
        End If
    End Sub


End Class
