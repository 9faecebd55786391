' Rebuilds the list of tire loads each time a speed is picked. The handler reads the current tire
' type, configuration and pressure selections and packs them into one integer key. It then clears
' every load and friction input that depended on the earlier choice. Next it fills lbTireLoad from
' a hard-coded table chosen by that key, scaling each base number by d_loadfactor and appending
' s_loadunit. Alongside the list it sets minload and maxload to the lowest and highest listed
' load, and enables or disables chbInterLoad. The handler reads iUNITS, d_loadfactor and
' s_loadunit but never sets them, so they must hold their values before a speed is selected.
Imports TireLibrary
Imports System.Drawing.Drawing2D

Partial Public Class frm07_1Userdataload
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every change of lbSpeed's selection, including changes made in code. The load list
    ''' is rebuilt from scratch each time, so after a speed change the user must pick a load again.
    ''' The type, configuration and pressure lists are read as they stand, with no check beyond the
    ''' negative-index test below.
    ''' </summary>
    Private Sub lbSpeed_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbSpeed.SelectedIndexChanged

        ' Holds the padding placed in front of some load entries. It starts empty and is set from
        ' iUNITS before any entry is built.
        Dim s_ As String = ""
        Dim showtiretype As String = ""

        ' An empty speed list, or a selection cleared to index -1, leaves the whole form
        ' untouched. Clearing lbSpeed therefore does not reset the load or friction inputs.
        If lbSpeed.Items.Count > 0 Then

            If lbSpeed.SelectedIndex <> -1 Then

                ' These indices go into fields declared outside this method, as does selectedload,
                ' so they outlive this call. They reflect the three lists at the moment the speed
                ' was chosen. A later change to one of those lists does not update them unless
                ' this handler runs again.
                tireindex = lbTireType.SelectedIndex
                tireconfig = lbTireConfig.SelectedIndex
                tirepressureindex = lbTirePressure.SelectedIndex

                ' The key is the three selection indices written one after another as decimal
                ' digits and read back as a number. Type 4, configuration 1 and pressure 3 give
                ' "413", which is 413. A leading zero drops out, so type 0, configuration 0 and
                ' pressure 5 give "005", which is 5; that is why the type-0 keys run from 0 to 8.
                ' The key is unambiguous only while every index is a single digit. For example,
                ' type 1, configuration 10, pressure 0 and type 11, configuration 0, pressure 0
                ' both give 1100. An index of -1 in the first position gives a negative key such
                ' as -100, which matches no case. An index of -1 in the second or third position
                ' gives the key -1, which matches no case either.
                If tireconfig < 0 Or tirepressureindex < 0 Then
                    selectedload = -1
                Else
                    ' Example: type 2, configuration 0 and pressure 0 concatenate to "200" and
                    ' select the seven-entry table of Case 200. Type 5, configuration 1 and
                    ' pressure 3 give 513, which selects a six-entry table.
                    selectedload = CInt(CStr(tireindex) & CStr(tireconfig) & CStr(tirepressureindex))
                End If
                ' Everything tied to the chosen load is reset before the list is rebuilt. The load
                ' list is disabled and deselected. Interpolation is unchecked, and its text box is
                ' set back to black text and disabled. The rolling and braking friction options
                ' are unchecked and their values cleared. Without this, values from the previous
                ' speed would stay on screen beside a load list that no longer matches them.
                lbTireLoad.Enabled = False
                ' Deselecting before the cases run means no old load stays selected while the
                ' items are replaced. The selection is cleared once more after the Select, when
                ' the new items are in place.
                lbTireLoad.SelectedIndex = -1
                chbInterLoad.Checked = False
                txtInterLoad.ForeColor = Color.Black
                txtInterLoad.Enabled = False
                chbRollFri.Checked = False
                chbRollFricD.Checked = False
                chbRollFricV.Checked = False
                chbBrackFri.Checked = False
                ' The friction text boxes are emptied, not recomputed. After a speed change, no
                ' friction value remains from the earlier selection.
                txtRollFri.Text = ""
                txtBrakeFri.Text = ""

                ' With iUNITS = 0 the prefix is two spaces; any other value gives no prefix. Only
                ' entries written as s_ & ... receive it. In every table that uses it, the padded
                ' entries come before the unpadded ones. So with iUNITS = 0 the list mixes text
                ' such as "  2600" and "4600" if d_loadfactor were 100.
                If iUNITS = 0 Then s_ = "  " Else s_ = ""

                ' The key selects one hard-coded table. There is no Case Else. A key with no case,
                ' such as -1 or 108, clears nothing, so lbTireLoad keeps the items the previous
                ' speed left in it. minload, maxload and chbInterLoad.Enabled keep their old
                ' values too, and the code after the Select still enables the list.
                Select Case selectedload
                    ' Case 0 lists three loads, 26, 31 and 36 times d_loadfactor, with no padding
                    ' even when iUNITS = 0.
                    Case 0
                        lbTireLoad.Items.Clear()
                        ' Each entry is its base number times d_loadfactor, rounded to a whole
                        ' number by FormatNumber with 0 decimals. FormatNumber groups digits by
                        ' the regional settings, and Replace strips commas, so "2,600" becomes
                        ' "2600" before s_loadunit is appended. A group separator other than a
                        ' comma is left in place.
                        lbTireLoad.Items.Add(FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((31 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        ' minload and maxload take the first and last base values of the table,
                        ' formatted the same way but without comma removal or unit, so they
                        ' bracket the listed loads. Here they are 26 and 36 times d_loadfactor.
                        minload = FormatNumber((26 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((36 * d_loadfactor), 0, , , )
                        ' Interpolation is enabled in every table with more than one entry. Every
                        ' single-entry table below disables it instead.
                        chbInterLoad.Enabled = True
                    ' Case 1 continues Case 0's steps of 5 up to 46, giving five entries. The
                    ' first four carry the s_ prefix and the 46 entry does not.
                    Case 1
                        lbTireLoad.Items.Clear()
                        ' With iUNITS = 0 and d_loadfactor at, say, 100, this entry becomes "
                        ' 2600" followed by s_loadunit. With iUNITS = 1 the same code yields
                        ' "2600" followed by the unit, with no leading spaces.
                        lbTireLoad.Items.Add(s_ & FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((31 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((41 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((46 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((26 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((46 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    ' Cases 2 to 5, Case 8 and Cases 102 to 106 all build the same seven entries,
                    ' 26 to 56 in steps of 5, with the range 26 to 56. They are separate cases, so
                    ' a change meant for all of them has to be made in each one.
                    Case 2
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(s_ & FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((31 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((41 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((46 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((51 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((56 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((26 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((56 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    Case 3
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(s_ & FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((31 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((41 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((46 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((51 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((56 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((26 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((56 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    Case 4
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(s_ & FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((31 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((41 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((46 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((51 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((56 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((26 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((56 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    Case 5
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(s_ & FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((31 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((41 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((46 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((51 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((56 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((26 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((56 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    ' Case 6 has the same range as Case 5 but omits the 36 entry, so it lists six
                    ' loads. minload and maxload stay 26 and 56.
                    Case 6
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(s_ & FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((31 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((41 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((46 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((51 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((56 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((26 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((56 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    ' Case 7 offers one load, 36 times d_loadfactor. With a single entry there is
                    ' nothing to interpolate between, so the checkbox is disabled. Both bounds are
                    ' set to 0, not to the listed value.
                    Case 7
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(s_ & FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        chbInterLoad.Enabled = False
                        minload = 0
                        maxload = 0
                    ' Case 8 returns to the seven-entry 26-to-56 table used by Cases 2 to 5.
                    Case 8
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(s_ & FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((31 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((41 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((46 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((51 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((56 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((26 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((56 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    ' Keys from 100 to 107 come from tire type 1. Case 100 repeats Case 0: three
                    ' unpadded entries from 26 to 36.
                    Case 100
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((31 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((26 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((36 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    ' Case 101, like Case 107 further down, matches Case 1. It has five entries
                    ' from 26 to 46, padded up to 41, and the range 26 to 46.
                    Case 101
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(s_ & FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((31 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((41 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((46 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((26 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((46 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    ' Cases 102 to 106 repeat the seven-entry table of Cases 2 to 5, with padding
                    ' on the four smallest entries.
                    Case 102
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(s_ & FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((31 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((41 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((46 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((51 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((56 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((26 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((56 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    Case 103
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(s_ & FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((31 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((41 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((46 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((51 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((56 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((26 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((56 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    Case 104
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(s_ & FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((31 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((41 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((46 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((51 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((56 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((26 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((56 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    Case 105
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(s_ & FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((31 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((41 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((46 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((51 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((56 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((26 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((56 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    Case 106
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(s_ & FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((31 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((41 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((46 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((51 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((56 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((26 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((56 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    Case 107
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(s_ & FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((31 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((41 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((46 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((26 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((46 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    ' Case 200 is the only type-2 key. Its steps are uneven: 26, 36, 46, 56, then
                    ' 86, 106 and 156. The gaps grow from 10 to 50 toward the top of the 26-to-156
                    ' range. With d_loadfactor at 100 the last entry is "15600", after the
                    ' grouping comma is removed.
                    Case 200
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(s_ & FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((46 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((56 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((86 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((106 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((156 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((26 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((156 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    ' The type-3 tables start at 36 instead of 26. Cases 300, 303 and 304 list 36,
                    ' 46 and 56, pad only the 36 entry, and set the range 36 to 56.
                    Case 300
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(s_ & FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((46 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((56 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((36 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((56 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    ' Case 301 adds a padded 43 entry between 36 and 46. The range stays 36 to 56.
                    Case 301
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(s_ & FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(s_ & FormatNumber((43 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((46 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((56 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((36 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((56 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    ' Case 302 lists only 48 and disables interpolation. Unlike Cases 7 and 512,
                    ' it assigns neither minload nor maxload, so they keep whatever values an
                    ' earlier speed selection left.
                    Case 302
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(FormatNumber((48 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        chbInterLoad.Enabled = False
                    Case 303
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(s_ & FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((46 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((56 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((36 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((56 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    Case 304
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(s_ & FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((46 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((56 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((36 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((56 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    ' Cases 400 to 403 share four unpadded entries, 26, 31, 36 and 41, and the
                    ' range 26 to 41, whatever iUNITS is.
                    Case 400
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((31 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((41 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((26 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((41 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    Case 401
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((31 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((41 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((26 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((41 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    Case 402
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((31 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((41 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((26 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((41 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    Case 403
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((31 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((41 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((26 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((41 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    ' Case 410, like Case 302, has one entry, disables interpolation and leaves
                    ' minload and maxload untouched.
                    Case 410
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(FormatNumber((31 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        chbInterLoad.Enabled = False
                    ' Cases 411 to 414 begin with a fixed entry that is not scaled by
                    ' d_loadfactor. It is 1000 with no decimals when iUNITS = 0, or 4.45 with two
                    ' decimals when iUNITS = 1. minload is set to that same number. For any other
                    ' iUNITS value the fixed entry is skipped and minload keeps its previous
                    ' value. maxload is 36 times d_loadfactor.
                    Case 411
                        lbTireLoad.Items.Clear()
                        If iUNITS = 0 Then
                            lbTireLoad.Items.Add(FormatNumber((1000), 0, , , ).Replace(",", "") & s_loadunit) : minload = 1000
                        ElseIf iUNITS = 1 Then
                            ' Passing 2 as the decimal count keeps "4.45" intact; with 0 decimals
                            ' it would round to "4". The number stored in minload is the unrounded
                            ' 4.45.
                            lbTireLoad.Items.Add(FormatNumber((4.45), 2, , , ).Replace(",", "") & s_loadunit) : minload = 4.45
                        End If
                        ' The scaled entries of Case 411 are 25 and 36 times d_loadfactor, so the
                        ' list holds three loads when iUNITS is 0 or 1.
                        lbTireLoad.Items.Add(FormatNumber((25 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        maxload = FormatNumber((36 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    ' Case 412 adds a 31 entry, giving the fixed load, then 25, 31 and 36 times
                    ' d_loadfactor.
                    Case 412
                        lbTireLoad.Items.Clear()
                        If iUNITS = 0 Then
                            lbTireLoad.Items.Add(FormatNumber((1000), 0, , , ).Replace(",", "") & s_loadunit) : minload = 1000
                        ElseIf iUNITS = 1 Then
                            lbTireLoad.Items.Add(FormatNumber((4.45), 2, , , ).Replace(",", "") & s_loadunit) : minload = 4.45
                        End If
                        lbTireLoad.Items.Add(FormatNumber((25 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((31 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        maxload = FormatNumber((36 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    ' Cases 413 and 414 use 30 in place of 31, listing the fixed load, then 25, 30
                    ' and 36 times d_loadfactor.
                    Case 413
                        lbTireLoad.Items.Clear()
                        If iUNITS = 0 Then
                            lbTireLoad.Items.Add(FormatNumber((1000), 0, , , ).Replace(",", "") & s_loadunit) : minload = 1000
                        ElseIf iUNITS = 1 Then
                            lbTireLoad.Items.Add(FormatNumber((4.45), 2, , , ).Replace(",", "") & s_loadunit) : minload = 4.45
                        End If
                        lbTireLoad.Items.Add(FormatNumber((25 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((30 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        maxload = FormatNumber((36 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    Case 414
                        lbTireLoad.Items.Clear()
                        If iUNITS = 0 Then
                            lbTireLoad.Items.Add(FormatNumber((1000), 0, , , ).Replace(",", "") & s_loadunit) : minload = 1000
                        ElseIf iUNITS = 1 Then
                            lbTireLoad.Items.Add(FormatNumber((4.45), 2, , , ).Replace(",", "") & s_loadunit) : minload = 4.45
                        End If
                        lbTireLoad.Items.Add(FormatNumber((25 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((30 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        maxload = FormatNumber((36 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    ' Cases 420 to 423 start lower, at 8 times d_loadfactor, then jump to 26, 31
                    ' and 36. The range is 8 to 36, and no entry is padded.
                    Case 420
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(FormatNumber((8 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((31 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((8 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((36 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    Case 421
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(FormatNumber((8 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((31 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((8 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((36 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    Case 422
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(FormatNumber((8 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((31 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((8 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((36 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    Case 423
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(FormatNumber((8 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((31 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((36 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((8 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((36 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    ' Cases 500 to 503 also start with a fixed, unscaled entry. It is 1933 padded
                    ' with s_ when iUNITS = 0, or 8.6 with one decimal when iUNITS = 1. Then come
                    ' 44, 50 and 62 times d_loadfactor, with maxload at 62. As in Cases 411 to
                    ' 414, any other iUNITS value skips the first entry and leaves minload
                    ' unchanged.
                    Case 500
                        lbTireLoad.Items.Clear()
                        If iUNITS = 0 Then
                            lbTireLoad.Items.Add(s_ & FormatNumber((1933), 0, , , ).Replace(",", "") & s_loadunit) : minload = 1933
                        ElseIf iUNITS = 1 Then
                            lbTireLoad.Items.Add(FormatNumber((8.6), 1, , , ).Replace(",", "") & s_loadunit) : minload = 8.6
                        End If
                        ' The 44 entry is padded like the fixed entry above it, while 50 and 62
                        ' are not. This keeps the rule that padded entries come first.
                        lbTireLoad.Items.Add(s_ & FormatNumber((44 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((50 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((62 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        maxload = FormatNumber((62 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    Case 501
                        lbTireLoad.Items.Clear()
                        If iUNITS = 0 Then
                            lbTireLoad.Items.Add(s_ & FormatNumber((1933), 0, , , ).Replace(",", "") & s_loadunit) : minload = 1933
                        ElseIf iUNITS = 1 Then
                            lbTireLoad.Items.Add(FormatNumber((8.6), 1, , , ).Replace(",", "") & s_loadunit) : minload = 8.6
                        End If
                        lbTireLoad.Items.Add(s_ & FormatNumber((44 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((50 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((62 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        maxload = FormatNumber((62 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    Case 502
                        lbTireLoad.Items.Clear()
                        If iUNITS = 0 Then
                            lbTireLoad.Items.Add(s_ & FormatNumber((1933), 0, , , ).Replace(",", "") & s_loadunit) : minload = 1933
                        ElseIf iUNITS = 1 Then
                            lbTireLoad.Items.Add(FormatNumber((8.6), 1, , , ).Replace(",", "") & s_loadunit) : minload = 8.6
                        End If
                        lbTireLoad.Items.Add(s_ & FormatNumber((44 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((50 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((62 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        maxload = FormatNumber((62 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    Case 503
                        lbTireLoad.Items.Clear()
                        If iUNITS = 0 Then
                            lbTireLoad.Items.Add(s_ & FormatNumber((1933), 0, , , ).Replace(",", "") & s_loadunit) : minload = 1933
                        ElseIf iUNITS = 1 Then
                            lbTireLoad.Items.Add(FormatNumber((8.6), 1, , , ).Replace(",", "") & s_loadunit) : minload = 8.6
                        End If
                        lbTireLoad.Items.Add(s_ & FormatNumber((44 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((50 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((62 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        maxload = FormatNumber((62 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    ' Case 510 lists 26, 46, 56 and 66, with no step between 26 and 46. Only the
                    ' 26 entry is padded. The range is 26 to 66.
                    Case 510
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(s_ & FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((46 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((56 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((66 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        chbInterLoad.Enabled = True
                        minload = FormatNumber((26 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((66 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    ' Case 511 is the longest type-5 table: seven entries from 26 to 106,
                    ' including 49 and 86. Only the 26 entry is padded, and the range is 26 to
                    ' 106.
                    Case 511
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(s_ & FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((46 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((49 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((56 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((66 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((86 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((106 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        minload = FormatNumber((26 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((106 * d_loadfactor), 0, , , )
                        chbInterLoad.Enabled = True
                    ' Case 512 has a single 56 entry. Like Case 7, it disables interpolation and
                    ' sets both bounds to 0.
                    Case 512
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(FormatNumber((56 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        chbInterLoad.Enabled = False
                        minload = 0 : maxload = 0
                    ' Cases 513 and 514 share six entries, 26, 46, 56, 66, 86 and 106, which is
                    ' Case 511 without the 49 entry. They set the checkbox before the bounds. The
                    ' order has no effect, since none of these assignments reads another.
                    Case 513
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(s_ & FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((46 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((56 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((66 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((86 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((106 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        chbInterLoad.Enabled = True
                        minload = FormatNumber((26 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((106 * d_loadfactor), 0, , , )
                    Case 514
                        lbTireLoad.Items.Clear()
                        lbTireLoad.Items.Add(s_ & FormatNumber((26 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((46 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((56 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((66 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((86 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        lbTireLoad.Items.Add(FormatNumber((106 * d_loadfactor), 0, , , ).Replace(",", "") & s_loadunit)
                        chbInterLoad.Enabled = True
                        minload = FormatNumber((26 * d_loadfactor), 0, , , )
                        maxload = FormatNumber((106 * d_loadfactor), 0, , , )

                    ' Cases 600 and 700 add a literal text value that is neither scaled by
                    ' d_loadfactor nor passed through FormatNumber. Their Else covers every iUNITS
                    ' other than 0, unlike the ElseIf iUNITS = 1 of Cases 411 to 503, so one entry
                    ' is always added. With a single entry, interpolation is disabled.
                    Case 600
                        lbTireLoad.Items.Clear()
                        If iUNITS = 0 Then
                            lbTireLoad.Items.Add("8992" & s_loadunit) : minload = 8992
                        Else
                            lbTireLoad.Items.Add("40" & s_loadunit) : minload = 40
                        End If
                        chbInterLoad.Enabled = False
                        ' maxload is copied from minload, so the range collapses to the one listed
                        ' value, not to the 0 bounds used by Cases 7 and 512.
                        maxload = minload
                    ' Case 700 follows the pattern of Case 600, with its own pair of literal
                    ' values for iUNITS = 0 and for every other setting.
                    Case 700
                        lbTireLoad.Items.Clear()
                        If iUNITS = 0 Then
                            lbTireLoad.Items.Add("13938" & s_loadunit) : minload = 13938
                        Else
                            lbTireLoad.Items.Add("62" & s_loadunit) : minload = 62
                        End If
                        chbInterLoad.Enabled = False
                        maxload = minload
                End Select

                ' The unit label next to the interpolation box is refreshed on every pass, even
                ' when no case matched.
                lblInterLoadUnit.Text = s_loadunit
                ' The selection is cleared again after the rebuild, so no load is preselected and
                ' the user has to pick one from the new list.
                lbTireLoad.SelectedIndex = -1
                ' The group and the list are re-enabled after being disabled at the start. This
                ' also happens when no case matched and the list still holds the earlier items.
                gbTireLoadd.Enabled = True
                lbTireLoad.Enabled = True
                ' Next is turned off on every speed change. Nothing in this handler turns it back
                ' on.
                btnNext.Enabled = False
            End If

        End If
    End Sub
End Class
