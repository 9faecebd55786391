' Validates the Y and Z bounds and the M and N segment counts of dynamic response-point arrays,
' stores accepted values into parallel per-array fields indexed by i_selectedArray, and enables
' btnOK only when every array and every point cell is complete. Each bound box's TextChanged
' handler checks its pair, colours boxes black or red and sets one of six 0/1 flags for the
' selected array (i_a Ymin, i_b Zmin, i_c Ymax, i_d Zmax, i_e N, i_f M). When a bound pair
' collapses to one value, the handler forces the matching count to a read-only 0 and flips
' ReadOnly so that the M or N handler reruns SegmentsCheck, since those handlers also listen to
' ReadOnlyChanged. After every change the flags of all arrays are summed and the OK button and tab
' page are updated, either inline or through ArrayOKCheck. Adding or deleting an array resizes all
' per-array fields together and renumbers the list, so their lengths must stay equal to the number
' of list entries.
Partial Public Class frm13ResPointsDynamic
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on each edit of Ymin for the selected array. A pass stores the text into that array's
    ''' fields and sets i_a to 1, and a fail turns Ymin red and sets i_a to 0. Only i_a is cleared
    ''' on failure, so Ymax keeps the flag its own handler set. When Ymax is not yet a number, Ymin
    ''' is accepted alone, so the bounds can be typed in either order.
    ''' </summary>
    Private Sub txtResDynamicDArrayOriginYmin_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResDynamicDArrayOriginYmin.TextChanged
        Dim i As Integer
        If IsNumeric(txtResDynamicDArrayOriginYmin.Text) Then
            If IsNumeric(txtResDynamicDArrayOriginYmax.Text) Then
                If IsNumeric(txtResDynamicDArrayOriginZmin.Text) And IsNumeric(txtResDynamicDArrayOriginZmax.Text) Then
                    ' A single Z value means the array runs along Y only, so N must be 0 and
                    ' read-only while M stays editable. Example: Zmin 5 and Zmax 5 force N to 0.
                    If CDbl(txtResDynamicDArrayOriginZmin.Text) = CDbl(txtResDynamicDArrayOriginZmax.Text) Then
                        txtResDynamicDArrayN.Text = "0"
                        ' Setting False then True makes ReadOnlyChanged fire even if N was already
                        ' read-only, so the N handler reruns SegmentsCheck and ends by accepting
                        ' the forced 0 under the read-only rule.
                        txtResDynamicDArrayN.ReadOnly = False
                        txtResDynamicDArrayN.ReadOnly = True
                        ' The reverse toggle leaves M editable and makes its handler recheck M
                        ' against the current Y bounds.
                        txtResDynamicDArrayM.ReadOnly = True
                        txtResDynamicDArrayM.ReadOnly = False
                        ' With one Z value, Y must be a true range, because Ymin = Ymax would make
                        ' the array a single point and falls to the failing branch. Example: Y
                        ' 2..2 with Z 5..5 turns Ymin red.
                        If CDbl(txtResDynamicDArrayOriginYmax.Text) > CDbl(txtResDynamicDArrayOriginYmin.Text) Then
                            ' All four bounds are stored and flagged together because all were
                            ' just checked; the Z pair is known to be equal from the test above.
                            d_resdydymin(i_selectedArray) = txtResDynamicDArrayOriginYmin.Text
                            txtResDynamicDArrayOriginYmin.ForeColor = Drawing.Color.Black
                            i_a(i_selectedArray) = 1
                            d_resdydymax(i_selectedArray) = txtResDynamicDArrayOriginYmax.Text
                            txtResDynamicDArrayOriginYmax.ForeColor = Drawing.Color.Black
                            i_c(i_selectedArray) = 1
                            d_resdydzmin(i_selectedArray) = txtResDynamicDArrayOriginZmin.Text
                            txtResDynamicDArrayOriginZmin.ForeColor = Drawing.Color.Black
                            i_b(i_selectedArray) = 1
                            d_resdydzmax(i_selectedArray) = txtResDynamicDArrayOriginZmax.Text
                            txtResDynamicDArrayOriginZmax.ForeColor = Drawing.Color.Black
                            i_d(i_selectedArray) = 1
                        Else
                            ' Ymax is left untouched, so its colour and i_c keep what its own
                            ' handler last set.
                            txtResDynamicDArrayOriginYmin.ForeColor = Drawing.Color.Red
                            i_a(i_selectedArray) = 0
                        End If
                    Else
                        ' Z has two different values, so only the Y pair is judged here, and the Z
                        ' flags stay as the Z handlers set them.
                        If CDbl(txtResDynamicDArrayOriginYmax.Text) > CDbl(txtResDynamicDArrayOriginYmin.Text) Then
                            d_resdydymin(i_selectedArray) = txtResDynamicDArrayOriginYmin.Text
                            txtResDynamicDArrayOriginYmin.ForeColor = Drawing.Color.Black
                            i_a(i_selectedArray) = 1
                            d_resdydymax(i_selectedArray) = txtResDynamicDArrayOriginYmax.Text
                            txtResDynamicDArrayOriginYmax.ForeColor = Drawing.Color.Black
                            i_c(i_selectedArray) = 1
                            ' The True-then-False toggle fires ReadOnlyChanged so that M is
                            ' rechecked. A read-only 0 left over from an earlier single-Y state
                            ' now fails until a count above 0 is typed.
                            txtResDynamicDArrayM.ReadOnly = True
                            txtResDynamicDArrayM.ReadOnly = False
                        ElseIf CDbl(txtResDynamicDArrayOriginYmax.Text) = CDbl(txtResDynamicDArrayOriginYmin.Text) Then
                            d_resdydymin(i_selectedArray) = txtResDynamicDArrayOriginYmin.Text
                            txtResDynamicDArrayOriginYmin.ForeColor = Drawing.Color.Black
                            i_a(i_selectedArray) = 1
                            d_resdydymax(i_selectedArray) = txtResDynamicDArrayOriginYmax.Text
                            txtResDynamicDArrayOriginYmax.ForeColor = Drawing.Color.Black
                            i_c(i_selectedArray) = 1
                            ' The text is set before the toggle so that the ReadOnlyChanged check
                            ' already sees 0.
                            txtResDynamicDArrayM.Text = "0"
                            txtResDynamicDArrayM.ReadOnly = False
                            txtResDynamicDArrayM.ReadOnly = True
                        Else
                            ' Ymin above Ymax fails, and only the Ymin side is marked.
                            txtResDynamicDArrayOriginYmin.ForeColor = Drawing.Color.Red
                            i_a(i_selectedArray) = 0
                        End If
                        ' N is made editable on every path through this branch, because Z is not a
                        ' single value here.
                        txtResDynamicDArrayN.ReadOnly = True
                        txtResDynamicDArrayN.ReadOnly = False
                    End If
                Else
                    ' The Z bounds are missing or not numeric, so the Y pair is judged alone, and
                    ' N is released at the end because nothing forces it to 0.
                    If CDbl(txtResDynamicDArrayOriginYmax.Text) > CDbl(txtResDynamicDArrayOriginYmin.Text) Then
                        d_resdydymin(i_selectedArray) = txtResDynamicDArrayOriginYmin.Text
                        txtResDynamicDArrayOriginYmin.ForeColor = Drawing.Color.Black
                        i_a(i_selectedArray) = 1
                        d_resdydymax(i_selectedArray) = txtResDynamicDArrayOriginYmax.Text
                        txtResDynamicDArrayOriginYmax.ForeColor = Drawing.Color.Black
                        i_c(i_selectedArray) = 1
                        ' M is only made editable here, without the double toggle, so
                        ' ReadOnlyChanged fires only if M was read-only before.
                        txtResDynamicDArrayM.ReadOnly = False
                    ElseIf CDbl(txtResDynamicDArrayOriginYmax.Text) = CDbl(txtResDynamicDArrayOriginYmin.Text) Then
                        d_resdydymin(i_selectedArray) = txtResDynamicDArrayOriginYmin.Text
                        txtResDynamicDArrayOriginYmin.ForeColor = Drawing.Color.Black
                        i_a(i_selectedArray) = 1
                        d_resdydymax(i_selectedArray) = txtResDynamicDArrayOriginYmax.Text
                        txtResDynamicDArrayOriginYmax.ForeColor = Drawing.Color.Black
                        i_c(i_selectedArray) = 1
                        txtResDynamicDArrayM.Text = "0"
                        txtResDynamicDArrayM.ReadOnly = False
                        txtResDynamicDArrayM.ReadOnly = True
                    Else
                        txtResDynamicDArrayOriginYmin.ForeColor = Drawing.Color.Red
                        i_a(i_selectedArray) = 0
                    End If
                    txtResDynamicDArrayN.ReadOnly = True
                    txtResDynamicDArrayN.ReadOnly = False
                End If
            Else
                ' Ymax is still empty or not a number, so Ymin is stored by itself and flagged.
                ' The pair is checked once the Ymax handler sees both numbers.
                d_resdydymin(i_selectedArray) = txtResDynamicDArrayOriginYmin.Text
                txtResDynamicDArrayOriginYmin.ForeColor = Drawing.Color.Black
                i_a(i_selectedArray) = 1
            End If
        Else
            ' Empty or non-numeric text, such as the clearing done by Delete, fails and clears
            ' i_a.
            txtResDynamicDArrayOriginYmin.ForeColor = Drawing.Color.Red
            i_a(i_selectedArray) = 0
        End If

        ' Counts the arrays whose six flags are all 1. The loop runs to i_noofarray - 1, so every
        ' flag field must have at least that many slots.
        i_okenabled = 0
        For i = 0 To i_noofarray - 1
            If i_a(i) + i_b(i) + i_c(i) + i_d(i) + i_e(i) + i_f(i) = 6 Then
                i_okenabled = i_okenabled + 1
            End If
        Next i
        ' A nonzero Globvar_frm01.iANALYSIS keeps OK disabled whatever has been entered.
        If Globvar_frm01.iANALYSIS = 0 Then
            If (i_noofarray > 0) Or (i_noofcell > 0) Then
                ' totalcountblackcell is compared with i_noofcell in the same way that i_okenabled
                ' is compared with i_noofarray, so both sides must be complete. Example: with 2
                ' arrays, 1 of them complete, and all cells matching, OK stays off and tab page 0
                ' is selected.
                If (i_okenabled = i_noofarray) And (totalcountblackcell = i_noofcell) Then
                    btnOK.Enabled = True
                Else
                    ' When both sides are incomplete, OK stays off and no tab is switched.
                    If (i_okenabled <> i_noofarray) And (totalcountblackcell <> i_noofcell) Then
                        btnOK.Enabled = False
                    Else
                        ' When exactly one side is incomplete, the tab page for that side is
                        ' selected.
                        If (i_okenabled <> i_noofarray) And (totalcountblackcell = i_noofcell) Then
                            btnOK.Enabled = False
                            tcResponseDynamic.TabPages.Item(0).Select()
                        End If
                        If (i_okenabled = i_noofarray) And (totalcountblackcell <> i_noofcell) Then
                            btnOK.Enabled = False
                            tcResponseDynamic.TabPages.Item(1).Select()
                        End If
                    End If
                End If
            Else
                ' With no arrays and no cells there is nothing to confirm, so OK is off.
                If (i_noofarray = 0) And (i_noofcell = 0) Then
                    btnOK.Enabled = False
                End If
            End If
        Else
            btnOK.Enabled = False
        End If
        ' Focus returns to Ymin because the M and N handlers, run by the ReadOnly toggles, each
        ' focus their own box.
        txtResDynamicDArrayOriginYmin.Focus()
    End Sub

    Private Sub txtResDynamicDArrayOriginZmin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtResDynamicDArrayOriginZmin.MouseDown
        ' Clicking the box shows the bound rule at once, without waiting for hover.
        ToolTip1.Show("Zmax >= Zmin", txtResDynamicDArrayOriginZmin)
    End Sub

    ''' <summary>
    ''' Mirrors the Ymin handler with the axes swapped. A single Y value forces M to a read-only 0
    ''' while N stays editable, and a failed check turns Zmin red and clears i_b.
    ''' </summary>
    Private Sub txtResDynamicDArrayOriginZmin_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResDynamicDArrayOriginZmin.TextChanged
        Dim i As Integer
        If IsNumeric(txtResDynamicDArrayOriginZmin.Text) Then
            If IsNumeric(txtResDynamicDArrayOriginZmax.Text) Then
                If IsNumeric(txtResDynamicDArrayOriginYmin.Text) And IsNumeric(txtResDynamicDArrayOriginYmax.Text) Then
                    ' Example: Ymin 4 and Ymax 4 with Zmin 0 and Zmax 6 store all four bounds,
                    ' while Zmin 6 and Zmax 6 would make a point, so Zmin fails.
                    If CDbl(txtResDynamicDArrayOriginYmin.Text) = CDbl(txtResDynamicDArrayOriginYmax.Text) Then
                        txtResDynamicDArrayM.Text = "0"
                        txtResDynamicDArrayM.ReadOnly = False
                        txtResDynamicDArrayM.ReadOnly = True
                        txtResDynamicDArrayN.ReadOnly = True
                        txtResDynamicDArrayN.ReadOnly = False
                        If CDbl(txtResDynamicDArrayOriginZmax.Text) > CDbl(txtResDynamicDArrayOriginZmin.Text) Then
                            d_resdydzmin(i_selectedArray) = txtResDynamicDArrayOriginZmin.Text
                            txtResDynamicDArrayOriginZmin.ForeColor = Drawing.Color.Black
                            i_b(i_selectedArray) = 1
                            d_resdydzmax(i_selectedArray) = txtResDynamicDArrayOriginZmax.Text
                            txtResDynamicDArrayOriginZmax.ForeColor = Drawing.Color.Black
                            i_d(i_selectedArray) = 1
                            d_resdydymin(i_selectedArray) = txtResDynamicDArrayOriginYmin.Text
                            txtResDynamicDArrayOriginYmin.ForeColor = Drawing.Color.Black
                            i_a(i_selectedArray) = 1
                            d_resdydymax(i_selectedArray) = txtResDynamicDArrayOriginYmax.Text
                            txtResDynamicDArrayOriginYmax.ForeColor = Drawing.Color.Black
                            i_c(i_selectedArray) = 1
                        Else
                            txtResDynamicDArrayOriginZmin.ForeColor = Drawing.Color.Red
                            ' Only the Zmin flag is cleared, and Zmax keeps its own state.
                            i_b(i_selectedArray) = 0
                        End If
                    Else
                        ' Y is a range, so Z is judged alone. A Z range keeps N editable, Zmin =
                        ' Zmax forces N to a read-only 0, and Zmin above Zmax fails.
                        If CDbl(txtResDynamicDArrayOriginZmax.Text) > CDbl(txtResDynamicDArrayOriginZmin.Text) Then
                            d_resdydzmin(i_selectedArray) = txtResDynamicDArrayOriginZmin.Text
                            txtResDynamicDArrayOriginZmin.ForeColor = Drawing.Color.Black
                            i_b(i_selectedArray) = 1
                            d_resdydzmax(i_selectedArray) = txtResDynamicDArrayOriginZmax.Text
                            txtResDynamicDArrayOriginZmax.ForeColor = Drawing.Color.Black
                            i_d(i_selectedArray) = 1
                            txtResDynamicDArrayN.ReadOnly = True
                            txtResDynamicDArrayN.ReadOnly = False
                        ElseIf CDbl(txtResDynamicDArrayOriginZmax.Text) = CDbl(txtResDynamicDArrayOriginZmin.Text) Then
                            d_resdydzmin(i_selectedArray) = txtResDynamicDArrayOriginZmin.Text
                            txtResDynamicDArrayOriginZmin.ForeColor = Drawing.Color.Black
                            i_b(i_selectedArray) = 1
                            d_resdydzmax(i_selectedArray) = txtResDynamicDArrayOriginZmax.Text
                            txtResDynamicDArrayOriginZmax.ForeColor = Drawing.Color.Black
                            i_d(i_selectedArray) = 1
                            ' The 0 is written before the toggle so that the N handler's recheck
                            ' sees it.
                            txtResDynamicDArrayN.Text = "0"
                            txtResDynamicDArrayN.ReadOnly = False
                            txtResDynamicDArrayN.ReadOnly = True
                        Else
                            txtResDynamicDArrayOriginZmin.ForeColor = Drawing.Color.Red
                            i_b(i_selectedArray) = 0
                        End If
                        ' M is released on every path here because Y has two different values.
                        txtResDynamicDArrayM.ReadOnly = True
                        txtResDynamicDArrayM.ReadOnly = False
                    End If
                Else
                    ' The Y bounds are incomplete, so Z is judged alone with the same three
                    ' outcomes.
                    If CDbl(txtResDynamicDArrayOriginZmax.Text) > CDbl(txtResDynamicDArrayOriginZmin.Text) Then
                        d_resdydzmin(i_selectedArray) = txtResDynamicDArrayOriginZmin.Text
                        txtResDynamicDArrayOriginZmin.ForeColor = Drawing.Color.Black
                        i_b(i_selectedArray) = 1
                        d_resdydzmax(i_selectedArray) = txtResDynamicDArrayOriginZmax.Text
                        txtResDynamicDArrayOriginZmax.ForeColor = Drawing.Color.Black
                        i_d(i_selectedArray) = 1
                        txtResDynamicDArrayN.ReadOnly = True
                        txtResDynamicDArrayN.ReadOnly = False
                    ElseIf CDbl(txtResDynamicDArrayOriginZmax.Text) = CDbl(txtResDynamicDArrayOriginZmin.Text) Then
                        d_resdydzmin(i_selectedArray) = txtResDynamicDArrayOriginZmin.Text
                        txtResDynamicDArrayOriginZmin.ForeColor = Drawing.Color.Black
                        i_b(i_selectedArray) = 1
                        d_resdydzmax(i_selectedArray) = txtResDynamicDArrayOriginZmax.Text
                        txtResDynamicDArrayOriginZmax.ForeColor = Drawing.Color.Black
                        i_d(i_selectedArray) = 1
                        txtResDynamicDArrayN.Text = "0"
                        txtResDynamicDArrayN.ReadOnly = False
                        txtResDynamicDArrayN.ReadOnly = True
                    Else
                        txtResDynamicDArrayOriginZmin.ForeColor = Drawing.Color.Red
                        i_b(i_selectedArray) = 0
                    End If
                    txtResDynamicDArrayM.ReadOnly = True
                    txtResDynamicDArrayM.ReadOnly = False
                End If
            Else
                ' Zmax is not yet numeric, so Zmin is accepted by itself.
                d_resdydzmin(i_selectedArray) = txtResDynamicDArrayOriginZmin.Text
                txtResDynamicDArrayOriginZmin.ForeColor = Drawing.Color.Black
                i_b(i_selectedArray) = 1
            End If
        Else
            txtResDynamicDArrayOriginZmin.ForeColor = Drawing.Color.Red
            i_b(i_selectedArray) = 0
        End If

        ' Applies the same completion count and OK rules as ArrayOKCheck, reading the analysis
        ' flag through Globvar_frm01.
        i_okenabled = 0
        For i = 0 To i_noofarray - 1
            If i_a(i) + i_b(i) + i_c(i) + i_d(i) + i_e(i) + i_f(i) = 6 Then
                i_okenabled = i_okenabled + 1
            End If
        Next i
        If Globvar_frm01.iANALYSIS = 0 Then
            If (i_noofarray > 0) Or (i_noofcell > 0) Then
                If (i_okenabled = i_noofarray) And (totalcountblackcell = i_noofcell) Then
                    btnOK.Enabled = True
                Else
                    If (i_okenabled <> i_noofarray) And (totalcountblackcell <> i_noofcell) Then
                        btnOK.Enabled = False
                    Else
                        If (i_okenabled <> i_noofarray) And (totalcountblackcell = i_noofcell) Then
                            btnOK.Enabled = False
                            tcResponseDynamic.TabPages.Item(0).Select()
                        End If
                        If (i_okenabled = i_noofarray) And (totalcountblackcell <> i_noofcell) Then
                            btnOK.Enabled = False
                            tcResponseDynamic.TabPages.Item(1).Select()
                        End If
                    End If
                End If
            Else
                If (i_noofarray = 0) And (i_noofcell = 0) Then
                    btnOK.Enabled = False
                End If
            End If
        Else
            btnOK.Enabled = False
        End If
        ' Focus returns to Zmin after the M or N handler has taken it.
        txtResDynamicDArrayOriginZmin.Focus()
    End Sub

    Private Sub txtResDynamicDArrayOriginYmax_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtResDynamicDArrayOriginYmax.MouseDown
        ' Shows the Y ordering rule when the Ymax box is clicked.
        ToolTip1.Show("Ymax >= Ymin", txtResDynamicDArrayOriginYmax)
    End Sub

    ''' <summary>
    ''' Applies the Ymin checks from the upper bound. A failure turns Ymax red and clears i_c, and
    ''' when Ymin is not yet numeric Ymax is stored alone.
    ''' </summary>
    Private Sub txtResDynamicDArrayOriginYmax_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResDynamicDArrayOriginYmax.TextChanged
        Dim i As Integer
        If IsNumeric(txtResDynamicDArrayOriginYmax.Text) Then
            If IsNumeric(txtResDynamicDArrayOriginYmin.Text) Then
                If IsNumeric(txtResDynamicDArrayOriginZmin.Text) And IsNumeric(txtResDynamicDArrayOriginZmax.Text) Then
                    ' Example: Zmin 2 and Zmax 2 with Ymin 0 and Ymax 8 store all four bounds, N
                    ' becomes a read-only 0, and M stays editable.
                    If CDbl(txtResDynamicDArrayOriginZmin.Text) = CDbl(txtResDynamicDArrayOriginZmax.Text) Then
                        txtResDynamicDArrayN.Text = "0"
                        txtResDynamicDArrayN.ReadOnly = False
                        txtResDynamicDArrayN.ReadOnly = True
                        txtResDynamicDArrayM.ReadOnly = True
                        txtResDynamicDArrayM.ReadOnly = False
                        If CDbl(txtResDynamicDArrayOriginYmax.Text) > CDbl(txtResDynamicDArrayOriginYmin.Text) Then
                            d_resdydymin(i_selectedArray) = txtResDynamicDArrayOriginYmin.Text
                            txtResDynamicDArrayOriginYmin.ForeColor = Drawing.Color.Black
                            i_a(i_selectedArray) = 1
                            d_resdydymax(i_selectedArray) = txtResDynamicDArrayOriginYmax.Text
                            txtResDynamicDArrayOriginYmax.ForeColor = Drawing.Color.Black
                            i_c(i_selectedArray) = 1
                            d_resdydzmin(i_selectedArray) = txtResDynamicDArrayOriginZmin.Text
                            txtResDynamicDArrayOriginZmin.ForeColor = Drawing.Color.Black
                            i_b(i_selectedArray) = 1
                            d_resdydzmax(i_selectedArray) = txtResDynamicDArrayOriginZmax.Text
                            txtResDynamicDArrayOriginZmax.ForeColor = Drawing.Color.Black
                            i_d(i_selectedArray) = 1
                        Else
                            txtResDynamicDArrayOriginYmax.ForeColor = Drawing.Color.Red
                            ' Only i_c drops to 0, so the array stays incomplete until Ymax is
                            ' valid again.
                            i_c(i_selectedArray) = 0
                        End If
                    Else
                        ' Ymax is stored before Ymin, but both are assigned in the same branch, so
                        ' the stored result is the same as in the Ymin handler.
                        If CDbl(txtResDynamicDArrayOriginYmax.Text) > CDbl(txtResDynamicDArrayOriginYmin.Text) Then
                            d_resdydymax(i_selectedArray) = txtResDynamicDArrayOriginYmax.Text
                            txtResDynamicDArrayOriginYmax.ForeColor = Drawing.Color.Black
                            i_c(i_selectedArray) = 1
                            d_resdydymin(i_selectedArray) = txtResDynamicDArrayOriginYmin.Text
                            txtResDynamicDArrayOriginYmin.ForeColor = Drawing.Color.Black
                            i_a(i_selectedArray) = 1
                            txtResDynamicDArrayM.ReadOnly = True
                            txtResDynamicDArrayM.ReadOnly = False
                        ElseIf CDbl(txtResDynamicDArrayOriginYmax.Text) = CDbl(txtResDynamicDArrayOriginYmin.Text) Then
                            d_resdydymax(i_selectedArray) = txtResDynamicDArrayOriginYmax.Text
                            txtResDynamicDArrayOriginYmax.ForeColor = Drawing.Color.Black
                            i_c(i_selectedArray) = 1
                            d_resdydymin(i_selectedArray) = txtResDynamicDArrayOriginYmin.Text
                            txtResDynamicDArrayOriginYmin.ForeColor = Drawing.Color.Black
                            i_a(i_selectedArray) = 1
                            txtResDynamicDArrayM.Text = "0"
                            txtResDynamicDArrayM.ReadOnly = False
                            txtResDynamicDArrayM.ReadOnly = True
                        Else
                            txtResDynamicDArrayOriginYmax.ForeColor = Drawing.Color.Red
                            i_c(i_selectedArray) = 0
                        End If
                        txtResDynamicDArrayN.ReadOnly = True
                        txtResDynamicDArrayN.ReadOnly = False
                    End If
                Else
                    ' N is released before the Y check, so its handler runs against the M text as
                    ' it was before any forced 0.
                    txtResDynamicDArrayN.ReadOnly = True
                    txtResDynamicDArrayN.ReadOnly = False
                    If CDbl(txtResDynamicDArrayOriginYmax.Text) > CDbl(txtResDynamicDArrayOriginYmin.Text) Then
                        d_resdydymax(i_selectedArray) = txtResDynamicDArrayOriginYmax.Text
                        txtResDynamicDArrayOriginYmax.ForeColor = Drawing.Color.Black
                        i_c(i_selectedArray) = 1
                        d_resdydymin(i_selectedArray) = txtResDynamicDArrayOriginYmin.Text
                        txtResDynamicDArrayOriginYmin.ForeColor = Drawing.Color.Black
                        i_a(i_selectedArray) = 1
                        txtResDynamicDArrayM.ReadOnly = True
                        txtResDynamicDArrayM.ReadOnly = False
                    ElseIf CDbl(txtResDynamicDArrayOriginYmax.Text) = CDbl(txtResDynamicDArrayOriginYmin.Text) Then
                        d_resdydymax(i_selectedArray) = txtResDynamicDArrayOriginYmax.Text
                        txtResDynamicDArrayOriginYmax.ForeColor = Drawing.Color.Black
                        i_c(i_selectedArray) = 1
                        d_resdydymin(i_selectedArray) = txtResDynamicDArrayOriginYmin.Text
                        txtResDynamicDArrayOriginYmin.ForeColor = Drawing.Color.Black
                        i_a(i_selectedArray) = 1
                        txtResDynamicDArrayM.Text = "0"
                        txtResDynamicDArrayM.ReadOnly = False
                        txtResDynamicDArrayM.ReadOnly = True
                    Else
                        txtResDynamicDArrayOriginYmax.ForeColor = Drawing.Color.Red
                        ' Ymax below Ymin fails without touching Ymin's colour or i_a.
                        i_c(i_selectedArray) = 0
                    End If
                End If
            Else
                ' Ymin is not yet numeric, so Ymax is stored by itself.
                d_resdydymax(i_selectedArray) = txtResDynamicDArrayOriginYmax.Text
                txtResDynamicDArrayOriginYmax.ForeColor = Drawing.Color.Black
                i_c(i_selectedArray) = 1
            End If
        Else
            txtResDynamicDArrayOriginYmax.ForeColor = Drawing.Color.Red
            i_c(i_selectedArray) = 0
        End If

        i_okenabled = 0
        For i = 0 To i_noofarray - 1
            If i_a(i) + i_b(i) + i_c(i) + i_d(i) + i_e(i) + i_f(i) = 6 Then
                i_okenabled = i_okenabled + 1
            End If
        Next i
        ' A nonzero analysis flag disables OK regardless of the counts.
        If Globvar_frm01.iANALYSIS = 0 Then
            If (i_noofarray > 0) Or (i_noofcell > 0) Then
                If (i_okenabled = i_noofarray) And (totalcountblackcell = i_noofcell) Then
                    btnOK.Enabled = True
                Else
                    If (i_okenabled <> i_noofarray) And (totalcountblackcell <> i_noofcell) Then
                        btnOK.Enabled = False
                    Else
                        If (i_okenabled <> i_noofarray) And (totalcountblackcell = i_noofcell) Then
                            btnOK.Enabled = False
                            tcResponseDynamic.TabPages.Item(0).Select()
                        End If
                        If (i_okenabled = i_noofarray) And (totalcountblackcell <> i_noofcell) Then
                            btnOK.Enabled = False
                            tcResponseDynamic.TabPages.Item(1).Select()
                        End If
                    End If
                End If
            Else
                If (i_noofarray = 0) And (i_noofcell = 0) Then
                    btnOK.Enabled = False
                End If
            End If
        Else
            btnOK.Enabled = False
        End If
        ' Focus returns to Ymax after the M or N handler took it.
        txtResDynamicDArrayOriginYmax.Focus()
    End Sub

    Private Sub txtResDynamicDArrayOriginZmax_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtResDynamicDArrayOriginZmax.MouseDown
        ' Shows the Z ordering rule when the Zmax box is clicked.
        ToolTip1.Show("Zmax >= Zmin", txtResDynamicDArrayOriginZmax)
    End Sub

    ''' <summary>
    ''' Mirror of the Ymax handler for the upper Z bound: a failed check marks Zmax red and clears
    ''' i_d.
    ''' </summary>
    Private Sub txtResDynamicDArrayOriginZmax_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResDynamicDArrayOriginZmax.TextChanged

        If IsNumeric(txtResDynamicDArrayOriginZmax.Text) Then
            If IsNumeric(txtResDynamicDArrayOriginZmin.Text) Then
                If IsNumeric(txtResDynamicDArrayOriginYmin.Text) And IsNumeric(txtResDynamicDArrayOriginYmax.Text) Then
                    ' A single Y value makes the array run along Z, so M becomes a read-only 0, N
                    ' stays editable, and Z must then be a true range.
                    If CDbl(txtResDynamicDArrayOriginYmin.Text) = CDbl(txtResDynamicDArrayOriginYmax.Text) Then
                        txtResDynamicDArrayM.Text = "0"
                        txtResDynamicDArrayM.ReadOnly = False
                        txtResDynamicDArrayM.ReadOnly = True
                        txtResDynamicDArrayN.ReadOnly = True
                        txtResDynamicDArrayN.ReadOnly = False
                        ' Example: Zmin 1 and Zmax 9 store all four bounds, while Zmin 9 and Zmax
                        ' 9 with Y 4..4 fail and turn Zmax red.
                        If CDbl(txtResDynamicDArrayOriginZmax.Text) > CDbl(txtResDynamicDArrayOriginZmin.Text) Then
                            d_resdydzmin(i_selectedArray) = txtResDynamicDArrayOriginZmin.Text
                            txtResDynamicDArrayOriginZmin.ForeColor = Color.Black
                            i_b(i_selectedArray) = 1
                            d_resdydzmax(i_selectedArray) = txtResDynamicDArrayOriginZmax.Text
                            txtResDynamicDArrayOriginZmax.ForeColor = Color.Black
                            i_d(i_selectedArray) = 1
                            d_resdydymin(i_selectedArray) = txtResDynamicDArrayOriginYmin.Text
                            txtResDynamicDArrayOriginYmin.ForeColor = Color.Black
                            i_a(i_selectedArray) = 1
                            d_resdydymax(i_selectedArray) = txtResDynamicDArrayOriginYmax.Text
                            txtResDynamicDArrayOriginYmax.ForeColor = Color.Black
                            i_c(i_selectedArray) = 1
                        Else
                            txtResDynamicDArrayOriginZmax.ForeColor = Color.Red
                            ' Only i_d is cleared, so Zmin keeps its flag.
                            i_d(i_selectedArray) = 0
                        End If
                    Else
                        ' Y varies, so only Z is judged, and the Y flags stay as their handlers
                        ' set them.
                        If CDbl(txtResDynamicDArrayOriginZmax.Text) > CDbl(txtResDynamicDArrayOriginZmin.Text) Then
                            d_resdydzmax(i_selectedArray) = txtResDynamicDArrayOriginZmax.Text
                            txtResDynamicDArrayOriginZmax.ForeColor = Color.Black
                            i_d(i_selectedArray) = 1
                            d_resdydzmin(i_selectedArray) = txtResDynamicDArrayOriginZmin.Text
                            txtResDynamicDArrayOriginZmin.ForeColor = Color.Black
                            i_b(i_selectedArray) = 1
                            txtResDynamicDArrayN.ReadOnly = True
                            txtResDynamicDArrayN.ReadOnly = False
                        ElseIf CDbl(txtResDynamicDArrayOriginZmax.Text) = CDbl(txtResDynamicDArrayOriginZmin.Text) Then
                            d_resdydzmax(i_selectedArray) = txtResDynamicDArrayOriginZmax.Text
                            txtResDynamicDArrayOriginZmax.ForeColor = Color.Black
                            i_d(i_selectedArray) = 1
                            d_resdydzmin(i_selectedArray) = txtResDynamicDArrayOriginZmin.Text
                            txtResDynamicDArrayOriginZmin.ForeColor = Color.Black
                            i_b(i_selectedArray) = 1
                            ' Z collapses to one value, so N is set to 0 before the toggle makes
                            ' it read-only.
                            txtResDynamicDArrayN.Text = "0"
                            txtResDynamicDArrayN.ReadOnly = False
                            txtResDynamicDArrayN.ReadOnly = True
                        Else
                            txtResDynamicDArrayOriginZmax.ForeColor = Color.Red
                            i_d(i_selectedArray) = 0
                        End If
                        txtResDynamicDArrayM.ReadOnly = True
                        txtResDynamicDArrayM.ReadOnly = False
                    End If
                Else
                    ' M is released first, before N is settled for the Z case.
                    txtResDynamicDArrayM.ReadOnly = True
                    txtResDynamicDArrayM.ReadOnly = False
                    If CDbl(txtResDynamicDArrayOriginZmax.Text) > CDbl(txtResDynamicDArrayOriginZmin.Text) Then
                        d_resdydzmax(i_selectedArray) = txtResDynamicDArrayOriginZmax.Text
                        txtResDynamicDArrayOriginZmax.ForeColor = Color.Black
                        i_d(i_selectedArray) = 1
                        d_resdydzmin(i_selectedArray) = txtResDynamicDArrayOriginZmin.Text
                        txtResDynamicDArrayOriginZmin.ForeColor = Color.Black
                        i_b(i_selectedArray) = 1
                        txtResDynamicDArrayN.ReadOnly = True
                        txtResDynamicDArrayN.ReadOnly = False
                    ElseIf CDbl(txtResDynamicDArrayOriginZmax.Text) = CDbl(txtResDynamicDArrayOriginZmin.Text) Then
                        d_resdydzmax(i_selectedArray) = txtResDynamicDArrayOriginZmax.Text
                        txtResDynamicDArrayOriginZmax.ForeColor = Color.Black
                        i_d(i_selectedArray) = 1
                        d_resdydzmin(i_selectedArray) = txtResDynamicDArrayOriginZmin.Text
                        txtResDynamicDArrayOriginZmin.ForeColor = Color.Black
                        i_b(i_selectedArray) = 1
                        txtResDynamicDArrayN.Text = "0"
                        txtResDynamicDArrayN.ReadOnly = False
                        txtResDynamicDArrayN.ReadOnly = True
                    Else
                        txtResDynamicDArrayOriginZmax.ForeColor = Color.Red
                        i_d(i_selectedArray) = 0
                    End If

                End If
            Else
                ' Zmin is still empty or not a number, so Zmax is kept on its own.
                d_resdydzmax(i_selectedArray) = txtResDynamicDArrayOriginZmax.Text
                txtResDynamicDArrayOriginZmax.ForeColor = Color.Black
                i_d(i_selectedArray) = 1
            End If
        Else
            txtResDynamicDArrayOriginZmax.ForeColor = Color.Red
            i_d(i_selectedArray) = 0
        End If

        ' Uses the shared routine in place of the inline count that the other bound handlers
        ' repeat.
        ArrayOKCheck()
        ' Focus returns to Zmax after any tab page Select in ArrayOKCheck.
        txtResDynamicDArrayOriginZmax.Focus()
    End Sub

    Private Sub txtResDynamicDArrayM_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtResDynamicDArrayM.MouseDown
        ' Clicking the box shows the lower limit for M.
        ToolTip1.Show("M >= 0", txtResDynamicDArrayM)
    End Sub

    Private Sub txtResDynamicDArrayN_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtResDynamicDArrayN.MouseDown
        ToolTip1.Show("N >= 0", txtResDynamicDArrayN)
    End Sub

    ''' <summary>
    ''' M counts the segments along Y. It is checked again when the box's read-only state flips,
    ''' because a zero M on a single Y value passes only while the box is read-only.
    ''' </summary>
    Private Sub txtResDynamicDArrayM_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResDynamicDArrayM.TextChanged, txtResDynamicDArrayM.ReadOnlyChanged
        ' The M box is checked with N as the other count and the Y bounds as its range.
        i_f(i_selectedArray) = SegmentsCheck(txtResDynamicDArrayM, i_resdydm, txtResDynamicDArrayN, txtResDynamicDArrayOriginYmin, txtResDynamicDArrayOriginYmax)
        ArrayOKCheck()
        ' Focus stays on M, which also takes focus here whenever a bound handler toggles M's
        ' ReadOnly.
        txtResDynamicDArrayM.Focus()
    End Sub

    ''' <summary>
    ''' N counts the segments along Z, with the same rules as M.
    ''' </summary>
    Private Sub txtResDynamicDArrayN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResDynamicDArrayN.TextChanged, txtResDynamicDArrayN.ReadOnlyChanged
        ' N is paired with M and the Z bounds.
        i_e(i_selectedArray) = SegmentsCheck(txtResDynamicDArrayN, i_resdydn, txtResDynamicDArrayM, txtResDynamicDArrayOriginZmin, txtResDynamicDArrayOriginZmax)
        ArrayOKCheck()
        txtResDynamicDArrayN.Focus()
    End Sub

    ''' <summary>
    ''' Returns 1 and stores the count for the selected array when it is valid, else 0 with the box
    ''' red. A range (max &gt; min) needs a count above 0, a single value (min = max) only a
    ''' read-only 0, and max &lt; min fails. Without both bounds the two counts may not both be 0.
    ''' </summary>
    Private Function SegmentsCheck(ByVal box As TextBox, ByVal counts() As Integer, ByVal otherbox As TextBox, ByVal minbox As TextBox, ByVal maxbox As TextBox) As Integer
        Dim i_count, i_other As Integer
        Dim d_min, d_max As Double
        Dim b_ok As Boolean = False
        ' A count must parse as a whole number, so text such as "2.5" or "-" leaves b_ok False and
        ' the box turns red.
        If Integer.TryParse(box.Text, i_count) Then
            If Not Integer.TryParse(otherbox.Text, i_other) Then
                ' When the other count is not a whole number, only the sign is checked, so 0
                ' passes here.
                b_ok = i_count >= 0
            ElseIf Double.TryParse(minbox.Text, d_min) And Double.TryParse(maxbox.Text, d_max) Then
                ' Example: Ymin 0 and Ymax 10 with M 4 pass, while M 0 fails.
                If d_max > d_min Then b_ok = i_count > 0
                ' Example: Ymin 3 and Ymax 3 with M 0 pass only while M is read-only, which the
                ' bound handlers set together with the 0. When max is below min, neither test sets
                ' b_ok, so the count fails.
                If d_max = d_min Then b_ok = box.ReadOnly And i_count = 0
            Else
                ' When the bounds cannot be read, a 0 passes only beside a nonzero other count.
                ' Example: M 0 with N 5 passes, and M 0 with N 0 fails.
                b_ok = i_count > 0 Or (i_count = 0 And i_other <> 0)
            End If
        End If
        If b_ok Then
            ' counts is the field's own array, so the count is written into the selected array's
            ' slot. A failed check leaves the previously stored count unchanged.
            counts(i_selectedArray) = i_count
            box.ForeColor = Color.Black
            Return 1
        End If
        ' A failure only recolours the box and returns 0, and the caller stores that 0 as the
        ' flag.
        box.ForeColor = Color.Red
        Return 0
    End Function

    ''' <summary>
    ''' Counts the arrays whose six flags are all 1 and sets OK as the other handlers do: OK needs
    ''' every array complete and every point cell valid; when only one side fails its tab page is
    ''' selected (0 for arrays, 1 for points).
    ''' </summary>
    Private Sub ArrayOKCheck()
        ' Recounts from scratch on each call, so arrays that were reset or removed drop out of the
        ' count.
        i_okenabled = 0
        For i As Integer = 0 To i_noofarray - 1
            If i_a(i) + i_b(i) + i_c(i) + i_d(i) + i_e(i) + i_f(i) = 6 Then i_okenabled = i_okenabled + 1
        Next
        ' A nonzero analysis flag or a form with no arrays and no cells disables OK before any
        ' counts are compared.
        If iANALYSIS <> 0 Or (i_noofarray = 0 And i_noofcell = 0) Then
            btnOK.Enabled = False
        ElseIf i_okenabled = i_noofarray And totalcountblackcell = i_noofcell Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
            ' When both sides are incomplete, neither test holds and no tab is selected.
            If i_okenabled <> i_noofarray And totalcountblackcell = i_noofcell Then tcResponseDynamic.TabPages(0).Select()
            If i_okenabled = i_noofarray And totalcountblackcell <> i_noofcell Then tcResponseDynamic.TabPages(1).Select()
        End If
    End Sub

    ''' <summary>
    ''' Adds an array at the end of the list. Its slot in every per-array field starts at zero, so
    ''' its flags are 0 until all six fields are entered. The list is rebuilt so the arrays are
    ''' numbered by position.
    ''' </summary>
    Private Sub btnResDArrayAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResDArrayAdd.Click
        ' The list still holds only the old arrays, so Count + 1 is the new total. Example: 2
        ' listed arrays give i_noofarray 3 and a new index of 2.
        i_noofarray = lsbArrayList.Items.Count + 1
        ' Every per-array field is grown in one statement so that the indices stay aligned, and
        ' Preserve keeps the values already entered.
        ReDim Preserve s_arrayname(i_noofarray - 1), d_resdydymin(i_noofarray - 1), d_resdydymax(i_noofarray - 1), d_resdydzmin(i_noofarray - 1), d_resdydzmax(i_noofarray - 1), _
            i_resdydm(i_noofarray - 1), i_resdydn(i_noofarray - 1), i_a(i_noofarray - 1), i_b(i_noofarray - 1), i_c(i_noofarray - 1), i_d(i_noofarray - 1), i_e(i_noofarray - 1), i_f(i_noofarray - 1)
        ' Renumbering adds the new list entry and fills the new s_arrayname slot.
        ArrayListRenumber()
        ' Panel2 is enabled once an array exists, and Delete disables it again when none remain.
        Panel2.Enabled = True
        ' Selects the new entry, which is always the last one.
        lsbArrayList.SelectedIndex = i_noofarray - 1
        ' The new array's flags are all 0, so OK goes off until its six entries are valid.
        ArrayOKCheck()
    End Sub

    ''' <summary>
    ''' Deletes the selected array from the list and from every per-array field at the same index.
    ''' The boxes are cleared while the array still has its slots, because clearing them runs their
    ''' handlers on the selected array. The last remaining array is then selected.
    ''' </summary>
    Private Sub btnResDArrayDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResDArrayDelete.Click
        ' Nothing happens when no array is selected.
        If lsbArrayList.SelectedIndex > -1 Then
            ' Each cleared box runs its handler, which turns it red and zeroes its flag for
            ' i_selectedArray before that slot is removed.
            txtResDynamicDArrayOriginYmin.Text = ""
            txtResDynamicDArrayOriginYmax.Text = ""
            txtResDynamicDArrayOriginZmin.Text = ""
            txtResDynamicDArrayOriginZmax.Text = ""
            txtResDynamicDArrayN.Text = ""
            txtResDynamicDArrayM.Text = ""
            ' Each field is replaced by the array that Function13 returns for the same index, so
            ' all fields stay aligned.
            s_arrayname = Function13.SArrayremove(i_selectedArray, s_arrayname)
            d_resdydymin = Function13.DArrayremove(i_selectedArray, d_resdydymin)
            d_resdydymax = Function13.DArrayremove(i_selectedArray, d_resdydymax)
            d_resdydzmin = Function13.DArrayremove(i_selectedArray, d_resdydzmin)
            d_resdydzmax = Function13.DArrayremove(i_selectedArray, d_resdydzmax)
            i_resdydm = Function13.IArrayremove(i_selectedArray, i_resdydm)
            i_resdydn = Function13.IArrayremove(i_selectedArray, i_resdydn)
            i_a = Function13.IArrayremove(i_selectedArray, i_a)
            i_b = Function13.IArrayremove(i_selectedArray, i_b)
            i_c = Function13.IArrayremove(i_selectedArray, i_c)
            i_d = Function13.IArrayremove(i_selectedArray, i_d)
            i_e = Function13.IArrayremove(i_selectedArray, i_e)
            i_f = Function13.IArrayremove(i_selectedArray, i_f)
            ' The list still shows the removed array until it is renumbered, so Count - 1 is the
            ' new total.
            i_noofarray = lsbArrayList.Items.Count - 1
            ' Rebuilds the names and entries from the remaining slots, so later arrays move down
            ' by one. Example: deleting Array 2 of 3 turns the old Array 3 into Array 2.
            ArrayListRenumber()
            Panel2.Enabled = i_noofarray > 0
            ' When arrays remain, the last one is selected. When none remain, no index is set and
            ' Panel2 stays disabled.
            If i_noofarray > 0 Then lsbArrayList.SelectedIndex = i_noofarray - 1
            ' Rechecks OK against the reduced array count.
            ArrayOKCheck()
        End If
    End Sub

    Private Sub btnResDArrayAdd_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnResDArrayAdd.MouseDown
        ' Clicking shows a longer hint at once, and hovering uses the shorter hint registered on
        ' mouse move.
        ToolTip1.Show("Adds an array: enter its Y, Z and segments", btnResDArrayAdd)
    End Sub

    Private Sub btnResDArrayAdd_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnResDArrayAdd.MouseMove
        ' Registers the hover hint on each move over the button.
        ToolTip1.SetToolTip(btnResDArrayAdd, "Adds an array of response points")
    End Sub

    Private Sub btnResDArrayDelete_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnResDArrayDelete.MouseMove
        ' The delete hint is registered the same way, as a hover tip.
        ToolTip1.SetToolTip(btnResDArrayDelete, "Deletes the selected array")
    End Sub

    ''' <summary>
    ''' Clears and rebuilds the list so that entry i is always named "Array " &amp; (i + 1), and
    ''' writes the same names into s_arrayname, which needs at least i_noofarray slots.
    ''' </summary>
    Private Sub ArrayListRenumber()
        lsbArrayList.Items.Clear()
        For i As Integer = 0 To i_noofarray - 1
            lsbArrayList.Items.Add("Array " & (i + 1))
            s_arrayname(i) = "Array " & (i + 1)
        Next
    End Sub

    Private Sub btnCANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCEL.Click
        ' The main form and its tree views are enabled again when this window closes; nothing is
        ' stored.
        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvResults.Enabled = True
        ' No input node is left selected when the main form is enabled again.
        frm01NEW.tvInput.SelectedNode = Nothing
        Me.Dispose()
        Me.Close()
    End Sub

End Class
