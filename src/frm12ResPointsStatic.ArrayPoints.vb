' Edits a list of point grids for a static response, keeping one slot per grid in fifteen parallel
' arrays indexed by list position. Selecting a list entry sets i_selectedArray and loads that
' grid's stored values into the text boxes. The box handlers shown here check their text, store
' valid values in the selected slot and set that grid's flag in i_a to i_g. After each change, OK
' is enabled only when every grid has all seven flags set, totalcountblackcell equals i_noofcell
' and iANALYSIS is 0. Adding and deleting grids resize all parallel arrays together and renumber
' the list labels.
Imports Microsoft.Office.Interop
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frm12ResPointsStatic
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Context menu opened by a right-click on btnResStaAdd, in btnResStaAdd_MouseDown.
    ''' </summary>
    Friend WithEvents cmsAdd As System.Windows.Forms.ContextMenuStrip

#Region "tcResponseStatic"
    ''' <summary>
    ''' Checks the M count of the selected grid and sets i_f for it. The N count and the Y bounds
    ''' are read from their own boxes, not from the stored arrays, so the result depends on what
    ''' those boxes hold at the moment M changes.
    ''' </summary>
    Private Sub txtResStaticDArrayGeoM_TextChanged(sender As Object, e As EventArgs) Handles txtResStaticDArrayGeoM.TextChanged
        Dim s_resStaArrayGeoM As String = txtResStaticDArrayGeoM.Text
        Dim i_temp As Integer
        Dim i_m As Integer = 0
        Dim d_originymin As Double
        Dim d_originymax As Double
        Dim b_m As Boolean
        Dim b_temp As Boolean
        Dim b_originymin As Boolean
        Dim b_originymax As Boolean
        Dim i_i As Integer
        Dim i_n As Integer

        'to check if the value is an integer
        b_temp = Int32.TryParse(s_resStaArrayGeoM, i_m)

        
        ' M is an integer here. The rule M must meet depends next on whether N is an integer and
        ' whether both Y bounds are numbers.
        If b_temp = True Then
            Dim s_resstaArrayGeoN As String = txtResStaticDArrayGeoN.Text
            i_m = 0
            ' i_m is reused only as the TryParse target, and its value is thrown away. The checks
            ' below convert the box text again with CInt, which cannot fail once TryParse has
            ' succeeded.
            b_temp = Int32.TryParse(s_resstaArrayGeoN, i_m)
            If b_temp = True Then

                Dim s_originymin As String = txtResStaticDArrayOriginYmin.Text
                d_originymin = 0
                b_originymin = Double.TryParse(s_originymin, d_originymin)
                Dim s_originymax As String = txtResStaticDArrayOriginYmax.Text
                d_originymax = 0
                b_originymax = Double.TryParse(s_originymax, d_originymax)
                ' With both bounds numeric, the rule depends on their order. Ymin 0 and Ymax 10
                ' with M 5 passes, while M 0 turns red.
                If b_originymin = True And b_originymax = True Then
                    If CDbl(txtResStaticDArrayOriginYmax.Text) > CDbl(txtResStaticDArrayOriginYmin.Text) Then
                        If CInt(txtResStaticDArrayGeoM.Text) > 0 Then
                            ' The text goes into the Integer slot by implicit conversion, and that
                            ' conversion is valid because TryParse has already accepted it.
                            i_resst_m(i_selectedArray) = txtResStaticDArrayGeoM.Text
                            txtResStaticDArrayGeoM.ForeColor = Color.Black
                            i_f(i_selectedArray) = 1
                        ElseIf CInt(txtResStaticDArrayGeoM.Text) <= 0 Then
                            txtResStaticDArrayGeoM.ForeColor = Color.Red
                            i_f(i_selectedArray) = 0
                        End If
                    ElseIf CDbl(txtResStaticDArrayOriginYmax.Text) = CDbl(txtResStaticDArrayOriginYmin.Text) Then
                        If txtResStaticDArrayGeoM.ReadOnly And txtResStaticDArrayGeoM.Text = 0 Then
                            i_resst_m(i_selectedArray) = txtResStaticDArrayGeoM.Text
                            txtResStaticDArrayGeoM.ForeColor = Color.Black
                            i_f(i_selectedArray) = 1
                        Else
                            txtResStaticDArrayGeoM.ForeColor = Color.Red
                            i_f(i_selectedArray) = 0
                        End If
                    Else
                        ' Ymax below Ymin rejects every M.
                        txtResStaticDArrayGeoM.ForeColor = Color.Red
                        i_f(i_selectedArray) = 0
                    End If

                Else
                    ' Without numeric bounds, the rule follows N's sign. A positive or negative N
                    ' allows M of 0 or more, while N of 0 needs M above 0. So N 0 with M 0 turns
                    ' red.
                    If CInt(txtResStaticDArrayGeoN.Text) > 0 Then
                        If CInt(txtResStaticDArrayGeoM.Text) >= 0 Then
                            i_resst_m(i_selectedArray) = txtResStaticDArrayGeoM.Text
                            txtResStaticDArrayGeoM.ForeColor = Color.Black
                            i_f(i_selectedArray) = 1
                        ElseIf CInt(txtResStaticDArrayGeoM.Text) < 0 Then
                            txtResStaticDArrayGeoM.ForeColor = Color.Red
                            i_f(i_selectedArray) = 0
                        End If
                    ElseIf CInt(txtResStaticDArrayGeoN.Text) = 0 Then
                        If CInt(txtResStaticDArrayGeoM.Text) > 0 Then
                            i_resst_m(i_selectedArray) = txtResStaticDArrayGeoM.Text
                            txtResStaticDArrayGeoM.ForeColor = Color.Black
                            i_f(i_selectedArray) = 1
                        ElseIf CInt(txtResStaticDArrayGeoM.Text) <= 0 Then
                            txtResStaticDArrayGeoM.ForeColor = Color.Red
                            i_f(i_selectedArray) = 0
                        End If
                    ElseIf CInt(txtResStaticDArrayGeoN.Text) < 0 Then
                        If CInt(txtResStaticDArrayGeoM.Text) >= 0 Then
                            i_resst_m(i_selectedArray) = txtResStaticDArrayGeoM.Text
                            txtResStaticDArrayGeoM.ForeColor = Color.Black
                            i_f(i_selectedArray) = 1
                        ElseIf CInt(txtResStaticDArrayGeoM.Text) < 0 Then
                            txtResStaticDArrayGeoM.ForeColor = Color.Red
                            i_f(i_selectedArray) = 0
                        End If
                    End If
                End If
            Else
                ' If N is not an integer, any M of 0 or more passes.
                If CInt(txtResStaticDArrayGeoM.Text) >= 0 Then
                    i_resst_m(i_selectedArray) = txtResStaticDArrayGeoM.Text
                    txtResStaticDArrayGeoM.ForeColor = Color.Black
                    i_f(i_selectedArray) = 1
                ElseIf CInt(txtResStaticDArrayGeoM.Text) < 0 Then
                    txtResStaticDArrayGeoM.ForeColor = Color.Red
                    i_f(i_selectedArray) = 0
                End If
            End If
        Else

            i_m = 0
            ' Reached only when M itself is not an integer, such as an empty box. This parse
            ' therefore fails again, and the flag is cleared.
            If Int32.TryParse(s_resStaArrayGeoM, i_m) = False Then
                txtResStaticDArrayGeoM.ForeColor = Color.Red
                i_f(i_selectedArray) = 0
            End If
        End If

        ' Counts the grids whose seven flags sum to 7, meaning every box of that grid passed. For
        ' example, with 3 grids of which 2 are complete, 2 of 3 leaves OK disabled.
        i_okenabled = 0
        For i_m = 0 To i_noofarray - 1
            If (i_a(i_m) + i_b(i_m) + i_c(i_m) + i_d(i_m) + i_e(i_m) + i_f(i_m) + i_g(i_m)) = 7 Then
                i_okenabled = i_okenabled + 1
            End If
        Next
        If iANALYSIS = 0 Then
            If i_noofarray > 0 Or i_noofcell > 0 Then
                ' The four branches cover every pairing of "all grids complete" and "cell count
                ' matches". When only one side fails, Select is called on the tab page for that
                ' side: page 0 for grids, page 1 for cells.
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


        ' Focus returns to the box being edited, after any Select call on a tab page above.
        txtResStaticDArrayGeoM.Focus()
    End Sub

    ''' <summary>
    ''' Stores the offset of the selected grid and sets i_g, then runs the same OK check as the M
    ''' handler.
    ''' </summary>
    Private Sub txtResStaticDArrayOffset_TextChanged(sender As Object, e As EventArgs) Handles txtResStaticDArrayOffset.TextChanged
        i_okenabled = 0
        ' IsNumeric accepts any numeric text, decimals and negatives included. An empty box fails,
        ' so clearing the box clears the flag.
        If IsNumeric(txtResStaticDArrayOffset.Text) Then
            d_resst_xoff(i_selectedArray) = CDbl(txtResStaticDArrayOffset.Text)
            txtResStaticDArrayOffset.ForeColor = Color.Black
            i_g(i_selectedArray) = 1
        Else
            txtResStaticDArrayOffset.ForeColor = Color.Red
            i_g(i_selectedArray) = 0
        End If
        Dim i_arrayloop As Integer
        i_okenabled = 0
        For i_arrayloop = 0 To i_noofarray - 1
            If (i_a(i_arrayloop) + i_b(i_arrayloop) + i_c(i_arrayloop) + i_d(i_arrayloop) + i_e(i_arrayloop) + i_f(i_arrayloop) + i_g(i_arrayloop)) = 7 Then
                i_okenabled = i_okenabled + 1
            End If
        Next
        If iANALYSIS = 0 Then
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


        txtResStaticDArrayOffset.Focus()

    End Sub

    ''' <summary>
    ''' Returns noofdivison + 1 evenly spaced values from Min to Max, ends included. The result is
    ''' independent of any form state.
    ''' </summary>
    Public Function ConvertDatatoPoints(ByVal Min As Double, ByVal Max As Double, ByVal noofdivison As Integer) As Double()
        Dim i_loop As Integer
        ' The upper bound is noofdivison, so the array has noofdivison + 1 elements. A negative
        ' count gives an empty array, and writing index 0 then throws.
        Dim d_Lenght(noofdivison) As Double 'Number of Points is 1+Division
        'Making Array


        Dim offset As Double
        ' For Min 0, Max 10 and 4 divisions, the step is 2.5, giving 0, 2.5, 5, 7.5 and 10. With 0
        ' divisions the loop never runs, and the result is just Min.
        offset = (Max - Min) / (noofdivison)
        d_Lenght(0) = Min 'Array Not needs to start with zero
        For i_loop = 1 To noofdivison
            ' Each point is computed from Min rather than by adding steps, so rounding does not
            ' build up. The last point can still differ from Max in the final digits.
            d_Lenght(i_loop) = Min + offset * i_loop

        Next
        Return d_Lenght


    End Function

    ''' <summary>
    ''' Appends one grid. All fifteen parallel arrays grow to the new count, the list is relabeled,
    ''' and the new entry is selected so its empty boxes are shown.
    ''' </summary>
    Private Sub btnResDArrayAdd_Click(sender As Object, e As EventArgs) Handles btnResDArrayAdd.Click
        ' The count is taken from the list, which is the reference for how many grids exist.
        i_noofarray = lsbResStaArrayList.Items.Count
        'Adding into array
        If i_noofarray = 0 Then
            'Fist Array list is empty

            i_noofarray += 1
            lsbResStaArrayList.Items.Add("Array " & i_noofarray)

            ' ReDim Preserve to upper bound 0 leaves exactly one slot, for the first grid.
            ReDim Preserve s_arrayname(0)
            ReDim Preserve d_resst_ymin(0)
            ReDim Preserve d_resst_zmin(0)
            ReDim Preserve d_resst_ymax(0)
            ReDim Preserve d_resst_zmax(0)
            ReDim Preserve d_resst_xoff(0)
            ReDim Preserve i_resst_m(0)
            ReDim Preserve i_resst_n(0)
            ReDim Preserve i_a(0)
            ReDim Preserve i_b(0)
            ReDim Preserve i_c(0)
            ReDim Preserve i_d(0)
            ReDim Preserve i_e(0)
            ReDim Preserve i_f(0)
            ReDim Preserve i_g(0)
            s_arrayname(0) = "Array " & 1

        Else

            ' The list is emptied so it can be rebuilt with contiguous labels. The selection
            ' handler ignores an index of -1, so the arrays are not read while the list is empty.
            For i As Integer = 0 To i_noofarray - 1
                lsbResStaArrayList.Items.RemoveAt(0)

            Next
            '_____________________
            i_noofarray += 1
            ' ReDim Preserve keeps the existing values and zero-fills the new last slot. Its flags
            ' are therefore 0, and the new grid counts as incomplete.
            ReDim Preserve s_arrayname(i_noofarray - 1)
            ReDim Preserve d_resst_ymin(i_noofarray - 1)
            ReDim Preserve d_resst_zmin(i_noofarray - 1)
            ReDim Preserve d_resst_ymax(i_noofarray - 1)
            ReDim Preserve d_resst_zmax(i_noofarray - 1)
            ReDim Preserve d_resst_xoff(i_noofarray - 1)
            ReDim Preserve i_resst_m(i_noofarray - 1)
            ReDim Preserve i_resst_n(i_noofarray - 1)
            ReDim Preserve i_a(i_noofarray - 1)
            ReDim Preserve i_b(i_noofarray - 1)
            ReDim Preserve i_c(i_noofarray - 1)
            ReDim Preserve i_d(i_noofarray - 1)
            ReDim Preserve i_e(i_noofarray - 1)
            ReDim Preserve i_f(i_noofarray - 1)
            ReDim Preserve i_g(i_noofarray - 1)
            '___The Array Follow After list is cleared


            For i As Integer = 0 To i_noofarray - 1
                ' Labels and s_arrayname are rebuilt together as "Array 1" to "Array n", in list
                ' order.
                lsbResStaArrayList.Items.Add("Array " & (i + 1))
                s_arrayname(i) = "Array " & (i + 1)
            Next


        End If
        'Array List is cleared adding array Start
        i_oldornewlyadded = 1
        Panel2.Enabled = True
        btnOK.Enabled = False
        '_____________________________
        lsbResStaArrayList.SelectedIndex = i_noofarray - 1

        ' Selecting the new last entry above already loaded it with its flags at 0. So at most n-1
        ' of n grids are complete, and OK always ends disabled after an add.
        i_okenabled = 0
        For i As Integer = 0 To i_noofarray - 1
            If (i_a(i) + i_b(i) + i_c(i) + i_d(i) + i_e(i) + i_f(i) + i_g(i)) = 7 Then
                i_okenabled = i_okenabled + 1
            End If
        Next
        If iANALYSIS = 0 Then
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
    ''' Removes the selected grid from the list and from every parallel array, renumbers the rest
    ''' and selects the last one.
    ''' </summary>
    Private Sub btnResDArrayDelete_Click(sender As Object, e As EventArgs) Handles btnResDArrayDelete.Click
        If lsbResStaArrayList.Items.Count > 0 Then
            If lsbResStaArrayList.SelectedIndex > -1 Then
                'removing index
                lsbResStaArrayList.Items.RemoveAt(lsbResStaArrayList.SelectedIndex)
                ' With no items the selection handler never loads a grid, so the boxes are cleared
                ' here instead, while the removed grid still has its slots: clearing a box runs its
                ' handler on the selected grid.
                If lsbResStaArrayList.Items.Count = 0 Then
                    txtResStaticDArrayOriginYmin.Text = ""
                    txtResStaticDArrayOriginZmin.Text = ""
                    txtResStaticDArrayOriginYmax.Text = ""
                    txtResStaticDArrayOriginZmax.Text = ""
                    txtResStaticDArrayGeoN.Text = ""
                    txtResStaticDArrayGeoM.Text = ""
                    txtResStaticDArrayOffset.Text = ""
                End If
                ' The new count is taken after the removal, so it is one less than before.
                i_noofarray = lsbResStaArrayList.Items.Count
                ' The same index, set by the selection handler when the removed entry was chosen,
                ' is applied to all fifteen arrays. Their slots stay aligned with the list
                ' positions.
                s_arrayname = Function12.SArrayremove(i_selectedArray, s_arrayname)
                d_resst_ymin = Function12.DArrayremove(i_selectedArray, d_resst_ymin)
                d_resst_zmin = Function12.DArrayremove(i_selectedArray, d_resst_zmin)
                d_resst_ymax = Function12.DArrayremove(i_selectedArray, d_resst_ymax)
                d_resst_zmax = Function12.DArrayremove(i_selectedArray, d_resst_zmax)
                d_resst_xoff = Function12.DArrayremove(i_selectedArray, d_resst_xoff)
                i_resst_n = Function12.IArrayremove(i_selectedArray, i_resst_n)
                i_resst_m = Function12.IArrayremove(i_selectedArray, i_resst_m)

                i_a = Function12.IArrayremove(i_selectedArray, i_a)
                i_b = Function12.IArrayremove(i_selectedArray, i_b)
                i_c = Function12.IArrayremove(i_selectedArray, i_c)
                i_d = Function12.IArrayremove(i_selectedArray, i_d)
                i_e = Function12.IArrayremove(i_selectedArray, i_e)
                i_f = Function12.IArrayremove(i_selectedArray, i_f)
                i_g = Function12.IArrayremove(i_selectedArray, i_g)


                ' The editing panel stays usable only while at least one grid remains.
                Panel2.Enabled = True
                If lsbResStaArrayList.Items.Count = 0 Then
                    Panel2.Enabled = False
                End If




                ' Renumbers the survivors. Deleting "Array 2" of three leaves "Array 1" and "Array
                ' 2", and the former third grid's data now sits at index 1.
                For i As Integer = 0 To i_noofarray - 1
                    lsbResStaArrayList.Items.RemoveAt(0)

                Next
                For i As Integer = 0 To i_noofarray - 1
                    lsbResStaArrayList.Items.Add("Array " & (i + 1))
                    s_arrayname(i) = "Array " & (i + 1)
                Next

                i_okenabled = 0
                If i_noofarray > 0 Then
                    For i As Integer = 0 To i_noofarray - 1
                        If (i_a(i) + i_b(i) + i_c(i) + i_d(i) + i_e(i) + i_f(i) + i_g(i)) = 7 Then
                            i_okenabled = i_okenabled + 1
                        End If
                    Next
                    ' Selecting the last entry loads its stored values through the selection
                    ' handler.
                    lsbResStaArrayList.SelectedIndex = i_noofarray - 1
                Else
                    ' With no grids, both counts are 0. In the check below, OK then depends only
                    ' on the cells: it is enabled if i_noofcell is above 0 and totalcountblackcell
                    ' matches it.
                    i_okenabled = 0
                    i_noofarray = 0
                End If


                If iANALYSIS = 0 Then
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


            End If

        End If

      
    End Sub

    ''' <summary>
    ''' Loads the chosen grid into the seven boxes. Setting each box runs that box's handler, which
    ''' checks the value again against the selected grid.
    ''' </summary>
    Private Sub lsbResStaArrayList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lsbResStaArrayList.SelectedIndexChanged
        Dim i_a1 As Integer = 0
        Dim i_b1 As Integer = 0
        Dim i_c1 As Integer = 0
        Dim i_d1 As Integer = 0
        Dim i_e1 As Integer = 0
        Dim i_f1 As Integer = 0
        Dim i_g1 As Integer = 0

        If lsbResStaArrayList.SelectedIndex > -1 Then
            ' i_selectedArray is set before any box changes, so the handlers fired below write to
            ' the newly chosen grid and not to the previous one.
            i_selectedArray = lsbResStaArrayList.SelectedIndex
            ' The flags are copied first because clearing the boxes runs their handlers. The M and
            ' offset handlers shown here reset their flag to 0 on an empty box.
            i_a1 = i_a(i_selectedArray)
            i_b1 = i_b(i_selectedArray)
            i_c1 = i_c(i_selectedArray)
            i_d1 = i_d(i_selectedArray)
            i_e1 = i_e(i_selectedArray)
            i_f1 = i_f(i_selectedArray)
            i_g1 = i_g(i_selectedArray)

            ' All boxes are cleared before any value is loaded, so a handler that reads other
            ' boxes never sees values left over from the previous grid.
            txtResStaticDArrayOriginYmin.Text = ""
            txtResStaticDArrayOriginZmin.Text = ""
            txtResStaticDArrayOriginYmax.Text = ""
            txtResStaticDArrayOriginZmax.Text = ""
            txtResStaticDArrayGeoN.Text = ""
            txtResStaticDArrayGeoM.Text = ""
            txtResStaticDArrayOffset.Text = ""
            ' A flag of 0 means the stored value never passed, so the box stays empty and the grid
            ' stays incomplete.
            If i_a1 = 0 Then
                txtResStaticDArrayOriginYmin.Text = ""
            Else
                txtResStaticDArrayOriginYmin.Text = d_resst_ymin(i_selectedArray)
            End If
            If i_b1 = 0 Then
                txtResStaticDArrayOriginZmin.Text = ""
            Else
                txtResStaticDArrayOriginZmin.Text = d_resst_zmin(i_selectedArray)
            End If
            If i_c1 = 0 Then
                txtResStaticDArrayOriginYmax.Text = ""
            Else
                txtResStaticDArrayOriginYmax.Text = d_resst_ymax(i_selectedArray)
            End If
            If i_d1 = 0 Then
                txtResStaticDArrayOriginZmax.Text = ""
            Else
                txtResStaticDArrayOriginZmax.Text = d_resst_zmax(i_selectedArray)
            End If

            ' N and both Y bounds are loaded before M, because the M handler reads those boxes to
            ' decide whether M is valid.
            If i_e1 = 0 Then
                txtResStaticDArrayGeoN.Text = ""
            Else
                txtResStaticDArrayGeoN.Text = i_resst_n(i_selectedArray)
            End If
            If i_f1 = 0 Then
                txtResStaticDArrayGeoM.Text = ""
            Else
                txtResStaticDArrayGeoM.Text = i_resst_m(i_selectedArray)
            End If
            If i_g1 = 0 Then
                txtResStaticDArrayOffset.Text = ""
            Else
                txtResStaticDArrayOffset.Text = d_resst_xoff(i_selectedArray)
            End If
        End If


    End Sub


    Private Sub dgResStaticIndi_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub
#End Region

    Private Sub tpRESSTATICINDI_Click(sender As Object, e As EventArgs) Handles tpRESSTATICINDI.Click

    End Sub

    ''' <summary>
    ''' Only the right button opens the menu. A left press is left to the button's own click
    ''' handling.
    ''' </summary>
    Private Sub btnResStaAdd_MouseDown(sender As Object, e As MouseEventArgs) Handles btnResStaAdd.MouseDown


        If e.Button = Windows.Forms.MouseButtons.Right Then
            cmsAdd.Show(btnResStaAdd, New Point(50, 0)) 'Show the context menu strip at (50, 0) relative to the button
        End If
    End Sub

    ''' <summary>
    ''' Opens the length conversion form with frm01NEW as owner, only while iUCLENGTH is 0. This
    ''' handler does not change that flag.
    ''' </summary>
    Private Sub btnResStaticConvLen_Click(sender As Object, e As EventArgs) Handles btnResStaticConvLen.Click
        If iUCLENGTH = 0 Then
           
            frmUConvertLength.Show(frm01NEW)
        End If
    End Sub
End Class
