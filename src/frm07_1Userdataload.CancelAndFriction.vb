' Dialog handlers for the load-case form that, on cancel, record the chosen load case on frm01NEW
' and set completion flags in the shared GlobVar modules, and keep a choice between rolling
' friction and braking friction consistent. The friction check boxes change each other's Checked
' state, and WinForms raises CheckedChanged on every such change, so one click can run several
' handlers in turn. Each friction handler sets i_signal2, then enables btnNext only when i_signal1
' + i_signal2 equals 2.
Partial Public Class frm07_1Userdataload
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Which label and flags get written depends on GlobVar_frm04.iLCASENO (1 to 6); any other
    ''' value only reopens the main form and closes this one.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' For every case except 3, this form's done flag is reset to 0; case 3 sets it to 1
        ' further down.
        If GlobVar_frm04.iLCASENO <> 3 Then GlobVar_frm07_1.iFRM07_1DONE = 0
        If GlobVar_frm04.iLCASENO = 1 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "Pre-Defined Load Cases"
            GlobVar_frm05.iFRM05DONE = 1
            GlobVar_frm04.iFRMLOADFINISH = 1
        ElseIf GlobVar_frm04.iLCASENO = 2 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "User-Selected  Pre-Defined " & Chr(13) & Chr(10) & "Axle/Tire Configuration (Uniform Pressure)"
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
        ' Gives control back to frm01NEW by enabling it and its four tree views, then clears the
        ' input tree's selection.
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

    Private Sub chbRollFri_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbRollFri.CheckedChanged
        If chbRollFri.Checked = True Then
            ' With s_database "N" only the second rolling option is offered, with "US" both are;
            ' any other value leaves both options as they were.
            If s_database = "N" Then
                chbRollFricD.Enabled = False
                chbRollFricV.Enabled = True
            ElseIf s_database = "US" Then
                chbRollFricD.Enabled = True
                chbRollFricV.Enabled = True
            End If
            txtBrakeFri.Enabled = False
            chbBrackFri.Checked = False
            chbBrackFri.Checked = False
            ' Unchecking chbBrackFri above runs its handler, which sets i_signal2 to 1, so this
            ' line must come after it to leave 0 until a rolling option is picked.
            i_signal2 = 0
        ElseIf chbRollFri.Checked = False Then
            chbRollFricD.Enabled = False
            chbRollFricV.Enabled = False
            chbRollFricD.Checked = False
            chbRollFricV.Checked = False
            txtRollFri.Text = ""
            i_signal2 = 1
        End If

        ' For example, i_signal1 = 1 and i_signal2 = 1 give 2 and enable Next; i_signal2 = 0 gives
        ' 1 and disables it.
        If i_signal1 + i_signal2 = 2 Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
    End Sub

    Private Sub chbBrackFri_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbBrackFri.CheckedChanged
        If chbBrackFri.Checked Then
            chbRollFricD.Enabled = False
            chbRollFricV.Enabled = False
            chbRollFri.Checked = False
            chbRollFricD.Checked = False
            chbRollFricV.Checked = False
            txtRollFri.Text = ""
            txtRollFri.Enabled = False
            txtBrakeFri.Enabled = True
            txtBrakeFri.Focus()
            ' Unchecking chbRollFri above runs its handler, which sets i_signal2 to 1; this resets
            ' it to 0 until a braking value is handled.
            i_signal2 = 0
        ElseIf Not chbBrackFri.Checked Then
            txtBrakeFri.Enabled = False
            txtBrakeFri.Text = ""
            i_signal2 = 1
        End If
        If i_signal1 + i_signal2 = 2 Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
    End Sub

    Private Sub chbRollFricD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbRollFricD.CheckedChanged
        If chbRollFricD.Checked Then
            chbRollFricV.Checked = False
            txtRollFri.Text = ""
            txtRollFri.Enabled = False
            i_signal2 = 1
        ElseIf chbRollFri.Checked Then
            i_signal2 = 0
        Else
            i_signal2 = 1
        End If
        If i_signal1 + i_signal2 = 2 Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
    End Sub

    Private Sub chbRollFricV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbRollFricV.CheckedChanged
        If chbRollFricV.Checked Then
            ' Checking this box unchecks chbRollFricD, so the two rolling options never stay
            ' checked together.
            chbRollFricD.Checked = False
            txtRollFri.Enabled = True
            txtRollFri.Focus()
            ' Stays 0 while a rolling value is being typed into txtRollFri.
            i_signal2 = 0
        ElseIf Not chbRollFricV.Checked Then
            txtRollFri.Enabled = False
            txtRollFri.Text = ""
            ' A checked chbRollFri with neither option picked counts as incomplete (0).
            If chbRollFri.Checked Then
                i_signal2 = 0
            Else
                i_signal2 = 1
            End If
        End If
        If i_signal1 + i_signal2 = 2 Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
    End Sub

End Class
