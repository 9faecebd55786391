' Tracks edits in the pavement-layer grid, copies each edited cell into per-row layer arrays,
' keeps the input tree's node labels in step, and enables the OK button only once every row has
' both a layer type and a positive thickness. Two flags per row in i_monitor record those two
' conditions, and their sum is rebuilt from all rows after every cell change. When
' GlobVar_frm09.iFRM09NOOFLOAD is above zero and a row's type really changes, that row's entries
' in i_LastLayerIndex and s_LastLayerIndex are cleared through the Modify helpers and its tree
' icon is reset. The remaining members are helpers that remove, append or clear one row of 1D,
' jagged, 2D and 3D String, Double and Integer arrays, each returning the array the caller should
' keep.
Partial Public Class frm09LayerProp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enabled only when the flag tally equals two per grid row, as recomputed at the end of
    ''' dgPavement_CellValueChanged.
    ''' </summary>
    Friend WithEvents cbtOK As System.Windows.Forms.Button

#Region "Dimensions"
    ''' <summary>
    ''' Works with GlobVar_frm09.iFRM09NOOFLOAD to pick the grid handler's branch: 0 pairs with a
    ''' zero count and 1 with a positive count. Any other pairing skips the copy step, so only the
    ''' flags are recounted.
    ''' </summary>
    Dim i_dddd As Integer
    ''' <summary>
    ''' Sum of all i_monitor flags, reset to zero and rebuilt on every cell change; it equals
    ''' Rows.Count * 2 exactly when every row is complete.
    ''' </summary>
    Dim i_totalmonitor As Integer
#End Region

    ''' <summary>
    ''' Copies the edited cell into the layer arrays at the same index as the grid row, so those
    ''' arrays need at least one entry per row. Column 0 is layer number, 1 type, 2 material and 3
    ''' thickness. Whichever branch runs, the OK button state is recomputed at the end.
    ''' </summary>
    Private Sub dgPavement_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPavement.CellValueChanged
        If GlobVar_frm09.iFRM09NOOFLOAD = 0 And i_dddd = 0 Then
            If e.RowIndex >= 0 Then
                If e.ColumnIndex = 0 Then
                    ' layer no
                    i_layerno(e.RowIndex) = dgPavement.Item(0, e.RowIndex).Value
                    ' For example, layer number 2 with type "Subgrade" gives "Layer2- Subgrade".
                    ' Only the array changes here; the tree label is written only in the type
                    ' branch.
                    s_nodname(e.RowIndex) = "Layer" & i_layerno(e.RowIndex) & "- " & s_layertype(e.RowIndex)
                ElseIf e.ColumnIndex = 1 Then
                    ' layer type
                    i_monitor(e.RowIndex)(0) = 1
                    ' Flag 0 was set to 1 just above for any value, so picking any type satisfies
                    ' that half of the row's check.
                    s_layertype(e.RowIndex) = dgPavement.Item(1, e.RowIndex).Value
                    ' Writing the default into column 3 raises CellValueChanged again for column
                    ' 3. That nested call validates the value, stores it in d_layerthick and sets
                    ' flag 1 before this call goes on. GlobVar_frm02.iUNITS = 0 selects "240"; any
                    ' other value selects "6.0".
                    If s_layertype(e.RowIndex) = "Subgrade" Then
                        ' subgrade
                        If GlobVar_frm02.iUNITS = 0 Then
                            dgPavement.Item(3, e.RowIndex).Value = "240"
                        Else
                            dgPavement.Item(3, e.RowIndex).Value = "6.0"
                        End If
                    End If
                    ' Rebuilt after the new type is stored so the label shows it. A tree node must
                    ' already exist at this row's index under Nodes(0).Nodes(3).
                    s_nodname(e.RowIndex) = "Layer" & i_layerno(e.RowIndex) & "- " & s_layertype(e.RowIndex)
                    frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(e.RowIndex).Text = s_nodname(e.RowIndex)
                ElseIf e.ColumnIndex = 2 Then
                    ' material
                    s_layermat(e.RowIndex) = dgPavement.Item(2, e.RowIndex).Value
                ElseIf e.ColumnIndex = 3 Then
                    ' layer thickness
                    If IsNumeric(dgPavement.Item(3, e.RowIndex).Value) = True Then
                        ' IsNumeric is checked first so CDbl never gets text it cannot convert.
                        ' Only strictly positive numbers pass; "0", "-1.5" or "abc" turn the cell
                        ' red and clear flag 1, which disables OK.
                        If CDbl(dgPavement.Item(3, e.RowIndex).Value) > 0.0 Then
                            d_layerthick(e.RowIndex) = dgPavement.Item(3, e.RowIndex).Value
                            dgPavement.Item(3, e.RowIndex).Style.ForeColor = System.Drawing.Color.Black
                            i_monitor(e.RowIndex)(1) = 1
                        Else
                            ' A rejected entry leaves the earlier d_layerthick value in place;
                            ' only the flag records that the row is incomplete.
                            dgPavement.Item(3, e.RowIndex).Style.ForeColor = System.Drawing.Color.Red
                            i_monitor(e.RowIndex)(1) = 0
                        End If
                    Else
                        dgPavement.Item(3, e.RowIndex).Style.ForeColor = System.Drawing.Color.Red
                        i_monitor(e.RowIndex)(1) = 0
                    End If
                End If
            End If
        ElseIf GlobVar_frm09.iFRM09NOOFLOAD > 0 And i_dddd = 1 Then
            ' Columns 0, 2 and 3 are handled as in the first branch. The type column differs in
            ' two ways: Subgrade gets no default thickness, and a real change of type clears state
            ' kept for that row.
            If e.RowIndex >= 0 Then
                If e.ColumnIndex = 0 Then
                    ' layer no
                    i_layerno(e.RowIndex) = dgPavement.Item(0, e.RowIndex).Value
                    s_nodname(e.RowIndex) = "Layer" & i_layerno(e.RowIndex) & "- " & s_layertype(e.RowIndex)
                ElseIf e.ColumnIndex = 1 Then
                    ' layer type
                    i_monitor(e.RowIndex)(0) = 1
                    ' The previous type is kept so that selecting the same value again leaves the
                    ' stored last-layer entries and the tree icon untouched.
                    Dim s_oldtype As String = s_layertype(e.RowIndex)
                    s_layertype(e.RowIndex) = dgPavement.Item(1, e.RowIndex).Value

                    s_nodname(e.RowIndex) = "Layer" & i_layerno(e.RowIndex) & "- " & s_layertype(e.RowIndex)
                    frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(e.RowIndex).Text = s_nodname(e.RowIndex)

                    ' On a real change, the row's entries become 0 and String.Empty and both
                    ' arrays are reassigned from the helpers' results. The node's normal and
                    ' selected images both go back to index 0.
                    If s_oldtype <> s_layertype(e.RowIndex) Then
                        i_LastLayerIndex = IArrayModify(e.RowIndex, i_LastLayerIndex)
                        s_LastLayerIndex = SArrayModify(e.RowIndex, s_LastLayerIndex)
                        frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(e.RowIndex).SelectedImageIndex = 0
                        frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(e.RowIndex).ImageIndex = 0
                    End If

                ElseIf e.ColumnIndex = 2 Then
                    ' material
                    s_layermat(e.RowIndex) = dgPavement.Item(2, e.RowIndex).Value
                ElseIf e.ColumnIndex = 3 Then
                    ' layer thickness
                    If IsNumeric(dgPavement.Item(3, e.RowIndex).Value) = True Then
                        If CDbl(dgPavement.Item(3, e.RowIndex).Value) > 0.0 Then
                            d_layerthick(e.RowIndex) = dgPavement.Item(3, e.RowIndex).Value
                            dgPavement.Item(3, e.RowIndex).Style.ForeColor = System.Drawing.Color.Black
                            i_monitor(e.RowIndex)(1) = 1
                        Else
                            dgPavement.Item(3, e.RowIndex).Style.ForeColor = System.Drawing.Color.Red
                            i_monitor(e.RowIndex)(1) = 0
                        End If
                    Else
                        dgPavement.Item(3, e.RowIndex).Style.ForeColor = System.Drawing.Color.Red
                        i_monitor(e.RowIndex)(1) = 0
                    End If
                End If
            End If
        End If
        ' The tally is rebuilt from scratch rather than adjusted, so it stays right whichever flag
        ' changed. Rows are read by index k, so i_monitor needs one entry with at least two
        ' elements for each grid row.
        i_totalmonitor = 0
        For k As Integer = 0 To dgPavement.Rows.Count - 1
            For j As Integer = 0 To 1
                i_totalmonitor = i_totalmonitor + i_monitor(k)(j)
            Next j
        Next k

        ' Example: with 3 rows, OK is enabled only at a sum of 6, meaning every row has both flags
        ' at 1. One red thickness cell makes the sum 5 and disables OK.
        If i_totalmonitor = dgPavement.Rows.Count * 2 Then
            cbtOK.Enabled = True
        Else
            cbtOK.Enabled = False
        End If

    End Sub

