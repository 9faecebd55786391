' Handles the user-defined viscoelastic material page, made of a four-column grid and a unit
' weight box. Checking rbVMatUser shows the tab and reloads the saved rows. The add and delete
' buttons keep d_vmatuserfreq, d_vmatuserestar, d_vmatuserpoiss, d_vmatuserdamp and
' i_mon_vmatusertable the same length as the grid. Cell and text edits check each entry and set a
' 0/1 flag. After each change the flags are summed, and btnOK is enabled only when that sum, plus
' h and i_mon_vmatuseruw, equals four per row plus two, and Globvar_frm01.iANALYSIS is 0.
Partial Public Class frm10AspMat
    Inherits System.Windows.Forms.Form

    'Viscoelastic Layers
    'User Defined Viscoelastic Material Properties

    Private Sub rbVMatUser_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatUser.CheckedChanged
        ' Choosing user-defined material records type 2 in i_aspVMattype, hides the other three
        ' tab controls and shows tcVMatUser at a fixed position; Previous and Next stay disabled
        ' while this tab is in use.
        If rbVMatUser.Checked = True Then
            i_aspVMattype = 2
            tcVMatDTest.Visible = False
            tcVMatDTest.SendToBack()
            tcVMatWModel.Visible = False
            tcVMatWModel.SendToBack()
            tcLMat.Visible = False
            tcLMat.SendToBack()
            tcVMatUser.Visible = True
            tcVMatUser.BringToFront()
            tcVMatUser.Location = New Point(12, 153)

            btnPrevious.Enabled = False
            btnNext.Enabled = False

            ' An iUNITS of 1 gives the metric unit weight label; any other value gives the
            ' imperial one.
            If GlobVar_frm02.iUNITS = 1 Then
                lblUserMatUWu.Text = "kN/m³"
            Else
                lblUserMatUWu.Text = "lb/in³"
            End If

            ' Saved rows are restored only when the current material index has loads and
            ' i_UMlevelmeter is 1; in the first branch the grid is left as it is.
            If GlobVar_frm10.iFRM10NOOFLOAD(GlobVar_frm10.iASPMATINDEX) = 0 Or (GlobVar_frm10.iFRM10NOOFLOAD(GlobVar_frm10.iASPMATINDEX) > 0 And GlobVar_frm10.i_UMlevelmeter = 0) Then

            ElseIf GlobVar_frm10.iFRM10NOOFLOAD(GlobVar_frm10.iASPMATINDEX) > 0 And GlobVar_frm10.i_UMlevelmeter = 1 Then
                If GlobVar_frm10.iASPUMNO(GlobVar_frm10.iASPMATINDEX) > 0 Then
                    ' Only missing saved rows are added to the grid, so checking the radio button
                    ' again does not duplicate them. Cell values are rewritten every time.
                    Dim iSavedRows As Integer = GlobVar_frm10.iASPUMNO(GlobVar_frm10.iASPMATINDEX)
                    ' The arrays must be grown before rows are added, because each cell written
                    ' below raises CellValueChanged, which indexes the arrays and the flag table
                    ' by row. Example: with 2 grid rows and 5 saved rows, every array is resized
                    ' to 5 entries and 3 rows are added.
                    If dgVMatUser.Rows.Count < iSavedRows Then
                        ReDim Preserve d_vmatuserfreq(iSavedRows - 1)
                        ReDim Preserve d_vmatuserestar(iSavedRows - 1)
                        ReDim Preserve d_vmatuserpoiss(iSavedRows - 1)
                        ReDim Preserve d_vmatuserdamp(iSavedRows - 1)
                        ReDim Preserve i_mon_vmatusertable(iSavedRows - 1)
                        For r As Integer = 0 To iSavedRows - 1
                            ' ReDim Preserve keeps the flags of existing rows, and each new row
                            ' gets four flags of 0.
                            ReDim Preserve i_mon_vmatusertable(r)(3)
                        Next
                        dgVMatUser.Rows.Add(iSavedRows - dgVMatUser.Rows.Count)
                        i_vmatusernoofrows = dgVMatUser.Rows.Count()
                        nnn = nnn + 1
                    End If
                    ' Each saved value is written back as a string, so it goes through the same
                    ' range checks in dgVMatUser_CellValueChanged, which store it again and set
                    ' its flag.
                    For i = 0 To GlobVar_frm10.iASPUMNO(GlobVar_frm10.iASPMATINDEX) - 1
                        dgVMatUser.Item(0, i).Value = CStr(GlobVar_frm10.dASPUMFREQ(GlobVar_frm10.iASPMATINDEX)(i))
                        dgVMatUser.Item(1, i).Value = CStr(GlobVar_frm10.dASPUMESTAR(GlobVar_frm10.iASPMATINDEX)(i))
                        dgVMatUser.Item(2, i).Value = CStr(GlobVar_frm10.dASPUMPOISS(GlobVar_frm10.iASPMATINDEX)(i))
                        dgVMatUser.Item(3, i).Value = CStr(GlobVar_frm10.dASPUMDAMP(GlobVar_frm10.iASPMATINDEX)(i))
                    Next i
                End If
            End If

            ' For iANATYPE 0 the box is blanked and disabled. The flag is 1 in both branches, so
            ' the unit weight never blocks OK at this point. Setting Text raises TextChanged,
            ' which re-runs the OK check.
            If GlobVar_frm04_1.iANATYPE = 0 Then
                txtUserMatUW.Enabled = False
                txtUserMatUW.Text = ""
                i_mon_vmatuseruw = 1
            Else
                txtUserMatUW.Enabled = True
                txtUserMatUW.Text = CStr(d_vmatuseruweight)
                i_mon_vmatuseruw = 1
            End If

            ' An iANALYSIS of 1000 locks the table by disabling OK, add and delete; the OK check
            ' in the other handlers also requires iANALYSIS to be 0.
            If Globvar_frm01.iANALYSIS = 1000 Then
                btnOK.Enabled = False
                btnVMatUserDelete.Enabled = False
                btVMatUserAdd.Enabled = False
            Else
                btnVMatUserDelete.Enabled = True
                btVMatUserAdd.Enabled = True
            End If

        End If
    End Sub

    Private Sub txtUserMatUW_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserMatUW.TextChanged
        Dim i, j As Integer
        Dim k As Double
        ' A positive number is required only when iANATYPE is 1. A blank, non-numeric, zero or
        ' negative entry turns the text red, sets the flag to 0 and leaves d_vmatuseruweight at
        ' its previous value.
        If GlobVar_frm04_1.iANATYPE = 1 Then
            If Double.TryParse(txtUserMatUW.Text, k) Then
                If CDbl(txtUserMatUW.Text) > 0 Then
                    d_vmatuseruweight = CDbl(txtUserMatUW.Text)
                    i_mon_vmatuseruw = 1
                    txtUserMatUW.ForeColor = Color.Black
                Else
                    i_mon_vmatuseruw = 0
                    txtUserMatUW.ForeColor = Color.Red
                End If
            Else
                i_mon_vmatuseruw = 0
                txtUserMatUW.ForeColor = Color.Red
            End If
        Else
            i_mon_vmatuseruw = 1
            txtUserMatUW.ForeColor = Color.Black
        End If

        'Check if everthing is Ok
        i_mon_vmatusertotal = 0
        ' The flag table must have at least as many rows as the grid, or this loop goes out of
        ' range; add and delete keep the two the same length.
        For i = 0 To dgVMatUser.Rows.Count - 1
            For j = 0 To 3
                i_mon_vmatusertotal = i_mon_vmatusertotal + i_mon_vmatusertable(i)(j)
            Next j
        Next i
        ' Example: with 3 rows whose cells are all valid and a unit weight flag of 1, the left
        ' side is 12 + h + 1 and the right side is 3 * 4 + 2 = 14, so OK is enabled only when h is
        ' 1.
        If i_mon_vmatusertotal + h + i_mon_vmatuseruw = dgVMatUser.Rows.Count * 4 + 1 + 1 And Globvar_frm01.iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    Private Sub btPAVDELETE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVMatUserDelete.Click
        If dgVMatUser.RowCount > 0 Then
            Dim colindex As Integer 'index of the rows that remain
            Dim totalRowHeight As Integer 'get the height of the rows in total
            Dim totalRowCount As Integer
            Dim ColHeaderHeight As Integer ' get the height of the datagridview's header
            Dim VertScrollbarWidth As Integer 'count the width of the vertical scrollbar

            If dgVMatUser.CurrentRow.Index >= 0 Then 'so that last row is not deleted
                ' The index is read from CurrentRow before RemoveAt, so each array loses the same
                ' row the grid loses; after the removal the current row moves to another index.
                d_vmatuserfreq = DArrayremove(dgVMatUser.CurrentRow.Index, d_vmatuserfreq)
                d_vmatuserestar = DArrayremove(dgVMatUser.CurrentRow.Index, d_vmatuserestar)
                d_vmatuserpoiss = DArrayremove(dgVMatUser.CurrentRow.Index, d_vmatuserpoiss)
                d_vmatuserdamp = DArrayremove(dgVMatUser.CurrentRow.Index, d_vmatuserdamp)
                i_mon_vmatusertable = Function12.IJaggedArrayremove(dgVMatUser.CurrentRow.Index, i_mon_vmatusertable)

                dgVMatUser.Rows.RemoveAt(dgVMatUser.CurrentRow.Index) ' remove the row
                i_vmatusernoofrows = dgVMatUser.Rows.Count()
                'Resize the datagridview
                totalRowCount = dgVMatUser.Rows.Count()
                totalRowHeight = 0
                For colindex = 0 To totalRowCount - 1
                    totalRowHeight = totalRowHeight + dgVMatUser.Rows(colindex).Height
                Next

                ' Row heights plus the header height, less 3, are compared with the grid height.
                ' If the rows overflow, columns 0, 2 and 3 each give up a third of the scrollbar
                ' width. Example: for a width of 17, CInt(17 / 3) is 6, which gives widths of 144,
                ' 175, 154 and 154.
                VertScrollbarWidth = SystemInformation.VerticalScrollBarWidth
                ColHeaderHeight = dgVMatUser.ColumnHeadersHeight
                If (dgVMatUser.Height > totalRowHeight + ColHeaderHeight - 3) Then ' - 3 to find the actual datagridview and decrease it to fix the vertical scrollbar problem
                    dgVMatUser.Columns(0).Width = 150
                    dgVMatUser.Columns(1).Width = 175
                    dgVMatUser.Columns(2).Width = 160
                    dgVMatUser.Columns(3).Width = 160
                Else
                    dgVMatUser.Columns(0).Width = 150 - CInt(VertScrollbarWidth / 3)
                    dgVMatUser.Columns(1).Width = 175
                    dgVMatUser.Columns(2).Width = 160 - CInt(VertScrollbarWidth / 3)
                    dgVMatUser.Columns(3).Width = 160 - CInt(VertScrollbarWidth / 3)
                End If
                ' Deleting the last row leaves nothing to remove, so the button is turned off
                ' until a row is added.
                If dgVMatUser.Rows.Count = 0 Then
                    btnVMatUserDelete.Enabled = False
                End If

                ' With an empty grid the flag sum is 0, so OK depends only on h plus
                ' i_mon_vmatuseruw reaching 2.
                i_mon_vmatusertotal = 0
                For r As Integer = 0 To dgVMatUser.Rows.Count - 1
                    For c As Integer = 0 To 3
                        i_mon_vmatusertotal = i_mon_vmatusertotal + i_mon_vmatusertable(r)(c)
                    Next c
                Next r
                If i_mon_vmatusertotal + h + i_mon_vmatuseruw = dgVMatUser.Rows.Count * 4 + 1 + 1 And Globvar_frm01.iANALYSIS = 0 Then
                    btnOK.Enabled = True
                Else
                    btnOK.Enabled = False
                End If
            End If
        End If
    End Sub

    Private Sub btVMatUserAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btVMatUserAdd.Click
        Dim ColHeaderHeight As Integer = dgVMatUser.ColumnHeadersHeight 'keeps the height of the column headers

        'Create new array
        i_vmatusernoofrows = dgVMatUser.Rows.Count() + 1
        ' The value arrays are grown before Rows.Add, so the new row's index already exists when
        ' its cells raise CellValueChanged.
        ReDim Preserve d_vmatuserfreq(i_vmatusernoofrows - 1)
        ReDim Preserve d_vmatuserestar(i_vmatusernoofrows - 1)
        ReDim Preserve d_vmatuserpoiss(i_vmatusernoofrows - 1)
        ReDim Preserve d_vmatuserdamp(i_vmatusernoofrows - 1)

        ReDim Preserve i_mon_vmatusertable(i_vmatusernoofrows - 1)
        For j = 0 To i_vmatusernoofrows - 1
            ' Existing rows keep their four flags, and the new last row starts with four flags of
            ' 0.
            ReDim Preserve i_mon_vmatusertable(j)(3)
        Next

        dgVMatUser.Rows.Add(1)

        'Resize the datagridview
        Dim totalRowCount As Integer = dgVMatUser.Rows.Count()
        Dim i As Integer
        Dim totalRowHeight As Integer = 0
        For i = 0 To totalRowCount - 1
            totalRowHeight = totalRowHeight + dgVMatUser.Rows(i).Height
        Next
        Dim VertScrollbarWidth As Integer = SystemInformation.VerticalScrollBarWidth
        ' The same column-width rule as in delete: full widths while the rows fit, and narrower
        ' columns 0, 2 and 3 once a scrollbar is needed.
        If (dgVMatUser.Height > totalRowHeight + ColHeaderHeight - 3) Then ' - 3 to find the actual datagridview and decrease it to fix the vertical scrollbar problem
            dgVMatUser.Columns(0).Width = 150
            dgVMatUser.Columns(1).Width = 175
            dgVMatUser.Columns(2).Width = 160
            dgVMatUser.Columns(3).Width = 160
        Else
            dgVMatUser.Columns(0).Width = 150 - CInt(VertScrollbarWidth / 3)
            dgVMatUser.Columns(1).Width = 175
            dgVMatUser.Columns(2).Width = 160 - CInt(VertScrollbarWidth / 3)
            dgVMatUser.Columns(3).Width = 160 - CInt(VertScrollbarWidth / 3)
        End If
        If dgVMatUser.Rows.Count > 0 Then
            btnVMatUserDelete.Enabled = True
        End If
        ' OK is turned off outright, because the new row's four flags are 0 and could not pass the
        ' sum check.
        btnOK.Enabled = False

    End Sub

    Private Sub dgVMatUser_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVMatUser.CellValueChanged
        Dim i, j As Integer
        Dim k As Double
        ' Events for header cells carry negative indices and are ignored.
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then


            ' The value is converted with CStr and parsed; a blank or non-numeric cell is marked
            ' red with a flag of 0, and the stored array value is left as it was.
            If Double.TryParse(CStr(dgVMatUser.Item(e.ColumnIndex, e.RowIndex).Value), k) Then
                If CDbl(CStr(dgVMatUser.Item(e.ColumnIndex, e.RowIndex).Value)) > 0 Then

                    If e.ColumnIndex = 0 Then
                        d_vmatuserfreq(e.RowIndex) = CDbl(CStr(dgVMatUser.Item(e.ColumnIndex, e.RowIndex).Value))
                        i_mon_vmatusertable(e.RowIndex)(e.ColumnIndex) = 1
                        dgVMatUser.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                    ElseIf e.ColumnIndex = 1 Then
                        d_vmatuserestar(e.RowIndex) = CDbl(CStr(dgVMatUser.Item(e.ColumnIndex, e.RowIndex).Value))
                        i_mon_vmatusertable(e.RowIndex)(e.ColumnIndex) = 1
                        dgVMatUser.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                    ElseIf e.ColumnIndex = 2 Then
                        ' Poisson's ratio is accepted only strictly between 0 and 0.499; for
                        ' example, 0.5 or 0.499 turns red and clears the flag.
                        If CDbl(CStr(dgVMatUser.Item(e.ColumnIndex, e.RowIndex).Value)) > 0 And CDbl(CStr(dgVMatUser.Item(e.ColumnIndex, e.RowIndex).Value)) < 0.499 Then
                            d_vmatuserpoiss(e.RowIndex) = CDbl(CStr(dgVMatUser.Item(e.ColumnIndex, e.RowIndex).Value))
                            i_mon_vmatusertable(e.RowIndex)(e.ColumnIndex) = 1
                            dgVMatUser.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                        Else
                            i_mon_vmatusertable(e.RowIndex)(e.ColumnIndex) = 0
                            dgVMatUser.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                        End If
                    ElseIf e.ColumnIndex = 3 Then
                        ' Damping is accepted strictly below 100, so an entry of 100 is rejected.
                        If CDbl(CStr(dgVMatUser.Item(e.ColumnIndex, e.RowIndex).Value)) > 0 And CDbl(CStr(dgVMatUser.Item(e.ColumnIndex, e.RowIndex).Value)) < 100 Then
                            d_vmatuserdamp(e.RowIndex) = CDbl(CStr(dgVMatUser.Item(e.ColumnIndex, e.RowIndex).Value))
                            i_mon_vmatusertable(e.RowIndex)(e.ColumnIndex) = 1
                            dgVMatUser.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                        Else
                            i_mon_vmatusertable(e.RowIndex)(e.ColumnIndex) = 0
                            dgVMatUser.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                        End If
                    End If

                Else
                    ' A zero is valid only in column 3, where it is stored as damping; a zero
                    ' frequency, modulus or Poisson's ratio is rejected.
                    If CDbl(CStr(dgVMatUser.Item(e.ColumnIndex, e.RowIndex).Value)) = 0 Then
                        If e.ColumnIndex = 3 Then
                            d_vmatuserdamp(e.RowIndex) = CDbl(CStr(dgVMatUser.Item(e.ColumnIndex, e.RowIndex).Value))
                            i_mon_vmatusertable(e.RowIndex)(e.ColumnIndex) = 1
                            dgVMatUser.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                        Else
                            i_mon_vmatusertable(e.RowIndex)(e.ColumnIndex) = 0
                            dgVMatUser.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                        End If
                    Else
                        ' Negative numbers are rejected in every column.
                        i_mon_vmatusertable(e.RowIndex)(e.ColumnIndex) = 0
                        dgVMatUser.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                    End If
                End If
            Else
                i_mon_vmatusertable(e.RowIndex)(e.ColumnIndex) = 0
                dgVMatUser.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
            End If

            ' The sum is taken over the whole table, not just the edited cell, so correcting one
            ' cell can enable OK only once every other cell is also valid.
            i_mon_vmatusertotal = 0
            For i = 0 To dgVMatUser.Rows.Count - 1
                For j = 0 To 3
                    i_mon_vmatusertotal = i_mon_vmatusertotal + i_mon_vmatusertable(i)(j)
                Next j
            Next i
            If i_mon_vmatusertotal + h + i_mon_vmatuseruw = dgVMatUser.Rows.Count * 4 + 1 + 1 And Globvar_frm01.iANALYSIS = 0 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If

        End If

    End Sub

    Private Sub btnVMatUserPressConv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVMatUserPressConv.Click
        ' frmUConvertPressure is opened with this form as its owner, and only while
        ' GlobVar_ShowHide.iUCPRESSURE is 0.
        If GlobVar_ShowHide.iUCPRESSURE = 0 Then
            frmUConvertPressure.Show(Me)
        End If
    End Sub

End Class
