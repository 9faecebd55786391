' Validates the N and M count boxes of the currently selected array and keeps the OK button in
' step with the form's overall completeness. Each handler checks its box's text against the other
' count box and against the matching origin range (Z bounds for N, Y bounds for M). A value that
' passes is written into i_resst_n or i_resst_m at i_selectedArray, and the box text turns black.
' A value that fails turns red. The handler then sets that array's i_e or i_f flag to 1 or 0,
' counts the arrays whose seven flags i_a through i_g sum to 7, and enables btnOK only when every
' array and every cell is complete.
Partial Public Class frm12ResPointsStatic
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the same N validation as the TextChanged handler whenever the box toggles read-only,
    ''' because one acceptance rule (a zero N over an equal Z range) depends on ReadOnly.
    ''' </summary>
    Private Sub txtResStaticDArrayGeoN_ReadOnlyChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResStaticDArrayGeoN.ReadOnlyChanged
        Dim b As Integer
        Dim intValue As Integer
        Dim minValue, maxValue As Double

        ' A non-integer N, including empty text, is always rejected; the rules below apply only
        ' once N parses.
        If Integer.TryParse(txtResStaticDArrayGeoN.Text, intValue) Then
            ' intValue is only a throwaway target for TryParse; the branches below re-read the
            ' texts with CInt and CDbl.
            If Integer.TryParse(txtResStaticDArrayGeoM.Text, intValue) Then
                ' Because the operator is And rather than AndAlso, both TryParse calls always run;
                ' the branch is taken only when both Z bounds parse as Double.
                If Double.TryParse(txtResStaticDArrayOriginZmin.Text, minValue) And Double.TryParse(txtResStaticDArrayOriginZmax.Text, maxValue) Then
                    ' With a real Z extent, N must be at least 1: for example Zmin 0, Zmax 10 and
                    ' N 5 stores 5 and sets i_e to 1, while N 0 turns red.
                    If CDbl(txtResStaticDArrayOriginZmax.Text) > CDbl(txtResStaticDArrayOriginZmin.Text) Then
                        If CInt(txtResStaticDArrayGeoN.Text) > 0 Then
                            i_resst_n(i_selectedArray) = CInt(txtResStaticDArrayGeoN.Text)
                            txtResStaticDArrayGeoN.ForeColor = Color.Black
                            i_e(i_selectedArray) = 1
                        ElseIf CInt(txtResStaticDArrayGeoN.Text) <= 0 Then
                            txtResStaticDArrayGeoN.ForeColor = Color.Red
                            i_e(i_selectedArray) = 0
                        End If
                    Else
                        ' When the Z range collapses to one value, the only accepted N is 0, and
                        ' only while the box is read-only; the same 0 in an editable box is
                        ' rejected.
                        If CDbl(txtResStaticDArrayOriginZmax.Text) = CDbl(txtResStaticDArrayOriginZmin.Text) Then
                            If txtResStaticDArrayGeoN.ReadOnly And CInt(txtResStaticDArrayGeoN.Text) = 0 Then
                                i_resst_n(i_selectedArray) = CInt(txtResStaticDArrayGeoN.Text)
                                txtResStaticDArrayGeoN.ForeColor = Color.Black
                                i_e(i_selectedArray) = 1
                            Else
                                txtResStaticDArrayGeoN.ForeColor = Color.Red
                                i_e(i_selectedArray) = 0
                            End If
                        Else
                            ' A Z range whose max is below its min rejects any N.
                            txtResStaticDArrayGeoN.ForeColor = Color.Red
                            i_e(i_selectedArray) = 0
                        End If
                    End If
                Else
                    ' If either Z bound is unreadable, the rule depends on the sign of M: M above
                    ' 0 or below 0 allows N of 0 or more, and M equal to 0 requires N of at least
                    ' 1.
                    If CInt(txtResStaticDArrayGeoM.Text) > 0 Then
                        If CInt(txtResStaticDArrayGeoN.Text) >= 0 Then
                            i_resst_n(i_selectedArray) = CInt(txtResStaticDArrayGeoN.Text)
                            txtResStaticDArrayGeoN.ForeColor = Color.Black
                            i_e(i_selectedArray) = 1
                        ElseIf CInt(txtResStaticDArrayGeoN.Text) < 0 Then
                            txtResStaticDArrayGeoN.ForeColor = Color.Red
                            i_e(i_selectedArray) = 0
                        End If
                    ElseIf CInt(txtResStaticDArrayGeoM.Text) = 0 Then
                        If CInt(txtResStaticDArrayGeoN.Text) > 0 Then
                            i_resst_n(i_selectedArray) = CInt(txtResStaticDArrayGeoN.Text)
                            txtResStaticDArrayGeoN.ForeColor = Color.Black
                            i_e(i_selectedArray) = 1
                        ElseIf CInt(txtResStaticDArrayGeoN.Text) <= 0 Then
                            txtResStaticDArrayGeoN.ForeColor = Color.Red
                            i_e(i_selectedArray) = 0
                        End If
                    ElseIf CInt(txtResStaticDArrayGeoM.Text) < 0 Then
                        If CInt(txtResStaticDArrayGeoN.Text) >= 0 Then
                            i_resst_n(i_selectedArray) = CInt(txtResStaticDArrayGeoN.Text)
                            txtResStaticDArrayGeoN.ForeColor = Color.Black
                            i_e(i_selectedArray) = 1
                        ElseIf CInt(txtResStaticDArrayGeoN.Text) < 0 Then
                            txtResStaticDArrayGeoN.ForeColor = Color.Red
                            i_e(i_selectedArray) = 0
                        End If
                    End If
                End If
            Else
                ' When M isn't an integer, any N of 0 or more is accepted, regardless of the Z
                ' bounds.
                If CInt(txtResStaticDArrayGeoN.Text) >= 0 Then
                    i_resst_n(i_selectedArray) = CInt(txtResStaticDArrayGeoN.Text)
                    txtResStaticDArrayGeoN.ForeColor = Color.Black
                    i_e(i_selectedArray) = 1
                ElseIf CInt(txtResStaticDArrayGeoN.Text) < 0 Then
                    txtResStaticDArrayGeoN.ForeColor = Color.Red
                    i_e(i_selectedArray) = 0
                End If
            End If
        Else
            ' Each rejection only recolours the box and clears i_e; i_resst_n keeps whatever was
            ' last accepted for this array.
            txtResStaticDArrayGeoN.ForeColor = Color.Red
            i_e(i_selectedArray) = 0
        End If

        ' i_okenabled is rebuilt from scratch on each call, so it always reflects the flags as
        ' they stand after this edit.
        i_okenabled = 0
        For b = 0 To i_noofarray - 1
            ' An array counts as complete when its seven flags sum to 7. For example, with
            ' i_noofarray 3 and two complete arrays, i_okenabled ends at 2.
            If i_a(b) + i_b(b) + i_c(b) + i_d(b) + i_e(b) + i_f(b) + i_g(b) = 7 Then
                i_okenabled = i_okenabled + 1
            End If
        Next

        ' Any nonzero iANALYSIS keeps OK disabled whatever the flags say; with 0, OK needs every
        ' array complete and totalcountblackcell equal to i_noofcell.
        If Globvar_frm01.iANALYSIS = 0 Then
            ' With no arrays and no cells there is nothing to confirm, so OK stays off even though
            ' both counts would match.
            If i_noofarray = 0 And i_noofcell = 0 Then
                btnOK.Enabled = False
            ElseIf i_okenabled = i_noofarray And totalcountblackcell = i_noofcell Then
                btnOK.Enabled = True
            ElseIf Not (i_okenabled = i_noofarray) And Not (totalcountblackcell = i_noofcell) Then
                ' When both arrays and cells are incomplete, OK is disabled and the current tab
                ' page is left alone.
                btnOK.Enabled = False
            ElseIf Not (i_okenabled = i_noofarray) And totalcountblackcell = i_noofcell Then
                ' When only the arrays are incomplete, page 0 is selected to point at them; for
                ' example, 2 of 3 arrays done with all cells done disables OK and selects page 0.
                btnOK.Enabled = False
                tcResponseStatic.TabPages(0).Select()
            ElseIf i_okenabled = i_noofarray And Not (totalcountblackcell = i_noofcell) Then
                ' When only the cells are incomplete, page 1 is selected instead.
                btnOK.Enabled = False
                tcResponseStatic.TabPages(1).Select()
            End If
        Else
            btnOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Applies the same N rules on every keystroke so the colour, stored value and i_e flag follow
    ''' the text as it is typed.
    ''' </summary>
    Private Sub txtResStaticDArrayGeoN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResStaticDArrayGeoN.TextChanged
        Dim b As Integer
        Dim intValue As Integer
        Dim minValue, maxValue As Double

        If Integer.TryParse(txtResStaticDArrayGeoN.Text, intValue) Then
            If Integer.TryParse(txtResStaticDArrayGeoM.Text, intValue) Then
                If Double.TryParse(txtResStaticDArrayOriginZmin.Text, minValue) And Double.TryParse(txtResStaticDArrayOriginZmax.Text, maxValue) Then
                    If CDbl(txtResStaticDArrayOriginZmax.Text) > CDbl(txtResStaticDArrayOriginZmin.Text) Then
                        If CInt(txtResStaticDArrayGeoN.Text) > 0 Then
                            i_resst_n(i_selectedArray) = CInt(txtResStaticDArrayGeoN.Text)
                            txtResStaticDArrayGeoN.ForeColor = Color.Black
                            i_e(i_selectedArray) = 1
                        ElseIf CInt(txtResStaticDArrayGeoN.Text) <= 0 Then
                            txtResStaticDArrayGeoN.ForeColor = Color.Red
                            i_e(i_selectedArray) = 0
                        End If
                    Else
                        If CDbl(txtResStaticDArrayOriginZmax.Text) = CDbl(txtResStaticDArrayOriginZmin.Text) Then
                            ' The ReadOnly test matters here too: typing 0 into an editable box
                            ' over an equal Z range turns it red.
                            If txtResStaticDArrayGeoN.ReadOnly And CInt(txtResStaticDArrayGeoN.Text) = 0 Then
                                i_resst_n(i_selectedArray) = CInt(txtResStaticDArrayGeoN.Text)
                                txtResStaticDArrayGeoN.ForeColor = Color.Black
                                i_e(i_selectedArray) = 1
                            Else
                                txtResStaticDArrayGeoN.ForeColor = Color.Red
                                i_e(i_selectedArray) = 0
                            End If
                        Else
                            txtResStaticDArrayGeoN.ForeColor = Color.Red
                            i_e(i_selectedArray) = 0
                        End If
                    End If
                Else
                    If CInt(txtResStaticDArrayGeoM.Text) > 0 Then
                        If CInt(txtResStaticDArrayGeoN.Text) >= 0 Then
                            i_resst_n(i_selectedArray) = CInt(txtResStaticDArrayGeoN.Text)
                            txtResStaticDArrayGeoN.ForeColor = Color.Black
                            i_e(i_selectedArray) = 1
                        ElseIf CInt(txtResStaticDArrayGeoN.Text) < 0 Then
                            txtResStaticDArrayGeoN.ForeColor = Color.Red
                            i_e(i_selectedArray) = 0
                        End If
                    ElseIf CInt(txtResStaticDArrayGeoM.Text) = 0 Then
                        If CInt(txtResStaticDArrayGeoN.Text) > 0 Then
                            i_resst_n(i_selectedArray) = CInt(txtResStaticDArrayGeoN.Text)
                            txtResStaticDArrayGeoN.ForeColor = Color.Black
                            i_e(i_selectedArray) = 1
                        ElseIf CInt(txtResStaticDArrayGeoN.Text) <= 0 Then
                            txtResStaticDArrayGeoN.ForeColor = Color.Red
                            i_e(i_selectedArray) = 0
                        End If
                    ElseIf CInt(txtResStaticDArrayGeoM.Text) < 0 Then
                        If CInt(txtResStaticDArrayGeoN.Text) >= 0 Then
                            i_resst_n(i_selectedArray) = CInt(txtResStaticDArrayGeoN.Text)
                            txtResStaticDArrayGeoN.ForeColor = Color.Black
                            i_e(i_selectedArray) = 1
                        ElseIf CInt(txtResStaticDArrayGeoN.Text) < 0 Then
                            txtResStaticDArrayGeoN.ForeColor = Color.Red
                            i_e(i_selectedArray) = 0
                        End If
                    End If
                End If
            Else
                If CInt(txtResStaticDArrayGeoN.Text) >= 0 Then
                    i_resst_n(i_selectedArray) = CInt(txtResStaticDArrayGeoN.Text)
                    txtResStaticDArrayGeoN.ForeColor = Color.Black
                    i_e(i_selectedArray) = 1
                ElseIf CInt(txtResStaticDArrayGeoN.Text) < 0 Then
                    txtResStaticDArrayGeoN.ForeColor = Color.Red
                    i_e(i_selectedArray) = 0
                End If
            End If
        Else
            txtResStaticDArrayGeoN.ForeColor = Color.Red
            i_e(i_selectedArray) = 0
        End If

        i_okenabled = 0
        For b = 0 To i_noofarray - 1
            If i_a(b) + i_b(b) + i_c(b) + i_d(b) + i_e(b) + i_f(b) + i_g(b) = 7 Then
                i_okenabled = i_okenabled + 1
            End If
        Next

        If Globvar_frm01.iANALYSIS = 0 Then
            ' The empty-form test is placed second here, but the outcomes are the same as in the
            ' ReadOnlyChanged handlers: nothing to confirm means OK is off.
            If i_noofarray > 0 Or i_noofcell > 0 Then
                If i_okenabled = i_noofarray And totalcountblackcell = i_noofcell Then
                    btnOK.Enabled = True
                ElseIf Not (i_okenabled = i_noofarray) And Not (totalcountblackcell = i_noofcell) Then
                    btnOK.Enabled = False
                ElseIf Not (i_okenabled = i_noofarray) And totalcountblackcell = i_noofcell Then
                    btnOK.Enabled = False
                    tcResponseStatic.TabPages(0).Select()
                ElseIf i_okenabled = i_noofarray And Not (totalcountblackcell = i_noofcell) Then
                    btnOK.Enabled = False
                    tcResponseStatic.TabPages(1).Select()
                End If
            ElseIf i_noofarray = 0 And i_noofcell = 0 Then
                btnOK.Enabled = False
            End If
        Else
            btnOK.Enabled = False
        End If
        ' Focus is put back on the N box, which the tab page Select calls above can take away
        ' while the user is typing.
        txtResStaticDArrayGeoN.Focus()
    End Sub

    ''' <summary>
    ''' Mirrors the N handler for M, using the Y origin bounds, storing into i_resst_m and driving
    ''' the i_f flag.
    ''' </summary>
    Private Sub txtResStaticDArrayGeoM_ReadOnlyChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResStaticDArrayGeoM.ReadOnlyChanged
        Dim b As Integer
        Dim intValue As Integer
        Dim minValue, maxValue As Double

        If Integer.TryParse(txtResStaticDArrayGeoM.Text, intValue) Then
            If Integer.TryParse(txtResStaticDArrayGeoN.Text, intValue) Then
                ' Both Y bounds must parse before the range rules apply; as with Z, And evaluates
                ' both TryParse calls.
                If Double.TryParse(txtResStaticDArrayOriginYmin.Text, minValue) And Double.TryParse(txtResStaticDArrayOriginYmax.Text, maxValue) Then
                    ' A real Y extent requires M of at least 1: for example Ymin 0, Ymax 4 and M 2
                    ' stores 2, while M 0 turns red.
                    If CDbl(txtResStaticDArrayOriginYmax.Text) > CDbl(txtResStaticDArrayOriginYmin.Text) Then
                        If CInt(txtResStaticDArrayGeoM.Text) > 0 Then
                            i_resst_m(i_selectedArray) = CInt(txtResStaticDArrayGeoM.Text)
                            txtResStaticDArrayGeoM.ForeColor = Color.Black
                            i_f(i_selectedArray) = 1
                        ElseIf CInt(txtResStaticDArrayGeoM.Text) <= 0 Then
                            txtResStaticDArrayGeoM.ForeColor = Color.Red
                            i_f(i_selectedArray) = 0
                        End If
                    Else
                        If CDbl(txtResStaticDArrayOriginYmax.Text) = CDbl(txtResStaticDArrayOriginYmin.Text) Then
                            ' The zero test uses CDbl, but M has already parsed as an integer at
                            ' this point, so the outcome matches the CInt test used for N.
                            If txtResStaticDArrayGeoM.ReadOnly And CDbl(txtResStaticDArrayGeoM.Text) = 0 Then
                                i_resst_m(i_selectedArray) = CInt(txtResStaticDArrayGeoM.Text)
                                txtResStaticDArrayGeoM.ForeColor = Color.Black
                                i_f(i_selectedArray) = 1
                            Else
                                txtResStaticDArrayGeoM.ForeColor = Color.Red
                                i_f(i_selectedArray) = 0
                            End If
                        Else
                            txtResStaticDArrayGeoM.ForeColor = Color.Red
                            i_f(i_selectedArray) = 0
                        End If
                    End If
                Else
                    ' With the Y bounds unreadable, the sign of N decides: N of 0 forbids M of 0,
                    ' and any other N accepts M of 0 or more.
                    If CInt(txtResStaticDArrayGeoN.Text) > 0 Then
                        If CInt(txtResStaticDArrayGeoM.Text) >= 0 Then
                            i_resst_m(i_selectedArray) = CInt(txtResStaticDArrayGeoM.Text)
                            txtResStaticDArrayGeoM.ForeColor = Color.Black
                            i_f(i_selectedArray) = 1
                        ElseIf CInt(txtResStaticDArrayGeoM.Text) < 0 Then
                            txtResStaticDArrayGeoM.ForeColor = Color.Red
                            i_f(i_selectedArray) = 0
                        End If
                    ElseIf CInt(txtResStaticDArrayGeoN.Text) = 0 Then
                        If CInt(txtResStaticDArrayGeoM.Text) > 0 Then
                            i_resst_m(i_selectedArray) = CInt(txtResStaticDArrayGeoM.Text)
                            txtResStaticDArrayGeoM.ForeColor = Color.Black
                            i_f(i_selectedArray) = 1
                        ElseIf CInt(txtResStaticDArrayGeoM.Text) <= 0 Then
                            txtResStaticDArrayGeoM.ForeColor = Color.Red
                            i_f(i_selectedArray) = 0
                        End If
                    ElseIf CInt(txtResStaticDArrayGeoN.Text) < 0 Then
                        If CInt(txtResStaticDArrayGeoM.Text) >= 0 Then
                            i_resst_m(i_selectedArray) = CInt(txtResStaticDArrayGeoM.Text)
                            txtResStaticDArrayGeoM.ForeColor = Color.Black
                            i_f(i_selectedArray) = 1
                        ElseIf CInt(txtResStaticDArrayGeoM.Text) < 0 Then
                            txtResStaticDArrayGeoM.ForeColor = Color.Red
                            i_f(i_selectedArray) = 0
                        End If
                    End If
                End If
            Else
                ' When N isn't an integer, any M of 0 or more is accepted.
                If CInt(txtResStaticDArrayGeoM.Text) >= 0 Then
                    i_resst_m(i_selectedArray) = CInt(txtResStaticDArrayGeoM.Text)
                    txtResStaticDArrayGeoM.ForeColor = Color.Black
                    i_f(i_selectedArray) = 1
                ElseIf CInt(txtResStaticDArrayGeoM.Text) < 0 Then
                    txtResStaticDArrayGeoM.ForeColor = Color.Red
                    i_f(i_selectedArray) = 0
                End If
            End If
        Else
            ' This is reached only when M failed to parse, so the box is marked red and i_f is
            ' cleared; i_resst_m keeps its last accepted value.
            If Not Integer.TryParse(txtResStaticDArrayGeoM.Text, intValue) Then
                txtResStaticDArrayGeoM.ForeColor = Color.Red
                i_f(i_selectedArray) = 0
            End If
        End If

        ' Same completeness recount as in the N handlers, so a change to i_f here can enable or
        ' disable OK immediately.
        i_okenabled = 0
        For b = 0 To i_noofarray - 1
            If i_a(b) + i_b(b) + i_c(b) + i_d(b) + i_e(b) + i_f(b) + i_g(b) = 7 Then
                i_okenabled = i_okenabled + 1
            End If
        Next

        ' The button and tab logic matches the N ReadOnlyChanged handler, so a read-only toggle on
        ' either box leaves OK in the same state.
        If Globvar_frm01.iANALYSIS = 0 Then
            If i_noofarray = 0 And i_noofcell = 0 Then
                btnOK.Enabled = False
            ElseIf i_okenabled = i_noofarray And totalcountblackcell = i_noofcell Then
                btnOK.Enabled = True
            ElseIf Not (i_okenabled = i_noofarray) And Not (totalcountblackcell = i_noofcell) Then
                btnOK.Enabled = False
            ElseIf Not (i_okenabled = i_noofarray) And totalcountblackcell = i_noofcell Then
                btnOK.Enabled = False
                tcResponseStatic.TabPages(0).Select()
            ElseIf i_okenabled = i_noofarray And Not (totalcountblackcell = i_noofcell) Then
                btnOK.Enabled = False
                tcResponseStatic.TabPages(1).Select()
            End If
        Else
            btnOK.Enabled = False
        End If
    End Sub

End Class