#Region "array resize without preserve"
#Region "1d arrays"
    ''' <summary>
    ''' Returns a copy one element shorter with the element at indexx dropped and later ones shifted
    ''' down one place. For example, {"a","b","c","d"} with indexx 1 gives {"a","c","d"}. An indexx
    ''' at or past the last index drops the last element, and a one-element input yields an empty
    ''' array.
    ''' </summary>
    Public Function SArrayremove(ByVal indexx As Integer, ByVal ParamArray array1() As String) As String()
        Dim tempArray(array1.GetUpperBound(0) - 1) As String
        For i As Integer = 0 To array1.GetUpperBound(0) - 1
            If i < indexx Then
                tempArray(i) = array1(i)
            ElseIf i >= indexx Then
                tempArray(i) = array1(i + 1)
            End If
        Next i
        ' array1 is re-dimensioned and then replaced by tempArray, so the returned array is the
        ' new shorter copy. The caller must assign the result to keep the removal.
        ReDim array1(array1.GetUpperBound(0) - 1)
        array1 = tempArray
        Return array1
    End Function
    ''' <summary>
    ''' Double version of SArrayremove with the same shifting rules.
    ''' </summary>
    Public Function DArrayremove(ByVal indexx As Integer, ByVal ParamArray array1() As Double) As Double()
        Dim tempArray(array1.GetUpperBound(0) - 1) As Double
        For i As Integer = 0 To array1.GetUpperBound(0) - 1
            If i < indexx Then
                tempArray(i) = array1(i)
            ElseIf i >= indexx Then
                tempArray(i) = array1(i + 1)
            End If
        Next i
        ReDim array1(array1.GetUpperBound(0) - 1)
        array1 = tempArray
        Return array1
    End Function
    ''' <summary>
    ''' Integer version of SArrayremove with the same shifting rules.
    ''' </summary>
    Public Function IArrayremove(ByVal indexx As Integer, ByVal ParamArray array1() As Integer) As Integer()
        Dim tempArray(array1.GetUpperBound(0) - 1) As Integer
        For i As Integer = 0 To array1.GetUpperBound(0) - 1
            If i < indexx Then
                tempArray(i) = array1(i)
            ElseIf i >= indexx Then
                tempArray(i) = array1(i + 1)
            End If
        Next i
        ReDim array1(array1.GetUpperBound(0) - 1)
        array1 = tempArray
        Return array1
    End Function
    ''' <summary>
    ''' indexx is a count of slots to append, not a position. ReDim Preserve keeps existing values
    ''' in place, and the new slots start as Nothing. For example, upper bound 2 with indexx 2 gives
    ''' upper bound 4; indexx 0 keeps the size.
    ''' </summary>
    Public Function SArrayAdd(ByVal indexx As Integer, ByVal ParamArray array1() As String) As String()
        ReDim Preserve array1(array1.GetUpperBound(0) + indexx)
        Return array1
    End Function
    ''' <summary>
    ''' Double version; the new slots start at 0.
    ''' </summary>
    Public Function DArrayAdd(ByVal indexx As Integer, ByVal ParamArray array1() As Double) As Double()
        ReDim Preserve array1(array1.GetUpperBound(0) + indexx)
        Return array1
    End Function
    ''' <summary>
    ''' Integer version; the new slots start at 0.
    ''' </summary>
    Public Function IArrayAdd(ByVal indexx As Integer, ByVal ParamArray array1() As Integer) As Integer()
        ReDim Preserve array1(array1.GetUpperBound(0) + indexx)
        Return array1
    End Function
    ''' <summary>
    ''' Clears one element to String.Empty and leaves the size unchanged. The grid handler uses it
    ''' to reset a row's last-layer entry and reassigns the result.
    ''' </summary>
    Public Function SArrayModify(ByVal indexx As Integer, ByVal ParamArray array1() As String) As String()
        array1(indexx) = String.Empty
        Return array1
    End Function
    ''' <summary>
    ''' Double version; the element becomes 0.
    ''' </summary>
    Public Function DArrayModify(ByVal indexx As Integer, ByVal ParamArray array1() As Double) As Double()
        array1(indexx) = 0
        Return array1
    End Function
    ''' <summary>
    ''' Integer version; the element becomes 0. The grid handler uses it for i_LastLayerIndex.
    ''' </summary>
    Public Function IArrayModify(ByVal indexx As Integer, ByVal ParamArray array1() As Integer) As Integer()
        array1(indexx) = 0
        Return array1
    End Function
#End Region
#Region "2d jagged arrays"
    ''' <summary>
    ''' Drops outer row indexx from a jagged array and moves later rows up one place. It copies
    ''' element by element into newly allocated inner arrays rather than reusing the old rows.
    ''' </summary>
    Public Function S2DJaggedArrayremove(ByVal indexx As Integer, ByVal array1()() As String) As String()()
        Dim tempArray(array1.GetUpperBound(0) - 1)() As String
        For k As Integer = 0 To array1.GetUpperBound(0) - 1
            ' New row k takes its size from source row k, while rows from indexx onward are filled
            ' from source row k+1. All rows should therefore share one length for the copy to be
            ' complete.
            ReDim tempArray(k)(array1(k).GetUpperBound(0))
        Next k
        For i As Integer = 0 To array1.GetUpperBound(0) - 1
            For j As Integer = 0 To array1(i).GetUpperBound(0)
                If i < indexx Then
                    tempArray(i)(j) = array1(i)(j)
                ElseIf i >= indexx Then
                    tempArray(i)(j) = array1(i + 1)(j)
                End If
            Next j
        Next i
        Return tempArray
    End Function
    ''' <summary>
    ''' Double version of S2DJaggedArrayremove with the same sizing rule.
    ''' </summary>
    Public Function D2DJaggedArrayremove(ByVal indexx As Integer, ByVal array1()() As Double) As Double()()
        Dim tempArray(array1.GetUpperBound(0) - 1)() As Double
        For k As Integer = 0 To array1.GetUpperBound(0) - 1
            ReDim tempArray(k)(array1(k).GetUpperBound(0))
        Next k
        For i As Integer = 0 To array1.GetUpperBound(0) - 1
            For j As Integer = 0 To array1(i).GetUpperBound(0)
                If i < indexx Then
                    tempArray(i)(j) = array1(i)(j)
                ElseIf i >= indexx Then
                    tempArray(i)(j) = array1(i + 1)(j)
                End If
            Next j
        Next i
        Return tempArray
    End Function
    ''' <summary>
    ''' Integer version of S2DJaggedArrayremove with the same sizing rule.
    ''' </summary>
    Public Function I2DJaggedArrayremove(ByVal indexx As Integer, ByVal array1()() As Integer) As Integer()()
        Dim tempArray(array1.GetUpperBound(0) - 1)() As Integer
        For k As Integer = 0 To array1.GetUpperBound(0) - 1
            ReDim tempArray(k)(array1(k).GetUpperBound(0))
        Next k
        For i As Integer = 0 To array1.GetUpperBound(0) - 1
            For j As Integer = 0 To array1(i).GetUpperBound(0)
                If i < indexx Then
                    tempArray(i)(j) = array1(i)(j)
                ElseIf i >= indexx Then
                    tempArray(i)(j) = array1(i + 1)(j)
                End If
            Next j
        Next i
        Return tempArray
    End Function
    ''' <summary>
    ''' Appends indexx outer rows with ReDim Preserve. Existing rows keep their inner arrays, and
    ''' each new row gets a one-element inner array so it can be indexed at once.
    ''' </summary>
    Public Function S2DJaggedArrayAdd(ByVal indexx As Integer, ByVal array1()() As String) As String()()
        ReDim Preserve array1(array1.GetUpperBound(0) + indexx)
        ' The start index is the new upper bound minus indexx plus 1, the first appended row. For
        ' example, old upper bound 2 with indexx 2 covers rows 3 and 4; with indexx 0 the range is
        ' empty.
        For y As Integer = array1.GetUpperBound(0) - indexx + 1 To array1.GetUpperBound(0)
            ReDim array1(y)(0)
        Next y
        Return array1
    End Function
    ''' <summary>
    ''' Double version of S2DJaggedArrayAdd; new rows hold one 0.
    ''' </summary>
    Public Function D2DJaggedArrayAdd(ByVal indexx As Integer, ByVal array1()() As Double) As Double()()
        ReDim Preserve array1(array1.GetUpperBound(0) + indexx)
        For y As Integer = array1.GetUpperBound(0) - indexx + 1 To array1.GetUpperBound(0)
            ReDim array1(y)(0)
        Next y
        Return array1
    End Function
    ''' <summary>
    ''' Integer version of S2DJaggedArrayAdd; new rows hold one 0.
    ''' </summary>
    Public Function I2DJaggedArrayAdd(ByVal indexx As Integer, ByVal array1()() As Integer) As Integer()()
        ReDim Preserve array1(array1.GetUpperBound(0) + indexx)
        For y As Integer = array1.GetUpperBound(0) - indexx + 1 To array1.GetUpperBound(0)
            ReDim array1(y)(0)
        Next y
        Return array1
    End Function
    ''' <summary>
    ''' Sets every element of row indexx to Nothing, writing into the passed array. The row keeps
    ''' its length, and all other rows are unchanged.
    ''' </summary>
    Public Function S2DJaggedArrayModify(ByVal indexx As Integer, ByVal array1()() As String) As String()()
        For j As Integer = 0 To array1(indexx).GetUpperBound(0)
            array1(indexx)(j) = Nothing
        Next j
        Return array1
    End Function
    ''' <summary>
    ''' Double version; the row's elements become 0.
    ''' </summary>
    Public Function D2DJaggedArrayModify(ByVal indexx As Integer, ByVal array1()() As Double) As Double()()
        For j As Integer = 0 To array1(indexx).GetUpperBound(0)
            array1(indexx)(j) = 0
        Next j
        Return array1
    End Function
    ''' <summary>
    ''' Integer version; the row's elements become 0.
    ''' </summary>
    Public Function I2DJaggedArrayModify(ByVal indexx As Integer, ByVal array1()() As Integer) As Integer()()
        For j As Integer = 0 To array1(indexx).GetUpperBound(0)
            array1(indexx)(j) = 0
        Next j
        Return array1
    End Function
#End Region
#Region "2d arrays"
    ''' <summary>
    ''' Removes row indexx along the first dimension of a rectangular array and keeps every column.
    ''' For example, bounds (3,2) with indexx 0 give bounds (2,2) holding old rows 1 to 3.
    ''' </summary>
    Public Function S2DArrayremove(ByVal indexx As Integer, ByVal array1(,) As String) As String(,)
        Dim tempArray(array1.GetUpperBound(0) - 1, array1.GetUpperBound(1)) As String
        For i As Integer = 0 To array1.GetUpperBound(0) - 1
            For j As Integer = 0 To array1.GetUpperBound(1)
                If i < indexx Then
                    tempArray(i, j) = array1(i, j)
                ElseIf i >= indexx Then
                    tempArray(i, j) = array1(i + 1, j)
                End If
            Next j
        Next i
        Return tempArray
    End Function
    ''' <summary>
    ''' Double version of S2DArrayremove.
    ''' </summary>
    Public Function D2DArrayremove(ByVal indexx As Integer, ByVal array1(,) As Double) As Double(,)
        Dim tempArray(array1.GetUpperBound(0) - 1, array1.GetUpperBound(1)) As Double
        For i As Integer = 0 To array1.GetUpperBound(0) - 1
            For j As Integer = 0 To array1.GetUpperBound(1)
                If i < indexx Then
                    tempArray(i, j) = array1(i, j)
                ElseIf i >= indexx Then
                    tempArray(i, j) = array1(i + 1, j)
                End If
            Next j
        Next i
        Return tempArray
    End Function
    ''' <summary>
    ''' Integer version of S2DArrayremove.
    ''' </summary>
    Public Function I2DArrayremove(ByVal indexx As Integer, ByVal array1(,) As Integer) As Integer(,)
        Dim tempArray(array1.GetUpperBound(0) - 1, array1.GetUpperBound(1)) As Integer
        For i As Integer = 0 To array1.GetUpperBound(0) - 1
            For j As Integer = 0 To array1.GetUpperBound(1)
                If i < indexx Then
                    tempArray(i, j) = array1(i, j)
                ElseIf i >= indexx Then
                    tempArray(i, j) = array1(i + 1, j)
                End If
            Next j
        Next i
        Return tempArray
    End Function
    ''' <summary>
    ''' Builds a new array with indexx extra rows on the first dimension. Old rows are copied to the
    ''' same positions, and new rows hold Nothing. For example, bounds (2,1) with indexx 1 give
    ''' (3,1).
    ''' </summary>
    Public Function S2DArrayAdd(ByVal indexx As Integer, ByVal array1(,) As String) As String(,)
        Dim tempArray(array1.GetUpperBound(0) + indexx, array1.GetUpperBound(1)) As String
        For i As Integer = 0 To array1.GetUpperBound(0)
            For j As Integer = 0 To array1.GetUpperBound(1)
                tempArray(i, j) = array1(i, j)
            Next j
        Next i
        Return tempArray
    End Function
    ''' <summary>
    ''' Double version; new rows hold 0.
    ''' </summary>
    Public Function D2DArrayAdd(ByVal indexx As Integer, ByVal array1(,) As Double) As Double(,)
        Dim tempArray(array1.GetUpperBound(0) + indexx, array1.GetUpperBound(1)) As Double
        For i As Integer = 0 To array1.GetUpperBound(0)
            For j As Integer = 0 To array1.GetUpperBound(1)
                tempArray(i, j) = array1(i, j)
            Next j
        Next i
        Return tempArray
    End Function
    ''' <summary>
    ''' Integer version; new rows hold 0.
    ''' </summary>
    Public Function I2DArrayAdd(ByVal indexx As Integer, ByVal array1(,) As Integer) As Integer(,)
        Dim tempArray(array1.GetUpperBound(0) + indexx, array1.GetUpperBound(1)) As Integer
        For i As Integer = 0 To array1.GetUpperBound(0)
            For j As Integer = 0 To array1.GetUpperBound(1)
                tempArray(i, j) = array1(i, j)
            Next j
        Next i
        Return tempArray
    End Function
    ''' <summary>
    ''' Sets every column of row indexx to Nothing in the passed array; dimensions stay the same.
    ''' </summary>
    Public Function S2DArrayModify(ByVal indexx As Integer, ByVal array1(,) As String) As String(,)
        For j As Integer = 0 To array1.GetUpperBound(1)
            array1(indexx, j) = Nothing
        Next j
        Return array1
    End Function
    ''' <summary>
    ''' Double version; the row's values become 0.
    ''' </summary>
    Public Function D2DArrayModify(ByVal indexx As Integer, ByVal array1(,) As Double) As Double(,)
        For j As Integer = 0 To array1.GetUpperBound(1)
            array1(indexx, j) = 0
        Next j
        Return array1
    End Function
    ''' <summary>
    ''' Integer version; the row's values become 0.
    ''' </summary>
    Public Function I2DArrayModify(ByVal indexx As Integer, ByVal array1(,) As Integer) As Integer(,)
        For j As Integer = 0 To array1.GetUpperBound(1)
            array1(indexx, j) = 0
        Next j
        Return array1
    End Function
#End Region
#Region "3d arrays"
    ''' <summary>
    ''' Removes index indexx along the first dimension and copies every (j, k) plane. Later planes
    ''' shift down one, as in the 1D version.
    ''' </summary>
    Public Function S3DArrayremove(ByVal indexx As Integer, ByVal array1(,,) As String) As String(,,)
        Dim tempArray(array1.GetUpperBound(0) - 1, array1.GetUpperBound(1), array1.GetUpperBound(2)) As String
        For i As Integer = 0 To array1.GetUpperBound(0) - 1
            For j As Integer = 0 To array1.GetUpperBound(1)
                For k As Integer = 0 To array1.GetUpperBound(2)
                    If i < indexx Then
                        tempArray(i, j, k) = array1(i, j, k)
                    ElseIf i >= indexx Then
                        tempArray(i, j, k) = array1(i + 1, j, k)
                    End If
                Next k
            Next j
        Next i
        Return tempArray
    End Function
    ''' <summary>
    ''' Double version of S3DArrayremove.
    ''' </summary>
    Public Function D3DArrayremove(ByVal indexx As Integer, ByVal array1(,,) As Double) As Double(,,)
        Dim tempArray(array1.GetUpperBound(0) - 1, array1.GetUpperBound(1), array1.GetUpperBound(2)) As Double
        For i As Integer = 0 To array1.GetUpperBound(0) - 1
            For j As Integer = 0 To array1.GetUpperBound(1)
                For k As Integer = 0 To array1.GetUpperBound(2)
                    If i < indexx Then
                        tempArray(i, j, k) = array1(i, j, k)
                    ElseIf i >= indexx Then
                        tempArray(i, j, k) = array1(i + 1, j, k)
                    End If
                Next k
            Next j
        Next i
        Return tempArray
    End Function
    ''' <summary>
    ''' Integer version of S3DArrayremove.
    ''' </summary>
    Public Function I3DArrayremove(ByVal indexx As Integer, ByVal array1(,,) As Integer) As Integer(,,)
        Dim tempArray(array1.GetUpperBound(0) - 1, array1.GetUpperBound(1), array1.GetUpperBound(2)) As Integer
        For i As Integer = 0 To array1.GetUpperBound(0) - 1
            For j As Integer = 0 To array1.GetUpperBound(1)
                For k As Integer = 0 To array1.GetUpperBound(2)
                    If i < indexx Then
                        tempArray(i, j, k) = array1(i, j, k)
                    ElseIf i >= indexx Then
                        tempArray(i, j, k) = array1(i + 1, j, k)
                    End If
                Next k
            Next j
        Next i
        Return tempArray
    End Function
    ''' <summary>
    ''' Extends the first dimension by indexx and copies the old planes to the same positions; the
    ''' new planes hold Nothing.
    ''' </summary>
    Public Function S3DArrayAdd(ByVal indexx As Integer, ByVal array1(,,) As String) As String(,,)
        Dim tempArray(array1.GetUpperBound(0) + indexx, array1.GetUpperBound(1), array1.GetUpperBound(2)) As String
        For i As Integer = 0 To array1.GetUpperBound(0)
            For j As Integer = 0 To array1.GetUpperBound(1)
                For k As Integer = 0 To array1.GetUpperBound(2)
                    tempArray(i, j, k) = array1(i, j, k)
                Next k
            Next j
        Next i
        Return tempArray
    End Function
    ''' <summary>
    ''' This three-dimensional overload shares its name with the 2D Double version, so the compiler
    ''' chooses between them by the rank of the array argument. New planes hold 0.
    ''' </summary>
    Public Function D2DArrayAdd(ByVal indexx As Integer, ByVal array1(,,) As Double) As Double(,,)
        Dim tempArray(array1.GetUpperBound(0) + indexx, array1.GetUpperBound(1), array1.GetUpperBound(2)) As Double
        For i As Integer = 0 To array1.GetUpperBound(0)
            For j As Integer = 0 To array1.GetUpperBound(1)
                For k As Integer = 0 To array1.GetUpperBound(2)
                    tempArray(i, j, k) = array1(i, j, k)
                Next k
            Next j
        Next i
        Return tempArray
    End Function
    ''' <summary>
    ''' Three-dimensional overload of the 2D Integer add, chosen by array rank; new planes hold 0.
    ''' </summary>
    Public Function I2DArrayAdd(ByVal indexx As Integer, ByVal array1(,,) As Integer) As Integer(,,)
        Dim tempArray(array1.GetUpperBound(0) + indexx, array1.GetUpperBound(1), array1.GetUpperBound(2)) As Integer
        For i As Integer = 0 To array1.GetUpperBound(0)
            For j As Integer = 0 To array1.GetUpperBound(1)
                For k As Integer = 0 To array1.GetUpperBound(2)
                    tempArray(i, j, k) = array1(i, j, k)
                Next k
            Next j
        Next i
        Return tempArray
    End Function
    ''' <summary>
    ''' Sets the whole plane at first index indexx to Nothing in the passed array and keeps all
    ''' dimensions.
    ''' </summary>
    Public Function S3DArrayModify(ByVal indexx As Integer, ByVal array1(,,) As String) As String(,,)
        For j As Integer = 0 To array1.GetUpperBound(1)
            For k As Integer = 0 To array1.GetUpperBound(2)
                array1(indexx, j, k) = Nothing
            Next k
        Next j
        Return array1
    End Function
#End Region
#End Region

End Class
