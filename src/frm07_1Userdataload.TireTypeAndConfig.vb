' Drives a three-step cascade of list boxes in which choosing a tire type fills the configuration
' list and choosing a configuration fills the pressure list. Each handler first disables,
' deselects and empties every list and input further down the chain, so no value from an earlier
' choice survives. The handlers share form fields. tireindex, selectedtireconfig and tireconfig
' hold the chosen indexes, while s_measurementdevice, s_database, s_tiretypeno and loadunit hold
' codes read later. The type must be chosen first, because the configuration handler reads
' lbTireType.SelectedIndex directly and combines it with its own index to pick a pressure set.
Partial Public Class frm07_1Userdataload
    Inherits System.Windows.Forms.Form


    Private Sub lbTireType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbTireType.SelectedIndexChanged

        ' Both guards matter because this code sets SelectedIndex to -1 on these lists, which
        ' raises SelectedIndexChanged again, and the re-entrant call must return without resetting
        ' anything.
        If lbTireType.Items.Count > 0 Then
            If lbTireType.SelectedIndex <> -1 Then

                'reset controls
                tireindex = lbTireType.SelectedIndex
                ' selectedtireconfig receives the same value as tireindex and only chooses which
                ' configuration entries and codes the Select Case below applies.
                selectedtireconfig = tireindex

                ' Downstream lists stay disabled until the next step fills them, so the user must
                ' pick a configuration before any pressure, speed or load.
                lbTireConfig.Enabled = False
                lbTirePressure.Enabled = False
                lbSpeed.Enabled = False
                lbTireLoad.Enabled = False
                gbTireLoad.Enabled = False

                ' Setting lbTireConfig.SelectedIndex to -1 fires
                ' lbTireConfig_SelectedIndexChanged, and the -1 guard there makes that call return
                ' at once.
                lbTireConfig.SelectedIndex = -1
                lbTirePressure.SelectedIndex = -1
                lbSpeed.SelectedIndex = -1
                lbTireLoad.SelectedIndex = -1

                ' lbTireConfig is left alone here because each Case clears and refills it.
                lbTirePressure.Items.Clear()
                lbSpeed.Items.Clear()
                lbTireLoad.Items.Clear()

                ' The interpolation and friction inputs from later steps are reset so their checks
                ' and text cannot carry over into the new tire type.
                chbInterLoad.Checked = False
                txtInterLoad.ForeColor = System.Drawing.Color.Black
                txtInterLoad.Enabled = False

                chbRollFri.Checked = False
                chbRollFricD.Checked = False
                chbRollFricV.Checked = False
                chbBrackFri.Checked = False
                txtRollFri.Text = ""
                txtBrakeFri.Text = ""

                ' Each index of lbTireType maps to one fixed set of configuration entries. The
                ' entry positions matter because the configuration handler turns them into the
                ' keys of its own Select Case.
                Select Case selectedtireconfig
                    Case 0
                        '0 - Sp
                        lbTireConfig.Items.Clear()
                        lbTireConfig.Items.Add("VRSPTA")
                        s_measurementdevice = "S"
                        s_database = "US"
                        s_tiretypeno = "1"
                    Case 1
                        '1 - Sp
                        lbTireConfig.Items.Clear()
                        lbTireConfig.Items.Add("VRSPTA")
                        s_measurementdevice = "S"
                        s_database = "US"
                        s_tiretypeno = "2"
                    Case 2
                        '2
                        lbTireConfig.Items.Clear()
                        lbTireConfig.Items.Add("VRSPTA")
                        s_measurementdevice = "S"
                        s_database = "US"
                        s_tiretypeno = "3"
                    Case 3
                        '3 - Optical 
                        lbTireConfig.Items.Clear()
                        lbTireConfig.Items.Add("VRSPTA")
                        s_measurementdevice = "U"
                        s_database = "US"
                        s_tiretypeno = "6"

                    ' Types 4 and 5 leave s_measurementdevice and s_database untouched here,
                    ' because those values depend on the configuration and are set by the matching
                    ' cases 40–42 and 50–51 in lbTireConfig_SelectedIndexChanged.
                    Case 4
                        '4 - NHTSA TIRE
                        lbTireConfig.Items.Clear()
                        lbTireConfig.Items.Add("VRSPTA")
                        lbTireConfig.Items.Add("Kistler (Dual Tire Mode)")
                        lbTireConfig.Items.Add("Kistler (Singled out Dual Tire Mode)")
                        s_tiretypeno = "5"

                    Case 5
                        '5 - NHTSA TIRE
                        lbTireConfig.Items.Clear()
                        lbTireConfig.Items.Add("Kistler(Single)")
                        lbTireConfig.Items.Add("VRSPTA(Single)")
                        s_tiretypeno = "4"

                    Case 6
                        '6 - Sp One tire
                        lbTireConfig.Items.Clear()
                        lbTireConfig.Items.Add("VRSPTA(Single)")
                        s_tiretypeno = "7"
                        s_database = "US"
                        s_measurementdevice = "S"

                    Case 7
                        '7 - UniTire
                        lbTireConfig.Items.Clear()
                        lbTireConfig.Items.Add("Kistler(Single)")
                        s_tiretypeno = "8"
                        s_database = "N"
                        s_measurementdevice = "U"
                End Select

                ' The list is enabled only after it has been refilled, and the selection is
                ' cleared again so the user must make an explicit choice. The next button stays
                ' disabled until a later step.
                lbTireConfig.Enabled = True
                lbTireConfig.SelectedIndex = -1
                btnNext.Enabled = False

            End If
        End If

    End Sub


    Private Sub lbTireConfig_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbTireConfig.SelectedIndexChanged
        ' Both pads are always overwritten by the iUNITS branch below before use.
        Dim s_1150Unit As String = " "
        Dim s_1000Unit As String = " "

        If lbTireConfig.Items.Count > 0 Then
            If lbTireConfig.SelectedIndex <> -1 Then
                ' The type index is read from lbTireType again rather than from the stored field,
                ' so it matches the list as it is now.
                tireindex = lbTireType.SelectedIndex
                tireconfig = lbTireConfig.SelectedIndex

                ' The & operator joins the two indexes as text. For example, type 4 with
                ' configuration 1 gives "41", and type 0 with configuration 0 gives "00", which
                ' equals Case 0. Every entry the type handler adds has a matching Case below: 00,
                ' 10, 20, 30, 40–42, 50, 51, 60 and 70.
                selectedpressure = tireindex & tireconfig

                lbTirePressure.Enabled = False
                lbSpeed.Enabled = False
                lbTireLoad.Enabled = False
                gbTireLoad.Enabled = False

                lbTirePressure.SelectedIndex = -1
                lbSpeed.SelectedIndex = -1
                lbTireLoad.SelectedIndex = -1

                ' lbTirePressure is not cleared here because each Case below clears it before
                ' adding its values.
                lbSpeed.Items.Clear()
                lbTireLoad.Items.Clear()

                chbInterLoad.Checked = False
                txtInterLoad.ForeColor = System.Drawing.Color.Black
                txtInterLoad.Enabled = False

                chbRollFri.Checked = False
                chbRollFricD.Checked = False
                chbRollFricV.Checked = False
                chbBrackFri.Checked = False
                txtRollFri.Text = ""
                txtBrakeFri.Text = ""

                ' The two pads are leading spaces placed before the shorter pressure labels so
                ' that the values line up in the list. Which group gets two spaces depends on
                ' GlobVar_frm02.iUNITS. When iUNITS is 0, the values marked with s_1150Unit are
                ' padded; otherwise, those marked with s_1000Unit are padded.
                If GlobVar_frm02.iUNITS = 0 Then
                    s_1150Unit = "  "
                    s_1000Unit = ""
                Else
                    s_1150Unit = ""
                    s_1000Unit = "  "
                End If

                ' Each Case lists base pressures scaled by d_pressurefactor and rounded to
                ' i_pressuredigit decimals, with s_pressureunit appended. It also records
                ' loadunit, and for some configurations it records the device and database codes.
                Select Case selectedpressure

                    Case 0
                        '0 - VRSPTA; 
                        lbTirePressure.Items.Clear()

                        ' The first four values carry s_1150Unit because they are the shorter ones
                        ' in this list. The later ones are added without padding.
                        lbTirePressure.Items.Add(s_1150Unit & FormatNumber(220 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(s_1150Unit & FormatNumber(420 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(s_1150Unit & FormatNumber(520 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(s_1150Unit & FormatNumber(620 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(FormatNumber(690 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(FormatNumber(720 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(FormatNumber(820 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(FormatNumber(830 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(FormatNumber(920 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        ' loadunit is 1 for the VRSPTA sets and 2 for the Kistler dual and case-50
                        ' sets. It is stored for later steps and not read in this file.
                        loadunit = 1


                    Case 10
                        '10 - VRSPTA; 
                        lbTirePressure.Items.Clear()
                        lbTirePressure.Items.Add(s_1150Unit & FormatNumber(220 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(s_1150Unit & FormatNumber(420 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(s_1150Unit & FormatNumber(520 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(s_1150Unit & FormatNumber(620 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(FormatNumber(690 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(FormatNumber(720 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(FormatNumber(820 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(FormatNumber(920 * d_pressurefactor, i_pressuredigit) & s_pressureunit)

                        loadunit = 1

                    Case 20
                        'VRSPTA; 
                        lbTirePressure.Items.Clear()
                        ' FormatNumber can insert a digit-grouping comma into large values, for
                        ' example "1,040". The Replace call strips it so the label keeps the same
                        ' plain-digit form as the others.
                        lbTirePressure.Items.Add(FormatNumber(1040 * d_pressurefactor, i_pressuredigit).Replace(",", "") & s_pressureunit)
                        loadunit = 1

                    Case 30
                        '30 - VRSPTA; 
                        lbTirePressure.Items.Clear()
                        ' The smallest value of this set gets both pads, so it is indented in
                        ' either unit mode. The larger ones get only s_1000Unit, and the largest
                        ' gets none.
                        lbTirePressure.Items.Add(s_1150Unit & s_1000Unit & FormatNumber(500 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(s_1000Unit & FormatNumber(700 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(s_1000Unit & FormatNumber(830 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(s_1000Unit & FormatNumber(900 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(FormatNumber(1000 * d_pressurefactor, i_pressuredigit).Replace(",", "") & s_pressureunit)

                        loadunit = 1

                    Case 40
                        'VRSPTA
                        lbTirePressure.Items.Clear()
                        lbTirePressure.Items.Add(s_1150Unit & FormatNumber(420 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(s_1150Unit & FormatNumber(520 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(FormatNumber(690 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(FormatNumber(820 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        loadunit = 1
                        ' Configurations under type 4 set the device and database codes here,
                        ' because the type handler did not set them for type 4.
                        s_measurementdevice = "S"
                        s_database = "US"

                    Case 41
                        'Kistler (Dual Tire Mode)
                        lbTirePressure.Items.Clear()
                        lbTirePressure.Items.Add(s_1150Unit & FormatNumber(220 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(s_1150Unit & FormatNumber(420 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(s_1150Unit & FormatNumber(517 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(FormatNumber(690 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(FormatNumber(827 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        ' The dual-tire Kistler set uses the 517 and 827 base values and switches
                        ' to loadunit 2 with device "D" and database "N".
                        loadunit = 2

                        s_measurementdevice = "D"
                        s_database = "N"

                    Case 42
                        'Kistler (Singled out Dual Tire Mode)
                        lbTirePressure.Items.Clear()
                        lbTirePressure.Items.Add(s_1150Unit & FormatNumber(420 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(s_1150Unit & FormatNumber(517 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(FormatNumber(690 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(FormatNumber(827 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        loadunit = 2

                        ' This configuration shares most of the dual-mode pressures but records
                        ' device "U" instead of "D".
                        s_measurementdevice = "U"
                        s_database = "N"

                    Case 50
                        '50 - Kistler(Single)
                        lbTirePressure.Items.Clear()

                        lbTirePressure.Items.Clear()
                        ' Padding runs in the opposite order from case 30 here, but the result is
                        ' the same: the first label gets both pads and the last gets none.
                        lbTirePressure.Items.Add(s_1000Unit & s_1150Unit & FormatNumber(482 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(s_1000Unit & FormatNumber(690 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(s_1000Unit & FormatNumber(896 * d_pressurefactor, i_pressuredigit) & s_pressureunit) '896 to match the transfer function data (April 20 09)
                        lbTirePressure.Items.Add(FormatNumber(1000 * d_pressurefactor, i_pressuredigit).Replace(",", "") & s_pressureunit)
                        loadunit = 2

                        s_measurementdevice = "U"
                        s_database = "N"

                    Case 51
                        '51 - VRSPTA(Single)
                        lbTirePressure.Items.Clear()
                        lbTirePressure.Items.Clear()
                        ' This configuration keeps database "US" and loadunit 1, unlike the other
                        ' type 5 entry at case 50, which uses "N" and 2.
                        lbTirePressure.Items.Add(s_1000Unit & s_1150Unit & FormatNumber(500 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(s_1000Unit & FormatNumber(700 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(s_1000Unit & FormatNumber(760 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(s_1000Unit & FormatNumber(900 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        lbTirePressure.Items.Add(FormatNumber(1000 * d_pressurefactor, i_pressuredigit).Replace(",", "") & s_pressureunit)
                        loadunit = 1

                        s_measurementdevice = "U"
                        s_database = "US"

                    Case 60
                        '60 - VRSPTA(Single)
                        lbTirePressure.Items.Clear()
                        lbTirePressure.Items.Clear()
                        ' Types 6 and 7 offer a single pressure and do not change the device or
                        ' database codes, which were already set in
                        ' lbTireType_SelectedIndexChanged.
                        lbTirePressure.Items.Add(FormatNumber(720 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        loadunit = 1

                    Case 70
                        '70 - Kistler(Single)
                        lbTirePressure.Items.Clear()
                        lbTirePressure.Items.Clear()
                        lbTirePressure.Items.Add(FormatNumber(482 * d_pressurefactor, i_pressuredigit) & s_pressureunit)
                        loadunit = 1
                End Select
                ' Any new configuration choice disables the next button again and leaves no
                ' pressure selected. The -1 assignment does not re-enter this handler's reset
                ' logic, because lbTirePressure has its own handler.
                btnNext.Enabled = False
                lbTirePressure.Enabled = True
                lbTirePressure.SelectedIndex = -1 'add 05/31/2010
            End If
        End If
    End Sub

End Class
