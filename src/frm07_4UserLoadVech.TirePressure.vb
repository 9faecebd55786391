' Reacts to a new tire-pressure choice in lbTirePressure by resetting the speed step, refilling
' lbSpeed with the speeds allowed for the current tire index and device or database, and
' rebuilding d_tireloadlist with the loads allowed for the tire type and pressure code. Every
' speed and load is a base number multiplied by d_speedfactor or d_loadfactor and rounded by
' FormatNumber, so those factors and s_speedunit must already be set when a pressure is picked.
' The handler reads tireindex, s_measurementdevice, s_database, s_tiretypeno and i_friccondition.
' It writes i_pressureindextomonitor, i_speedindextomonitor, d_tireloadlist, d_minload and
' d_maxload, which belong to the wider partial class. Choosing a pressure disables btnOK and
' clears any chosen speed, so a speed has to be picked again after every pressure change.
Imports System.Data.OleDb
Imports Microsoft.Office.Interop

Partial Public Class frm07_4UserLoadVech
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs each time the selected index of lbTirePressure changes, whether from a click or from
    ''' code setting SelectedIndex, so the guards below decide whether any work is done.
    ''' </summary>
    Private Sub lbTirePressure_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbTirePressure.SelectedIndexChanged
        ' Nothing happens while lbTirePressure is empty, so no selected item is ever read from an
        ' empty list.
        If lbTirePressure.Items.Count > 0 Then
            ' Index -1 means nothing is selected, and an index equal to i_pressureindextomonitor
            ' means the same pressure as last time, so in both cases the speed list, loads and
            ' friction controls keep their current state. VB's And evaluates both comparisons
            ' every time. Example: with i_pressureindextomonitor = 2, picking row 2 again does
            ' nothing, while picking row 3 runs the rest.
            If lbTirePressure.SelectedIndex <> -1 And lbTirePressure.SelectedIndex <> i_pressureindextomonitor Then
                Dim s_pressuresplit As String
                ' PressureChar turns the displayed pressure text into the code compared below
                ' against two-digit strings such as "01" or "17"; a code that matches no branch
                ' for the current tire type leaves d_tireloadlist, d_minload and d_maxload as they
                ' were.
                s_pressuresplit = FunWriteLoadFile.PressureChar(lbTirePressure.SelectedItem.ToString)

                ' lbSpeed is disabled and its selection cleared before its items are replaced, so
                ' no old speed stays chosen for the new pressure; btnOK is also disabled, and
                ' nothing in this handler enables it again.
                lbSpeed.Enabled = False
                lbSpeed.SelectedIndex = -1
                btnOK.Enabled = False
                ' Recording the new index here is what makes the guard above skip a repeat of this
                ' same selection.
                i_pressureindextomonitor = lbTirePressure.SelectedIndex
                ' -1 marks that no speed has been taken yet for this pressure, matching the
                ' cleared lbSpeed selection.
                i_speedindextomonitor = -1

                ' The speed options depend on tireindex, and also on s_measurementdevice for index
                ' 4 and on s_database for index 5; a combination matched by none of these branches
                ' leaves lbSpeed holding whatever items it had before, though they are still
                ' re-enabled at the end.
                If tireindex = 1 Then
                    lbSpeed.Items.Clear()
                    ' A single speed, 0.7 times d_speedfactor with one decimal place in the
                    ' regional number format; with d_speedfactor = 2 the item reads "1.4" followed
                    ' directly by s_speedunit.
                    lbSpeed.Items.Add(FormatNumber(0.7 * d_speedfactor, 1) + s_speedunit)
                ElseIf tireindex = 3 Then
                    lbSpeed.Items.Clear()
                    lbSpeed.Items.Add(FormatNumber(0.7 * d_speedfactor, 1) + s_speedunit)

                ElseIf tireindex = 4 And s_measurementdevice = "S" Then
                    ' Device "S" on tire index 4 gets the same single one-decimal speed as tire
                    ' indexes 1 and 3.
                    lbSpeed.Items.Clear()
                    lbSpeed.Items.Add(FormatNumber(0.7 * d_speedfactor, 1) + s_speedunit)
                ElseIf tireindex = 4 And s_measurementdevice = "D" Then
                    lbSpeed.Items.Clear()
                    ' Device "D" gets four whole-number speeds built from 2, 20, 30 and 40; only
                    ' the first puts a space between number and unit, so its item text differs in
                    ' spacing from the other three. With d_speedfactor = 1.5 the numbers are 3,
                    ' 30, 45 and 60, each followed by s_speedunit.
                    lbSpeed.Items.Add(FormatNumber(2 * d_speedfactor, 0) + " " + s_speedunit)
                    lbSpeed.Items.Add(FormatNumber(20 * d_speedfactor, 0) + s_speedunit)
                    lbSpeed.Items.Add(FormatNumber(30 * d_speedfactor, 0) + s_speedunit)
                    lbSpeed.Items.Add(FormatNumber(40 * d_speedfactor, 0) + s_speedunit)
                ElseIf tireindex = 4 And s_measurementdevice = "U" Then
                    lbSpeed.Items.Clear()
                    ' Device "U" on tire index 4 gets the same four speeds, with the same spacing,
                    ' as device "D".
                    lbSpeed.Items.Add(FormatNumber(2 * d_speedfactor, 0) + " " + s_speedunit)
                    lbSpeed.Items.Add(FormatNumber(20 * d_speedfactor, 0) + s_speedunit)
                    lbSpeed.Items.Add(FormatNumber(30 * d_speedfactor, 0) + s_speedunit)
                    lbSpeed.Items.Add(FormatNumber(40 * d_speedfactor, 0) + s_speedunit)
                ElseIf tireindex = 5 And s_database = "N" Then
                    lbSpeed.Items.Clear()
                    ' Tire index 5 with s_database "N" also gets the four-speed list, sharing it
                    ' with devices "D" and "U" of index 4.
                    lbSpeed.Items.Add(FormatNumber(2 * d_speedfactor, 0) + " " + s_speedunit)
                    lbSpeed.Items.Add(FormatNumber(20 * d_speedfactor, 0) + s_speedunit)
                    lbSpeed.Items.Add(FormatNumber(30 * d_speedfactor, 0) + s_speedunit)
                    lbSpeed.Items.Add(FormatNumber(40 * d_speedfactor, 0) + s_speedunit)
                ElseIf tireindex = 5 And s_database = "US" Then
                    lbSpeed.Items.Clear()
                    ' Tire index 5 with s_database "US" gets the single 0.7-based speed instead.
                    lbSpeed.Items.Add(FormatNumber(0.7 * d_speedfactor, 1) + s_speedunit)
                End If

                ' The load list depends on s_tiretypeno and the pressure code, and for type "5"
                ' also on s_measurementdevice. Each branch ReDims d_tireloadlist to its exact size
                ' and sets d_minload and d_maxload to its first and last entries, which are the
                ' smallest and largest because every list here is in ascending order. Types other
                ' than "2", "4", "5" and "6" leave all three as they were.
                If s_tiretypeno = "2" Then
                    If s_pressuresplit = "01" Then
                        ' ReDim without Preserve throws away the previous list; the bound 2 gives
                        ' three slots, indexes 0 to 2.
                        ReDim d_tireloadlist(2)
                        ' Each load is a base number times d_loadfactor, rounded to a whole number
                        ' by FormatNumber, which returns formatted text that is then stored; with
                        ' d_loadfactor = 1 this list is 26, 31, 36, and with d_loadfactor = 2 it
                        ' is 52, 62, 72.
                        d_tireloadlist(0) = FormatNumber(26 * d_loadfactor, 0)
                        d_tireloadlist(1) = FormatNumber(31 * d_loadfactor, 0)
                        d_tireloadlist(2) = FormatNumber(36 * d_loadfactor, 0)
                        ' d_minload and d_maxload repeat the first and last list entries instead
                        ' of being read from the list, so changing an end entry of any list needs
                        ' the matching bound changed too.
                        d_minload = FormatNumber(26 * d_loadfactor, 0)
                        d_maxload = FormatNumber(36 * d_loadfactor, 0)
                    ElseIf s_pressuresplit = "02" Then
                        ' Code "02" extends the same steps of 5 to five loads, 26 through 46.
                        ReDim d_tireloadlist(4)
                        d_tireloadlist(0) = FormatNumber(26 * d_loadfactor, 0)
                        d_tireloadlist(1) = FormatNumber(31 * d_loadfactor, 0)
                        d_tireloadlist(2) = FormatNumber(36 * d_loadfactor, 0)
                        d_tireloadlist(3) = FormatNumber(41 * d_loadfactor, 0)
                        d_tireloadlist(4) = FormatNumber(46 * d_loadfactor, 0)
                        d_minload = FormatNumber(26 * d_loadfactor, 0)
                        d_maxload = FormatNumber(46 * d_loadfactor, 0)
                    ElseIf s_pressuresplit = "06" Then
                        ' Codes "06", "07", "08", "10" and "12" all give the full seven-load list
                        ' from 26 to 56 in steps of 5; with d_loadfactor = 1 the bounds are 26 and
                        ' 56.
                        ReDim d_tireloadlist(6)
                        d_tireloadlist(0) = FormatNumber(26 * d_loadfactor, 0)
                        d_tireloadlist(1) = FormatNumber(31 * d_loadfactor, 0)
                        d_tireloadlist(2) = FormatNumber(36 * d_loadfactor, 0)
                        d_tireloadlist(3) = FormatNumber(41 * d_loadfactor, 0)
                        d_tireloadlist(4) = FormatNumber(46 * d_loadfactor, 0)
                        d_tireloadlist(5) = FormatNumber(51 * d_loadfactor, 0)
                        d_tireloadlist(6) = FormatNumber(56 * d_loadfactor, 0)
                        d_minload = FormatNumber(26 * d_loadfactor, 0)
                        d_maxload = FormatNumber(56 * d_loadfactor, 0)
                    ElseIf s_pressuresplit = "07" Then
                        ReDim d_tireloadlist(6)
                        d_tireloadlist(0) = FormatNumber(26 * d_loadfactor, 0)
                        d_tireloadlist(1) = FormatNumber(31 * d_loadfactor, 0)
                        d_tireloadlist(2) = FormatNumber(36 * d_loadfactor, 0)
                        d_tireloadlist(3) = FormatNumber(41 * d_loadfactor, 0)
                        d_tireloadlist(4) = FormatNumber(46 * d_loadfactor, 0)
                        d_tireloadlist(5) = FormatNumber(51 * d_loadfactor, 0)
                        d_tireloadlist(6) = FormatNumber(56 * d_loadfactor, 0)
                        d_minload = FormatNumber(26 * d_loadfactor, 0)
                        d_maxload = FormatNumber(56 * d_loadfactor, 0)
                    ElseIf s_pressuresplit = "08" Then
                        ReDim d_tireloadlist(6)
                        d_tireloadlist(0) = FormatNumber(26 * d_loadfactor, 0)
                        d_tireloadlist(1) = FormatNumber(31 * d_loadfactor, 0)
                        d_tireloadlist(2) = FormatNumber(36 * d_loadfactor, 0)
                        d_tireloadlist(3) = FormatNumber(41 * d_loadfactor, 0)
                        d_tireloadlist(4) = FormatNumber(46 * d_loadfactor, 0)
                        d_tireloadlist(5) = FormatNumber(51 * d_loadfactor, 0)
                        d_tireloadlist(6) = FormatNumber(56 * d_loadfactor, 0)
                        d_minload = FormatNumber(26 * d_loadfactor, 0)
                        d_maxload = FormatNumber(56 * d_loadfactor, 0)
                    ElseIf s_pressuresplit = "10" Then
                        ReDim d_tireloadlist(6)
                        d_tireloadlist(0) = FormatNumber(26 * d_loadfactor, 0)
                        d_tireloadlist(1) = FormatNumber(31 * d_loadfactor, 0)
                        d_tireloadlist(2) = FormatNumber(36 * d_loadfactor, 0)
                        d_tireloadlist(3) = FormatNumber(41 * d_loadfactor, 0)
                        d_tireloadlist(4) = FormatNumber(46 * d_loadfactor, 0)
                        d_tireloadlist(5) = FormatNumber(51 * d_loadfactor, 0)
                        d_tireloadlist(6) = FormatNumber(56 * d_loadfactor, 0)
                        d_minload = FormatNumber(26 * d_loadfactor, 0)
                        d_maxload = FormatNumber(56 * d_loadfactor, 0)

                    ElseIf s_pressuresplit = "12" Then
                        ReDim d_tireloadlist(6)
                        d_tireloadlist(0) = FormatNumber(26 * d_loadfactor, 0)
                        d_tireloadlist(1) = FormatNumber(31 * d_loadfactor, 0)
                        d_tireloadlist(2) = FormatNumber(36 * d_loadfactor, 0)
                        d_tireloadlist(3) = FormatNumber(41 * d_loadfactor, 0)
                        d_tireloadlist(4) = FormatNumber(46 * d_loadfactor, 0)
                        d_tireloadlist(5) = FormatNumber(51 * d_loadfactor, 0)
                        d_tireloadlist(6) = FormatNumber(56 * d_loadfactor, 0)
                        d_minload = FormatNumber(26 * d_loadfactor, 0)
                        d_maxload = FormatNumber(56 * d_loadfactor, 0)
                    ElseIf s_pressuresplit = "17" Then
                        ' Code "17" gives the five-load list from 26 to 46, the same as code "02".
                        ReDim d_tireloadlist(4)
                        d_tireloadlist(0) = FormatNumber(26 * d_loadfactor, 0)
                        d_tireloadlist(1) = FormatNumber(31 * d_loadfactor, 0)
                        d_tireloadlist(2) = FormatNumber(36 * d_loadfactor, 0)
                        d_tireloadlist(3) = FormatNumber(41 * d_loadfactor, 0)
                        d_tireloadlist(4) = FormatNumber(46 * d_loadfactor, 0)
                        d_minload = FormatNumber(26 * d_loadfactor, 0)
                        d_maxload = FormatNumber(46 * d_loadfactor, 0)
                    End If
                ElseIf s_tiretypeno = "4" Then
                    ' Tire type "4" uses uneven load steps; code "04" gives 26, 36 and 56.
                    If s_pressuresplit = "04" Then
                        ReDim d_tireloadlist(2)
                        d_tireloadlist(0) = FormatNumber(26 * d_loadfactor, 0)
                        d_tireloadlist(1) = FormatNumber(36 * d_loadfactor, 0)
                        d_tireloadlist(2) = FormatNumber(56 * d_loadfactor, 0)
                        d_minload = FormatNumber(26 * d_loadfactor, 0)
                        d_maxload = FormatNumber(56 * d_loadfactor, 0)
                    ElseIf s_pressuresplit = "09" Then
                        ' Code "09" adds 43 between 36 and 46, giving four loads from 36 to 56.
                        ReDim d_tireloadlist(3)
                        d_tireloadlist(0) = FormatNumber(36 * d_loadfactor, 0)
                        d_tireloadlist(1) = FormatNumber(43 * d_loadfactor, 0)
                        d_tireloadlist(2) = FormatNumber(46 * d_loadfactor, 0)
                        d_tireloadlist(3) = FormatNumber(56 * d_loadfactor, 0)
                        d_minload = FormatNumber(36 * d_loadfactor, 0)
                        d_maxload = FormatNumber(56 * d_loadfactor, 0)
                    ElseIf s_pressuresplit = "14" Then
                        ' Code "14" allows one load only, so d_minload and d_maxload are equal;
                        ' with d_loadfactor = 1 all three values are 48.
                        ReDim d_tireloadlist(0)
                        d_tireloadlist(0) = FormatNumber(48 * d_loadfactor, 0)
                        d_minload = FormatNumber(48 * d_loadfactor, 0)
                        d_maxload = FormatNumber(48 * d_loadfactor, 0)
                    ElseIf s_pressuresplit = "16" Then
                        ' Codes "16" and "18" both give 36, 46 and 56.
                        ReDim d_tireloadlist(2)
                        d_tireloadlist(0) = FormatNumber(36 * d_loadfactor, 0)
                        d_tireloadlist(1) = FormatNumber(46 * d_loadfactor, 0)
                        d_tireloadlist(2) = FormatNumber(56 * d_loadfactor, 0)
                        d_minload = FormatNumber(36 * d_loadfactor, 0)
                        d_maxload = FormatNumber(56 * d_loadfactor, 0)
                    ElseIf s_pressuresplit = "18" Then
                        ReDim d_tireloadlist(2)
                        d_tireloadlist(0) = FormatNumber(36 * d_loadfactor, 0)
                        d_tireloadlist(1) = FormatNumber(46 * d_loadfactor, 0)
                        d_tireloadlist(2) = FormatNumber(56 * d_loadfactor, 0)
                        d_minload = FormatNumber(36 * d_loadfactor, 0)
                        d_maxload = FormatNumber(56 * d_loadfactor, 0)
                    End If
                ElseIf s_tiretypeno = "5" Then
                    ' For tire type "5" the measurement device picks the table, and each device
                    ' gives one list shared by all the codes it accepts; a code outside that
                    ' device's set, such as "05" for device "S", leaves the previous loads in
                    ' place.
                    If s_measurementdevice = "S" Then
                        If s_pressuresplit = "02" Then
                            ReDim d_tireloadlist(3)
                            ' Device "S" lists four loads, 26 to 41 in steps of 5, for codes "02",
                            ' "06", "08" and "12".
                            d_tireloadlist(0) = FormatNumber(26 * d_loadfactor, 0)
                            d_tireloadlist(1) = FormatNumber(31 * d_loadfactor, 0)
                            d_tireloadlist(2) = FormatNumber(36 * d_loadfactor, 0)
                            d_tireloadlist(3) = FormatNumber(41 * d_loadfactor, 0)
                            d_minload = FormatNumber(26 * d_loadfactor, 0)
                            d_maxload = FormatNumber(41 * d_loadfactor, 0)
                        ElseIf s_pressuresplit = "06" Then
                            ReDim d_tireloadlist(3)
                            d_tireloadlist(0) = FormatNumber(26 * d_loadfactor, 0)
                            d_tireloadlist(1) = FormatNumber(31 * d_loadfactor, 0)
                            d_tireloadlist(2) = FormatNumber(36 * d_loadfactor, 0)
                            d_tireloadlist(3) = FormatNumber(41 * d_loadfactor, 0)
                            d_minload = FormatNumber(26 * d_loadfactor, 0)
                            d_maxload = FormatNumber(41 * d_loadfactor, 0)
                        ElseIf s_pressuresplit = "08" Then
                            ReDim d_tireloadlist(3)
                            d_tireloadlist(0) = FormatNumber(26 * d_loadfactor, 0)
                            d_tireloadlist(1) = FormatNumber(31 * d_loadfactor, 0)
                            d_tireloadlist(2) = FormatNumber(36 * d_loadfactor, 0)
                            d_tireloadlist(3) = FormatNumber(41 * d_loadfactor, 0)
                            d_minload = FormatNumber(26 * d_loadfactor, 0)
                            d_maxload = FormatNumber(41 * d_loadfactor, 0)
                        ElseIf s_pressuresplit = "12" Then
                            ReDim d_tireloadlist(3)
                            d_tireloadlist(0) = FormatNumber(26 * d_loadfactor, 0)
                            d_tireloadlist(1) = FormatNumber(31 * d_loadfactor, 0)
                            d_tireloadlist(2) = FormatNumber(36 * d_loadfactor, 0)
                            d_tireloadlist(3) = FormatNumber(41 * d_loadfactor, 0)
                            d_minload = FormatNumber(26 * d_loadfactor, 0)
                            d_maxload = FormatNumber(41 * d_loadfactor, 0)
                        End If

                    ElseIf s_measurementdevice = "D" Then
                        ' Codes "02", "05", "08" and "13" all give the same list for device "D",
                        ' and device "U" accepts exactly the same four codes.
                        If s_pressuresplit = "02" Then
                            ReDim d_tireloadlist(3)
                            ' Device "D" starts at 4.45 times d_loadfactor; after rounding to a
                            ' whole number, d_loadfactor = 1 gives 4 and d_loadfactor = 2 gives 9
                            ' (from 8.9), followed by 25, 31 and 36 scaled the same way.
                            d_tireloadlist(0) = FormatNumber(4.45 * d_loadfactor, 0)
                            d_tireloadlist(1) = FormatNumber(25 * d_loadfactor, 0)
                            d_tireloadlist(2) = FormatNumber(31 * d_loadfactor, 0)
                            d_tireloadlist(3) = FormatNumber(36 * d_loadfactor, 0)
                            d_minload = FormatNumber(4.45 * d_loadfactor, 0)
                            d_maxload = FormatNumber(36 * d_loadfactor, 0)
                        ElseIf s_pressuresplit = "05" Then
                            ReDim d_tireloadlist(3)
                            d_tireloadlist(0) = FormatNumber(4.45 * d_loadfactor, 0)
                            d_tireloadlist(1) = FormatNumber(25 * d_loadfactor, 0)
                            d_tireloadlist(2) = FormatNumber(31 * d_loadfactor, 0)
                            d_tireloadlist(3) = FormatNumber(36 * d_loadfactor, 0)
                            d_minload = FormatNumber(4.45 * d_loadfactor, 0)
                            d_maxload = FormatNumber(36 * d_loadfactor, 0)
                        ElseIf s_pressuresplit = "08" Then
                            ReDim d_tireloadlist(3)
                            d_tireloadlist(0) = FormatNumber(4.45 * d_loadfactor, 0)
                            d_tireloadlist(1) = FormatNumber(25 * d_loadfactor, 0)
                            d_tireloadlist(2) = FormatNumber(31 * d_loadfactor, 0)
                            d_tireloadlist(3) = FormatNumber(36 * d_loadfactor, 0)
                            d_minload = FormatNumber(4.45 * d_loadfactor, 0)
                            d_maxload = FormatNumber(36 * d_loadfactor, 0)
                        ElseIf s_pressuresplit = "13" Then
                            ReDim d_tireloadlist(3)
                            d_tireloadlist(0) = FormatNumber(4.45 * d_loadfactor, 0)
                            d_tireloadlist(1) = FormatNumber(25 * d_loadfactor, 0)
                            d_tireloadlist(2) = FormatNumber(31 * d_loadfactor, 0)
                            d_tireloadlist(3) = FormatNumber(36 * d_loadfactor, 0)
                            d_minload = FormatNumber(4.45 * d_loadfactor, 0)
                            d_maxload = FormatNumber(36 * d_loadfactor, 0)
                        End If

                    ElseIf s_measurementdevice = "U" Then
                        If s_pressuresplit = "02" Then
                            ReDim d_tireloadlist(3)
                            ' Device "U" starts at 8 and then lists 26, 31 and 36, so with
                            ' d_loadfactor = 1 d_minload is 8 and d_maxload is 36.
                            d_tireloadlist(0) = FormatNumber(8 * d_loadfactor, 0)
                            d_tireloadlist(1) = FormatNumber(26 * d_loadfactor, 0)
                            d_tireloadlist(2) = FormatNumber(31 * d_loadfactor, 0)
                            d_tireloadlist(3) = FormatNumber(36 * d_loadfactor, 0)
                            d_minload = FormatNumber(8 * d_loadfactor, 0)
                            d_maxload = FormatNumber(36 * d_loadfactor, 0)
                        ElseIf s_pressuresplit = "05" Then
                            ReDim d_tireloadlist(3)
                            d_tireloadlist(0) = FormatNumber(8 * d_loadfactor, 0)
                            d_tireloadlist(1) = FormatNumber(26 * d_loadfactor, 0)
                            d_tireloadlist(2) = FormatNumber(31 * d_loadfactor, 0)
                            d_tireloadlist(3) = FormatNumber(36 * d_loadfactor, 0)
                            d_minload = FormatNumber(8 * d_loadfactor, 0)
                            d_maxload = FormatNumber(36 * d_loadfactor, 0)
                        ElseIf s_pressuresplit = "08" Then
                            ReDim d_tireloadlist(3)
                            d_tireloadlist(0) = FormatNumber(8 * d_loadfactor, 0)
                            d_tireloadlist(1) = FormatNumber(26 * d_loadfactor, 0)
                            d_tireloadlist(2) = FormatNumber(31 * d_loadfactor, 0)
                            d_tireloadlist(3) = FormatNumber(36 * d_loadfactor, 0)
                            d_minload = FormatNumber(8 * d_loadfactor, 0)
                            d_maxload = FormatNumber(36 * d_loadfactor, 0)
                        ElseIf s_pressuresplit = "13" Then
                            ReDim d_tireloadlist(3)
                            d_tireloadlist(0) = FormatNumber(8 * d_loadfactor, 0)
                            d_tireloadlist(1) = FormatNumber(26 * d_loadfactor, 0)
                            d_tireloadlist(2) = FormatNumber(31 * d_loadfactor, 0)
                            d_tireloadlist(3) = FormatNumber(36 * d_loadfactor, 0)
                            d_minload = FormatNumber(8 * d_loadfactor, 0)
                            d_maxload = FormatNumber(36 * d_loadfactor, 0)
                        End If

                    End If
                ElseIf s_tiretypeno = "6" Then
                    ' Tire type "6" matches type "4" for codes "09", "14", "16" and "18"; only
                    ' code "04" differs, giving 36, 46 and 56 instead of 26, 36 and 56.
                    If s_pressuresplit = "04" Then
                        ReDim d_tireloadlist(2)
                        d_tireloadlist(0) = FormatNumber(36 * d_loadfactor, 0)
                        d_tireloadlist(1) = FormatNumber(46 * d_loadfactor, 0)
                        d_tireloadlist(2) = FormatNumber(56 * d_loadfactor, 0)
                        d_minload = FormatNumber(36 * d_loadfactor, 0)
                        d_maxload = FormatNumber(56 * d_loadfactor, 0)
                    ElseIf s_pressuresplit = "09" Then
                        ReDim d_tireloadlist(3)
                        d_tireloadlist(0) = FormatNumber(36 * d_loadfactor, 0)
                        d_tireloadlist(1) = FormatNumber(43 * d_loadfactor, 0)
                        d_tireloadlist(2) = FormatNumber(46 * d_loadfactor, 0)
                        d_tireloadlist(3) = FormatNumber(56 * d_loadfactor, 0)
                        d_minload = FormatNumber(36 * d_loadfactor, 0)
                        d_maxload = FormatNumber(56 * d_loadfactor, 0)
                    ElseIf s_pressuresplit = "14" Then
                        ReDim d_tireloadlist(0)
                        d_tireloadlist(0) = FormatNumber(48 * d_loadfactor, 0)
                        d_minload = FormatNumber(48 * d_loadfactor, 0)
                        d_maxload = FormatNumber(48 * d_loadfactor, 0)
                    ElseIf s_pressuresplit = "16" Then
                        ReDim d_tireloadlist(2)
                        d_tireloadlist(0) = FormatNumber(36 * d_loadfactor, 0)
                        d_tireloadlist(1) = FormatNumber(46 * d_loadfactor, 0)
                        d_tireloadlist(2) = FormatNumber(56 * d_loadfactor, 0)
                        d_minload = FormatNumber(36 * d_loadfactor, 0)
                        d_maxload = FormatNumber(56 * d_loadfactor, 0)
                    ElseIf s_pressuresplit = "18" Then
                        ReDim d_tireloadlist(2)
                        d_tireloadlist(0) = FormatNumber(36 * d_loadfactor, 0)
                        d_tireloadlist(1) = FormatNumber(46 * d_loadfactor, 0)
                        d_tireloadlist(2) = FormatNumber(56 * d_loadfactor, 0)
                        d_minload = FormatNumber(36 * d_loadfactor, 0)
                        d_maxload = FormatNumber(56 * d_loadfactor, 0)
                    End If

                End If

                ' Items.Clear already drops the selection in the branches that rebuilt lbSpeed;
                ' setting -1 again also covers the case where no speed branch ran, so lbSpeed is
                ' re-enabled with no speed chosen.
                lbSpeed.SelectedIndex = -1
                lbSpeed.Enabled = True

                ' When i_friccondition is 0, every downward-load friction option is switched off
                ' and emptied on each pressure change; for any other value these controls are left
                ' exactly as they were.
                If i_friccondition = 0 Then
                    gbFricDLoad.Enabled = False
                    chbRollFricDLoad.Enabled = False
                    chbRollFricDLoadD.Enabled = False
                    chbRollFricDLoadV.Enabled = False
                    ' The boxes end both disabled and unchecked; setting Checked to False raises
                    ' CheckedChanged for any box that was checked.
                    chbRollFricDLoad.Checked = False
                    chbRollFricDLoadD.Checked = False
                    chbRollFricDLoadV.Checked = False

                    ' chbBrackFriULoad is unchecked and disabled along with the roll-friction
                    ' boxes, so no friction option stays selected under this condition.
                    chbBrackFriULoad.Checked = False
                    chbBrackFriULoad.Enabled = False

                    ' Both text boxes are emptied as well as disabled, so any value typed earlier
                    ' is discarded rather than kept behind a disabled control.
                    txtRollFricDLoadV.Text = ""
                    txtRollFricDLoadV.Enabled = False

                    txtBrakeFricDLoadV.Text = ""
                    txtBrakeFricDLoadV.Enabled = False
                End If
            End If
        End If
    End Sub

End Class
