' Supports the layer-property grid of this form. Helper functions reshape per-layer arrays, build
' layer names and map column numbers to single spreadsheet-style column letters. Two grid handlers
' react to edits in the combo-box column. When the grid shows a combo editor, its
' SelectedIndexChanged is wired to a handler that does three things for the current row: it writes
' a material model (and, for one choice, a default value), updates the layer's recorded type and
' its tree node, and then enables OK. OK is enabled only when the first two i_monitor entries of
' all rows add up to twice the row count. The handler relies on the field rowindex pointing at the
' edited row, and on i_monitor having an entry for each grid row.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Math
Partial Public Class frm09LayerProp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the grid's current editing control as a ComboBox, or Nothing when the editor is not a
    ''' combo. It is set in EditingControlShowing and read by the SelectedIndexChanged handler.
    ''' </summary>
    Dim dgComboBox As ComboBox

    ''' <summary>
    ''' Zeros every element of the slice whose first index is indexx, walking all of dimensions 1
    ''' and 2. For a 3x2x4 array and indexx 1, the 8 values (1,0..1,0..3) become 0. indexx must lie
    ''' within dimension 0's bounds.
    ''' </summary>
    Public Function D3DArrayModify(ByVal indexx As Integer, ByVal array1(,,) As Double) As Double(,,)
        Dim i, j As Integer
        For i = 0 To array1.GetUpperBound(1)
            For j = 0 To array1.GetUpperBound(2)
                array1(indexx, i, j) = 0
            Next j
        Next i
        ' Arrays are reference types, so the caller's array is already changed even though it was
        ' passed ByVal. The return hands back that same array.
        Return array1
    End Function

    ''' <summary>
    ''' Integer counterpart of D3DArrayModify, with the same slice zeroing and the same in-place
    ''' effect on the caller's array.
    ''' </summary>
    Public Function I3DArrayModify(ByVal indexx As Integer, ByVal array1(,,) As Integer) As Integer(,,)
        Dim i, j As Integer
        For i = 0 To array1.GetUpperBound(1)
            For j = 0 To array1.GetUpperBound(2)
                array1(indexx, i, j) = 0
            Next j
        Next i
        Return array1
    End Function

    ''' <summary>
    ''' Returns a new jagged array one row shorter, with row indexx dropped and later rows shifted
    ''' up. Only entries 0 to 3 of each row are carried over. For rows 0..2 and indexx 1, temp(0)
    ''' gets row 0 and temp(1) gets row 2.
    ''' </summary>
    Public Function I2DArrayremovee(ByVal indexx As Integer, ByVal array1()() As Integer) As Integer()()
        Dim temp(array1.GetUpperBound(0) - 1)() As Integer
        Dim i, j As Integer
        For i = 0 To array1.GetUpperBound(0) - 1
            ' Each inner row of a jagged array starts as Nothing, so it must be allocated before
            ' its entries can be assigned.
            ReDim temp(i)(3)

        Next i
        For i = 0 To array1.GetUpperBound(0) - 1
            ' Rows before indexx keep their position. From indexx on, each slot takes the next
            ' row, so the last source row is read as i + 1.
            If i < indexx Then
                temp(i)(0) = array1(i)(0)
                temp(i)(1) = array1(i)(1)
                temp(i)(2) = array1(i)(2)
                temp(i)(3) = array1(i)(3)
            ElseIf i >= indexx Then
                temp(i)(0) = array1(i + 1)(0)
                temp(i)(1) = array1(i + 1)(1)
                temp(i)(2) = array1(i + 1)(2)
                temp(i)(3) = array1(i + 1)(3)
            End If
        Next i
        Return temp
    End Function

    ''' <summary>
    ''' Grows i_monitor by one row and appends the entries 1 and 0 for the new layer. Only entries 0
    ''' and 1 of existing rows are copied; entries 2 and 3 of every row stay 0. Because the new
    ''' row's entry 1 is 0, the OK check in the combo handler fails until that entry is raised.
    ''' </summary>
    Public Sub I2DArrayAddd()
        Dim temp(i_monitor.GetUpperBound(0) + 1)() As Integer
        Dim i, j As Integer
        For i = 0 To i_monitor.GetUpperBound(0) + 1
            ReDim temp(i)(3)
        Next i
        For i = 0 To i_monitor.GetUpperBound(0) + 1
            If i <= i_monitor.GetUpperBound(0) Then
                temp(i)(0) = i_monitor(i)(0)
                temp(i)(1) = i_monitor(i)(1)
            ElseIf i = i_monitor.GetUpperBound(0) + 1 Then
                temp(i)(0) = 1
                temp(i)(1) = 0
            End If
        Next i
        ReDim i_monitor(dgPavement.Rows.Count - 1)
        For i = 0 To dgPavement.Rows.Count - 1
            ReDim i_monitor(i)(3)
        Next i
        ' i_monitor finally refers to temp, so its length is the old length plus one, regardless
        ' of the grid's row count.
        i_monitor = temp
    End Sub

    ''' <summary>
    ''' Builds one tree label per layer, numbered from 1. For 2 layers with types "Granular" and "",
    ''' the labels are "Layer1- Granular" and "Layer2". Layertype needs at least Nooflayers entries.
    ''' </summary>
    Public Function RedefineNName(ByVal Nooflayers As Integer, ByVal Layertype() As String) As String()
        Dim i As Integer
        Dim s_nodname(Nooflayers - 1) As String
        For i = 0 To Nooflayers - 1
            ' In Visual Basic, a Nothing string compares equal to "", so a missing type also gets
            ' the plain label.
            If Layertype(i) <> "" Then
                s_nodname(i) = "Layer" & i + 1 & "- " & Layertype(i)
            Else
                s_nodname(i) = "Layer" & i + 1
            End If
        Next i
        Return s_nodname
    End Function

    ''' <summary>
    ''' Turns a 1-based column number and a row number into an address such as "C5" for (5, 3). Only
    ''' columns 1 to 26 are mapped; any other column returns "".
    ''' </summary>
    Public Function celladdress(ByVal rowno As Integer, ByVal colno As Integer) As String
        Dim address As String = ""
        If colno = 1 Then
            address = "A" & rowno
        End If
        If colno = 2 Then
            address = "B" & rowno
        End If
        If colno = 3 Then
            address = "C" & rowno
        End If
        If colno = 4 Then
            address = "D" & rowno
        End If
        If colno = 5 Then
            address = "E" & rowno
        End If
        If colno = 6 Then
            address = "F" & rowno
        End If
        If colno = 7 Then
            address = "G" & rowno
        End If
        If colno = 8 Then
            address = "H" & rowno
        End If
        If colno = 9 Then
            address = "I" & rowno
        End If
        If colno = 10 Then
            address = "J" & rowno
        End If
        If colno = 11 Then
            address = "K" & rowno
        End If
        If colno = 12 Then
            address = "L" & rowno
        End If
        If colno = 13 Then
            address = "M" & rowno
        End If
        If colno = 14 Then
            address = "N" & rowno
        End If
        If colno = 15 Then
            address = "O" & rowno
        End If
        If colno = 16 Then
            address = "P" & rowno
        End If
        If colno = 17 Then
            address = "Q" & rowno
        End If
        If colno = 18 Then
            address = "R" & rowno
        End If
        If colno = 19 Then
            address = "S" & rowno
        End If
        If colno = 20 Then
            address = "T" & rowno
        End If
        If colno = 21 Then
            address = "U" & rowno
        End If
        If colno = 22 Then
            address = "V" & rowno
        End If
        If colno = 23 Then
            address = "W" & rowno
        End If
        If colno = 24 Then
            address = "X" & rowno
        End If
        If colno = 25 Then
            address = "Y" & rowno
        End If
        If colno = 26 Then
            address = "Z" & rowno
        End If
        Return address
    End Function

    Private Sub dgPavement_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgPavement.EditingControlShowing
        ' TryCast yields Nothing for non-combo editors, so dgComboBox is cleared whenever another
        ' kind of cell is edited.
        dgComboBox = TryCast(e.Control, ComboBox)
        If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
            Dim compBox As DataGridViewComboBoxEditingControl
            compBox = TryCast(e.Control, DataGridViewComboBoxEditingControl)
            If compBox IsNot Nothing Then
                ' The grid reuses its editing control, so the handler is removed before it is
                ' added. This keeps a single subscription and stops the handler from running more
                ' than once per change.
                RemoveHandler dgComboBox.SelectedIndexChanged, AddressOf dgComboBox_SelectedIndexChanged
                AddHandler dgComboBox.SelectedIndexChanged, AddressOf dgComboBox_SelectedIndexChanged
            End If
        End If
    End Sub

    Private Sub dgComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The selected index picks the material model text for column 2. Index 3 also writes a
        ' default into column 3, and its unit depends on iUNITS: 240 when iUNITS is 0, otherwise
        ' 6.0.
        If dgComboBox.SelectedIndex = 0 Then
            dgPavement.Item(2, rowindex).Value = "Linear Elastic\Viscoelastic"
            If iFRM09NOOFLOAD > 0 Then
                ' The last-layer records and the node icon are reset only when loads exist and the
                ' chosen type differs from the recorded type.
                If CStr(dgComboBox.SelectedItem) <> s_layertype(rowindex) Then
                    i_LastLayerIndex = IArrayModify(rowindex, i_LastLayerIndex)
                    s_LastLayerIndex = SArrayModify(rowindex, s_LastLayerIndex)
                    frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(rowindex).SelectedImageIndex = 0
                    frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(rowindex).ImageIndex = 0
                End If
            End If
            ' The new type is recorded only after the comparison above, because that check needs
            ' the previous type.
            s_layertype(rowindex) = dgComboBox.SelectedItem
            ' The label reuses the layer number from i_layerno rather than the row position, so it
            ' stays consistent with the tree node it renames.
            s_nodname(rowindex) = "Layer" & i_layerno(rowindex) & "- " & s_layertype(rowindex)
            frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(rowindex).Text = s_nodname(rowindex)


        ElseIf dgComboBox.SelectedIndex = 3 Then
            dgPavement.Item(2, rowindex).Value = "Linear Elastic"
            If iUNITS = 0 Then
                dgPavement.Item(3, rowindex).Value = "240"
            Else
                dgPavement.Item(3, rowindex).Value = "6.0"
            End If

            If iFRM09NOOFLOAD > 0 Then
                If CStr(dgComboBox.SelectedItem) <> s_layertype(rowindex) Then
                    i_LastLayerIndex = IArrayModify(rowindex, i_LastLayerIndex)
                    s_LastLayerIndex = SArrayModify(rowindex, s_LastLayerIndex)
                    frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(rowindex).SelectedImageIndex = 0
                    frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(rowindex).ImageIndex = 0
                End If
            End If
            s_layertype(rowindex) = dgComboBox.SelectedItem
            s_nodname(rowindex) = "Layer" & i_layerno(rowindex) & "- " & s_layertype(rowindex)
            frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(rowindex).Text = s_nodname(rowindex)

        Else
            dgPavement.Item(2, rowindex).Value = "Linear Elastic"
            If iFRM09NOOFLOAD > 0 Then
                If CStr(dgComboBox.SelectedItem) <> s_layertype(rowindex) Then
                    i_LastLayerIndex = IArrayModify(rowindex, i_LastLayerIndex)
                    s_LastLayerIndex = SArrayModify(rowindex, s_LastLayerIndex)
                    frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(rowindex).SelectedImageIndex = 0
                    frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(rowindex).ImageIndex = 0
                End If
            End If
            s_layertype(rowindex) = dgComboBox.SelectedItem
            s_nodname(rowindex) = "Layer" & i_layerno(rowindex) & "- " & s_layertype(rowindex)
            frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(rowindex).Text = s_nodname(rowindex)
        End If

        ' Sums entries 0 and 1 of i_monitor for each grid row. With 3 rows, OK is enabled only for
        ' a sum of 6; a sum of 5 leaves it disabled.
        i_totalmonitor = 0
        Dim i, j As Integer
        For i = 0 To dgPavement.Rows.Count - 1
            For j = 0 To 1
                i_totalmonitor = i_totalmonitor + i_monitor(i)(j)
            Next j
        Next i
        If i_totalmonitor = dgPavement.Rows.Count * 2 Then
            cbtOK.Enabled = True
        Else
            cbtOK.Enabled = False
        End If
    End Sub

    Private Sub dgPavement_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgPavement.DataError
        ' Only exceptions raised while formatting or measuring cells are silenced; data errors in
        ' other contexts keep the grid's default handling.
        If e.Context = DataGridViewDataErrorContexts.Formatting Or e.Context = DataGridViewDataErrorContexts.PreferredSize Then
            e.ThrowException = False
        End If
    End Sub

    Private Sub dgPavement_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub
End Class
