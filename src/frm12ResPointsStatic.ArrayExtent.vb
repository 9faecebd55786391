' Validates the Y and Z extent text boxes of the array chosen by i_selectedArray whenever one of
' three of them changes. Accepted values are copied into the shared d_resst_ymin, d_resst_ymax,
' d_resst_zmin and d_resst_zmax arrays, and each box is coloured black or red. Each handler
' records its outcome in the per-array flags i_a (Ymin), i_b (Zmin), i_c (Ymax) and i_d (Zmax),
' which sit beside i_e, i_f and i_g in a seven-flag checklist. When one axis has zero width, the
' matching GeoM (Y) or GeoN (Z) box is forced to "0" and made read-only, and the other box is made
' editable again. Each handler then recounts the arrays whose seven flags are all 1 and combines
' that count with totalcountblackcell to decide whether btnOK is enabled.
Imports CarlosAg.ExcelXmlWriter

Partial Public Class frm12ResPointsStatic
    Inherits System.Windows.Forms.Form

#Region "Variables Delcaration"
#End Region

    ''' <summary>
    ''' Handles a change to Zmin. Zmax &gt; Zmin is accepted. Zmax = Zmin is accepted only while the
    ''' Y range is not confirmed zero-width, so equal Z values with Ymin = Ymax are rejected and
    ''' both axes are never accepted as zero-width together here.
    ''' </summary>
    Private Sub txtResStaticDArrayOriginZmin_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResStaticDArrayOriginZmin.TextChanged

        ' Non-numeric Zmin, including empty text, skips everything else and turns the box red with
        ' i_b cleared.
        If IsNumeric(txtResStaticDArrayOriginZmin.Text) Then
            ' Without a numeric Zmax there is nothing to compare against, so the else branch at
            ' the bottom accepts Zmin on its own.
            If IsNumeric(txtResStaticDArrayOriginZmax.Text) Then
                ' The Y pair is consulted only when both Y boxes hold numbers; otherwise the Z
                ' pair is judged by itself in the outer Else.
                If IsNumeric(txtResStaticDArrayOriginYmin.Text) And IsNumeric(txtResStaticDArrayOriginYmax.Text) Then
                    ' Zero-width Y range, e.g. Ymin = Ymax = 2: GeoM is pinned at "0" and locked,
                    ' and Z must then strictly increase.
                    If CDbl(txtResStaticDArrayOriginYmin.Text) = CDbl(txtResStaticDArrayOriginYmax.Text) Then
                        txtResStaticDArrayGeoM.Text = "0"
                        ' Setting ReadOnly to False and then True leaves GeoM read-only, because
                        ' only the last assignment of each pair decides the final state; the GeoN
                        ' pair below leaves that box editable.
                        txtResStaticDArrayGeoM.ReadOnly = False
                        txtResStaticDArrayGeoM.ReadOnly = True
                        txtResStaticDArrayGeoN.ReadOnly = True
                        txtResStaticDArrayGeoN.ReadOnly = False
                        ' Example: Ymin = Ymax = 2, Zmin = 1, Zmax = 4 accepts all four values and
                        ' sets i_a through i_d to 1. With Zmin = Zmax = 4 this test fails and Zmin
                        ' goes red instead.
                        If CDbl(txtResStaticDArrayOriginZmax.Text) > CDbl(txtResStaticDArrayOriginZmin.Text) Then
                            ' Values are assigned straight from the text boxes; IsNumeric above
                            ' has already checked each of the four strings used here.
                            d_resst_zmin(i_selectedArray) = txtResStaticDArrayOriginZmin.Text
                            txtResStaticDArrayOriginZmin.ForeColor = Color.Black
                            i_b(i_selectedArray) = 1
                            d_resst_zmax(i_selectedArray) = txtResStaticDArrayOriginZmax.Text
                            txtResStaticDArrayOriginZmax.ForeColor = Color.Black
                            i_d(i_selectedArray) = 1
                            d_resst_ymin(i_selectedArray) = txtResStaticDArrayOriginYmin.Text
                            txtResStaticDArrayOriginYmin.ForeColor = Color.Black
                            i_a(i_selectedArray) = 1
                            d_resst_ymax(i_selectedArray) = txtResStaticDArrayOriginYmax.Text
                            txtResStaticDArrayOriginYmax.ForeColor = Color.Black
                            i_c(i_selectedArray) = 1

                        Else
                            ' Only Zmin is marked invalid. Zmax keeps its colour and its i_d flag,
                            ' so a bad pair leaves one flag at 0 and the array counts as
                            ' incomplete.
                            txtResStaticDArrayOriginZmin.ForeColor = Color.Red
                            i_b(i_selectedArray) = 0
                        End If
                    Else
                        ' The Y values differ here, so a zero-width Z range is allowed in addition
                        ' to Zmax > Zmin.
                        If CDbl(txtResStaticDArrayOriginZmax.Text) > CDbl(txtResStaticDArrayOriginZmin.Text) Then
                            d_resst_zmin(i_selectedArray) = txtResStaticDArrayOriginZmin.Text
                            txtResStaticDArrayOriginZmin.ForeColor = Color.Black
                            i_b(i_selectedArray) = 1
                            d_resst_zmax(i_selectedArray) = txtResStaticDArrayOriginZmax.Text
                            txtResStaticDArrayOriginZmax.ForeColor = Color.Black
                            i_d(i_selectedArray) = 1
                            ' GeoN is left editable when Z has a real span.
                            txtResStaticDArrayGeoN.ReadOnly = True
                            txtResStaticDArrayGeoN.ReadOnly = False
                        ElseIf CDbl(txtResStaticDArrayOriginZmax.Text) = CDbl(txtResStaticDArrayOriginZmin.Text) Then
                            ' Zmin = Zmax, e.g. both 3: the values are kept, and GeoN is forced to
                            ' "0" and locked, mirroring the GeoM handling for a flat Y range.
                            d_resst_zmin(i_selectedArray) = txtResStaticDArrayOriginZmin.Text
                            txtResStaticDArrayOriginZmin.ForeColor = Color.Black
                            i_b(i_selectedArray) = 1
                            d_resst_zmax(i_selectedArray) = txtResStaticDArrayOriginZmax.Text
                            txtResStaticDArrayOriginZmax.ForeColor = Color.Black
                            i_d(i_selectedArray) = 1
                            txtResStaticDArrayGeoN.Text = "0"
                            txtResStaticDArrayGeoN.ReadOnly = False
                            txtResStaticDArrayGeoN.ReadOnly = True
                        Else
                            ' Zmax < Zmin, e.g. Zmin = 5 and Zmax = 2: Zmin turns red and i_b
                            ' drops to 0.
                            txtResStaticDArrayOriginZmin.ForeColor = Color.Red
                            i_b(i_selectedArray) = 0
                        End If
                        ' Whatever the Z outcome, GeoM is unlocked here because Y is not
                        ' zero-width in this branch, which undoes any lock set during an earlier
                        ' edit.
                        txtResStaticDArrayGeoM.ReadOnly = True
                        txtResStaticDArrayGeoM.ReadOnly = False
                    End If
                Else
                    ' With the Y pair not both numeric, the same Z rules apply. GeoM is unlocked
                    ' afterwards because no zero-width Y range can be confirmed.
                    If CDbl(txtResStaticDArrayOriginZmax.Text) > CDbl(txtResStaticDArrayOriginZmin.Text) Then
                        d_resst_zmin(i_selectedArray) = txtResStaticDArrayOriginZmin.Text
                        txtResStaticDArrayOriginZmin.ForeColor = Color.Black
                        i_b(i_selectedArray) = 1
                        d_resst_zmax(i_selectedArray) = txtResStaticDArrayOriginZmax.Text
                        txtResStaticDArrayOriginZmax.ForeColor = Color.Black
                        i_d(i_selectedArray) = 1
                        txtResStaticDArrayGeoN.ReadOnly = True
                        txtResStaticDArrayGeoN.ReadOnly = False
                    ElseIf CDbl(txtResStaticDArrayOriginZmax.Text) = CDbl(txtResStaticDArrayOriginZmin.Text) Then
                        d_resst_zmin(i_selectedArray) = txtResStaticDArrayOriginZmin.Text
                        txtResStaticDArrayOriginZmin.ForeColor = Color.Black
                        i_b(i_selectedArray) = 1
                        d_resst_zmax(i_selectedArray) = txtResStaticDArrayOriginZmax.Text
                        txtResStaticDArrayOriginZmax.ForeColor = Color.Black
                        i_d(i_selectedArray) = 1
                        txtResStaticDArrayGeoN.Text = "0"
                        txtResStaticDArrayGeoN.ReadOnly = False
                        txtResStaticDArrayGeoN.ReadOnly = True
                    Else
                        txtResStaticDArrayOriginZmin.ForeColor = Color.Red
                        i_b(i_selectedArray) = 0
                    End If
                    txtResStaticDArrayGeoM.ReadOnly = True
                    txtResStaticDArrayGeoM.ReadOnly = False
                End If
            Else
                ' Zmin is stored and flagged valid with no ordering check. The comparison happens
                ' once Zmax is numeric and its own handler runs.
                d_resst_zmin(i_selectedArray) = txtResStaticDArrayOriginZmin.Text
                txtResStaticDArrayOriginZmin.ForeColor = Color.Black
                i_b(i_selectedArray) = 1
            End If
        Else
            ' Rejection of a non-numeric Zmin touches only its own colour and flag.
            txtResStaticDArrayOriginZmin.ForeColor = Color.Red
            i_b(i_selectedArray) = 0
        End If

        ' The count restarts from zero on every edit. An array is complete only when its seven
        ' flags sum to exactly 7; for example, 1+1+1+1+1+1+0 = 6 leaves it out.
        i_okenabled = 0
        For i = 0 To i_noofarray - 1 Step 1
            If i_a(i) + i_b(i) + i_c(i) + i_d(i) + i_e(i) + i_f(i) + i_g(i) = 7 Then
                i_okenabled = i_okenabled + 1
            End If
        Next
        ' When Globvar_frm01.iANALYSIS is not 0, the button stays disabled regardless of these
        ' inputs.
        If Globvar_frm01.iANALYSIS = 0 Then
            If i_noofarray > 0 Or i_noofcell > 0 Then
                ' The four cases compare the completed arrays with i_noofarray and
                ' totalcountblackcell with i_noofcell. OK is enabled only when both match, e.g. 3
                ' of 3 arrays and 5 of 5 cells.
                If i_okenabled = i_noofarray And totalcountblackcell = i_noofcell Then
                    Me.btnOK.Enabled = True
                ElseIf i_okenabled <> i_noofarray And totalcountblackcell <> i_noofcell Then
                    Me.btnOK.Enabled = False
                ElseIf i_okenabled <> i_noofarray And totalcountblackcell = i_noofcell Then
                    ' Only the array side is short here, so Select is called on tab page 0. The
                    ' next branch calls Select on tab page 1 when only the cell side is short.
                    Me.btnOK.Enabled = False
                    Me.tcResponseStatic.TabPages(0).Select()
                ElseIf i_okenabled = i_noofarray And totalcountblackcell <> i_noofcell Then
                    Me.btnOK.Enabled = False
                    Me.tcResponseStatic.TabPages(1).Select()
                End If
            ElseIf i_noofarray = 0 And i_noofcell = 0 Then
                ' With no arrays and no cells there is nothing to confirm, so OK stays disabled.
                Me.btnOK.Enabled = False
            End If
        Else
            Me.btnOK.Enabled = False
        End If

        ' Focus returns to the edited box last, after any tab page Select call above.
        Me.txtResStaticDArrayOriginZmin.Focus()
    End Sub

    ''' <summary>
    ''' Handles a change to Ymax, mirroring the Zmin handler with the axes swapped. Ymax must exceed
    ''' Ymin, or equal it only while the Z range is not confirmed zero-width, and the outcome is
    ''' recorded in i_c.
    ''' </summary>
    Private Sub txtResStaticDArrayOriginYmax_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResStaticDArrayOriginYmax.TextChanged

        If IsNumeric(txtResStaticDArrayOriginYmax.Text) Then
            If IsNumeric(txtResStaticDArrayOriginYmin.Text) Then
                If IsNumeric(txtResStaticDArrayOriginZmin.Text) And IsNumeric(txtResStaticDArrayOriginZmax.Text) Then
                    ' Zero-width Z range, e.g. Zmin = Zmax = 0: GeoN is pinned at "0" and locked,
                    ' GeoM is unlocked, and Y must then strictly increase.
                    If CDbl(txtResStaticDArrayOriginZmin.Text) = CDbl(txtResStaticDArrayOriginZmax.Text) Then
                        txtResStaticDArrayGeoN.Text = "0"
                        txtResStaticDArrayGeoN.ReadOnly = False
                        txtResStaticDArrayGeoN.ReadOnly = True
                        txtResStaticDArrayGeoM.ReadOnly = True
                        txtResStaticDArrayGeoM.ReadOnly = False
                        ' Acceptance here rewrites all four stored values for the selected array,
                        ' since the Z pair was confirmed numeric above.
                        If CDbl(txtResStaticDArrayOriginYmax.Text) > CDbl(txtResStaticDArrayOriginYmin.Text) Then
                            d_resst_ymin(i_selectedArray) = txtResStaticDArrayOriginYmin.Text
                            txtResStaticDArrayOriginYmin.ForeColor = Color.Black
                            i_a(i_selectedArray) = 1
                            d_resst_ymax(i_selectedArray) = txtResStaticDArrayOriginYmax.Text
                            txtResStaticDArrayOriginYmax.ForeColor = Color.Black
                            i_c(i_selectedArray) = 1
                            d_resst_zmin(i_selectedArray) = txtResStaticDArrayOriginZmin.Text
                            txtResStaticDArrayOriginZmin.ForeColor = Color.Black
                            i_b(i_selectedArray) = 1
                            d_resst_zmax(i_selectedArray) = txtResStaticDArrayOriginZmax.Text
                            txtResStaticDArrayOriginZmax.ForeColor = Color.Black
                            i_d(i_selectedArray) = 1
                        Else
                            ' Ymax goes red and i_c is cleared; Ymin's colour and i_a are left as
                            ' they were.
                            txtResStaticDArrayOriginYmax.ForeColor = Color.Red
                            i_c(i_selectedArray) = 0
                        End If
                    Else
                        ' The Z range has width in this branch, so Ymax = Ymin is also accepted.
                        If CDbl(txtResStaticDArrayOriginYmax.Text) > CDbl(txtResStaticDArrayOriginYmin.Text) Then
                            d_resst_ymax(i_selectedArray) = txtResStaticDArrayOriginYmax.Text
                            txtResStaticDArrayOriginYmax.ForeColor = Color.Black
                            i_c(i_selectedArray) = 1
                            d_resst_ymin(i_selectedArray) = txtResStaticDArrayOriginYmin.Text
                            txtResStaticDArrayOriginYmin.ForeColor = Color.Black
                            i_a(i_selectedArray) = 1
                            txtResStaticDArrayGeoM.ReadOnly = True
                            txtResStaticDArrayGeoM.ReadOnly = False
                        ElseIf CDbl(txtResStaticDArrayOriginYmax.Text) = CDbl(txtResStaticDArrayOriginYmin.Text) Then
                            d_resst_ymax(i_selectedArray) = txtResStaticDArrayOriginYmax.Text
                            txtResStaticDArrayOriginYmax.ForeColor = Color.Black
                            i_c(i_selectedArray) = 1
                            d_resst_ymin(i_selectedArray) = txtResStaticDArrayOriginYmin.Text
                            txtResStaticDArrayOriginYmin.ForeColor = Color.Black
                            i_a(i_selectedArray) = 1
                            ' Flat Y range, e.g. Ymin = Ymax = 1.5: GeoM is set to "0" and locked.
                            txtResStaticDArrayGeoM.Text = "0"
                            txtResStaticDArrayGeoM.ReadOnly = False
                            txtResStaticDArrayGeoM.ReadOnly = True
                        Else
                            txtResStaticDArrayOriginYmax.ForeColor = Color.Red
                            i_c(i_selectedArray) = 0
                        End If
                        ' Z is not zero-width in this branch, so GeoN is unlocked after the Y
                        ' check.
                        txtResStaticDArrayGeoN.ReadOnly = True
                        txtResStaticDArrayGeoN.ReadOnly = False
                    End If
                Else
                    ' With the Z pair not both numeric, GeoN is unlocked first, and then Y is
                    ' judged alone by the same rules.
                    txtResStaticDArrayGeoN.ReadOnly = True
                    txtResStaticDArrayGeoN.ReadOnly = False
                    If CDbl(txtResStaticDArrayOriginYmax.Text) > CDbl(txtResStaticDArrayOriginYmin.Text) Then
                        d_resst_ymax(i_selectedArray) = txtResStaticDArrayOriginYmax.Text
                        txtResStaticDArrayOriginYmax.ForeColor = Color.Black
                        i_c(i_selectedArray) = 1
                        d_resst_ymin(i_selectedArray) = txtResStaticDArrayOriginYmin.Text
                        txtResStaticDArrayOriginYmin.ForeColor = Color.Black
                        i_a(i_selectedArray) = 1
                        txtResStaticDArrayGeoM.ReadOnly = True
                        txtResStaticDArrayGeoM.ReadOnly = False
                    ElseIf CDbl(txtResStaticDArrayOriginYmax.Text) = CDbl(txtResStaticDArrayOriginYmin.Text) Then
                        d_resst_ymax(i_selectedArray) = txtResStaticDArrayOriginYmax.Text
                        txtResStaticDArrayOriginYmax.ForeColor = Color.Black
                        i_c(i_selectedArray) = 1
                        d_resst_ymin(i_selectedArray) = txtResStaticDArrayOriginYmin.Text
                        txtResStaticDArrayOriginYmin.ForeColor = Color.Black
                        i_a(i_selectedArray) = 1
                        txtResStaticDArrayGeoM.Text = "0"
                        txtResStaticDArrayGeoM.ReadOnly = False
                        txtResStaticDArrayGeoM.ReadOnly = True
                    Else
                        txtResStaticDArrayOriginYmax.ForeColor = Color.Red
                        i_c(i_selectedArray) = 0
                    End If
                End If
            Else
                ' Without a numeric Ymin, Ymax is taken on its own with no ordering check.
                d_resst_ymax(i_selectedArray) = txtResStaticDArrayOriginYmax.Text
                txtResStaticDArrayOriginYmax.ForeColor = Color.Black
                i_c(i_selectedArray) = 1
            End If

        Else
            ' Non-numeric Ymax, including empty text, is rejected and only i_c is cleared.
            txtResStaticDArrayOriginYmax.ForeColor = Color.Red
            i_c(i_selectedArray) = 0
        End If

        ' This is the same completeness recount and OK-button logic as in the Zmin handler; the
        ' three copies must be changed together to keep the rule consistent.
        i_okenabled = 0
        For i = 0 To i_noofarray - 1 Step 1
            If i_a(i) + i_b(i) + i_c(i) + i_d(i) + i_e(i) + i_f(i) + i_g(i) = 7 Then
                i_okenabled = i_okenabled + 1
            End If
        Next
        If Globvar_frm01.iANALYSIS = 0 Then
            If i_noofarray > 0 Or i_noofcell > 0 Then
                If i_okenabled = i_noofarray And totalcountblackcell = i_noofcell Then
                    Me.btnOK.Enabled = True
                ElseIf i_okenabled <> i_noofarray And totalcountblackcell <> i_noofcell Then
                    Me.btnOK.Enabled = False
                ElseIf i_okenabled <> i_noofarray And totalcountblackcell = i_noofcell Then
                    Me.btnOK.Enabled = False
                    Me.tcResponseStatic.TabPages(0).Select()
                ElseIf i_okenabled = i_noofarray And totalcountblackcell <> i_noofcell Then
                    Me.btnOK.Enabled = False
                    Me.tcResponseStatic.TabPages(1).Select()
                End If
            ElseIf i_noofarray = 0 And i_noofcell = 0 Then
                Me.btnOK.Enabled = False
            End If
        Else
            Me.btnOK.Enabled = False
        End If

        ' Focus stays on Ymax after the update.
        Me.txtResStaticDArrayOriginYmax.Focus()
    End Sub

    ''' <summary>
    ''' Handles a change to Zmax with the same rules as the Zmin handler, but a rejection marks Zmax
    ''' red and clears i_d instead of i_b.
    ''' </summary>
    Private Sub txtResStaticDArrayOriginZmax_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResStaticDArrayOriginZmax.TextChanged

        If IsNumeric(txtResStaticDArrayOriginZmax.Text) Then
            If IsNumeric(txtResStaticDArrayOriginZmin.Text) Then
                If IsNumeric(txtResStaticDArrayOriginYmin.Text) And IsNumeric(txtResStaticDArrayOriginYmax.Text) Then
                    ' Zero-width Y range: GeoM is forced to "0" and locked. Z must strictly
                    ' increase, so Zmin = Zmax = 2 with Ymin = Ymax is refused.
                    If CDbl(txtResStaticDArrayOriginYmin.Text) = CDbl(txtResStaticDArrayOriginYmax.Text) Then
                        txtResStaticDArrayGeoM.Text = "0"
                        txtResStaticDArrayGeoM.ReadOnly = False
                        txtResStaticDArrayGeoM.ReadOnly = True
                        txtResStaticDArrayGeoN.ReadOnly = True
                        txtResStaticDArrayGeoN.ReadOnly = False
                        ' Example: Zmin = 0, Zmax = 10 with Ymin = Ymax = 3 stores all four values
                        ' and sets i_a through i_d.
                        If CDbl(txtResStaticDArrayOriginZmax.Text) > CDbl(txtResStaticDArrayOriginZmin.Text) Then
                            d_resst_zmin(i_selectedArray) = txtResStaticDArrayOriginZmin.Text
                            txtResStaticDArrayOriginZmin.ForeColor = Color.Black
                            i_b(i_selectedArray) = 1
                            d_resst_zmax(i_selectedArray) = txtResStaticDArrayOriginZmax.Text
                            txtResStaticDArrayOriginZmax.ForeColor = Color.Black
                            i_d(i_selectedArray) = 1
                            d_resst_ymin(i_selectedArray) = txtResStaticDArrayOriginYmin.Text
                            txtResStaticDArrayOriginYmin.ForeColor = Color.Black
                            i_a(i_selectedArray) = 1
                            d_resst_ymax(i_selectedArray) = txtResStaticDArrayOriginYmax.Text
                            txtResStaticDArrayOriginYmax.ForeColor = Color.Black
                            i_c(i_selectedArray) = 1
                        Else
                            ' The rejection falls on Zmax only; Zmin keeps its flag and colour.
                            txtResStaticDArrayOriginZmax.ForeColor = Color.Red
                            i_d(i_selectedArray) = 0
                        End If
                    Else
                        If CDbl(txtResStaticDArrayOriginZmax.Text) > CDbl(txtResStaticDArrayOriginZmin.Text) Then
                            d_resst_zmax(i_selectedArray) = txtResStaticDArrayOriginZmax.Text
                            txtResStaticDArrayOriginZmax.ForeColor = Color.Black
                            i_d(i_selectedArray) = 1
                            d_resst_zmin(i_selectedArray) = txtResStaticDArrayOriginZmin.Text
                            txtResStaticDArrayOriginZmin.ForeColor = Color.Black
                            i_b(i_selectedArray) = 1
                            txtResStaticDArrayGeoN.ReadOnly = True
                            txtResStaticDArrayGeoN.ReadOnly = False
                        ElseIf CDbl(txtResStaticDArrayOriginZmax.Text) = CDbl(txtResStaticDArrayOriginZmin.Text) Then
                            d_resst_zmax(i_selectedArray) = txtResStaticDArrayOriginZmax.Text
                            txtResStaticDArrayOriginZmax.ForeColor = Color.Black
                            i_d(i_selectedArray) = 1
                            d_resst_zmin(i_selectedArray) = txtResStaticDArrayOriginZmin.Text
                            txtResStaticDArrayOriginZmin.ForeColor = Color.Black
                            i_b(i_selectedArray) = 1
                            ' Flat Z range with a Y range that is not flat: GeoN is pinned to "0"
                            ' and locked.
                            txtResStaticDArrayGeoN.Text = "0"
                            txtResStaticDArrayGeoN.ReadOnly = False
                            txtResStaticDArrayGeoN.ReadOnly = True
                        Else
                            txtResStaticDArrayOriginZmax.ForeColor = Color.Red
                            i_d(i_selectedArray) = 0
                        End If
                        ' GeoM is unlocked because Y has width in this branch.
                        txtResStaticDArrayGeoM.ReadOnly = True
                        txtResStaticDArrayGeoM.ReadOnly = False
                    End If
                Else
                    ' With the Y pair incomplete, GeoM is unlocked before Z is compared on its
                    ' own.
                    txtResStaticDArrayGeoM.ReadOnly = True
                    txtResStaticDArrayGeoM.ReadOnly = False
                    If CDbl(txtResStaticDArrayOriginZmax.Text) > CDbl(txtResStaticDArrayOriginZmin.Text) Then
                        d_resst_zmax(i_selectedArray) = txtResStaticDArrayOriginZmax.Text
                        txtResStaticDArrayOriginZmax.ForeColor = Color.Black
                        i_d(i_selectedArray) = 1
                        d_resst_zmin(i_selectedArray) = txtResStaticDArrayOriginZmin.Text
                        txtResStaticDArrayOriginZmin.ForeColor = Color.Black
                        i_b(i_selectedArray) = 1
                        txtResStaticDArrayGeoN.ReadOnly = True
                        txtResStaticDArrayGeoN.ReadOnly = False
                    ElseIf CDbl(txtResStaticDArrayOriginZmax.Text) = CDbl(txtResStaticDArrayOriginZmin.Text) Then
                        d_resst_zmax(i_selectedArray) = txtResStaticDArrayOriginZmax.Text
                        txtResStaticDArrayOriginZmax.ForeColor = Color.Black
                        i_d(i_selectedArray) = 1
                        d_resst_zmin(i_selectedArray) = txtResStaticDArrayOriginZmin.Text
                        txtResStaticDArrayOriginZmin.ForeColor = Color.Black
                        i_b(i_selectedArray) = 1
                        txtResStaticDArrayGeoN.Text = "0"
                        txtResStaticDArrayGeoN.ReadOnly = False
                        txtResStaticDArrayGeoN.ReadOnly = True
                    Else
                        ' Zmax < Zmin, e.g. Zmin = 4 and Zmax = 1: Zmax goes red and i_d drops to
                        ' 0.
                        txtResStaticDArrayOriginZmax.ForeColor = Color.Red
                        i_d(i_selectedArray) = 0
                    End If

                End If
            Else
                ' There is no numeric Zmin to compare with, so Zmax is stored and flagged without
                ' an ordering check.
                d_resst_zmax(i_selectedArray) = txtResStaticDArrayOriginZmax.Text
                txtResStaticDArrayOriginZmax.ForeColor = Color.Black
                i_d(i_selectedArray) = 1
            End If
        Else
            ' Non-numeric Zmax, including empty text, is rejected.
            txtResStaticDArrayOriginZmax.ForeColor = Color.Red
            i_d(i_selectedArray) = 0
        End If

        ' This recount is identical to the other two handlers. The loop covers indexes 0 through
        ' i_noofarray - 1, so it does nothing when there are no arrays.
        i_okenabled = 0
        For i = 0 To i_noofarray - 1 Step 1
            If i_a(i) + i_b(i) + i_c(i) + i_d(i) + i_e(i) + i_f(i) + i_g(i) = 7 Then
                i_okenabled = i_okenabled + 1
            End If
        Next
        ' Same OK-button decision as above: the button is enabled only when iANALYSIS is 0 and
        ' both the array and cell counts are fully satisfied.
        If Globvar_frm01.iANALYSIS = 0 Then
            If i_noofarray > 0 Or i_noofcell > 0 Then

                If i_okenabled = i_noofarray And totalcountblackcell = i_noofcell Then
                    Me.btnOK.Enabled = True
                ElseIf i_okenabled <> i_noofarray And totalcountblackcell <> i_noofcell Then
                    Me.btnOK.Enabled = False
                ElseIf i_okenabled <> i_noofarray And totalcountblackcell = i_noofcell Then
                    Me.btnOK.Enabled = False
                    Me.tcResponseStatic.TabPages(0).Select()
                ElseIf i_okenabled = i_noofarray And totalcountblackcell <> i_noofcell Then
                    Me.btnOK.Enabled = False
                    Me.tcResponseStatic.TabPages(1).Select()
                End If
            ElseIf i_noofarray = 0 And i_noofcell = 0 Then

                Me.btnOK.Enabled = False
            End If
        Else

            Me.btnOK.Enabled = False
        End If

        ' Focus stays on Zmax after any tab page Select call above.
        Me.txtResStaticDArrayOriginZmax.Focus()
    End Sub

End Class
