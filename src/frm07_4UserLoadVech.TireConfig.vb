' Rebuilds the list of tire-pressure choices whenever a different tire configuration is picked,
' and resets the speed and friction controls that depend on it. The handler reads form-level state
' shared with the rest of the partial class: the group in tireindex, the tire load with its load
' factor, and the pressure factor, digit count and unit label. Each group, or each item text,
' offers pressures only when the load lies inside its bounds, and records device and database
' codes. The pressure and speed picks and their stored indices are cleared, and OK is disabled, so
' later choices start fresh.
Partial Public Class frm07_4UserLoadVech
    Inherits System.Windows.Forms.Form

    Private Sub lbTireConfig_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbTireConfig.SelectedIndexChanged
        If lbTireConfig.Items.Count > 0 Then
            ' Runs only for a real selection that differs from the index already stored in
            ' i_deviceindextomonitor, so clearing the selection or re-picking the same row leaves
            ' the current lists and picks untouched.
            If lbTireConfig.SelectedIndex <> -1 And lbTireConfig.SelectedIndex <> i_deviceindextomonitor Then
                lbTirePressure.Enabled = False
                lbSpeed.Enabled = False
                ' Clearing both selections and the stored pressure and speed indices keeps the
                ' remembered picks from pointing into lists that are about to be rebuilt.
                lbTirePressure.SelectedIndex = -1
                lbSpeed.SelectedIndex = -1
                ' Storing the new index here also makes it the reference for the repeat check
                ' above on the next event.
                i_deviceindextomonitor = lbTireConfig.SelectedIndex
                i_pressureindextomonitor = -1
                i_speedindextomonitor = -1
                btnOK.Enabled = False
                ' Each branch clears the pressure list itself, so a tireindex other than 1, 3, 4
                ' or 5, or a group 4 or 5 item whose text matches no branch, leaves the old
                ' entries and the earlier device and database codes in place.
                If tireindex = 1 Then
                    lbTirePressure.Items.Clear()
                    ' Each bound is the base load times d_loadfactor, rounded by FormatNumber to a
                    ' whole-number string that the comparison turns back into a number, so the
                    ' check uses the rounded limit, and both ends are inclusive.
                    If d_tireload >= FormatNumber(26 * d_loadfactor, 0) And d_tireload <= FormatNumber(36 * d_loadfactor, 0) Then
                        ' Entries are display text: the base pressure scaled by d_pressurefactor,
                        ' shown with i_pressuredigit decimals, followed by s_pressureunit.
                        lbTirePressure.Items.Add(FormatNumber(220 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                    End If
                    If d_tireload >= FormatNumber(26 * d_loadfactor, 0) And d_tireload <= FormatNumber(46 * d_loadfactor, 0) Then
                        lbTirePressure.Items.Add(FormatNumber(420 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                    End If
                    If d_tireload >= FormatNumber(26 * d_loadfactor, 0) And d_tireload <= FormatNumber(46 * d_loadfactor, 0) Then
                        lbTirePressure.Items.Add(FormatNumber(520 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                    End If
                    ' Example with d_loadfactor 1 and a load of 40: the 26 to 36 test fails, and
                    ' the other ranges pass, giving 420, 520, 620, 690, 720, 820 and 920 (each
                    ' times the pressure factor), seven entries.
                    If d_tireload >= FormatNumber(26 * d_loadfactor, 0) And d_tireload <= FormatNumber(56 * d_loadfactor, 0) Then
                        lbTirePressure.Items.Add(FormatNumber(620 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                        lbTirePressure.Items.Add(FormatNumber(690 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                        lbTirePressure.Items.Add(FormatNumber(720 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                        lbTirePressure.Items.Add(FormatNumber(820 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                    End If
                    If d_tireload >= FormatNumber(26 * d_loadfactor, 0) And d_tireload <= FormatNumber(46 * d_loadfactor, 0) Then
                        lbTirePressure.Items.Add(FormatNumber(920 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                    End If

                    ' These codes are set for the group even when no pressure qualified and the
                    ' list is empty.
                    s_measurementdevice = "S"
                    s_database = "US"

                ElseIf tireindex = 3 Then
                    lbTirePressure.Items.Clear()
                    If d_tireload >= FormatNumber(36 * d_loadfactor, 0) And d_tireload <= FormatNumber(56 * d_loadfactor, 0) Then
                        lbTirePressure.Items.Add(FormatNumber(500 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                        lbTirePressure.Items.Add(FormatNumber(700 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                        lbTirePressure.Items.Add(FormatNumber(900 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                        lbTirePressure.Items.Add(FormatNumber(1000 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                    End If
                    ' An exact match on the rounded bound adds this entry after the ranged ones,
                    ' so with factor 1 and a load of 48 the list reads 500, 700, 900, 1000, 830,
                    ' not in ascending order.
                    If d_tireload = FormatNumber(48 * d_loadfactor, 0) Then
                        lbTirePressure.Items.Add(FormatNumber(830 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                    End If
                    s_measurementdevice = "U"
                    s_database = "US"

                ElseIf tireindex = 4 Then
                    ' Groups 4 and 5 pick their branch by exact item text, so changing the text of
                    ' a list item changes which pressures and codes apply.
                    If lbTireConfig.SelectedItem.ToString = "VRSPTA" Then
                        lbTirePressure.Items.Clear()
                        If d_tireload >= FormatNumber(26 * d_loadfactor, 0) And d_tireload <= FormatNumber(41 * d_loadfactor, 0) Then
                            lbTirePressure.Items.Add(FormatNumber(420 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                            lbTirePressure.Items.Add(FormatNumber(520 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                            lbTirePressure.Items.Add(FormatNumber(690 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                            lbTirePressure.Items.Add(FormatNumber(820 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                        End If
                        s_measurementdevice = "S"
                        s_database = "US"

                    ElseIf lbTireConfig.SelectedItem.ToString = "Kistler (Dual Tire Mode)" Then
                        lbTirePressure.Items.Clear()
                        ' With d_loadfactor 1 the lower bound 4.45 rounds to 4, so a load of 4
                        ' already qualifies.
                        If d_tireload >= FormatNumber(4.45 * d_loadfactor, 0) And d_tireload <= FormatNumber(36 * d_loadfactor, 0) Then
                            lbTirePressure.Items.Add(FormatNumber(420 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                            lbTirePressure.Items.Add(FormatNumber(517 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                            lbTirePressure.Items.Add(FormatNumber(690 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                            lbTirePressure.Items.Add(FormatNumber(827 * d_pressurefactor, i_pressuredigit) + s_pressureunit)

                        End If
                        s_measurementdevice = "D"
                        s_database = "N"

                    ElseIf lbTireConfig.SelectedItem.ToString = "Kistler (Singled out Dual Tire Mode)" Then
                        ' Same four pressures as dual mode, but the lower bound starts higher and
                        ' the device code differs.
                        lbTirePressure.Items.Clear()
                        If d_tireload >= FormatNumber(8 * d_loadfactor, 0) And d_tireload <= FormatNumber(36 * d_loadfactor, 0) Then
                            lbTirePressure.Items.Add(FormatNumber(420 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                            lbTirePressure.Items.Add(FormatNumber(517 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                            lbTirePressure.Items.Add(FormatNumber(690 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                            lbTirePressure.Items.Add(FormatNumber(827 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                        End If
                        s_measurementdevice = "U"
                        s_database = "N"
                    End If

                ElseIf tireindex = 5 Then
                    If lbTireConfig.SelectedItem.ToString = "Kistler(Single)" Then
                        lbTirePressure.Items.Clear()
                        ' With d_loadfactor 1 the lower bound 8.6 rounds to 9, so a load of 8 gets
                        ' no pressures.
                        If d_tireload >= FormatNumber(8.6 * d_loadfactor, 0) And d_tireload <= FormatNumber(62 * d_loadfactor, 0) Then
                            lbTirePressure.Items.Add(FormatNumber(482 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                            lbTirePressure.Items.Add(FormatNumber(690 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                            lbTirePressure.Items.Add(FormatNumber(896 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                            lbTirePressure.Items.Add(FormatNumber(1000 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                        End If
                        s_measurementdevice = "U"
                        s_database = "N"

                    ElseIf lbTireConfig.SelectedItem.ToString = "VRSPTA(Single)" Then
                        lbTirePressure.Items.Clear()
                        If d_tireload >= FormatNumber(26 * d_loadfactor, 0) And d_tireload <= FormatNumber(66 * d_loadfactor, 0) Then
                            lbTirePressure.Items.Add(FormatNumber(500 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                        End If
                        ' The 700 entry has a wider range than the 500 entry, so loads above 66
                        ' and up to 106 (factor 1) get 700, 900 and 1000 but not 500.
                        If d_tireload >= FormatNumber(26 * d_loadfactor, 0) And d_tireload <= FormatNumber(106 * d_loadfactor, 0) Then
                            lbTirePressure.Items.Add(FormatNumber(700 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                        End If
                        ' Only a load exactly equal to the rounded bound adds 760, placed between
                        ' 700 and 900.
                        If d_tireload = FormatNumber(56 * d_loadfactor, 0) Then
                            lbTirePressure.Items.Add(FormatNumber(760 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                        End If
                        If d_tireload >= FormatNumber(26 * d_loadfactor, 0) And d_tireload <= FormatNumber(106 * d_loadfactor, 0) Then
                            lbTirePressure.Items.Add(FormatNumber(900 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                            lbTirePressure.Items.Add(FormatNumber(1000 * d_pressurefactor, i_pressuredigit) + s_pressureunit)
                        End If

                        s_measurementdevice = "U"
                        s_database = "US"

                    End If
                End If
                ' The pressure list is enabled even when no entry qualified, with nothing
                ' selected.
                lbTirePressure.Enabled = True
                lbTirePressure.SelectedIndex = -1
                ' The speed list is emptied and stays disabled from the reset above, so it waits
                ' for a new pressure pick.
                lbSpeed.Items.Clear()
                ' Friction controls are cleared and disabled only when i_friccondition is 0; any
                ' other value leaves their checks, text and enabled state as they were.
                If i_friccondition = 0 Then
                    gbFricDLoad.Enabled = False
                    chbRollFricDLoad.Enabled = False
                    chbRollFricDLoadD.Enabled = False
                    chbRollFricDLoadV.Enabled = False
                    chbRollFricDLoad.Checked = False
                    chbRollFricDLoadD.Checked = False
                    chbRollFricDLoadV.Checked = False
                    chbBrackFriULoad.Checked = False
                    chbBrackFriULoad.Enabled = False
                    txtRollFricDLoadV.Text = ""
                    txtRollFricDLoadV.Enabled = False
                    txtBrakeFricDLoadV.Text = ""
                    txtBrakeFricDLoadV.Enabled = False
                    ' i_fricdtype returns to 0 only when the unit type and the tire-source radio
                    ' button agree, type 0 with predefined tires or type 1 with tire data; other
                    ' combinations keep its current value.
                    If i_tiredataunitype = 0 And rbPreDefinedTire.Checked = True Then
                        i_fricdtype = 0
                    ElseIf i_tiredataunitype = 1 And rbTireData.Checked = True Then
                        i_fricdtype = 0
                    End If
                End If
            End If
        End If
    End Sub

End Class
