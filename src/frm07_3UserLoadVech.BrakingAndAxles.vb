' Drives the braking and axle part of a vehicle-load input form. Two radio buttons switch three
' grid rows of brake torque gain and pushout pressure between unit-specific default values and
' grayed, emptied cells, and two combo-box cells choose the drive and trailer axle types. Text
' boxes for weights, axle spacings, braking speed and stopping distance are checked as they
' change. Every handler records its outcome as 0 or 1 in slots of the shared i_monitor array, then
' re-sums slots 0 through 23 and enables btnNext only when the sum is 24. Accepted numbers are
' copied into module-level variables such as d_W1 and d_stopdist, and the Previous button sets
' completion flags in GlobVar_ classes by load case before returning to the load-case form.
Partial Public Class frm07_3UserLoadVech
    Inherits System.Windows.Forms.Form
    '********************************************************************************************
    '*                                                                                          *
    '* 3-D MOVE Advanced Level: Programmer's Guide                         Appendix B           *
    '*                                                                                          *
    '* Sub-routines for the Module frm07_3UserLoadVech                                          *
    '*      rbBrake_CheckedChanged
    '*                                                                                          *
    '*      rbNonBrake_CheckedChanged
    '*                                                                                          *
    '*      txtS11_TextChanged
    '*                                                                                          *
    '*      txtS1_TextChanged
    '*                                                                                          *
    '*      txtW1_TextChanged
    '*                                                                                          *
    '*      txtW2_TextChanged
    '*                                                                                          *
    '*      txtSpeedatBrake_TextChanged
    '*                                                                                          *
    '*      txtStopDist_TextChanged
    '*                                                                                          *
    '*      btnPrevious_Click
    '*                                                                                          *
    '*      dgBrake_EditingControlShowing
    '*                                                                                          *
    '*      dgComboBox_SelectedIndexChanged
    '*                                                                                          *
    '*      dgComboBox1_SelectedIndexChanged
    '*                                                                                          *
    '*      dgBrake_CellValidating
    '*                                                                                          *
    '*      dgBrake_CellContentClick
    '********************************************************************************************

    '================================Variables Declared================================
    '
    '
    '======================================================================================
    '

    Private Sub rbBrake_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBrake.CheckedChanged

        ' Checking rbBrake shows brake columns 2 and 3 (rows 0 to 2) as white cells and fills them
        ' with defaults, while unchecking grays them and sets each value to DBNull. This handler
        ' never writes i_monitor slots 10 to 15; rbNonBrake_CheckedChanged sets those.
        If rbBrake.Checked Then

            dgBrake.Item(2, 0).Style.BackColor = Color.White
            dgBrake.Item(2, 1).Style.BackColor = Color.White
            dgBrake.Item(2, 2).Style.BackColor = Color.White
            dgBrake.Item(3, 0).Style.BackColor = Color.White
            dgBrake.Item(3, 1).Style.BackColor = Color.White
            dgBrake.Item(3, 2).Style.BackColor = Color.White

            ' iUNITS 0 selects inch-pound units and 1 selects SI, and any other value leaves
            ' headers and cell values as they were. The SI numbers are the same defaults
            ' converted: for example, 13.5 psi times about 6.895 kPa/psi gives 93.1 kPa, and
            ' 1332.5 in-lb is about 0.1506 m-kN, which divided by 6.895 gives roughly 0.02183
            ' m-kN/kPa.
            If GlobVar_frm02.iUNITS = 0 Then
                dgBrake.Columns(2).HeaderText = "Torque Gain (in-lb/psi"
                dgBrake.Columns(3).HeaderText = "Pushout Pressure (psi)"
                ' CStr turns the defaults into text formatted with the current culture, so the
                ' cells hold strings rather than numbers.
                dgBrake.Item(2, 0).Value = CStr(1332.5)
                dgBrake.Item(2, 1).Value = CStr(3280)
                dgBrake.Item(2, 2).Value = CStr(2818.8)

                dgBrake.Item(3, 0).Value = CStr(13.5)
                dgBrake.Item(3, 1).Value = CStr(5.8)
                dgBrake.Item(3, 2).Value = CStr(5.5)
            ElseIf GlobVar_frm02.iUNITS = 1 Then
                dgBrake.Columns(2).HeaderText = "Torque Gain (m-kN/kPa"
                dgBrake.Columns(3).HeaderText = "Pushout Pressure (kPa)"
                dgBrake.Item(2, 0).Value = CStr(0.02183)
                dgBrake.Item(2, 1).Value = CStr(0.05375)
                dgBrake.Item(2, 2).Value = CStr(0.04619)

                dgBrake.Item(3, 0).Value = CStr(93.1)
                ' 40.0# is a Double literal, and CStr renders it as "40" without the trailing
                ' zero.
                dgBrake.Item(3, 1).Value = CStr(40.0#)
                dgBrake.Item(3, 2).Value = CStr(37.9)
            End If

        ElseIf (Not rbBrake.Checked) Then
            dgBrake.Item(2, 0).Style.BackColor = Color.DarkGray
            dgBrake.Item(2, 1).Style.BackColor = Color.DarkGray
            dgBrake.Item(2, 2).Style.BackColor = Color.DarkGray
            dgBrake.Item(3, 0).Style.BackColor = Color.DarkGray
            dgBrake.Item(3, 1).Style.BackColor = Color.DarkGray
            dgBrake.Item(3, 2).Style.BackColor = Color.DarkGray
            ' Setting DBNull.Value clears the six cells, so no earlier default or entry remains in
            ' them while braking is off.
            dgBrake.Item(2, 0).Value = DBNull.Value
            dgBrake.Item(2, 1).Value = DBNull.Value
            dgBrake.Item(2, 2).Value = DBNull.Value
            dgBrake.Item(3, 0).Value = DBNull.Value
            dgBrake.Item(3, 1).Value = DBNull.Value
            dgBrake.Item(3, 2).Value = DBNull.Value
        End If

        ' This is the readiness check repeated in every handler here. With each slot holding 0 or
        ' 1, as these handlers set them, the sum reaches 24 only when slots 0 to 23 are all 1. If
        ' only slot 17 (stopping distance) is 0, the sum is 23 and btnNext stays disabled.
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + _
        i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) + i_monitor(9) + i_monitor(10) + _
        i_monitor(11) + i_monitor(12) + i_monitor(13) + i_monitor(14) + _
        i_monitor(15) + i_monitor(16) + i_monitor(17) + i_monitor(18) + i_monitor(19) + i_monitor(20) + _
        i_monitor(21) + i_monitor(22) + i_monitor(23) = 24 Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Mirrors rbBrake_CheckedChanged for the other radio button and also sets brake slots 10 to
    ''' 15. Unchecking rbNonBrake restores the defaults but clears the six slots. Checking it grays
    ''' and empties the cells and sets all six slots to 1, so the brake columns count as complete
    ''' while this option is chosen.
    ''' </summary>
    Private Sub rbNonBrake_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNonBrake.CheckedChanged
        If Not rbNonBrake.Checked Then
            dgBrake.Item(2, 0).Style.BackColor = Color.White
            dgBrake.Item(2, 1).Style.BackColor = Color.White
            dgBrake.Item(2, 2).Style.BackColor = Color.White

            dgBrake.Item(3, 0).Style.BackColor = Color.White
            dgBrake.Item(3, 1).Style.BackColor = Color.White
            dgBrake.Item(3, 2).Style.BackColor = Color.White

            ' The slots are cleared even though default values are written just below, so after
            ' switching away from rbNonBrake, Next stays disabled until something sets these slots
            ' back to 1.
            i_monitor(10) = 0
            i_monitor(11) = 0
            i_monitor(12) = 0
            i_monitor(13) = 0
            i_monitor(14) = 0
            i_monitor(15) = 0
            '
            If GlobVar_frm02.iUNITS = 0 Then
                dgBrake.Columns(2).HeaderText = "Torque Gain (in-lb/psi"
                dgBrake.Columns(3).HeaderText = "Pushout Pressure (psi)"
                dgBrake.Item(2, 0).Value = CStr(1332.5)
                dgBrake.Item(2, 1).Value = CStr(3280)
                dgBrake.Item(2, 2).Value = CStr(2818.8)

                dgBrake.Item(3, 0).Value = CStr(13.5)
                dgBrake.Item(3, 1).Value = CStr(5.8)
                dgBrake.Item(3, 2).Value = CStr(5.5)
            ElseIf GlobVar_frm02.iUNITS = 1 Then
                dgBrake.Columns(2).HeaderText = "Torque Gain (m-kN/kPa"
                dgBrake.Columns(3).HeaderText = "Pushout Pressure (kPa)"
                dgBrake.Item(2, 0).Value = CStr(0.02183)
                dgBrake.Item(2, 1).Value = CStr(0.05375)
                dgBrake.Item(2, 2).Value = CStr(0.04619)

                dgBrake.Item(3, 0).Value = CStr(93.1)
                dgBrake.Item(3, 1).Value = CStr(40.0#)
                dgBrake.Item(3, 2).Value = CStr(37.9)
            End If

        ElseIf rbNonBrake.Checked Then
            dgBrake.Item(2, 0).Style.BackColor = Color.DarkGray
            dgBrake.Item(2, 1).Style.BackColor = Color.DarkGray
            dgBrake.Item(2, 2).Style.BackColor = Color.DarkGray
            dgBrake.Item(3, 0).Style.BackColor = Color.DarkGray
            dgBrake.Item(3, 1).Style.BackColor = Color.DarkGray
            dgBrake.Item(3, 2).Style.BackColor = Color.DarkGray

            ' Setting slots 10 to 15 to 1 lets the readiness sum reach 24 without any brake cell
            ' data. For example, with every other slot already 1, checking rbNonBrake alone
            ' enables btnNext.
            i_monitor(10) = 1
            i_monitor(11) = 1
            i_monitor(12) = 1
            i_monitor(13) = 1
            i_monitor(14) = 1
            i_monitor(15) = 1

            dgBrake.Item(2, 0).Value = DBNull.Value
            dgBrake.Item(2, 1).Value = DBNull.Value
            dgBrake.Item(2, 2).Value = DBNull.Value

            dgBrake.Item(3, 0).Value = DBNull.Value
            dgBrake.Item(3, 1).Value = DBNull.Value
            dgBrake.Item(3, 2).Value = DBNull.Value

        End If
        ' This sum runs after the slot changes above, so toggling the radio button updates btnNext
        ' at once.
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + _
         i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) + i_monitor(9) + i_monitor(10) + _
         i_monitor(11) + i_monitor(12) + i_monitor(13) + i_monitor(14) + _
         i_monitor(15) + i_monitor(16) + i_monitor(17) + i_monitor(18) + i_monitor(19) + i_monitor(20) + _
         i_monitor(21) + i_monitor(22) + i_monitor(23) = 24 Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
    End Sub

    '================================================================================================================
    '
    Private Sub txtS11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtS11.TextChanged
        'txtS11 is changed as per input by user
        '
        'If Trailer is "two wheel trailer" then txtS11 is to be made Disable
        If IsNumeric(txtS11.Text) Then
            ' The comparison converts the text to a number implicitly and runs only on text that
            ' IsNumeric accepted. Zero or a negative value, such as "0" or "-2", turns the text
            ' red and clears slot 20.
            If txtS11.Text <= 0 Then
                txtS11.ForeColor = Color.Red
                i_monitor(20) = 0
            ElseIf IsNumeric(txtS11.Text) And txtS11.Text > 0 Then
                txtS11.ForeColor = Color.Black
                ' Positive text such as "12.5" is copied into d_St and sets slot 20. A later
                ' invalid entry does not reset d_St, so it keeps the last accepted value and only
                ' the slot shows that the box is now invalid.
                d_St = txtS11.Text 'storing value in OLD varible d_St as it is used in other files
                i_monitor(20) = 1
            End If
        ElseIf Not IsNumeric(txtS11.Text) Then
            ' Non-numeric text, including an empty box, is shown in red and counts as missing.
            txtS11.ForeColor = Color.Red
            i_monitor(20) = 0
        End If

        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + _
    i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) + i_monitor(9) + i_monitor(10) + _
    i_monitor(11) + i_monitor(12) + i_monitor(13) + i_monitor(14) + _
    i_monitor(15) + i_monitor(16) + i_monitor(17) + i_monitor(18) + i_monitor(19) + i_monitor(20) + _
    i_monitor(21) + i_monitor(22) + i_monitor(23) = 24 Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Applies the same rules as txtS11_TextChanged to txtS1, using slot 22 and d_Sd. When the
    ''' drive-axle combo disables and clears txtS1, this handler first drops slot 22 to 0, and the
    ''' combo handler then sets it back to 1.
    ''' </summary>
    Private Sub txtS1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtS1.TextChanged
        'txtS1 is changed as per input by user
        If IsNumeric(txtS1.Text) Then
            If txtS1.Text <= 0 Then
                txtS1.ForeColor = Color.Red
                i_monitor(22) = 0
            ElseIf IsNumeric(txtS1.Text) And txtS1.Text > 0 Then
                txtS1.ForeColor = Color.Black
                d_Sd = txtS1.Text 'storing value in OLD varible d_Sd as it is used in other files
                i_monitor(22) = 1
            End If
        ElseIf Not IsNumeric(txtS1.Text) Then
            txtS1.ForeColor = Color.Red
            i_monitor(22) = 0
        End If

        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + _
        i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) + i_monitor(9) + i_monitor(10) + _
        i_monitor(11) + i_monitor(12) + i_monitor(13) + i_monitor(14) + _
        i_monitor(15) + i_monitor(16) + i_monitor(17) + i_monitor(18) + i_monitor(19) + i_monitor(20) + _
        i_monitor(21) + i_monitor(22) + i_monitor(23) = 24 Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Validates txtW1 into slot 8 and d_W1 with the same positive-number rule. "3500" is accepted,
    ''' while "", "abc", "0" or "-1" turn the text red and block Next.
    ''' </summary>
    Private Sub txtW1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtW1.TextChanged
        If IsNumeric(txtW1.Text) Then
            If txtW1.Text <= 0 Then
                txtW1.ForeColor = Color.Red
                i_monitor(8) = 0
            ElseIf IsNumeric(txtW1.Text) And txtW1.Text > 0 Then
                txtW1.ForeColor = Color.Black
                d_W1 = txtW1.Text 'storing value in OLD varible d_W1 as it is used in other files
                i_monitor(8) = 1
            End If
        ElseIf Not IsNumeric(txtW1.Text) Then
            txtW1.ForeColor = Color.Red
            i_monitor(8) = 0
        End If

        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + _
        i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) + i_monitor(9) + i_monitor(10) + _
        i_monitor(11) + i_monitor(12) + i_monitor(13) + i_monitor(14) + _
        i_monitor(15) + i_monitor(16) + i_monitor(17) + i_monitor(18) + i_monitor(19) + i_monitor(20) + _
        i_monitor(21) + i_monitor(22) + i_monitor(23) = 24 Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Applies the same check to txtW2, using slot 9 and d_W2.
    ''' </summary>
    Private Sub txtW2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtW2.TextChanged
        If IsNumeric(txtW2.Text) Then
            If txtW2.Text <= 0 Then
                txtW2.ForeColor = Color.Red
                i_monitor(9) = 0
            ElseIf IsNumeric(txtW2.Text) And txtW2.Text > 0 Then
                txtW2.ForeColor = Color.Black
                d_W2 = txtW2.Text 'storing value in OLD varible d_W2 as it is used in other files
                i_monitor(9) = 1
            End If
        ElseIf Not IsNumeric(txtW2.Text) Then
            txtW2.ForeColor = Color.Red
            i_monitor(9) = 0
        End If

        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + _
        i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) + i_monitor(9) + i_monitor(10) + _
        i_monitor(11) + i_monitor(12) + i_monitor(13) + i_monitor(14) + _
        i_monitor(15) + i_monitor(16) + i_monitor(17) + i_monitor(18) + i_monitor(19) + i_monitor(20) + _
        i_monitor(21) + i_monitor(22) + i_monitor(23) = 24 Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If

    End Sub

    '================================================================================================================
    '*                                                                                                              *
    '                                   Speed measured at the instant of application of the brakes
    '*                                                                                                              *
    '================================================================================================================
    '
    Private Sub txtSpeedatBrake_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpeedatBrake.TextChanged
        '
        If IsNumeric(txtSpeedatBrake.Text) Then
            ' Braking speed must be strictly positive. A valid value is stored in d_speedatbrake
            ' and sets slot 16.
            If txtSpeedatBrake.Text <= 0 Then
                txtSpeedatBrake.ForeColor = Color.Red
                i_monitor(16) = 0
            ElseIf IsNumeric(txtSpeedatBrake.Text) And txtSpeedatBrake.Text > 0 Then
                txtSpeedatBrake.ForeColor = Color.Black
                d_speedatbrake = txtSpeedatBrake.Text
                i_monitor(16) = 1
            End If
        ElseIf Not IsNumeric(txtSpeedatBrake.Text) Then
            txtSpeedatBrake.ForeColor = Color.Red
            i_monitor(16) = 0
        End If
        '
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + _
i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) + i_monitor(9) + i_monitor(10) + _
i_monitor(11) + i_monitor(12) + i_monitor(13) + i_monitor(14) + _
i_monitor(15) + i_monitor(16) + i_monitor(17) + i_monitor(18) + i_monitor(19) + i_monitor(20) + _
i_monitor(21) + i_monitor(22) + i_monitor(23) = 24 Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Stopping distance follows the same rule with slot 17 and d_stopdist. The stored value is not
    ''' cleared when the box later becomes invalid.
    ''' </summary>
    Private Sub txtStopDist_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStopDist.TextChanged
        '
        If IsNumeric(txtStopDist.Text) Then
            If txtStopDist.Text <= 0 Then
                txtStopDist.ForeColor = Color.Red
                i_monitor(17) = 0
            ElseIf IsNumeric(txtStopDist.Text) And txtStopDist.Text > 0 Then
                txtStopDist.ForeColor = Color.Black
                d_stopdist = txtStopDist.Text
                i_monitor(17) = 1
            End If
        ElseIf Not IsNumeric(txtStopDist.Text) Then
            txtStopDist.ForeColor = Color.Red
            i_monitor(17) = 0
        End If
        '
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + _
i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) + i_monitor(9) + i_monitor(10) + _
i_monitor(11) + i_monitor(12) + i_monitor(13) + i_monitor(14) + _
i_monitor(15) + i_monitor(16) + i_monitor(17) + i_monitor(18) + i_monitor(19) + i_monitor(20) + _
i_monitor(21) + i_monitor(22) + i_monitor(23) = 24 Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
    End Sub

    '================================================================================================================
    '                                   Command Controls: Go to previous form
    '================================================================================================================
    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        ' For every load case except 4, this form is marked not done. For case 4 the flag is set
        ' to 1 below, so that case leaves it marked complete.
        If GlobVar_frm04.iLCASENO <> 4 Then GlobVar_frm07_3.iFRM07_3DONE = 0

        ' Each load case number writes its description into row 3, column 1 of the project-info
        ' grid on frm01NEW and marks that case's forms, plus iFRMLOADFINISH, as finished. A case
        ' number outside 1 to 6 gets only the reset above and the navigation below.
        If GlobVar_frm04.iLCASENO = 1 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "Pre-Defined Load Cases"
            GlobVar_frm05.iFRM05DONE = 1
            GlobVar_frm04.iFRMLOADFINISH = 1
        ElseIf GlobVar_frm04.iLCASENO = 2 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "User-Selected  Pre-Defined " + vbCrLf + "Axle/Tire Configuration (Uniform Pressure)"
            GlobVar_frm07.iFRM07DONE = 1
            GlobVar_frm04.iFRMLOADFINISH = 1
        ElseIf GlobVar_frm04.iLCASENO = 3 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "User-Selected Tire Configuration and Contact Pressure Distribution from Database"
            GlobVar_frm07_1.iFRM07_1DONE = 1
            GlobVar_frm07_2.iFRM07_2DONE = 1
            GlobVar_frm04.iFRMLOADFINISH = 1
        ElseIf GlobVar_frm04.iLCASENO = 4 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "Semi-Trailor Truck Including Vehicle Dynamics"
            GlobVar_frm07_3.iFRM07_3DONE = 1
            GlobVar_frm07_4.iFRM07_4DONE = 1
            GlobVar_frm04.iFRMLOADFINISH = 1
        ElseIf GlobVar_frm04.iLCASENO = 5 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "Special Non-Highway Vehicles"
            GlobVar_frm07_05.iFRM07_05DONE = 1
            GlobVar_frm07_06.iFRM07_06DONE = 1
            GlobVar_frm04.iFRMLOADFINISH = 1
        ElseIf GlobVar_frm04.iLCASENO = 6 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "User-Input Tire Configuration and Contact Pressure Distribution"
            GlobVar_frm06.iFRM06DONE = 1
            GlobVar_frm06.iFRM06DONE = 1
            GlobVar_frm04.iFRMLOADFINISH = 1
        End If
        ' Shows the load-case form with frm01NEW as owner and brings it to the front before this
        ' form closes.
        frm04LoadCases.Show(frm01NEW)
        frm04LoadCases.BringToFront()
        Me.Close()
    End Sub

    '================================================================================================================
    '================================================================================================================
    '*                                                                                                              *
    '                           Control on Display of combobox (Axle Configuration) & its selection
    '*                                                                                                              *
    '================================================================================================================
    '
    Private Sub dgBrake_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles dgBrake.EditingControlShowing

        'Alternate Approach for ComboBox
        If rowindex1 = 1 And dgBrake.CurrentCell.ColumnIndex = 1 Then
            ' TryCast gives Nothing if the editing control is not a ComboBox, and the TypeOf test
            ' below keeps handler wiring away from that case.
            dgComboBox = TryCast(e.Control, ComboBox)
            If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
                Dim dataGridView1 As DataGridViewComboBoxEditingControl = DirectCast(e.Control, DataGridViewComboBoxEditingControl)
                If Not dataGridView1 Is Nothing Then
                    ' The grid reuses its editing control between edits, so the handler is removed
                    ' before it is added. Without this, each new edit would attach another copy,
                    ' and the selection logic would run several times for one change.
                    RemoveHandler dgComboBox.SelectedIndexChanged, AddressOf Me.dgComboBox_SelectedIndexChanged
                    AddHandler dgComboBox.SelectedIndexChanged, AddressOf Me.dgComboBox_SelectedIndexChanged
                Else
                    Return
                End If
            End If

        ElseIf rowindex2 = 2 And dgBrake.CurrentCell.ColumnIndex = 1 Then
            ' Repeats the wiring for the trailer-axle combo when rowindex2 is 2, storing the
            ' control in dgComboBox1 with its own handler.
            dgComboBox1 = TryCast(e.Control, ComboBox)

            If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
                Dim dataGridView1 As DataGridViewComboBoxEditingControl = DirectCast(e.Control, DataGridViewComboBoxEditingControl)

                If Not dataGridView1 Is Nothing Then
                    RemoveHandler dgComboBox1.SelectedIndexChanged, AddressOf Me.dgComboBox1_SelectedIndexChanged
                    AddHandler dgComboBox1.SelectedIndexChanged, AddressOf Me.dgComboBox1_SelectedIndexChanged
                Else
                    Return
                End If
            End If

        End If
        '=====================================================================================================

    End Sub

    ''' <summary>
    ''' Reacts to the drive-axle choice. Index 0 shows DD.jpg and requires a spacing in txtS1, while
    ''' index 1 shows WD.jpg and drops that input. Any other index, such as -1 with nothing
    ''' selected, changes nothing but still refreshes btnNext.
    ''' </summary>
    Private Sub dgComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        If rowindex1 = 1 Then
            Dim combo1 As ComboBox = DirectCast(sender, ComboBox)
            Dim iSelectedIndex1 As Integer = combo1.SelectedIndex
            If iSelectedIndex1 = 0 Then
                '
                SetPictureImage(pbDriveAxleConfig, "DD.jpg")
                txtS1.Enabled = True
                ' Slot 22 is cleared even if txtS1 already holds a valid number, so the user must
                ' edit the box again before it counts.
                i_monitor(22) = 0
                '
            ElseIf iSelectedIndex1 = 1 Then
                SetPictureImage(pbDriveAxleConfig, "WD.jpg")
                txtS1.Enabled = False
                ' Order matters here. Clearing txtS1 can fire txtS1_TextChanged, which sets slot
                ' 22 to 0 for the empty text, so assigning 1 afterwards leaves the disabled box
                ' counted as complete.
                txtS1.Text = ""
                i_monitor(22) = 1
            End If
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + _
        i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) + i_monitor(9) + i_monitor(10) + _
        i_monitor(11) + i_monitor(12) + i_monitor(13) + i_monitor(14) + _
        i_monitor(15) + i_monitor(16) + i_monitor(17) + i_monitor(18) + i_monitor(19) + i_monitor(20) + _
        i_monitor(21) + i_monitor(22) + i_monitor(23) = 24 Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Handles the trailer-axle choice like dgComboBox_SelectedIndexChanged. Index 0 shows DT.jpg
    ''' and requires txtS11 through slot 20, while index 1 shows WT.jpg, disables and clears txtS11
    ''' and marks slot 20 complete.
    ''' </summary>
    Private Sub dgComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        If rowindex2 = 2 Then
            Dim combo1 As ComboBox = DirectCast(sender, ComboBox)
            Dim iSelectedIndex1 As Integer = combo1.SelectedIndex
            If iSelectedIndex1 = 0 Then
                '
                SetPictureImage(pbTrailorAxleConfig, "DT.jpg")
                txtS11.Enabled = True
                i_monitor(20) = 0
                '
            ElseIf iSelectedIndex1 = 1 Then
                SetPictureImage(pbTrailorAxleConfig, "WT.jpg")
                txtS11.Enabled = False
                ' As with txtS1, the text is cleared before slot 20 is set, so the 0 that
                ' txtS11_TextChanged writes for the empty box is overwritten with 1.
                txtS11.Text = ""
                i_monitor(20) = 1
            End If
        End If

        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + _
        i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) + i_monitor(9) + i_monitor(10) + _
        i_monitor(11) + i_monitor(12) + i_monitor(13) + i_monitor(14) + _
        i_monitor(15) + i_monitor(16) + i_monitor(17) + i_monitor(18) + i_monitor(19) + i_monitor(20) + _
        i_monitor(21) + i_monitor(22) + i_monitor(23) = 24 Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
    End Sub

    '========================================================================================================


    '========================================================================================================
    '                                Cell Validation
    '========================================================================================================

    Private Sub dgBrake_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgBrake.CellValidating
    End Sub

    Private Sub dgBrake_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgBrake.CellContentClick

    End Sub

End Class
