' Handles the tire-load step of the load input form. The user either picks a load from lbTireLoad
' or checks chbInterLoad and types a custom load, then may give a friction coefficient. Two shared
' flags, i_signal1 for the load and i_signal2 for friction, hold 1 when their part is valid. Every
' handler re-checks their sum so Next is enabled only when both are valid. Because the handlers
' clear and check each other's controls, one user action can run several of them in turn.
' btnPrevious restores the completion flags for the current load case and returns to the load-case
' form.
Imports System.Math
Imports System.Windows.Forms
Partial Public Class frm07_1Userdataload
    Inherits System.Windows.Forms.Form

    Private Sub chbInterLoad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbInterLoad.CheckedChanged
        If chbInterLoad.Checked = True Then
            Me.lblInterLoadUnit.Enabled = True
            ' Clearing the list selection runs lbTireLoad_SelectedIndexChanged, but its -1 branch
            ' does nothing while this box is checked. Clearing the text runs
            ' txtInterLoad_TextChanged, which sets i_signal1 to 0 because "" is not numeric.
            lbTireLoad.SelectedIndex = -1
            gbFriction.Enabled = True
            txtInterLoad.Enabled = True
            txtInterLoad.Text = ""
            loadtype = 1
            ' With minload 1000 and maxload 5000, the tip reads "1000< Load <5000".
            ToolTip1.SetToolTip(txtInterLoad, minload & "< Load <" & maxload)
            btnNext.Enabled = False
            txtInterLoad.Focus()
            i_signal1 = 0

        ElseIf chbInterLoad.Checked = False And lbTireLoad.SelectedIndex = -1 Then
            lblInterLoadUnit.Enabled = True
            gbFriction.Enabled = False
            txtInterLoad.Enabled = False
            chbRollFri.Checked = False
            chbRollFricD.Checked = False
            chbRollFricV.Checked = False
            chbBrackFri.Checked = False
            txtInterLoad.Text = ""
            txtBrakeFri.Text = ""
            txtRollFri.Text = ""
            loadtype = 0
            i_signal1 = 0
        ElseIf chbInterLoad.Checked = False And lbTireLoad.SelectedIndex <> -1 Then
            txtInterLoad.Text = ""
            loadtype = 0
            i_signal1 = 1
        End If
        ' When neither friction option is checked, no friction value is needed. Otherwise
        ' i_signal2 keeps whatever the friction text handlers last set.
        If chbRollFri.Checked = False And chbBrackFri.Checked = False Then
            i_signal2 = 1
        End If
        ' Both flags are 0 or 1, so a sum of 2 means the load and friction inputs are both valid.
        If (i_signal1 + i_signal2) = 2 Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If

    End Sub

    Private Sub gbTire_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbTire.Enter

    End Sub

    Private Sub lbTireLoad_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbTireLoad.SelectedIndexChanged

        ' An empty list leaves all state unchanged.
        If lbTireLoad.Items.Count <= 0 Then
            Exit Sub
        Else

        End If

        If lbTireLoad.SelectedIndex <> -1 Then
            gbFriction.Enabled = True
            s_tireload = lbTireLoad.SelectedItem
            loadtype = 0
            i_signal1 = 1
            ' Unchecking runs chbInterLoad_CheckedChanged, which takes its third branch because an
            ' item is selected.
            chbInterLoad.Checked = False
            txtInterLoad.ForeColor = System.Drawing.Color.Black
            txtInterLoad.Enabled = False
            txtInterLoad.Text = ""
            chbRollFri.Checked = False
            chbRollFricD.Checked = False
            chbRollFricV.Checked = False

            chbBrackFri.Checked = False
            ' Clearing these texts makes the friction handlers set i_signal2 to 0. Both checkboxes
            ' are now unchecked, so the check below sets it back to 1.
            txtRollFri.Text = ""
            txtBrakeFri.Text = ""
        ElseIf lbTireLoad.SelectedIndex = -1 Then
            If chbInterLoad.Checked = False Then
                gbFriction.Enabled = False
                i_signal1 = 0
            End If
        End If
        If chbRollFri.Checked = False And chbBrackFri.Checked = False Then
            i_signal2 = 1
        End If
        If (i_signal1 + i_signal2) = 2 Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Strips spaces and the letters N, k, l, b and f, then converts what is left. For example, "25
    ''' kN" becomes 25 and "5000 lbf" becomes 5000. Any other remaining letter makes CDbl throw.
    ''' </summary>
    Private Function LoadNumberSplit(ByVal load As String) As Double
        Dim s(0) As String
        Dim revp As Double
        Dim j As Integer = 0


        s(0) = load.Replace(" ", System.String.Empty)
        s(0) = s(0).Replace("N", System.String.Empty)
        s(0) = s(0).Replace("k", System.String.Empty)
        s(0) = s(0).Replace("l", System.String.Empty)
        s(0) = s(0).Replace("b", System.String.Empty)
        s(0) = s(0).Replace("f", System.String.Empty)
        revp = CDbl(s(0))

        LoadNumberSplit = revp
        Return LoadNumberSplit
    End Function
    Private Sub SetTBFocus(ByVal tb As TextBox)
        tb.Focus()
    End Sub

    Private Sub txtInterLoad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInterLoad.TextChanged
        ' A load is valid only when it is numeric, positive and strictly between the bounds, which
        ' FormatNumber rounds to whole numbers. With maxload 4999.6 the upper bound is 5000, so
        ' 4999.8 passes.
        If IsNumeric(txtInterLoad.Text) = True Then
            If (CDbl(txtInterLoad.Text) > 0) Then
                If (CDbl(txtInterLoad.Text) < FormatNumber(maxload, 0)) And (CDbl(txtInterLoad.Text) > FormatNumber(minload, 0)) Then

                    txtInterLoad.ForeColor = System.Drawing.Color.Black
                    intertireload = CDbl(txtInterLoad.Text)
                    ' The load text is the number followed by the current unit, for example 3000
                    ' followed by s_loadunit.
                    s_tireload = intertireload & s_loadunit
                    i_signal1 = 1
                Else
                    ' Rejected input is shown in red and clears the stored load so a stale value
                    ' cannot be used.
                    txtInterLoad.ForeColor = System.Drawing.Color.Red
                    intertireload = 0
                    s_tireload = ""
                    i_signal1 = 0
                End If
            Else
                txtInterLoad.ForeColor = System.Drawing.Color.Red
                intertireload = 0
                s_tireload = ""
                i_signal1 = 0
            End If
        Else
            txtInterLoad.ForeColor = System.Drawing.Color.Red
            intertireload = 0
            s_tireload = ""
            i_signal1 = 0
        End If

        If (i_signal1 + i_signal2) = 2 Then
            btnNext.Enabled = True
        Else btnNext.Enabled = False
        End If

    End Sub
    Private Sub txtRollFri_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRollFri.TextChanged

        If IsNumeric(txtRollFri.Text) = True Then
            ' The coefficient must lie strictly between 0 and 1, so 0.35 passes but 0 and 1 fail.
            If (CDbl(txtRollFri.Text) > 0) And (CDbl(txtRollFri.Text) < 1) Then
                txtRollFri.ForeColor = System.Drawing.Color.Black
                ' Rolling and braking friction share d_friccoef and i_signal2, so whichever box
                ' changed last sets both.
                d_friccoef = CDbl(txtRollFri.Text)
                i_signal2 = 1
            Else
                txtRollFri.ForeColor = System.Drawing.Color.Red
                d_friccoef = 0
                i_signal2 = 0
            End If
        Else
            Me.txtRollFri.ForeColor = System.Drawing.Color.Red
            d_friccoef = 0
            i_signal2 = 0
        End If

        If (i_signal1 + i_signal2) = 2 Then
            btnNext.Enabled = True
        Else btnNext.Enabled = False
        End If
    End Sub

    Private Sub txtBrakeFri_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBrakeFri.TextChanged
        If IsNumeric(txtBrakeFri.Text) = True Then
            If (CDbl(txtBrakeFri.Text) > 0) And (CDbl(txtBrakeFri.Text) < 1) Then
                txtBrakeFri.ForeColor = System.Drawing.Color.Black
                d_friccoef = CDbl(txtBrakeFri.Text)
                i_signal2 = 1
            Else
                txtBrakeFri.ForeColor = System.Drawing.Color.Red
                d_friccoef = 0
                i_signal2 = 0
            End If
        Else
            txtBrakeFri.ForeColor = System.Drawing.Color.Red
            d_friccoef = 0
            i_signal2 = 0
        End If

        If (i_signal1 + i_signal2) = 2 Then
            btnNext.Enabled = True
        Else btnNext.Enabled = False
        End If
    End Sub

    'go back to load case screen
    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        ' Only load case 3 keeps iFRM07_1DONE as it was; every other case clears it first.
        If iLCASENO = 3 Then
        Else
            iFRM07_1DONE = 0
        End If
        If iLCASENO = 1 Then
            ' Writes the chosen case's description into cell (column 1, row 3) of the main form's
            ' grid, and sets that case's completion flags.
            frm01NEW.dgProInfo(1, 3).Value = "Pre-Defined Load Cases"
            iFRM05DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 2 Then
            frm01NEW.dgProInfo(1, 3).Value = "User-Selected  Pre-Defined " & vbCrLf & "Axle/Tire Configuration (Uniform Pressure)"
            iFRM07DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 3 Then
            frm01NEW.dgProInfo(1, 3).Value = "User-Selected Tire Configuration and Contact Pressure Distribution from Database"
            iFRM07_1DONE = 1
            iFRM07_2DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 4 Then
            frm01NEW.dgProInfo(1, 3).Value = "Semi-Trailor Truck Including Vehicle Dynamics"
            iFRM07_3DONE = 1
            iFRM07_4DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 5 Then
            frm01NEW.dgProInfo(1, 3).Value = "Special Non-Highway Vehicles"
            iFRM07_05DONE = 1
            iFRM07_06DONE = 1

            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 6 Then
            frm01NEW.dgProInfo(1, 3).Value = "User-Input Tire Configuration and Contact Pressure Distribution"
            iFRM06DONE = 1
            iFRM06DONE = 1
            iFRMLOADFINISH = 1
        End If

        ' The load-case form is shown, owned by frm01NEW, before this form closes.
        frm04LoadCases.Show(frm01NEW)
        frm04LoadCases.BringToFront()
        Me.Close()

    End Sub

    Private Sub chbInterLoad_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbInterLoad.EnabledChanged
        ' Both branches disable and clear the custom-load box. Clearing it runs
        ' txtInterLoad_TextChanged, which resets i_signal1 to 0. Only the unit label follows the
        ' checkbox's enabled state.
        If Me.chbInterLoad.Enabled = False Then
            txtInterLoad.Enabled = False
            txtInterLoad.Text = ""
            lblInterLoadUnit.Enabled = False
        Else
            txtInterLoad.Enabled = False
            txtInterLoad.Text = ""
            lblInterLoadUnit.Enabled = True
        End If

    End Sub

End Class
