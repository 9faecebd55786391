Partial Public Class frm13ResPointsDynamic
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every change to Ymin. It validates the Y pair and stores it for the selected array,
    ''' then recounts the complete arrays and sets OK.
    ''' </summary>
    Private Sub txtResDynamicDArrayOriginYmin_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResDynamicDArrayOriginYmin.TextChanged
        Dim i As Integer
        ' Empty or non-numeric text fails IsNumeric, which turns the box red and clears i_a.
        If IsNumeric(txtResDynamicDArrayOriginYmin.Text) Then
            If IsNumeric(txtResDynamicDArrayOriginYmax.Text) Then
                If IsNumeric(txtResDynamicDArrayOriginZmin.Text) And IsNumeric(txtResDynamicDArrayOriginZmax.Text) Then
                    ' When both Z bounds are numeric and equal, N is forced to "0" and locked, and
                    ' the Y pair must then span a real range.
                    If CDbl(txtResDynamicDArrayOriginZmin.Text) = CDbl(txtResDynamicDArrayOriginZmax.Text) Then
                        txtResDynamicDArrayN.Text = "0"
                        ' Only the second assignment of each ReadOnly pair decides the final
                        ' state: here N ends locked and M editable.
                        txtResDynamicDArrayN.ReadOnly = False
                        txtResDynamicDArrayN.ReadOnly = True
                        txtResDynamicDArrayM.ReadOnly = True
                        txtResDynamicDArrayM.ReadOnly = False
                        ' Strictly greater here, so equal Y bounds are rejected while the Z bounds
                        ' are also equal. For example, Y 0..0 with Z 5..5 turns Ymin red and
                        ' leaves i_a at 0.
                        If CDbl(txtResDynamicDArrayOriginYmax.Text) > CDbl(txtResDynamicDArrayOriginYmin.Text) Then
                            ' The text is converted to Double on assignment, using the same
                            ' culture rules as IsNumeric and CDbl.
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
                            txtResDynamicDArrayOriginYmin.ForeColor = Drawing.Color.Red
                            i_a(i_selectedArray) = 0
                        End If
                    Else
                        If CDbl(txtResDynamicDArrayOriginYmax.Text) > CDbl(txtResDynamicDArrayOriginYmin.Text) Then
                            d_resdydymin(i_selectedArray) = txtResDynamicDArrayOriginYmin.Text
                            txtResDynamicDArrayOriginYmin.ForeColor = Drawing.Color.Black
                            i_a(i_selectedArray) = 1
                            d_resdydymax(i_selectedArray) = txtResDynamicDArrayOriginYmax.Text
                            txtResDynamicDArrayOriginYmax.ForeColor = Drawing.Color.Black
                            i_c(i_selectedArray) = 1
                            txtResDynamicDArrayM.ReadOnly = True
                            txtResDynamicDArrayM.ReadOnly = False
                        ElseIf CDbl(txtResDynamicDArrayOriginYmax.Text) = CDbl(txtResDynamicDArrayOriginYmin.Text) Then
                            d_resdydymin(i_selectedArray) = txtResDynamicDArrayOriginYmin.Text
                            txtResDynamicDArrayOriginYmin.ForeColor = Drawing.Color.Black
                            i_a(i_selectedArray) = 1
                            d_resdydymax(i_selectedArray) = txtResDynamicDArrayOriginYmax.Text
                            txtResDynamicDArrayOriginYmax.ForeColor = Drawing.Color.Black
                            i_c(i_selectedArray) = 1
                            ' Equal Y bounds force M to "0" and lock it.
                            txtResDynamicDArrayM.Text = "0"
                            txtResDynamicDArrayM.ReadOnly = False
                            txtResDynamicDArrayM.ReadOnly = True
                        Else
                            txtResDynamicDArrayOriginYmin.ForeColor = Drawing.Color.Red
                            i_a(i_selectedArray) = 0
                        End If
                        ' Whatever the Y result, unequal Z bounds leave N editable.
                        txtResDynamicDArrayN.ReadOnly = True
                        txtResDynamicDArrayN.ReadOnly = False
                    End If
                Else
                    ' When either Z bound is not numeric, only the Y pair is compared, with
                    ' equality allowed.
                    If CDbl(txtResDynamicDArrayOriginYmax.Text) > CDbl(txtResDynamicDArrayOriginYmin.Text) Then
                        d_resdydymin(i_selectedArray) = txtResDynamicDArrayOriginYmin.Text
                        txtResDynamicDArrayOriginYmin.ForeColor = Drawing.Color.Black
                        i_a(i_selectedArray) = 1
                        d_resdydymax(i_selectedArray) = txtResDynamicDArrayOriginYmax.Text
                        txtResDynamicDArrayOriginYmax.ForeColor = Drawing.Color.Black
                        i_c(i_selectedArray) = 1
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
                ' With Ymax not numeric, Ymin is accepted without a range check. The comparison
                ' happens again when Ymax is edited.
                d_resdydymin(i_selectedArray) = txtResDynamicDArrayOriginYmin.Text
                txtResDynamicDArrayOriginYmin.ForeColor = Drawing.Color.Black
                i_a(i_selectedArray) = 1
            End If
        Else
            txtResDynamicDArrayOriginYmin.ForeColor = Drawing.Color.Red
            i_a(i_selectedArray) = 0
        End If

        ' This recount is repeated in each handler shown, and the copies must stay in step when
        ' the rule changes.
        i_okenabled = 0
        For i = 0 To i_noofarray - 1
            ' The flags are 0 or 1, so a sum of 6 means every flag is set.
            If i_a(i) + i_b(i) + i_c(i) + i_d(i) + i_e(i) + i_f(i) = 6 Then
                i_okenabled = i_okenabled + 1
            End If
        Next i
        ' When iANALYSIS is nonzero, OK stays disabled whatever the entries are.
        If Globvar_frm01.iANALYSIS = 0 Then
            ' With no arrays but some cells, the loop does not run and i_okenabled stays 0, which
            ' equals i_noofarray. The decision then rests on the cell count alone.
            If (i_noofarray > 0) Or (i_noofcell > 0) Then
                If (i_okenabled = i_noofarray) And (totalcountblackcell = i_noofcell) Then
                    btnOK.Enabled = True
                Else
                    ' When both counts fall short, OK is disabled and no tab page is selected.
                    If (i_okenabled <> i_noofarray) And (totalcountblackcell <> i_noofcell) Then
                        btnOK.Enabled = False
                    Else
                        ' When exactly one count falls short, Select is called on page 0 if the
                        ' arrays fall short and on page 1 if the cells do.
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
                ' With no arrays and no cells, OK stays disabled.
                If (i_noofarray = 0) And (i_noofcell = 0) Then
                    btnOK.Enabled = False
                End If
            End If
        Else
            btnOK.Enabled = False
        End If
        ' Focus goes back to this box so typing continues in it, even after a tab page was
        ' selected above.
        txtResDynamicDArrayOriginYmin.Focus()
    End Sub

    Private Sub txtResDynamicDArrayOriginZmin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtResDynamicDArrayOriginZmin.MouseDown
        ' The hint shows ">=", but equal Z bounds are rejected when the Y bounds are also equal.
        ToolTip1.Show("Zmax >= Zmin", txtResDynamicDArrayOriginZmin)
    End Sub

    ''' <summary>
    ''' Mirror of the Ymin handler with the axes swapped. It validates the Z pair, sets i_b and i_d,
    ''' and forces M or N to "0" on equal bounds.
    ''' </summary>
    Private Sub txtResDynamicDArrayOriginZmin_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResDynamicDArrayOriginZmin.TextChanged
        Dim i As Integer
        If IsNumeric(txtResDynamicDArrayOriginZmin.Text) Then
            If IsNumeric(txtResDynamicDArrayOriginZmax.Text) Then
                If IsNumeric(txtResDynamicDArrayOriginYmin.Text) And IsNumeric(txtResDynamicDArrayOriginYmax.Text) Then
                    ' When both Y bounds are numeric and equal, M is forced to "0" and locked, and
                    ' N ends editable.
                    If CDbl(txtResDynamicDArrayOriginYmin.Text) = CDbl(txtResDynamicDArrayOriginYmax.Text) Then
                        txtResDynamicDArrayM.Text = "0"
                        txtResDynamicDArrayM.ReadOnly = False
                        txtResDynamicDArrayM.ReadOnly = True
                        txtResDynamicDArrayN.ReadOnly = True
                        txtResDynamicDArrayN.ReadOnly = False
                        ' Strictly greater here, so equal Z bounds are rejected while the Y bounds
                        ' are also equal.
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
                            ' Only Zmin is marked; the Zmax flag and colour are unchanged.
                            txtResDynamicDArrayOriginZmin.ForeColor = Drawing.Color.Red
                            i_b(i_selectedArray) = 0
                        End If
                    Else
                        If CDbl(txtResDynamicDArrayOriginZmax.Text) > CDbl(txtResDynamicDArrayOriginZmin.Text) Then
                            d_resdydzmin(i_selectedArray) = txtResDynamicDArrayOriginZmin.Text
                            txtResDynamicDArrayOriginZmin.ForeColor = Drawing.Color.Black
                            i_b(i_selectedArray) = 1
                            d_resdydzmax(i_selectedArray) = txtResDynamicDArrayOriginZmax.Text
                            txtResDynamicDArrayOriginZmax.ForeColor = Drawing.Color.Black
                            i_d(i_selectedArray) = 1
                        ElseIf CDbl(txtResDynamicDArrayOriginZmax.Text) = CDbl(txtResDynamicDArrayOriginZmin.Text) Then
                            d_resdydzmin(i_selectedArray) = txtResDynamicDArrayOriginZmin.Text
                            txtResDynamicDArrayOriginZmin.ForeColor = Drawing.Color.Black
                            i_b(i_selectedArray) = 1
                            d_resdydzmax(i_selectedArray) = txtResDynamicDArrayOriginZmax.Text
                            txtResDynamicDArrayOriginZmax.ForeColor = Drawing.Color.Black
                            i_d(i_selectedArray) = 1
                            ' Equal Z bounds force N to "0" and lock it.
                            txtResDynamicDArrayN.Text = "0"
                            txtResDynamicDArrayN.ReadOnly = False
                            txtResDynamicDArrayN.ReadOnly = True
                        Else
                            txtResDynamicDArrayOriginZmin.ForeColor = Drawing.Color.Red
                            i_b(i_selectedArray) = 0
                        End If
                        ' Unequal Y bounds leave M editable whatever the Z result.
                        txtResDynamicDArrayM.ReadOnly = True
                        txtResDynamicDArrayM.ReadOnly = False
                    End If
                Else
                    ' When either Y bound is not numeric, only the Z pair is compared, with
                    ' equality allowed.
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
                ' With Zmax not numeric, Zmin is accepted without a range check until the pair is
                ' compared again.
                d_resdydzmin(i_selectedArray) = txtResDynamicDArrayOriginZmin.Text
                txtResDynamicDArrayOriginZmin.ForeColor = Drawing.Color.Black
                i_b(i_selectedArray) = 1
            End If
        Else
            txtResDynamicDArrayOriginZmin.ForeColor = Drawing.Color.Red
            i_b(i_selectedArray) = 0
        End If

        ' Same recount and OK rule as in the Ymin handler.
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
        txtResDynamicDArrayOriginZmin.Focus()
    End Sub

    Private Sub txtResDynamicDArrayOriginYmax_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtResDynamicDArrayOriginYmax.MouseDown
        ToolTip1.Show("Ymax >= Ymin", txtResDynamicDArrayOriginYmax)
    End Sub

    ''' <summary>
    ''' Mirror of the Ymin handler for the upper Y bound. Success writes both Y values and sets i_a
    ''' and i_c, while failure clears only i_c.
    ''' </summary>
    Private Sub txtResDynamicDArrayOriginYmax_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResDynamicDArrayOriginYmax.TextChanged
        Dim i As Integer
        If IsNumeric(txtResDynamicDArrayOriginYmax.Text) Then
            If IsNumeric(txtResDynamicDArrayOriginYmin.Text) Then
                If IsNumeric(txtResDynamicDArrayOriginZmin.Text) And IsNumeric(txtResDynamicDArrayOriginZmax.Text) Then
                    ' Equal Z bounds force N to "0" and require Ymax to exceed Ymin strictly.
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
                            ' Only Ymax is marked; the Ymin flag and colour are unchanged.
                            txtResDynamicDArrayOriginYmax.ForeColor = Drawing.Color.Red
                            i_c(i_selectedArray) = 0
                        End If
                    Else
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
                            ' Equal Y bounds force M to "0" and lock it.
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
                    ' N is unlocked before the comparison in this branch, but it ends in the same
                    ' state as the branch above.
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
                        i_c(i_selectedArray) = 0
                    End If
                End If
            Else
                ' With Ymin not numeric, Ymax is accepted without a range check until Ymin is
                ' edited.
                d_resdydymax(i_selectedArray) = txtResDynamicDArrayOriginYmax.Text
                txtResDynamicDArrayOriginYmax.ForeColor = Drawing.Color.Black
                i_c(i_selectedArray) = 1
            End If
        Else
            txtResDynamicDArrayOriginYmax.ForeColor = Drawing.Color.Red
            i_c(i_selectedArray) = 0
        End If

        ' Same recount and OK rule as in the other handlers.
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
        ' Returns focus to this box after any tab page selection.
        txtResDynamicDArrayOriginYmax.Focus()
    End Sub

    Private Sub txtResDynamicDArrayOriginZmax_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtResDynamicDArrayOriginZmax.MouseDown
        ' As with Zmin, equality is accepted only while the Y bounds differ.
        ToolTip1.Show("Zmax >= Zmin", txtResDynamicDArrayOriginZmax)
    End Sub

End Class
