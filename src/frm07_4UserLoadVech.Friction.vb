' Keeps the friction-coefficient inputs for the upper and lower bodies consistent with their
' checkboxes, and enables btnOK only when every monitored input is valid. Each input has a 0/1
' flag: three in i_monitoru (upper) and two in i_monitord (lower), and OK needs each group's flags
' to sum to its count. Valid values are kept in d_fricur, d_fricdr, d_fricdb and d_fricub, and the
' chosen option is kept in i_fricutype and i_fricdtype. Setting Checked or Text in code re-runs
' the other handlers here, so several handlers set their flags only after those cascades have
' finished.
Option Explicit On

Imports Microsoft.Office.Interop
Imports MultiEditDataGridViewApplication
Imports TabControlC

Partial Public Class frm07_4UserLoadVech
    Inherits System.Windows.Forms.Form

    ' Module level variables
    '------------------------
    'Integer array to monitor if an event is occured or not before doing the analysis.
    ' For example, the kinetic sections require to have the friction inputs that 
    ' will monitor on both rows.

#Region " Upper Body Check Box "

    Private Sub chbRollFriULoad_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbRollFriULoad.CheckedChanged
        'Read this event if only if related event has been occured or not.

        If chbRollFriULoad.Checked = True And i_tiredataunitype = 0 Then ' Use Roll Friction
            With Me
                .txtRollFriULoad.Enabled = True
                If d_fricur = 0 Then
                    .txtRollFriULoad.Text = ""
                    i_monitoru(2) = 0
                Else
                    .txtRollFriULoad.Text = FormatNumber(d_fricur, 3)
                    i_monitoru(2) = 1
                End If
                i_fricutype = 2
                .txtRollFriULoad.Focus()
            End With

        ElseIf chbRollFriULoad.Checked = False And i_tiredataunitype = 0 Then
            With Me
                .txtRollFriULoad.Enabled = False
                .txtRollFriULoad.Text = ""
                i_monitoru(2) = 1 ' When rear friction = Nothing
                i_fricutype = 0
            End With
        End If

        ' Example: flags 1, 1, 0 sum to 2, so OK stays disabled. Even when the sum is 3, iANALYSIS
        ' must also be 0.
        If (i_monitoru(0) + i_monitoru(1) + i_monitoru(2) = 3) And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Accepts only numbers from 0 to 1 inclusive, and only while the box is enabled, storing valid
    ''' values in d_fricur. For example, "0.25" is stored and shown black, while "1.5" or "abc"
    ''' turns red and sets flag 2 to 0.
    ''' </summary>
    Private Sub txtRollFriULoad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRollFriULoad.TextChanged
        ' Check whether text box contents are number or not, if not number ...Text is red.

        If IsNumeric(txtRollFriULoad.Text) And txtRollFriULoad.Enabled = True Then
            ' CDbl runs only after IsNumeric has passed, because this is a nested If rather than
            ' part of the non-short-circuit And above.
            If CDbl(txtRollFriULoad.Text) >= 0 And CDbl(txtRollFriULoad.Text) <= 1 Then
                d_fricur = CDbl(txtRollFriULoad.Text)
                txtRollFriULoad.ForeColor = Color.Black
                i_monitoru(2) = 1
            Else
                txtRollFriULoad.ForeColor = Color.Red
                i_monitoru(2) = 0
            End If
        Else : txtRollFriULoad.ForeColor = Color.Red
            i_monitoru(2) = 0
        End If

        If (i_monitoru(0) + i_monitoru(1) + i_monitoru(2) = 3) And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    Private Sub txtBrakeFriULoad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBrakeFriULoad.TextChanged
    End Sub

#End Region

#Region " Lower Body Check Box "

    ''' <summary>
    ''' Works only once a tire type is selected. Checking D makes D and V mutually exclusive and
    ''' sets i_fricdtype = 1. Unchecking clears only flag 0. Here OK depends on the two lower flags
    ''' alone.
    ''' </summary>
    Private Sub chbRollFricDLoadD_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbRollFricDLoadD.CheckedChanged
        If Me.lbTireType.SelectedIndex <> -1 Then
            If chbRollFricDLoadD.Checked = True Then
                chbRollFricDLoadV.Checked = False
                txtRollFricDLoadV.Enabled = False
                txtRollFricDLoadV.Text = ""
                i_monitord(0) = 1
                i_monitord(1) = 1
                i_fricdtype = 1
            Else
                i_monitord(0) = 0
            End If
        End If

        If (i_monitord(0) + i_monitord(1) = 2) Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' This is the master switch for lower-body friction. The D option is offered only when
    ''' s_database = "US"; otherwise flag 0 counts as satisfied. V is always offered, and flag 1
    ''' waits for a choice.
    ''' </summary>
    Private Sub chbRollFricDLoad_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbRollFricDLoad.CheckedChanged
        If Me.lbTireType.SelectedIndex <> -1 Then

            ' Coeff. of friction for upper and lower body ; only for value and no Database search
            '----------------------------------------------------------------------------------
            If chbRollFricDLoad.Checked = True Then   ' Contact friction coeff. > 0.0 ?
                ' Use Coeff. of friction values
                If s_database = "US" Then
                    chbRollFricDLoadD.Enabled = True
                    i_monitord(0) = 0
                Else
                    chbRollFricDLoadD.Enabled = False
                    i_monitord(0) = 1
                End If
                chbRollFricDLoadV.Enabled = True
                i_monitord(1) = 0

                If i_fricdtype = 1 Then
                    chbRollFricDLoad.Checked = True
                    chbRollFricDLoadD.Checked = True
                ElseIf (i_fricdtype = 2) Then
                    chbRollFricDLoad.Checked = True
                    chbRollFricDLoadV.Checked = True
                End If
            Else
                i_fricdtype = 0
                chbRollFricDLoadD.Enabled = False
                chbRollFricDLoadD.Checked = False
                chbRollFricDLoadV.Enabled = False
                chbRollFricDLoadV.Checked = False
                i_monitord(0) = 1
                i_monitord(1) = 1
            End If

        End If
        If i_monitord(0) + i_monitord(1) = 2 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If

    End Sub

    Private Sub chbRollFricDLoadV_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbRollFricDLoadV.CheckedChanged
        i_monitord(1) = 0 ' Reset variable to default value
        If Me.lbTireType.SelectedIndex <> -1 Then
            If chbRollFricDLoadV.Checked = True Then
                chbRollFricDLoadD.Checked = False
                txtRollFricDLoadV.Enabled = True
                i_monitord(0) = 1
                ' Example: a d_fricdr of 0.3 shows "0.300" and satisfies flag 1. A d_fricdr of 0
                ' leaves the box blank and OK disabled until a value is typed.
                If d_fricdr > 0 Then
                    txtRollFricDLoadV.Text = FormatNumber(d_fricdr, 3)
                    i_monitord(1) = 1
                Else
                    txtRollFricDLoadV.Text = ""
                End If
                i_fricdtype = 2
            Else
                txtRollFricDLoadV.Enabled = False
                txtRollFricDLoadV.Text = ""
            End If

        End If
        If (i_monitord(0) + i_monitord(1) = 2) Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Checking brake friction unchecks and locks the rolling option, which runs its uncheck
    ''' branch, and shows d_fricdb to three decimals. An uncheck is reversed when i_friccondition =
    ''' 1, which re-enters this handler with Checked True.
    ''' </summary>
    Private Sub chbBrakeFricDLoad_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbBrakeFricDLoad.CheckedChanged
        If chbBrakeFricDLoad.Checked = True Then
            chbRollFricDLoad.Checked = False
            chbRollFricDLoad.Enabled = False
            txtRollFricDLoadV.Text = ""
            txtRollFricDLoadV.Enabled = False
            txtBrakeFricDLoadV.Enabled = True
            txtBrakeFricDLoadV.Text = FormatNumber(d_fricdb, 3)
        Else
            If i_friccondition = 1 Then
                chbBrakeFricDLoad.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every edit satisfies flag 0 and clears flag 1. Values are checked only when
    ''' i_tiredataunitype = 1 and rbTireData is checked; otherwise flag 1 stays 0. For example,
    ''' "0.8" is stored and flag 1 set, while "-0.2" sets d_fricdr to 0 and turns red, so the V
    ''' handler later restores a blank box.
    ''' </summary>
    Private Sub txtRollFricDLoadV_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRollFricDLoadV.TextChanged
        ' Check whether text box contents are number or not, if not number ...Text is red.
        i_monitord(1) = 0
        i_monitord(0) = 1
        If i_tiredataunitype = 1 And Me.rbTireData.Checked = True Then
            If IsNumeric(txtRollFricDLoadV.Text) Then
                If CDbl(txtRollFricDLoadV.Text) >= 0 And CDbl(txtRollFricDLoadV.Text) <= 1 Then
                    d_fricdr = CDbl(txtRollFricDLoadV.Text)
                    txtRollFricDLoadV.ForeColor = Color.Black
                    i_monitord(1) = 1
                Else
                    d_fricdr = 0
                    txtRollFricDLoadV.ForeColor = Color.Red
                End If
            Else
                d_fricdr = 0
                txtRollFricDLoadV.ForeColor = Color.Red
            End If
        End If

        If (i_monitord(0) + i_monitord(1) = 2) Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' Enabling the box checks it, which runs the brake CheckedChanged handler and locks rolling
    ''' friction, and shows d_fricdb without formatting. Unchecking also goes through that handler,
    ''' so with i_friccondition = 1 the box ends up checked again.
    ''' </summary>
    Private Sub chbBrakeFricDLoad_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbBrakeFricDLoad.EnabledChanged
        If chbBrakeFricDLoad.Enabled = True Then
            chbBrakeFricDLoad.Checked = True
            txtBrakeFricDLoadV.Enabled = True
            txtBrakeFricDLoadV.Text = d_fricdb
        Else
            chbBrakeFricDLoad.Checked = False
            txtBrakeFricDLoadV.Enabled = False
            txtBrakeFricDLoadV.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The upper brake text box follows the enabled state of chbBrackFriULoad, showing d_fricub
    ''' unformatted when enabled and blank when disabled.
    ''' </summary>
    Private Sub chbBrackFriULoad_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbBrackFriULoad.EnabledChanged
        With Me
            If chbBrackFriULoad.Enabled = True Then
                .txtBrakeFriULoad.Enabled = True
                .txtBrakeFriULoad.Text = d_fricub
            Else
                .txtBrakeFriULoad.Enabled = False
                .txtBrakeFriULoad.Text = ""
            End If
        End With

    End Sub

    ''' <summary>
    ''' On enable, the checked state comes from iROLLFRICTYPE when iFRM07_4NOOFLOAD &gt; 0 and is
    ''' unchecked otherwise, and a change runs chbRollFriULoad_CheckedChanged. On disable, clearing
    ''' the text runs the TextChanged handler on a disabled box, which zeroes i_monitoru(2) and
    ''' disables OK.
    ''' </summary>
    Private Sub chbRollFriULoad_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbRollFriULoad.EnabledChanged
        With Me
            If chbRollFriULoad.Enabled = True Then
                If iFRM07_4NOOFLOAD > 0 Then
                    If iROLLFRICTYPE = 0 Then
                        chbRollFriULoad.Checked = False
                    Else
                        chbRollFriULoad.Checked = True
                    End If
                Else : chbRollFriULoad.Checked = False
                End If
            Else
                .txtRollFriULoad.Enabled = False
                .txtRollFriULoad.Text = ""
            End If
        End With
    End Sub

#End Region

    Private Sub chbRollFricDLoad_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbRollFricDLoad.Enter
    End Sub

    Private Sub txtCircleCalR_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCircleCalR.TextChanged

    End Sub

    ' Tire definition events ( Predefined and Database)
    '----------------------------------------------------

    Private Sub gbPreDefinedTire_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbPreDefinedTire.Enter

    End Sub

    Private Sub gbDatabaseTire_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbDatabaseTire.Enter

    End Sub


    Private Sub gbFricDLoad_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbFricDLoad.Enter

    End Sub

    Private Sub gbFriction_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbFriction.Enter

    End Sub
End Class
