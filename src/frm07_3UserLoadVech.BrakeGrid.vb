' Checks the user's vehicle load inputs on this form and decides when the user may move on. Each
' handler checks one input, colours it red or black, copies an accepted value into a shared
' variable, and sets that input's slot in i_monitor to 1 or 0. It then adds up all 24 slots and
' enables btnNext only when the total is 24. The brake grid is checked both when an edit begins
' and when a value changes, and its tire-type column decides whether the spacing boxes must hold a
' value. Cancel writes a load-case label and completion flags back to frm01NEW, selected by
' iLCASENO, then re-enables that form and disposes this one.
Imports System.ComponentModel
Partial Public Class frm07_3UserLoadVech
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Keeps slot 6 of i_monitor in step with txtd2: 1 only while the text is a number greater than
    ''' zero.
    ''' </summary>
    Private Sub txtd2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtd2.TextChanged
        ' The string is compared with 0 through VB's implicit numeric conversion, so IsNumeric
        ' must pass first or the comparison would throw on text such as "abc".
        If IsNumeric(txtd2.Text) Then
            If txtd2.Text <= 0 Then
                txtd2.ForeColor = Color.Red
                i_monitor(6) = 0
            ElseIf IsNumeric(txtd2.Text) And txtd2.Text > 0 Then
                txtd2.ForeColor = Color.Black
                d_d2 = txtd2.Text
                i_monitor(6) = 1
            End If
        ElseIf Not IsNumeric(txtd2.Text) Then
            txtd2.ForeColor = Color.Red
            i_monitor(6) = 0
        End If
        ' Adds the 24 flags in slots 0 to 23. This handler writes only 0 or 1, so the total
        ' reaches 24 only when every flag is set. For example, 23 valid inputs plus txtd2 = "0"
        ' gives 23, and Next stays disabled.
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) + i_monitor(9) + i_monitor(10) + i_monitor(11) + i_monitor(12) + i_monitor(13) + i_monitor(14) + i_monitor(15) + i_monitor(16) + i_monitor(17) + i_monitor(18) + i_monitor(19) + i_monitor(20) + i_monitor(21) + i_monitor(22) + i_monitor(23) = 24 Then
            btnNext.Enabled = True
        Else : btnNext.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Selects the whole text on click, so typing replaces the old value instead of being added to
    ''' it.
    ''' </summary>
    Private Sub txtd3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtd3.Click
        txtd3.SelectionStart = 0
        txtd3.SelectionLength = txtd3.Text.Length
    End Sub
    ''' <summary>
    ''' Same rule as txtd2, applied to d_d3 and slot 7.
    ''' </summary>
    Private Sub txtd3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtd3.TextChanged
        If IsNumeric(txtd3.Text) Then
            If txtd3.Text <= 0 Then
                txtd3.ForeColor = Color.Red
                i_monitor(7) = 0
            ElseIf IsNumeric(txtd3.Text) And txtd3.Text > 0 Then
                txtd3.ForeColor = Color.Black
                d_d3 = txtd3.Text
                i_monitor(7) = 1
            End If
        ElseIf Not IsNumeric(txtd3.Text) Then
            txtd3.ForeColor = Color.Red
            i_monitor(7) = 0
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) + i_monitor(9) + i_monitor(10) + i_monitor(11) + i_monitor(12) + i_monitor(13) + i_monitor(14) + i_monitor(15) + i_monitor(16) + i_monitor(17) + i_monitor(18) + i_monitor(19) + i_monitor(20) + i_monitor(21) + i_monitor(22) + i_monitor(23) = 24 Then
            btnNext.Enabled = True
        Else : btnNext.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Selects all text on click, as the other boxes do.
    ''' </summary>
    Private Sub txtL1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtL1.Click
        txtL1.SelectionStart = 0
        txtL1.SelectionLength = txtL1.Text.Length
    End Sub
    ''' <summary>
    ''' Same positive-number rule, for d_L1 and slot 21. Whether this box is enabled at all is set
    ''' in dgBrake_Validating.
    ''' </summary>
    Private Sub txtL1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtL1.TextChanged
        If IsNumeric(txtL1.Text) Then
            If txtL1.Text <= 0 Then
                txtL1.ForeColor = Color.Red
                i_monitor(21) = 0
            ElseIf IsNumeric(txtL1.Text) And txtL1.Text > 0 Then
                txtL1.ForeColor = Color.Black
                d_L1 = txtL1.Text
                i_monitor(21) = 1
            End If
        ElseIf Not IsNumeric(txtL1.Text) Then
            txtL1.ForeColor = Color.Red
            i_monitor(21) = 0
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) + i_monitor(9) + i_monitor(10) + i_monitor(11) + i_monitor(12) + i_monitor(13) + i_monitor(14) + i_monitor(15) + i_monitor(16) + i_monitor(17) + i_monitor(18) + i_monitor(19) + i_monitor(20) + i_monitor(21) + i_monitor(22) + i_monitor(23) = 24 Then
            btnNext.Enabled = True
        Else : btnNext.Enabled = False
        End If

    End Sub
    Private Sub txtL11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtL11.Click
        txtL11.SelectionStart = 0
        txtL11.SelectionLength = txtL11.Text.Length
    End Sub
    ''' <summary>
    ''' txtL11 feeds d_L2 and slot 19, not a variable named after the box.
    ''' </summary>
    Private Sub txtL11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtL11.TextChanged
        If IsNumeric(txtL11.Text) Then
            If txtL11.Text <= 0 Then
                txtL11.ForeColor = Color.Red
                i_monitor(19) = 0
            ElseIf IsNumeric(txtL11.Text) And txtL11.Text > 0 Then
                txtL11.ForeColor = Color.Black
                d_L2 = txtL11.Text
                i_monitor(19) = 1
            End If
        ElseIf Not IsNumeric(txtL11.Text) Then
            txtL11.ForeColor = Color.Red
            i_monitor(19) = 0
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) + i_monitor(9) + i_monitor(10) + i_monitor(11) + i_monitor(12) + i_monitor(13) + i_monitor(14) + i_monitor(15) + i_monitor(16) + i_monitor(17) + i_monitor(18) + i_monitor(19) + i_monitor(20) + i_monitor(21) + i_monitor(22) + i_monitor(23) = 24 Then
            btnNext.Enabled = True
        Else : btnNext.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Selects all text on click so a new angle replaces the old one.
    ''' </summary>
    Private Sub txttheta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttheta.Click
        txttheta.SelectionStart = 0
        txttheta.SelectionLength = txttheta.Text.Length
    End Sub
    ''' <summary>
    ''' Unlike the length boxes, the slope accepts zero and negative values. The limits are
    ''' inclusive, from -60 to 60.
    ''' </summary>
    Private Sub txttheta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttheta.TextChanged
        If IsNumeric(txttheta.Text) Then
            ' For example, "-60" and "60" pass and set slot 18 to 1, while "60.5" or "-75" turn
            ' red and clear slot 18.
            If txttheta.Text < -60 Or txttheta.Text > 60 Then
                txttheta.ForeColor = Color.Red
                i_monitor(18) = 0
            ElseIf txttheta.Text >= -60 And txttheta.Text <= 60 Then
                txttheta.ForeColor = Color.Black
                ' d_slope keeps its previous accepted value whenever the text is out of range or
                ' not numeric.
                d_slope = txttheta.Text
                i_monitor(18) = 1
            End If
        ElseIf Not IsNumeric(txttheta.Text) Then
            txttheta.ForeColor = Color.Red
            i_monitor(18) = 0
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) + i_monitor(9) + i_monitor(10) + i_monitor(11) + i_monitor(12) + i_monitor(13) + i_monitor(14) + i_monitor(15) + i_monitor(16) + i_monitor(17) + i_monitor(18) + i_monitor(19) + i_monitor(20) + i_monitor(21) + i_monitor(22) + i_monitor(23) = 24 Then
            btnNext.Enabled = True
        Else : btnNext.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Leaves the form without validating anything. It marks the load input done for the case held
    ''' in iLCASENO and gives control back to frm01NEW.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' For every case except 4, this form's own done flag is cleared. Case 4 sets it again
        ' below, together with iFRM07_4DONE.
        If (iLCASENO <> 4) Then iFRM07_3DONE = 0
        ' Each case writes its own description into row 3, column 1 of the main project-info grid
        ' and sets that case's done flags and iFRMLOADFINISH. A value of iLCASENO outside 1 to 6
        ' changes none of them.
        If (iLCASENO = 1) Then frm01NEW.dgProInfo.Item(1, 3).Value = "Pre-Defined Load Cases"
        If (iLCASENO = 1) Then iFRM05DONE = 1
        If (iLCASENO = 1) Then iFRMLOADFINISH = 1

        If (iLCASENO = 2) Then frm01NEW.dgProInfo.Item(1, 3).Value = "User-Selected  Pre-Defined " & vbNewLine & "Axle/Tire Configuration (Uniform Pressure)"
        If (iLCASENO = 2) Then iFRM07DONE = 1
        If (iLCASENO = 2) Then iFRMLOADFINISH = 1

        If (iLCASENO = 3) Then frm01NEW.dgProInfo.Item(1, 3).Value = "User-Selected Tire Configuration and Contact Pressure Distribution from Database"
        If (iLCASENO = 3) Then iFRM07_1DONE = 1
        If (iLCASENO = 3) Then iFRM07_2DONE = 1
        If (iLCASENO = 3) Then iFRMLOADFINISH = 1

        If (iLCASENO = 4) Then frm01NEW.dgProInfo.Item(1, 3).Value = "Semi-Trailor Truck Including Vehicle Dynamics"
        If (iLCASENO = 4) Then iFRM07_3DONE = 1
        If (iLCASENO = 4) Then iFRM07_4DONE = 1
        If (iLCASENO = 4) Then iFRMLOADFINISH = 1

        If (iLCASENO = 5) Then frm01NEW.dgProInfo.Item(1, 3).Value = "Special Non-Highway Vehicles"
        If (iLCASENO = 5) Then iFRM07_05DONE = 1
        If (iLCASENO = 5) Then iFRM07_06DONE = 1
        If (iLCASENO = 5) Then iFRMLOADFINISH = 1
        If (iLCASENO = 6) Then frm01NEW.dgProInfo.Item(1, 3).Value = "User-Input Tire Configuration and Contact Pressure Distribution"
        If (iLCASENO = 6) Then iFRM06DONE = 1
        If (iLCASENO = 6) Then iFRM06DONE = 1
        If (iLCASENO = 6) Then iFRMLOADFINISH = 1
        ' The main form and its four tree views are re-enabled here. Clearing the tvInput
        ' selection means that choosing the same node again registers as a new selection.
        frm01NEW.Enabled = True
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
    ''' Sets rowindex1 and rowindex2 from the current row: row 1 gives 1 and 0, row 2 gives 0 and 2,
    ''' and row 0 leaves both unchanged. It then checks the value the cell holds before editing,
    ''' using the same rules as CellValueChanged.
    ''' </summary>
    Private Sub dgBrake_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgBrake.CellBeginEdit
        If (dgBrake.CurrentCell.RowIndex = 1) Then rowindex1 = 1 : rowindex2 = 0
        If (dgBrake.CurrentCell.RowIndex = 2) Then rowindex2 = 2 : rowindex1 = 0
        ' Columns 0 and 1 are skipped, so only the numeric columns from 2 upward are checked.
        ' Header events with a negative row index are ignored.
        If (e.RowIndex >= 0 And e.ColumnIndex > 1) Then
            If IsNumeric(dgBrake.Item(e.ColumnIndex, e.RowIndex).Value) Then
                If CDbl(dgBrake.Item(e.ColumnIndex, e.RowIndex).Value) <= 0 Then
                    dgBrake.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                    If (e.ColumnIndex >= 2) Then
                        ' The slot is computed as base + column, with base 8, 10 or 12 for rows 0,
                        ' 1 and 2. For example, row 1, column 3 gives 10 + 3 = 13, the same slot
                        ' that d_drivepushpressure sets on acceptance.
                        If (e.RowIndex = 0) Then i_monitor(8 + e.ColumnIndex) = 0
                        If (e.RowIndex = 1) Then i_monitor(10 + e.ColumnIndex) = 0
                        If (e.RowIndex = 2) Then i_monitor(12 + e.ColumnIndex) = 0
                    End If

                ElseIf CDbl(dgBrake.Item(e.ColumnIndex, e.RowIndex).Value) > 0 Then
                    dgBrake.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                    If e.RowIndex = 0 Then
                        ' Each accepted cell sets its own slot: row 0 uses 10 and 11, row 1 uses
                        ' 12 and 13, row 2 uses 14 and 15. For example, 150 in column 2 of row 0
                        ' sets d_steertorque to 150 and slot 10 to 1.
                        If e.ColumnIndex = 2 Then d_steertorque = dgBrake.Item(e.ColumnIndex, e.RowIndex).Value : i_monitor(10) = 1
                        If e.ColumnIndex = 3 Then d_steerpushpressure = dgBrake.Item(e.ColumnIndex, e.RowIndex).Value : i_monitor(11) = 1
                    ElseIf e.RowIndex = 1 Then
                        If e.ColumnIndex = 2 Then d_drivetorque = dgBrake.Item(e.ColumnIndex, e.RowIndex).Value : i_monitor(12) = 1
                        If e.ColumnIndex = 3 Then d_drivepushpressure = dgBrake.Item(e.ColumnIndex, e.RowIndex).Value : i_monitor(13) = 1
                    ElseIf e.RowIndex = 2 Then
                        If e.ColumnIndex = 2 Then d_trailtorque = dgBrake.Item(e.ColumnIndex, e.RowIndex).Value : i_monitor(14) = 1
                        If e.ColumnIndex = 3 Then d_trailpushpressure = dgBrake.Item(e.ColumnIndex, e.RowIndex).Value : i_monitor(15) = 1
                    End If
                End If

            ElseIf Not IsNumeric(dgBrake.Item(e.ColumnIndex, e.RowIndex).Value) Then
                dgBrake.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                If e.ColumnIndex >= 2 Then
                    If e.RowIndex = 0 Then i_monitor(8 + e.ColumnIndex) = 0
                    If e.RowIndex = 1 Then i_monitor(10 + e.ColumnIndex) = 0
                    If e.RowIndex = 2 Then i_monitor(12 + e.ColumnIndex) = 0
                End If
            End If
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) + i_monitor(9) + i_monitor(10) + i_monitor(11) + i_monitor(12) + i_monitor(13) + i_monitor(14) + i_monitor(15) + i_monitor(16) + i_monitor(17) + i_monitor(18) + i_monitor(19) + i_monitor(20) + i_monitor(21) + i_monitor(22) + i_monitor(23) = 24 Then
            btnNext.Enabled = True
        Else : btnNext.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' CellFormatting fires each time a cell is painted. A change to the brake radio buttons
    ''' therefore takes effect here at the next repaint, not when the button is clicked.
    ''' </summary>
    Private Sub dgBrake_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgBrake.CellFormatting
        ' Columns 2 and 3 of rows 0 to 2 can be edited only in brake mode. If neither radio button
        ' is checked, the cells keep their current state. Locking the cells does not change their
        ' i_monitor slots.
        If rbBrake.Checked Then
            dgBrake.Item(2, 0).ReadOnly = False
            dgBrake.Item(2, 1).ReadOnly = False
            dgBrake.Item(2, 2).ReadOnly = False

            dgBrake.Item(3, 0).ReadOnly = False
            dgBrake.Item(3, 1).ReadOnly = False
            dgBrake.Item(3, 2).ReadOnly = False
        ElseIf rbNonBrake.Checked Then
            dgBrake.Item(2, 0).ReadOnly = True
            dgBrake.Item(2, 1).ReadOnly = True
            dgBrake.Item(2, 2).ReadOnly = True

            dgBrake.Item(3, 0).ReadOnly = True
            dgBrake.Item(3, 1).ReadOnly = True
            dgBrake.Item(3, 2).ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' Runs after a committed edit. It uses the same column-to-slot mapping and positive-value rule
    ''' as CellBeginEdit, so both handlers must be changed together.
    ''' </summary>
    Private Sub dgBrake_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgBrake.CellValueChanged
        If (e.RowIndex >= 0 And e.ColumnIndex > 1) Then
            If IsNumeric(dgBrake.Item(e.ColumnIndex, e.RowIndex).Value) Then
                ' Zero and negative values are rejected. CDbl is safe here only because IsNumeric
                ' has already passed.
                If CDbl(dgBrake.Item(e.ColumnIndex, e.RowIndex).Value) <= 0 Then
                    dgBrake.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                    If e.ColumnIndex >= 2 Then
                        If e.RowIndex = 0 Then i_monitor(8 + e.ColumnIndex) = 0
                        If e.RowIndex = 1 Then i_monitor(10 + e.ColumnIndex) = 0
                        If e.RowIndex = 2 Then i_monitor(12 + e.ColumnIndex) = 0
                    End If

                ElseIf CDbl(dgBrake.Item(e.ColumnIndex, e.RowIndex).Value) > 0 Then
                    dgBrake.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                    If e.RowIndex = 0 Then
                        If e.ColumnIndex = 2 Then d_steertorque = dgBrake.Item(e.ColumnIndex, e.RowIndex).Value : i_monitor(10) = 1
                        If e.ColumnIndex = 3 Then d_steerpushpressure = dgBrake.Item(e.ColumnIndex, e.RowIndex).Value : i_monitor(11) = 1
                    ElseIf e.RowIndex = 1 Then
                        If e.ColumnIndex = 2 Then d_drivetorque = dgBrake.Item(e.ColumnIndex, e.RowIndex).Value : i_monitor(12) = 1
                        If e.ColumnIndex = 3 Then d_drivepushpressure = dgBrake.Item(e.ColumnIndex, e.RowIndex).Value : i_monitor(13) = 1
                    ElseIf e.RowIndex = 2 Then
                        If e.ColumnIndex = 2 Then d_trailtorque = dgBrake.Item(e.ColumnIndex, e.RowIndex).Value : i_monitor(14) = 1
                        If e.ColumnIndex = 3 Then d_trailpushpressure = dgBrake.Item(e.ColumnIndex, e.RowIndex).Value : i_monitor(15) = 1
                    End If
                End If

            ElseIf Not IsNumeric(dgBrake.Item(e.ColumnIndex, e.RowIndex).Value) Then
                dgBrake.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                If e.ColumnIndex >= 2 Then
                    If e.RowIndex = 0 Then i_monitor(8 + e.ColumnIndex) = 0
                    If e.RowIndex = 1 Then i_monitor(10 + e.ColumnIndex) = 0
                    If e.RowIndex = 2 Then i_monitor(12 + e.ColumnIndex) = 0
                End If
            End If
        End If
        ' Recomputes Next after every cell edit, so one rejected cell disables it again.
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) + i_monitor(9) + i_monitor(10) + i_monitor(11) + i_monitor(12) + i_monitor(13) + i_monitor(14) + i_monitor(15) + i_monitor(16) + i_monitor(17) + i_monitor(18) + i_monitor(19) + i_monitor(20) + i_monitor(21) + i_monitor(22) + i_monitor(23) = 24 Then
            btnNext.Enabled = True
        Else : btnNext.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Empty text is a valid choice here. It sets a default radius that depends on iUNITS and marks
    ''' slot 23 as valid. Only text that is present but not a positive number is rejected.
    ''' </summary>
    Private Sub txtLoadRadius_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLoadRadius.TextChanged
        If txtLoadRadius.Text <> "" Then
            If IsNumeric(txtLoadRadius.Text) Then
                ' For example, "0" or "-3" turn red and clear slot 23, while "12" stores 12 in
                ' d_loadradius.
                If txtLoadRadius.Text > 0 Then
                    txtLoadRadius.ForeColor = Color.Black
                    d_loadradius = txtLoadRadius.Text
                    i_monitor(23) = 1
                Else
                    txtLoadRadius.ForeColor = Color.Red
                    i_monitor(23) = 0
                End If
            Else
                txtLoadRadius.ForeColor = Color.Red
                i_monitor(23) = 0
            End If
        Else
            ' iUNITS 0 selects 20.5 and any other value selects 0.521. The box stays empty, so the
            ' default is used without being shown to the user.
            If iUNITS = 0 Then
                d_loadradius = 20.5
            Else
                d_loadradius = 0.521
            End If
            i_monitor(23) = 1
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) + i_monitor(9) + i_monitor(10) + i_monitor(11) + i_monitor(12) + i_monitor(13) + i_monitor(14) + i_monitor(15) + i_monitor(16) + i_monitor(17) + i_monitor(18) + i_monitor(19) + i_monitor(20) + i_monitor(21) + i_monitor(22) + i_monitor(23) = 24 Then
            btnNext.Enabled = True
        Else : btnNext.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Runs when the grid loses focus. Column 1 of rows 1 and 2 holds the tire type, which controls
    ''' the spacing boxes txtS1 and txtS11 and their slots 22 and 20. e.Cancel is never set, so
    ''' focus always moves on.
    ''' </summary>
    Private Sub dgBrake_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgBrake.Validating
        ' "Dual Tires" requires a positive spacing in txtS1, which is stored in d_Sd. The check
        ' runs on the box's current text here, because the grid is what decides whether the box
        ' counts.
        If CStr(dgBrake.Item(1, 1).Value) = "Dual Tires" Then
            txtL1.Enabled = True
            txtS1.Enabled = True
            If IsNumeric(txtS1.Text) Then
                If txtS1.Text <= 0 Then
                    txtS1.ForeColor = Color.Red
                    i_monitor(22) = 0
                ElseIf IsNumeric(txtS1.Text) And txtS1.Text > 0 Then
                    txtS1.ForeColor = Color.Black
                    d_Sd = txtS1.Text
                    i_monitor(22) = 1
                End If
            ElseIf Not IsNumeric(txtS1.Text) Then
                txtS1.ForeColor = Color.Red
                i_monitor(22) = 0
            End If
        ElseIf CStr(dgBrake.Item(1, 1).Value) = "Wide Base Tires" Then
            txtL1.Enabled = True
            txtS1.Enabled = False
            txtS1.Text = ""
            i_monitor(22) = 1
        End If

        ' Row 2 applies the same dual or wide-base rule to txtS11, which stores d_St and sets slot
        ' 20.
        If CStr(dgBrake.Item(1, 2).Value) = "Dual Tires" Then
            txtL11.Enabled = True
            txtS11.Enabled = True

            If IsNumeric(txtS11.Text) Then
                If txtS11.Text <= 0 Then
                    txtS11.ForeColor = Color.Red
                    i_monitor(20) = 0
                ElseIf IsNumeric(txtS11.Text) And txtS11.Text > 0 Then
                    txtS11.ForeColor = Color.Black
                    d_St = txtS11.Text
                    i_monitor(20) = 1
                End If
            ElseIf Not IsNumeric(txtS11.Text) Then
                txtS11.ForeColor = Color.Red
                i_monitor(20) = 0
            End If
        ElseIf CStr(dgBrake.Item(1, 2).Value) = "Wide Base Tires" Then
            txtL11.Enabled = True
            txtS11.Enabled = False
            txtS11.Text = ""
            i_monitor(20) = 1
        End If
        ' A tire-type change can satisfy or clear slots 20 and 22, so Next is recomputed here as
        ' well.
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) + i_monitor(9) + i_monitor(10) + i_monitor(11) + i_monitor(12) + i_monitor(13) + i_monitor(14) + i_monitor(15) + i_monitor(16) + i_monitor(17) + i_monitor(18) + i_monitor(19) + i_monitor(20) + i_monitor(21) + i_monitor(22) + i_monitor(23) = 24 Then
            btnNext.Enabled = True
        Else : btnNext.Enabled = False
        End If


    End Sub

End Class
