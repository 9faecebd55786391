' Gathers tractor dimensions, axle distances and brake settings for one loaded vehicle, then hands
' them to the next page of the sequence. Each numeric text box checks its own text as it is typed.
' A valid value is kept in a d_ field and sets that box's slot in i_monitor to 1. Every check
' re-adds all 24 slots and enables btnNext only when the sum is 24. btnNext_Click copies the kept
' values and the dgBrake axle choices into the c-suffixed variables, then calls CalBrakeFriction,
' and only after that counts the load and opens frm07_4UserLoadVech.
Partial Public Class frm07_3UserLoadVech
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts every listed control on the second family of FntFC in regular style. The form gets 8.25
    ''' points and each control gets 9 points. Each font is built separately, so changing the size
    ''' for one control leaves the others alone.
    ''' </summary>
    Private Sub SetFonts()

        ' The form's font is only an ambient default for children that set no font of their own;
        ' every control below is given an explicit 9-point font, so changing this line alters only
        ' unlisted controls.
        Me.Font = New Font(FntFC.Families(1), 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' Group boxes get 9 points explicitly, so their captions do not fall back to the form's
        ' 8.25-point default.
        gbBrake.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        gbTractorDim.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        gbAxle.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblAL1.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblAL1U.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblAL2.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblAL2U.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lbld1.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lbld1U.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lbld2.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lbld2U.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lbld3.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lbld3U.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblh1.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblh1U.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblh2.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblh2U.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblh3.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblh3U.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblL1.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblL11.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblL11U.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblL1U.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblLoadRadius.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblLoadRadiusU.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblS11.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblS11U.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblSpeedatBrake.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblSpeedatBrakeU.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblStopDist.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblStopDistU.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lbltheta.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblthetaU.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblW1.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblW1U.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblW2.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblW2U.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' Label3, Label8 and Label9 are set here along with the named labels, so they match the
        ' rest of the page.
        Label3.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label8.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label9.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        ' The input boxes use the same face and size as their labels, so each value lines up with
        ' its caption and unit label.
        txtAL1.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtAL2.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtd1.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtd2.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtd3.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txth1.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txth2.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txth3.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtL1.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtL11.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtLoadRadius.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtS1.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtS11.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtSpeedatBrake.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtStopDist.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txttheta.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtW1.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtW2.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))


        rbBrake.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        rbNonBrake.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' The grid's font is set at several style levels. The control font, the default cell
        ' style, the header style, the row style and the row template can each override one
        ' another, so setting them all keeps headers, existing rows and rows added later in the
        ' same face.
        dgBrake.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        dgBrake.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        dgBrake.ColumnHeadersDefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        dgBrake.RowsDefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        dgBrake.RowTemplate.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' The navigation buttons get 9 points like the group boxes, rather than the form's
        ' 8.25-point default.
        btnNext.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnOK.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnPrevious.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnCancel.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

    End Sub

#Region "Navigate to Other pages"

    ''' <summary>
    ''' The TextChanged handlers enable this button only when all 24 i_monitor slots are 1. Each d_
    ''' field therefore holds the last valid positive value typed into its box, and this handler
    ''' copies those values without checking them again.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        ' store position data for Tractor dimension

        dAL1c = d_AL1
        dAL2c = d_AL2
        dH1c = d_h1
        dH2c = d_h2
        dH3c = d_h3
        dD1c = d_d1
        dD2c = d_d2
        dD3c = d_d3
        ' d_L1 goes to dDL1c and d_L2 to dTL1c, and below d_Sd goes to dDS1c and d_St to dTS1c.
        ' The source and target names do not share prefixes, so check this mapping before renaming
        ' either side.
        dDL1c = d_L1
        dTL1c = d_L2
        dDS1c = d_Sd
        dTS1c = d_St
        dW1c = d_W1
        dW2c = d_W2

        '----apply Brake Axle Configuration---'

        sSAXLECONFIGc = dgBrake.Item(1, 0).Value
        sDAXLECONFIGc = dgBrake.Item(1, 1).Value
        sTAXLECONFIGc = dgBrake.Item(1, 2).Value

        '---- If the brakes are applied ----'


        If rbNonBrake.Checked Then

            ' Choosing non-braking sets only the condition code. The steer, drive and trailing
            ' torque and push-pressure variables keep whatever values they already held. If
            ' neither radio button is checked, iBRAKINGCONDTIONc also keeps its earlier value.
            iBRAKINGCONDTIONc = 0 ' non-braking condition
        ElseIf rbBrake.Checked Then

            ' With brakes applied, the torque and push pressure for each of the three axle groups
            ' are copied from the d_ fields into the variables read by the brake calculation.
            iBRAKINGCONDTIONc = 1

            '-- Steer Axle Brake Torques --'

            dSTEERBGc = d_steertorque
            dSTEERPUSHPRESSUREc = d_steerpushpressure

            '---- Drive Axle Brake Torques --- '

            dDRIVEBGc = d_drivetorque
            dDRIVEPUSHPRESSUREc = d_drivepushpressure


            '---Trailing Axle Brake Torques --'

            dTRAILERBGc = d_trailtorque
            dTRAILERPUSHPRESSUREc = d_trailpushpressure


        End If

        '-----Loaded Radius -----'

        dLOADEDRADIUSc = d_loadradius
        dSLOPEc = d_slope
        dSTOPDISTc = d_stopdist
        dSPEEDATBRAKEc = d_speedatbrake

        '------------Tandem Drive Tire---------

        If CStr(dgBrake.Item(1, 1).Value) = "Dual Tires" Then

            ' The drive-row cell text is compared exactly. "Dual Tires" gives 4 tires, "Wide Base
            ' Tires" gives 2, and any other text leaves iDRIVENOOFTIRESc unchanged. The dropdown
            ' wording must therefore match these strings.
            iDRIVENOOFTIRESc = 4

        ElseIf CStr(dgBrake.Item(1, 1).Value) = "Wide Base Tires" Then

            iDRIVENOOFTIRESc = 2

        End If


        '---------------Tandem Trail Tire--------

        If CStr(dgBrake.Item(1, 2).Value) = "Dual Tires" Then

            ' The trailing row follows the same rule. "Dual Tires" gives 4, "Wide Base Tires"
            ' gives 2, and anything else keeps the previous iTRAILNOOFTIRESc.
            iTRAILNOOFTIRESc = 4

        ElseIf CStr(dgBrake.Item(1, 2).Value) = "Wide Base Tires" Then

            iTRAILNOOFTIRESc = 2

        End If

        ' call brake calculation

        CalBrakeFriction()

        ' IN FORM7 begin to count no of loads for each vehicle 

        iFRM7_3NOOFLOAD = iFRM7_3NOOFLOAD + 1
        ' The load counter above grows by one on every press of Next. Two presses on the same data
        ' therefore count two loads, while this done flag stays at 1.
        iFRM07_3DONE = 1
        ' Show with frm01NEW opens the next page as a modeless window owned by frm01NEW. This form
        ' is not closed here.
        frm07_4UserLoadVech.Show(frm01NEW)
        ' clear memory 
        GC.Collect()
    End Sub

    '------------------

#End Region

#Region "FOR CHECKING INPUT ERRORS"
    '-------REAR AXLE----------

    Private Sub txtAL1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAL1.Click

        ' Selecting the whole text on click means the next keystroke replaces the value instead of
        ' inserting into it.
        txtAL1.SelectionStart = 0
        txtAL1.SelectionLength = txtAL1.Text.Length

    End Sub

    ''' <summary>
    ''' Sorts the text into three cases. Numeric and above zero turns the text black, stores it in
    ''' d_AL1 and sets slot 0 to 1. Numeric but zero or less, or not numeric at all (including empty
    ''' text), turns the text red and sets slot 0 to 0. For example, "12.5" stores 12.5, while "-3"
    ''' or "abc" leaves d_AL1 at its last valid value.
    ''' </summary>
    Private Sub txtAL1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAL1.TextChanged

        If IsNumeric(txtAL1.Text) Then

            ' CDbl is reached only after IsNumeric has accepted the text, so the conversion here
            ' does not see letters or empty input.
            If CDbl(txtAL1.Text) <= 0 Then

                txtAL1.ForeColor = Color.Red
                i_monitor(0) = 0

            ElseIf IsNumeric(txtAL1.Text) And CDbl(txtAL1.Text) > 0 Then

                txtAL1.ForeColor = Color.Black
                d_AL1 = CDbl(txtAL1.Text)
                i_monitor(0) = 1

            End If

        ElseIf Not IsNumeric(txtAL1.Text) Then

            txtAL1.ForeColor = Color.Red
            i_monitor(0) = 0

        End If

        ' Each slot holds only 0 or 1, so the sum reaches 24 only when every slot is 1. For
        ' example, 23 valid boxes and one red box give 23, which disables Next. The sum is
        ' recomputed after each edit, so a box that turns red later disables the button again.
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) + i_monitor(9) + i_monitor(10) + i_monitor(11) + i_monitor(12) + i_monitor(13) + i_monitor(14) + i_monitor(15) + i_monitor(16) + i_monitor(17) + i_monitor(18) + i_monitor(19) + i_monitor(20) + i_monitor(21) + i_monitor(22) + i_monitor(23) = 24 Then

            btnNext.Enabled = True

        Else

            btnNext.Enabled = False

        End If

    End Sub

    '------------------------
    Private Sub txtAL2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAL2.Click

        txtAL2.SelectionStart = 0
        txtAL2.SelectionLength = txtAL2.Text.Length

    End Sub

    ''' <summary>
    ''' Applies the same rules as AL1 but uses slot 1 and d_AL2. Zero, negative and non-numeric text
    ''' all clear the slot.
    ''' </summary>
    Private Sub txtAL2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAL2.TextChanged

        If IsNumeric(txtAL2.Text) Then

            If CDbl(txtAL2.Text) <= 0 Then

                txtAL2.ForeColor = Color.Red
                i_monitor(1) = 0

            ElseIf IsNumeric(txtAL2.Text) And CDbl(txtAL2.Text) > 0 Then

                txtAL2.ForeColor = Color.Black
                d_AL2 = CDbl(txtAL2.Text)
                i_monitor(1) = 1

            End If

        ElseIf Not IsNumeric(txtAL2.Text) Then

            txtAL2.ForeColor = Color.Red
            i_monitor(1) = 0

        End If

        ' Repeating the full 24-slot sum in each handler lets whichever box changed last decide
        ' the button state from the current flags of all boxes.
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) + i_monitor(9) + i_monitor(10) + i_monitor(11) + i_monitor(12) + i_monitor(13) + i_monitor(14) + i_monitor(15) + i_monitor(16) + i_monitor(17) + i_monitor(18) + i_monitor(19) + i_monitor(20) + i_monitor(21) + i_monitor(22) + i_monitor(23) = 24 Then

            btnNext.Enabled = True

        Else

            btnNext.Enabled = False

        End If


    End Sub

    '------------------------------- 

    '-----------TRACTOR------

    Private Sub txth1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txth1.Click

        ' Selects all the text so that a click followed by typing overwrites the whole height
        ' value.
        txth1.SelectionStart = 0
        txth1.SelectionLength = txth1.Text.Length

    End Sub

    ''' <summary>
    ''' Uses slot 2 and d_h1. Here the slot is cleared before the colour changes on the zero-or-less
    ''' path, which gives the same result as the other handlers.
    ''' </summary>
    Private Sub txth1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txth1.TextChanged

        If IsNumeric(txth1.Text) Then

            If CDbl(txth1.Text) <= 0 Then

                i_monitor(2) = 0
                txth1.ForeColor = Color.Red

            ElseIf IsNumeric(txth1.Text) And CDbl(txth1.Text) > 0 Then

                txth1.ForeColor = Color.Black
                ' d_h1 is written only on the valid path, so a red box never overwrites the last
                ' accepted height.
                d_h1 = CDbl(txth1.Text)
                i_monitor(2) = 1

            End If

        ElseIf Not IsNumeric(txth1.Text) Then

            txth1.ForeColor = Color.Red
            i_monitor(2) = 0

        End If

        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) + i_monitor(9) + i_monitor(10) + i_monitor(11) + i_monitor(12) + i_monitor(13) + i_monitor(14) + i_monitor(15) + i_monitor(16) + i_monitor(17) + i_monitor(18) + i_monitor(19) + i_monitor(20) + i_monitor(21) + i_monitor(22) + i_monitor(23) = 24 Then

            btnNext.Enabled = True

        Else

            btnNext.Enabled = False

        End If

    End Sub

    '--------------

    Private Sub txth2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txth2.Click

        txth2.SelectionStart = 0
        txth2.SelectionLength = txth2.Text.Length

    End Sub

    ''' <summary>
    ''' Uses slot 3 and d_h2 with the same positive-number rule. For example, "0" is numeric but not
    ''' above zero, so it shows red and clears the slot.
    ''' </summary>
    Private Sub txth2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txth2.TextChanged

        If IsNumeric(txth2.Text) Then

            If CDbl(txth2.Text) <= 0 Then

                txth2.ForeColor = Color.Red
                i_monitor(3) = 0

            ElseIf IsNumeric(txth2.Text) And CDbl(txth2.Text) > 0 Then

                txth2.ForeColor = Color.Black
                d_h2 = CDbl(txth2.Text)
                i_monitor(3) = 1

            End If

        ElseIf Not IsNumeric(txth2.Text) Then

            txth2.ForeColor = Color.Red
            i_monitor(3) = 0

        End If

        ' Re-evaluates all 24 slots so that fixing h2 can enable Next once every other box is
        ' already valid.
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) + i_monitor(9) + i_monitor(10) + i_monitor(11) + i_monitor(12) + i_monitor(13) + i_monitor(14) + i_monitor(15) + i_monitor(16) + i_monitor(17) + i_monitor(18) + i_monitor(19) + i_monitor(20) + i_monitor(21) + i_monitor(22) + i_monitor(23) = 24 Then

            btnNext.Enabled = True

        Else

            btnNext.Enabled = False

        End If

    End Sub

    '--------------------

    Private Sub txth3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txth3.Click

        txth3.SelectionStart = 0
        txth3.SelectionLength = txth3.Text.Length

    End Sub

    ''' <summary>
    ''' Uses slot 4 and d_h3. A decimal such as "0.5" passes because the check is greater than zero,
    ''' not at least one.
    ''' </summary>
    Private Sub txth3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txth3.TextChanged

        If IsNumeric(txth3.Text) Then

            If CDbl(txth3.Text) <= 0 Then

                txth3.ForeColor = Color.Red
                i_monitor(4) = 0

            ElseIf IsNumeric(txth3.Text) And CDbl(txth3.Text) > 0 Then

                txth3.ForeColor = Color.Black
                d_h3 = CDbl(txth3.Text)
                i_monitor(4) = 1

            End If

        ElseIf Not IsNumeric(txth3.Text) Then

            txth3.ForeColor = Color.Red
            i_monitor(4) = 0

        End If

        ' The same enable rule as the other boxes, applied after the h3 slot is updated.
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) + i_monitor(9) + i_monitor(10) + i_monitor(11) + i_monitor(12) + i_monitor(13) + i_monitor(14) + i_monitor(15) + i_monitor(16) + i_monitor(17) + i_monitor(18) + i_monitor(19) + i_monitor(20) + i_monitor(21) + i_monitor(22) + i_monitor(23) = 24 Then

            btnNext.Enabled = True

        Else

            btnNext.Enabled = False

        End If

    End Sub

    '--------------

    Private Sub txtd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtd1.Click

        txtd1.SelectionStart = 0
        txtd1.SelectionLength = txtd1.Text.Length

    End Sub

    ''' <summary>
    ''' Uses slot 5 and d_d1. Non-numeric text skips the CDbl branch entirely and only marks the box
    ''' red.
    ''' </summary>
    Private Sub txtd1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtd1.TextChanged

        If IsNumeric(txtd1.Text) Then

            If CDbl(txtd1.Text) <= 0 Then

                txtd1.ForeColor = Color.Red
                i_monitor(5) = 0

            ElseIf IsNumeric(txtd1.Text) And CDbl(txtd1.Text) > 0 Then

                txtd1.ForeColor = Color.Black
                ' Stores the parsed value only when it is positive, so d_d1 keeps its previous
                ' value while the box shows red.
                d_d1 = CDbl(txtd1.Text)
                i_monitor(5) = 1

            End If

        ElseIf Not IsNumeric(txtd1.Text) Then

            txtd1.ForeColor = Color.Red
            i_monitor(5) = 0

        End If

        ' The same all-slots test runs after the d1 slot changes, keeping the Next button in step
        ' with the current input.
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) + i_monitor(9) + i_monitor(10) + i_monitor(11) + i_monitor(12) + i_monitor(13) + i_monitor(14) + i_monitor(15) + i_monitor(16) + i_monitor(17) + i_monitor(18) + i_monitor(19) + i_monitor(20) + i_monitor(21) + i_monitor(22) + i_monitor(23) = 24 Then

            btnNext.Enabled = True

        Else

            btnNext.Enabled = False

        End If

    End Sub


    '--------------

    Private Sub txtd2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtd2.Click

        ' Selecting the whole contents on click lets a new d2 value replace the old one in a
        ' single typing step.
        txtd2.SelectionStart = 0
        txtd2.SelectionLength = txtd2.Text.Length

    End Sub


#End Region

End Class
