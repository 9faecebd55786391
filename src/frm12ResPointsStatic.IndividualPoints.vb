' Holds the individual-point and array-range inputs for a static response setup, kept in shared
' arrays that the rest of the program reads. Each grid row is one point, and its X, Y and Z values
' are stored at the row's index in three parallel arrays. Each row also has three validity flags
' in countblackcell: 1 means the value was accepted, 0 means it was not. The add, delete and
' cell-edit handlers keep these arrays the same length as the grid and recount the flags. After
' every change, OK is enabled only when each array has all seven of its flags set (i_okenabled =
' i_noofarray) and every point cell is valid (totalcountblackcell = i_noofcell).
Partial Public Class frm12ResPointsStatic
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Adds one blank row and grows every per-row array by one slot so that row indexes and array
    ''' indexes stay aligned.
    ''' </summary>
    Private Sub btnResStaAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResStaAdd.Click

        '**************************************************
        '*            Add New Points
        '**************************************************

        dgResStaticIndi.Rows.Add(1)
        i_noofindipoints = dgResStaticIndi.Rows.Count

        ' Every row must end with three valid cells, so 4 rows give an expected total of 12.
        i_noofcell = i_noofindipoints * 3       'X,Y,Z coordinates


        ' With more than 14 rows the three coordinate columns shrink from 80 to 75; the number
        ' column stays at 50.
        If i_noofindipoints > 14 Then
            dgResStaticIndi.Columns(0).Width = 50
            dgResStaticIndi.Columns(1).Width = 75
            dgResStaticIndi.Columns(2).Width = 75
            dgResStaticIndi.Columns(3).Width = 75
        Else
            dgResStaticIndi.Columns(0).Width = 50
            dgResStaticIndi.Columns(1).Width = 80
            dgResStaticIndi.Columns(2).Width = 80
            dgResStaticIndi.Columns(3).Width = 80
        End If

        ' The new row's three flags start at 0, so the form cannot be complete and OK is turned
        ' off without checking.
        btnOK.Enabled = False

        ' Preserve keeps the values already entered; only the new last slot is added, holding 0.
        ReDim Preserve d_resstaticix(0 To dgResStaticIndi.Rows.Count - 1)
        ReDim Preserve d_resstaticiy(0 To dgResStaticIndi.Rows.Count - 1)
        ReDim Preserve d_resstaticiz(0 To dgResStaticIndi.Rows.Count - 1)
        ' Preserve grows the outer flag array, but the new slot holds Nothing until the next line
        ' fills it.
        ReDim Preserve countblackcell(0 To dgResStaticIndi.Rows.Count - 1)

        ' Only the last row gets a fresh three-flag array, all zero; earlier rows keep their
        ' flags. CellValueChanged indexes this array, so it must exist before the row is edited.
        ReDim countblackcell(dgResStaticIndi.Rows.Count - 1)(0 To 2)

        ' Column 0 shows a 1-based row number, so the third row shows "3".
        dgResStaticIndi.Item(0, dgResStaticIndi.Rows.Count - 1).Value = CStr(dgResStaticIndi.Rows.Count)
    End Sub

    ''' <summary>
    ''' Adds no row itself. It resizes the shared arrays, flag arrays and numbering to match however
    ''' many rows the grid already holds.
    ''' </summary>
    Sub AddRows()

        Dim a As Integer
        Dim b As Integer


        i_noofindipoints = dgResStaticIndi.Rows.Count
        ' Same expected-cell count as when a row is added: three per row.
        i_noofcell = i_noofindipoints * 3       'X,Y,Z coordinates


        If i_noofindipoints > 14 Then
            dgResStaticIndi.Columns(0).Width = 50
            dgResStaticIndi.Columns(1).Width = 75
            dgResStaticIndi.Columns(2).Width = 75
            dgResStaticIndi.Columns(3).Width = 75
        Else
            dgResStaticIndi.Columns(0).Width = 50
            dgResStaticIndi.Columns(1).Width = 80
            dgResStaticIndi.Columns(2).Width = 80
            dgResStaticIndi.Columns(3).Width = 80
        End If

        ' Turned off because rows without flags get zeroed flags below, which leaves the total
        ' short.
        btnOK.Enabled = False


        ReDim Preserve d_resstaticix(0 To dgResStaticIndi.Rows.Count - 1)
        ReDim Preserve d_resstaticiy(0 To dgResStaticIndi.Rows.Count - 1)
        ReDim Preserve d_resstaticiz(0 To dgResStaticIndi.Rows.Count - 1)
        ReDim Preserve countblackcell(0 To dgResStaticIndi.Rows.Count - 1)

        ' Flag arrays are created only for rows that have none yet (the rows just added, and the
        ' empty first slot of a fresh form). Rows that already exist keep their valid flags.
        For a = 0 To countblackcell.GetUpperBound(0)
            If countblackcell(a) Is Nothing Then ReDim countblackcell(a)(0 To 2)
        Next a


        ' Renumbers every row from 1, rather than only the last one, because more than one row may
        ' be new.
        For b = 1 To dgResStaticIndi.Rows.Count
            dgResStaticIndi.Item(0, b - 1).Value = CStr(b)
        Next b

    End Sub

    ''' <summary>
    ''' Deletes the current row and removes the same index from each parallel array, so the arrays
    ''' stay aligned with the rows that remain.
    ''' </summary>
    Private Sub btnResStaDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResStaDelete.Click

        '*****************************************************
        '*           List Delete
        '*****************************************************

        Dim i As Integer
        ' CurrentRow is read only when the grid has rows.
        If dgResStaticIndi.Rows.Count > 0 Then
            If dgResStaticIndi.CurrentRow.Index >= 0 Then
                '************************************
                '*   Remove values from other arrays
                '*   *********************************
                d_resstaticix = Function12.DArrayremove(dgResStaticIndi.CurrentRow.Index, d_resstaticix)
                d_resstaticiy = Function12.DArrayremove(dgResStaticIndi.CurrentRow.Index, d_resstaticiy)
                d_resstaticiz = Function12.DArrayremove(dgResStaticIndi.CurrentRow.Index, d_resstaticiz)
                ' The row's three flags go with it. totalcountblackcell is not recounted in this
                ' method.
                countblackcell = Function12.IJaggedArrayremove(dgResStaticIndi.CurrentRow.Index, countblackcell)

                dgResStaticIndi.Rows.RemoveAt(dgResStaticIndi.CurrentRow.Index)


                ' The count is taken after the removal, so deleting from 15 rows gives 14 and
                ' restores the wider columns.
                i_noofindipoints = dgResStaticIndi.Rows.Count

                If i_noofindipoints > 14 Then
                    dgResStaticIndi.Columns(0).Width = 50
                    dgResStaticIndi.Columns(1).Width = 75
                    dgResStaticIndi.Columns(2).Width = 75
                    dgResStaticIndi.Columns(3).Width = 75
                Else
                    dgResStaticIndi.Columns(0).Width = 50
                    dgResStaticIndi.Columns(1).Width = 80
                    dgResStaticIndi.Columns(2).Width = 80
                    dgResStaticIndi.Columns(3).Width = 80
                End If

                ' Renumbers from 1 so the numbers have no gap; deleting row 2 of 3 turns the old
                ' row 3 into 2.
                For i = 1 To dgResStaticIndi.Rows.Count
                    dgResStaticIndi.Item(0, i - 1).Value = CStr(i)
                Next i

                ' The expected valid-cell total now matches the smaller row count.
                i_noofcell = i_noofindipoints * 3       'X,Y,Z coordinates
            End If


            ' Same OK rule as in the edit handlers. OK needs iANALYSIS = 0, every array complete
            ' and every point cell valid. For example, with 1 array whose flags are complete and 2
            ' rows whose 6 cells are valid, 1 = 1 and 6 = 6, so OK is enabled.
            If Globvar_frm01.iANALYSIS = 0 Then
                '* Relative Analysis
                If i_noofarray > 0 Or i_noofcell > 0 Then
                    If i_okenabled = i_noofarray And totalcountblackcell = i_noofcell Then
                        btnOK.Enabled = True
                    ElseIf i_okenabled <> i_noofarray And totalcountblackcell <> i_noofcell Then
                        btnOK.Enabled = False
                    ElseIf i_okenabled <> i_noofarray And totalcountblackcell = i_noofcell Then
                        ' The point cells are complete but an array is not, so Select is called on
                        ' tab page 0.
                        btnOK.Enabled = False
                        tcResponseStatic.TabPages(0).Select()
                    ElseIf i_okenabled = i_noofarray And totalcountblackcell <> i_noofcell Then
                        ' The arrays are complete but a point cell is not, so Select is called on
                        ' tab page 1.
                        btnOK.Enabled = False
                        tcResponseStatic.TabPages(1).Select()
                    End If
                ElseIf i_noofarray = 0 And i_noofcell = 0 Then
                    ' There are no arrays and no points, so there is nothing to confirm.
                    btnOK.Enabled = False
                End If
            Else
                '*Absolute Analysis
                btnOK.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Discards everything this form filled in, hands control back to the main form, then closes.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        '**************************************************
        '*                Close
        '**************************************************

        d_resstaticix = Nothing
        d_resstaticiy = Nothing
        d_resstaticiz = Nothing

        d_resst_ymin = Nothing
        d_resst_ymax = Nothing
        d_resst_zmin = Nothing
        d_resst_zmax = Nothing
        i_resst_m = Nothing
        i_resst_n = Nothing
        d_resst_xoff = Nothing
        i_a = Nothing
        i_b = Nothing
        i_c = Nothing
        i_d = Nothing
        i_e = Nothing
        i_f = Nothing
        i_g = Nothing
        countblackcell = Nothing

        ' The main form and its tree views are enabled again, and no input node stays selected.
        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvResults.Enabled = True
        frm01NEW.tvInput.SelectedNode = Nothing

        ' A collection is forced before the form is disposed and closed.
        System.GC.Collect()
        Me.Dispose()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Marks the cell being entered as selected.
    ''' </summary>
    Private Sub dgResStaticIndi_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgResStaticIndi.CellEnter

        '**************************************************
        '*      Individual Points Event Cell Entered
        '**************************************************

        dgResStaticIndi.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
    End Sub

    ''' <summary>
    ''' While a cell is still being edited, its text is passed through Function12.CleanInputNumber
    ''' before the value is committed. CellValueChanged therefore parses the cleaned text.
    ''' </summary>
    Private Sub dgResStaticIndi_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgResStaticIndi.CellValidating

        Dim c As DataGridViewCell
        c = dgResStaticIndi.Item(e.ColumnIndex, e.RowIndex)

        If c.IsInEditMode Then
            With dgResStaticIndi.EditingControl
                .Text = Function12.CleanInputNumber(.Text)
            End With

        End If

    End Sub

    ''' <summary>
    ''' Re-checks the edited cell, stores the value if it is accepted, updates that cell's flag,
    ''' recounts all flags and reapplies the OK rule.
    ''' </summary>
    Private Sub dgResStaticIndi_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgResStaticIndi.CellValueChanged

        Dim i, j As Integer

        Dim d_resstx As Double
        Dim d_resstyz As Double

        ' The row of the last change is kept in a shared field.
        i_erowindex = e.RowIndex

        ' Header-row events (RowIndex -1) skip the cell checks, but the OK rule below still runs.
        If e.RowIndex >= 0 Then
            '*****************************************************************
            '*       Static Individual Points  (X - Coordinate)
            '*****************************************************************

            If e.ColumnIndex = 1 Then

                ' Column 1 is X. Text that does not parse as a Double turns red and clears flag 0;
                ' the stored X keeps its previous value.
                If Not Double.TryParse(CStr(dgResStaticIndi.Item(e.ColumnIndex, e.RowIndex).Value), d_resstx) Then
                    '*** NOT-VALID DATA Input
                    dgResStaticIndi.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                    ' The flag index is ColumnIndex - 1, so columns 1, 2 and 3 map to flags 0, 1
                    ' and 2.
                    countblackcell(e.RowIndex)(e.ColumnIndex - 1) = 0
                ElseIf Double.TryParse(CStr(dgResStaticIndi.Item(e.ColumnIndex, e.RowIndex).Value), d_resstx) Then
                    '*** VALID DATA Input

                    dgResStaticIndi.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                    d_resstaticix(e.RowIndex) = CDbl(dgResStaticIndi.Item(e.ColumnIndex, e.RowIndex).Value)

                    countblackcell(e.RowIndex)(e.ColumnIndex - 1) = 1

                End If
                ' The total is rebuilt from every row's flags rather than adjusted by one. A cell
                ' going from valid to invalid therefore lowers it correctly. This needs a flag
                ' array for every grid row.
                totalcountblackcell = 0
                For j = 0 To dgResStaticIndi.Rows.Count - 1
                    For i = 0 To 2
                        totalcountblackcell = totalcountblackcell + CInt(countblackcell(j)(i))
                    Next i
                Next j
                '*****************************************************************
                '*       Static Individual Points (Y - Coordinate)
                '*****************************************************************

            ElseIf e.ColumnIndex = 2 Then
                ' Column 2 is Y and follows the same accept-or-reject steps as X.
                If Not Double.TryParse(CStr(dgResStaticIndi.Item(e.ColumnIndex, e.RowIndex).Value), d_resstyz) Then
                    '*** NOT-VALID DATA Input
                    dgResStaticIndi.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                    countblackcell(e.RowIndex)(e.ColumnIndex - 1) = 0

                ElseIf Double.TryParse(CStr(dgResStaticIndi.Item(e.ColumnIndex, e.RowIndex).Value), d_resstyz) Then
                    '*** VALID DATA Input
                    dgResStaticIndi.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                    d_resstaticiy(e.RowIndex) = CDbl(dgResStaticIndi.Item(e.ColumnIndex, e.RowIndex).Value)

                    countblackcell(e.RowIndex)(e.ColumnIndex - 1) = 1
                End If
                totalcountblackcell = 0
                For j = 0 To dgResStaticIndi.Rows.Count - 1
                    For i = 0 To 2
                        totalcountblackcell = totalcountblackcell + CInt(countblackcell(j)(i))
                    Next i
                Next j

                '*****************************************************************
                '*       Static Individual Points  (Z - Coordinate )
                '*****************************************************************

            ElseIf e.ColumnIndex = 3 Then
                ' Column 3 is Z. It is accepted only if it parses and is no larger than
                ' d_totallayer.
                If Not Double.TryParse(CStr(dgResStaticIndi.Item(e.ColumnIndex, e.RowIndex).Value), d_resstyz) Then
                    '*** NOT-VALID DATA Input
                    dgResStaticIndi.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                    countblackcell(e.RowIndex)(e.ColumnIndex - 1) = 0
                ElseIf Double.TryParse(CStr(dgResStaticIndi.Item(e.ColumnIndex, e.RowIndex).Value), d_resstyz) Then
                    '*** VALID DATA Input
                    If CDbl(dgResStaticIndi.Item(e.ColumnIndex, e.RowIndex).Value) <= d_totallayer Then
                        ' Z is within the total, so it is stored and its layer number is looked up
                        ' from dLAYERTHICKNESS.
                        dgResStaticIndi.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                        d_resstaticiz(e.RowIndex) = CDbl(dgResStaticIndi.Item(e.ColumnIndex, e.RowIndex).Value)
                        ' Writing column 4 raises CellValueChanged again with column 4. No branch
                        ' matches that column, so only the OK rule runs again.
                        dgResStaticIndi.Item(4, e.RowIndex).Value = CStr(FindLayerNo(dLAYERTHICKNESS, d_resstaticiz(e.RowIndex)))


                        countblackcell(e.RowIndex)(e.ColumnIndex - 1) = 1
                    Else
                        ' A Z above the total is rejected even though it parses; with d_totallayer
                        ' = 10, a Z of 12 turns red and flag 2 becomes 0.
                        dgResStaticIndi.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                        countblackcell(e.RowIndex)(e.ColumnIndex - 1) = 0
                    End If
                End If
                ' Recounted the same way as for X and Y.
                totalcountblackcell = 0
                For j = 0 To dgResStaticIndi.Rows.Count - 1
                    For i = 0 To 2
                        totalcountblackcell = totalcountblackcell + CInt(countblackcell(j)(i))
                    Next i
                Next j


            End If
        End If

        ' The same four-case OK rule as in delete. When no coordinate column matched, it still
        ' runs against the current total.
        If Globvar_frm01.iANALYSIS = 0 Then
            If i_noofarray > 0 Or i_noofcell > 0 Then
                If i_okenabled = i_noofarray And totalcountblackcell = i_noofcell Then
                    btnOK.Enabled = True
                ElseIf i_okenabled <> i_noofarray And totalcountblackcell <> i_noofcell Then
                    btnOK.Enabled = False
                ElseIf i_okenabled <> i_noofarray And totalcountblackcell = i_noofcell Then
                    btnOK.Enabled = False
                    tcResponseStatic.TabPages(0).Select()
                ElseIf i_okenabled = i_noofarray And totalcountblackcell <> i_noofcell Then
                    btnOK.Enabled = False
                    tcResponseStatic.TabPages(1).Select()
                End If
            ElseIf i_noofarray = 0 And i_noofcell = 0 Then
                btnOK.Enabled = False
            End If
        Else
            btnOK.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Checks the Y minimum of the selected array against its Y maximum and Z range. It stores the
    ''' accepted values and flags for that array, recounts complete arrays and reapplies the OK
    ''' rule.
    ''' </summary>
    Private Sub txtResStaticDArrayOriginYmin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtResStaticDArrayOriginYmin.TextChanged
        Dim j As Integer

        '*****************************************************************
        '*               X  Y array, any valid data is inputted
        '*****************************************************************
        If IsNumeric(txtResStaticDArrayOriginYmin.Text) Then
            ' When Ymax is not numeric yet, the numeric Ymin is accepted on its own; that branch
            ' is further down.
            If IsNumeric(txtResStaticDArrayOriginYmax.Text) Then
                ' The Z range is used only when both Z boxes hold numbers.
                If IsNumeric(txtResStaticDArrayOriginZmin.Text) And IsNumeric(txtResStaticDArrayOriginZmax.Text) Then
                    ' Zmin equals Zmax, so the Z range has no extent.
                    If CDbl(txtResStaticDArrayOriginZmin.Text) = CDbl(txtResStaticDArrayOriginZmax.Text) Then
                        ' N is forced to "0". The ReadOnly toggles leave N read-only and M
                        ' editable.
                        txtResStaticDArrayGeoN.Text = "0"
                        txtResStaticDArrayGeoN.ReadOnly = False
                        txtResStaticDArrayGeoN.ReadOnly = True
                        txtResStaticDArrayGeoM.ReadOnly = True
                        txtResStaticDArrayGeoM.ReadOnly = False
                        ' With a flat Z range, Y must strictly increase. Ymin 0, Ymax 10, Zmin 5,
                        ' Zmax 5 stores all four values and sets flags a, c, b and d.
                        If CDbl(txtResStaticDArrayOriginYmax.Text) > CDbl(txtResStaticDArrayOriginYmin.Text) Then
                            '*******************************************************
                            '*           XYZmin = XYZmax
                            '*******************************************************
                            d_resst_ymin(i_selectedArray) = CDbl(txtResStaticDArrayOriginYmin.Text)
                            txtResStaticDArrayOriginYmin.ForeColor = Color.Black
                            i_a(i_selectedArray) = 1
                            '*******************************************************

                            d_resst_ymax(i_selectedArray) = CDbl(txtResStaticDArrayOriginYmax.Text)
                            txtResStaticDArrayOriginYmax.ForeColor = Color.Black
                            i_c(i_selectedArray) = 1
                            d_resst_zmin(i_selectedArray) = CDbl(txtResStaticDArrayOriginZmin.Text)
                            txtResStaticDArrayOriginZmin.ForeColor = Color.Black
                            i_b(i_selectedArray) = 1
                            d_resst_zmax(i_selectedArray) = CDbl(txtResStaticDArrayOriginZmax.Text)
                            txtResStaticDArrayOriginZmax.ForeColor = Color.Black
                            i_d(i_selectedArray) = 1
                        Else
                            ' Y also has no extent, or is reversed, while Z is flat, so Ymin is
                            ' rejected. Ymin 3, Ymax 3, Zmin 5, Zmax 5 turns red with flag a at 0.
                            txtResStaticDArrayOriginYmin.ForeColor = Color.Red
                            i_a(i_selectedArray) = 0
                        End If
                    Else

                        ' The Z range has extent, so only Y is stored here; flags b and d are left
                        ' as they are.
                        If CDbl(txtResStaticDArrayOriginYmax.Text) > CDbl(txtResStaticDArrayOriginYmin.Text) Then
                            '*******************************************************
                            '*           X = Y
                            '*******************************************************
                            d_resst_ymin(i_selectedArray) = CDbl(txtResStaticDArrayOriginYmin.Text)
                            txtResStaticDArrayOriginYmin.ForeColor = Color.Black
                            i_a(i_selectedArray) = 1
                            '*******************************************************
                            d_resst_ymax(i_selectedArray) = CDbl(txtResStaticDArrayOriginYmax.Text)
                            txtResStaticDArrayOriginYmax.ForeColor = Color.Black
                            i_c(i_selectedArray) = 1
                            ' Y increases, so M is left editable by the toggle.
                            txtResStaticDArrayGeoM.ReadOnly = True
                            txtResStaticDArrayGeoM.ReadOnly = False

                            '*******************************************************

                        ElseIf CDbl(txtResStaticDArrayOriginYmax.Text) = CDbl(txtResStaticDArrayOriginYmin.Text) Then
                            '*******************************************************
                            '*         X ~= Y
                            '*******************************************************
                            d_resst_ymin(i_selectedArray) = CDbl(txtResStaticDArrayOriginYmin.Text)
                            ' Y has no extent, so the values are accepted and M is fixed at "0"
                            ' and read-only.
                            txtResStaticDArrayOriginYmin.ForeColor = Color.Black
                            i_a(i_selectedArray) = 1
                            '*******************************************************

                            d_resst_ymax(i_selectedArray) = CDbl(txtResStaticDArrayOriginYmax.Text)
                            txtResStaticDArrayOriginYmax.ForeColor = Color.Black
                            i_c(i_selectedArray) = 1
                            txtResStaticDArrayGeoM.Text = "0"
                            txtResStaticDArrayGeoM.ReadOnly = False
                            txtResStaticDArrayGeoM.ReadOnly = True
                            '**********************************************
                        Else
                            ' Ymax below Ymin is rejected.
                            txtResStaticDArrayOriginYmin.ForeColor = Color.Red
                            i_a(i_selectedArray) = 0
                        End If
                        ' N ends up editable whenever Zmin and Zmax differ.
                        txtResStaticDArrayGeoN.ReadOnly = True
                        txtResStaticDArrayGeoN.ReadOnly = False

                    End If
                Else
                    ' The Z boxes are not both numeric, so Y is judged alone with the same three
                    ' cases as above.
                    If CDbl(txtResStaticDArrayOriginYmax.Text) > CDbl(txtResStaticDArrayOriginYmin.Text) Then
                        '*******************************************************
                        '*           X  Y array, M > N
                        '*******************************************************
                        d_resst_ymin(i_selectedArray) = CDbl(txtResStaticDArrayOriginYmin.Text)
                        txtResStaticDArrayOriginYmin.ForeColor = Color.Black
                        i_a(i_selectedArray) = 1
                        d_resst_ymax(i_selectedArray) = CDbl(txtResStaticDArrayOriginYmax.Text)
                        txtResStaticDArrayOriginYmax.ForeColor = Color.Black
                        i_c(i_selectedArray) = 1
                        '*******************************************************
                        txtResStaticDArrayGeoM.ReadOnly = False

                    ElseIf CDbl(txtResStaticDArrayOriginYmax.Text) = CDbl(txtResStaticDArrayOriginYmin.Text) Then
                        '*******************************************************
                        '*           X  Y array, M ~= N
                        '*******************************************************
                        d_resst_ymin(i_selectedArray) = CDbl(txtResStaticDArrayOriginYmin.Text)
                        txtResStaticDArrayOriginYmin.ForeColor = Color.Black
                        i_a(i_selectedArray) = 1
                        d_resst_ymax(i_selectedArray) = CDbl(txtResStaticDArrayOriginYmax.Text)
                        txtResStaticDArrayOriginYmax.ForeColor = Color.Black
                        i_c(i_selectedArray) = 1
                        '*******************************************************
                        txtResStaticDArrayGeoM.Text = "0"
                        ' Equal Y bounds give M a fixed "0", as in the branch above.
                        txtResStaticDArrayGeoM.ReadOnly = False
                        txtResStaticDArrayGeoM.ReadOnly = True
                    Else
                        txtResStaticDArrayOriginYmin.ForeColor = Color.Red
                        i_a(i_selectedArray) = 0
                    End If
                    txtResStaticDArrayGeoN.ReadOnly = True
                    ' N is left editable in this branch.
                    txtResStaticDArrayGeoN.ReadOnly = False
                End If
            Else
                ' No Ymax has been entered to compare against, so any numeric Ymin is accepted and
                ' flag a is set.
                d_resst_ymin(i_selectedArray) = CDbl(txtResStaticDArrayOriginYmin.Text)
                txtResStaticDArrayOriginYmin.ForeColor = Color.Black
                i_a(i_selectedArray) = 1
            End If

            '******************************************************
            '*              INVALID DATA COLOR MORE
            '******************************************************
        Else
            ' Non-numeric Ymin is rejected and clears flag a for the selected array.
            txtResStaticDArrayOriginYmin.ForeColor = Color.Red
            i_a(i_selectedArray) = 0
        End If

        '***************************************************
        '*             Enable OK Button
        '***************************************************
        i_okenabled = 0
        ' Recounts from zero every array whose seven flags a to g are all 1, so an array with one
        ' missing value adds nothing.
        For j = 0 To i_noofarray - 1
            If i_a(j) + i_b(j) + i_c(j) + i_d(j) + i_e(j) + i_f(j) + i_g(j) = 7 Then
                i_okenabled = i_okenabled + 1
            End If
        Next j
        ' The same OK rule as in the grid handlers, so a change to either tab can enable or
        ' disable OK.
        If Globvar_frm01.iANALYSIS = 0 Then
            If i_noofarray > 0 Or i_noofcell > 0 Then
                If i_okenabled = i_noofarray And totalcountblackcell = i_noofcell Then
                    btnOK.Enabled = True
                ElseIf i_okenabled <> i_noofarray And totalcountblackcell <> i_noofcell Then
                    btnOK.Enabled = False
                ElseIf i_okenabled <> i_noofarray And totalcountblackcell = i_noofcell Then
                    btnOK.Enabled = False
                    tcResponseStatic.TabPages(0).Select()
                ElseIf i_okenabled = i_noofarray And totalcountblackcell <> i_noofcell Then
                    btnOK.Enabled = False
                    tcResponseStatic.TabPages(1).Select()
                End If
            ElseIf i_noofarray = 0 And i_noofcell = 0 Then
                btnOK.Enabled = False
            End If
        Else
            btnOK.Enabled = False
        End If

        ' Focus is returned to the Ymin box after any tab-page Select above.
        txtResStaticDArrayOriginYmin.Focus()
    End Sub


End Class
