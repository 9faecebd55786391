' Rebuilds the speed and tire-load choices whenever a tire pressure is picked. It reads the
' current tire type and configuration selections, combines them into one key, and then fills
' lbSpeed (and, for one key, lbTireLoad) with values scaled by d_speedfactor or d_loadfactor and
' suffixed with the current unit strings. Every downstream friction and load input is reset first,
' so the user has to work forward again from the speed list.
Imports System.Math
Partial Public Class frm07_1Userdataload
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns without touching any control when the list is empty or nothing is selected, which
    ''' also covers the programmatic clears that fire this event.
    ''' </summary>
    Private Sub lbTirePressure_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbTirePressure.SelectedIndexChanged
        If Not lbTirePressure.Items.Count > 0 Then Exit Sub
        If lbTirePressure.SelectedIndex = -1 Then
            Exit Sub
        Else
            tireindex = lbTireType.SelectedIndex
            tireconfig = lbTireConfig.SelectedIndex
            tirepressureindex = lbTirePressure.SelectedIndex
            ' A negative configuration forces a key of -1, which matches no case below.
            If tireconfig < 0 Then
                selectedspeed = -1
            Else
                ' The two indices are joined as text and then parsed, so type 4 with configuration
                ' 1 gives "41", which becomes 41. Type 0 with configuration 1 gives "01", which
                ' becomes 1.
                selectedspeed = CInt(tireindex & tireconfig)
            End If
            ' Clears the interlayer-load, rolling and braking friction inputs so no value from the
            ' previous pressure survives the change.
            chbInterLoad.Checked = False
            txtInterLoad.ForeColor = Color.Black
            txtInterLoad.Enabled = False
            chbRollFri.Checked = False
            chbRollFricD.Checked = False
            chbRollFricV.Checked = False
            chbBrackFri.Checked = False
            txtRollFri.Text = ""
            txtBrakeFri.Text = ""
            lbSpeed.Enabled = False
            lbTireLoad.Enabled = False
            gbTireLoad.Enabled = False
            lbSpeed.SelectedIndex = -1
            lbTireLoad.SelectedIndex = -1
            ' The load list is emptied here and only case 1 refills it. For every other key it
            ' stays empty.
            lbTireLoad.Items.Clear()

            'fillout the listbox  lbTireload and lbspped
            Select Case selectedspeed
                Case 0
                    lbSpeed.Items.Clear()
                    ' The single speed is scaled and shown with one decimal. For example, with
                    ' d_speedfactor 1 it shows "0.7" followed by the unit.
                    lbSpeed.Items.Add(FormatNumber(0.7 * d_speedfactor, 1) & s_speedunit)
                Case 1
                    lbTireLoad.Items.Clear()
                    lbTireLoad.Items.Add(FormatNumber(26 * d_loadfactor, 0) & s_loadunit)
                    lbTireLoad.Items.Add(FormatNumber(31 * d_loadfactor, 0) & s_loadunit)
                    lbTireLoad.Items.Add(FormatNumber(36 * d_loadfactor, 0) & s_loadunit)
                    lbTireLoad.Items.Add(FormatNumber(41 * d_loadfactor, 0) & s_loadunit)
                    lbTireLoad.Items.Add(FormatNumber(46 * d_loadfactor, 0) & s_loadunit)
                    lbSpeed.Items.Clear()
                    lbSpeed.Items.Add(FormatNumber(0.7 * d_speedfactor, 1) & s_speedunit)
                Case 10
                    lbSpeed.Items.Clear()
                    lbSpeed.Items.Add(FormatNumber(0.7 * d_speedfactor, 1) & s_speedunit)
                Case 20
                    lbSpeed.Items.Clear()
                    lbSpeed.Items.Add(FormatNumber(0.7 * d_speedfactor, 1) & s_speedunit)
                Case 30
                    lbSpeed.Items.Clear()
                    lbSpeed.Items.Add(FormatNumber(0.7 * d_speedfactor, 1) & s_speedunit)
                Case 40
                    lbSpeed.Items.Clear()
                    lbSpeed.Items.Add(FormatNumber(0.7 * d_speedfactor, 1) & s_speedunit)
                Case 41
                    lbSpeed.Items.Clear()
                    ' Only this first entry gets a space before the unit. The other entries are
                    ' whole numbers scaled the same way.
                    lbSpeed.Items.Add(FormatNumber(2 * d_speedfactor, 0) & " " & s_speedunit)
                    lbSpeed.Items.Add(FormatNumber(20 * d_speedfactor, 0) & s_speedunit)
                    lbSpeed.Items.Add(FormatNumber(30 * d_speedfactor, 0) & s_speedunit)
                    lbSpeed.Items.Add(FormatNumber(40 * d_speedfactor, 0) & s_speedunit)
                Case 42
                    lbSpeed.Items.Clear()
                    lbSpeed.Items.Add(FormatNumber(2 * d_speedfactor, 0) & " " & s_speedunit)
                    lbSpeed.Items.Add(FormatNumber(20 * d_speedfactor, 0) & s_speedunit)
                    lbSpeed.Items.Add(FormatNumber(30 * d_speedfactor, 0) & s_speedunit)
                    lbSpeed.Items.Add(FormatNumber(40 * d_speedfactor, 0) & s_speedunit)
                Case 50
                    lbSpeed.Items.Clear()
                    lbSpeed.Items.Add(FormatNumber(2 * d_speedfactor, 0) & " " & s_speedunit)
                    lbSpeed.Items.Add(FormatNumber(20 * d_speedfactor, 0) & s_speedunit)
                    lbSpeed.Items.Add(FormatNumber(30 * d_speedfactor, 0) & s_speedunit)
                    lbSpeed.Items.Add(FormatNumber(40 * d_speedfactor, 0) & s_speedunit)

                Case 51
                    lbSpeed.Items.Clear()
                    lbSpeed.Items.Add(FormatNumber(0.7 * d_speedfactor, 1) & s_speedunit)
                Case 60
                    lbSpeed.Items.Clear()
                    lbSpeed.Items.Add(FormatNumber(0.7 * d_speedfactor, 1) & s_speedunit)
                Case 70
                    lbSpeed.Items.Clear()
                    ' This case ignores d_speedfactor and picks a fixed text by unit system, with
                    ' "2" when iUNITS is 0 and "3" otherwise.
                    If GlobVar_frm02.iUNITS = 0 Then
                        lbSpeed.Items.Add("2" & s_speedunit)
                    Else
                        lbSpeed.Items.Add("3" & s_speedunit)
                    End If
            End Select
            ' Leaves speed unselected but enabled, and keeps btnNext disabled, so a speed must be
            ' chosen before the user can continue.
            lbSpeed.SelectedIndex = -1
            lbSpeed.Enabled = True
            gbTireLoad.Enabled = True
            gbTireLoadd.Enabled = False
            btnNext.Enabled = False
        End If
    End Sub
End Class
