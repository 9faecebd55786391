' Lets the user edit the ordered list of pavement layers in a grid, and keeps a matching list of
' layer nodes in the main form's input tree (child 3 of the first root). Each grid row has one
' slot in several parallel arrays: number, type, material, thickness, node text and a per-layer
' integer array. When a confirmed structure was loaded, each row also gets a family tag such as A2
' or U1. Add and delete keep the grid, the arrays and the tree nodes at the same index. Load fills
' the arrays from the shared confirmed state. Cancel drops the grid edits by rebuilding the tree
' from that state, then closes the form.
Partial Public Class frm09LayerProp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to 1 by the Add button.
    ''' </summary>
    Dim addclick As Integer
    ''' <summary>
    ''' Current number of layer rows, refreshed by load, add and delete.
    ''' </summary>
    Dim rno As Integer
    ''' <summary>
    ''' Index of the last data row where a cell edit began.
    ''' </summary>
    Dim rowindex As Integer

    Dim s_layertype() As String
    Dim s_nodname() As String
    Dim s_layermat() As String
    Dim d_layerthick() As Double

    Dim i_layerno() As Integer
    ''' <summary>
    ''' One-based position each layer had when the confirmed structure was loaded.
    ''' </summary>
    Dim i_LastLayerIndex() As Integer
    ''' <summary>
    ''' Family tag of each layer from load: a letter for Asphalt, PCC or other, plus its place
    ''' within that family.
    ''' </summary>
    Dim s_LastLayerIndex() As String
    ''' <summary>
    ''' Jagged array with one small integer array per layer row.
    ''' </summary>
    Dim i_monitor()() As Integer

    Friend WithEvents dgPavement As System.Windows.Forms.DataGridView

#Region "DGPAVEMENT"
    Private Sub frm09LayerProp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim i, na, np, nu As Integer
        ' Sets the column heading on every load, so it shows whatever length unit is current.
        dgchLayerThick.HeaderText = "Thickness (" & sLENGTHUNIT & ")"
        ' A confirmed structure is brought back into the grid; each layer is tagged with its place
        ' in its family so that OK can hand its material back to it.
        If GlobVar_frm09.iFRM09NOOFLOAD > 0 Then
            ' The arrays are sized to the confirmed layer count, so index i always means grid row
            ' i.
            rno = GlobVar_frm09.iNLAYERS
            ReDim i_layerno(rno - 1)
            ReDim s_layertype(rno - 1)
            ReDim s_layermat(rno - 1)
            ReDim s_nodname(rno - 1)
            ReDim d_layerthick(rno - 1)
            ReDim i_monitor(rno - 1)
            ReDim i_LastLayerIndex(rno - 1)
            ReDim s_LastLayerIndex(rno - 1)
            For i = 0 To rno - 1
                i_layerno(i) = GlobVar_frm09.iLAYERNO(i)
                s_layertype(i) = GlobVar_frm09.sLAYERTYPE(i)
                s_layermat(i) = GlobVar_frm09.sLAYERMAT(i)
                d_layerthick(i) = GlobVar_frm09.dLAYERTHICKNESS(i)
                s_nodname(i) = "Layer" & i_layerno(i) & "- " & s_layertype(i)
                ' Each layer gets four slots, and the first two start at 1.
                ReDim i_monitor(i)(3)
                i_monitor(i)(0) = 1
                i_monitor(i)(1) = 1
                i_LastLayerIndex(i) = i + 1
                ' na, np and nu start at 0, so the first layer of each family gets 1. For example,
                ' Asphalt, Asphalt, Base, Subgrade are tagged A1, A2, U1, U2, because every type
                ' other than Asphalt and PCC shares the U counter.
                If s_layertype(i) = "Asphalt" Then
                    na = na + 1
                    s_LastLayerIndex(i) = "A" & na
                ElseIf s_layertype(i) = "PCC" Then
                    np = np + 1
                    s_LastLayerIndex(i) = "P" & np
                Else
                    nu = nu + 1
                    s_LastLayerIndex(i) = "U" & nu
                End If
            Next
            ' All rows are added in one call, then filled cell by cell. Column 0 holds the
            ' one-based row number as text.
            dgPavement.Rows.Add(rno)
            For i = 0 To rno - 1
                dgPavement.Item(0, i).Value = CStr(i + 1)
                dgPavement.Item(1, i).Value = s_layertype(i)
                dgPavement.Item(2, i).Value = s_layermat(i)
                dgPavement.Item(3, i).Value = CStr(d_layerthick(i))
            Next
            ' Set only when a confirmed structure was brought back.
            i_dddd = 1
        End If
    End Sub

    Private Sub btPAVADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPAVADD.Click
        Dim i_noofrows As Integer = 0
        Dim j As Integer
        Dim nodename As String = ""
        j = 0
        ' The grid holds at most 10 layers; past that only a message is shown.
        If dgPavement.Rows.Count < 10 Then

            dgPavement.Rows.Add(1)
            rno = dgPavement.Rows.Count
            addclick = 1

            ' Each array grows to the new row count, and Preserve keeps the existing entries in
            ' place.
            ReDim Preserve i_layerno(dgPavement.Rows.Count - 1)
            ReDim Preserve s_layermat(dgPavement.Rows.Count - 1)
            ReDim Preserve s_layertype(dgPavement.Rows.Count - 1)
            ReDim Preserve s_nodname(dgPavement.Rows.Count - 1)
            ReDim Preserve d_layerthick(dgPavement.Rows.Count - 1)
            ReDim Preserve i_monitor(dgPavement.Rows.Count - 1)
            Dim nj As Integer
            ' Every row's inner array is resized to two slots (indices 0 and 1). Preserve keeps
            ' only those first two values.
            For nj = 0 To dgPavement.Rows.Count - 1
                ReDim Preserve i_monitor(nj)(1)
            Next nj
            If dgPavement.Rows.Count > 1 Then
                ' Called only when there was already at least one row before this add.
                I2DArrayAddd()
            End If
            i_noofrows = dgPavement.Rows.Count

            Me.dgPavement.Item(0, dgPavement.Rows.Count - 1).Value = CStr(dgPavement.Rows.Count)

            i_layerno(i_noofrows - 1) = i_noofrows
            ' A new layer's node text has no type yet, only its number.
            s_nodname(i_noofrows - 1) = "Layer " & i_noofrows
            nodename = "Layer " & i_noofrows
            i_monitor(i_noofrows - 1)(0) = 1

            ' The family tag arrays are filled only when a confirmed structure was loaded, so they
            ' are extended only in that case.
            If iFRM09NOOFLOAD > 0 Then
                i_LastLayerIndex = IArrayAdd(1, i_LastLayerIndex)
                s_LastLayerIndex = SArrayAdd(1, s_LastLayerIndex)

            End If
            ' The node goes at the end of the layer list, keyed and labelled by the layer number.
            frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Add(nodename, s_nodname(i_noofrows - 1))
            j = frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Count
            ' Every layer node is recoloured, not just the new one.
            For k = 0 To j - 1
                frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(k).BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
                frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(k).ForeColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.GrayText)
            Next k


        Else
            MsgBox(" No of layers cannot be grater than 10")
        End If
        ' Runs whether or not the 10-layer limit stopped the add.
        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).ExpandAll()
    End Sub

    Private Sub btPAVDELETE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPAVDELETE.Click
        Dim no As Integer
        Dim nodename As String
        Dim j As Integer
        Dim nrow As DataGridViewRow

        If dgPavement.Rows.Count > 0 Then
            ' The tree node at the same index is removed first. This relies on the tree's layer
            ' nodes being in the same order as the grid rows.
            If dgPavement.CurrentRow.Index > -1 Then
                nodename = ""
                no = dgPavement.CurrentRow.Index
                frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(no).Remove()
                dgPavement.Rows.RemoveAt(no)

                ' rno now holds the reduced count, which the node-name rebuild and the relabel
                ' loop both use.
                rno = dgPavement.Rows.Count

                ' Each parallel array drops the entry at the deleted index, so the later entries
                ' shift down and stay aligned with the grid rows.
                i_monitor = I2DArrayremovee(no, i_monitor)

                i_layerno = IArrayremove(no, i_layerno)

                s_layermat = SArrayremove(no, s_layermat)

                s_layertype = SArrayremove(no, s_layertype)

                d_layerthick = DArrayremove(no, d_layerthick)
                ' Node texts are rebuilt from the remaining types rather than shifted, so the
                ' layer numbers in them close the gap.
                s_nodname = RedefineNName(rno, s_layertype)

                ' The remaining family tags are not renumbered. Deleting A1 from A1, A2, U1 leaves
                ' A2, U1, so each layer still names the slot it was loaded from.
                If iFRM09NOOFLOAD > 0 Then
                    i_LastLayerIndex = IArrayremove(no, i_LastLayerIndex)
                    s_LastLayerIndex = SArrayremove(no, s_LastLayerIndex)
                End If
                ' Relabels the surviving tree nodes with the rebuilt texts.
                For i = 0 To rno - 1
                    frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(i).Text = s_nodname(i)
                Next i

                ' Renumbers column 0 so the rows read 1..n again after the gap.
                For Each nrow In dgPavement.Rows

                    nrow.Cells(0).Value = CStr(nrow.Index + 1)
                Next

            End If
        End If
    End Sub

    Private Sub cbtCANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCANCEL.Click
        Dim layer As String
        layer = ""
        Dim nodename As String


        Dim nn As Integer
        ' Number of layer nodes in the tree before any are removed. Every branch below removes
        ' exactly this many.
        nn = frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Count
        Dim j As Integer
        j = 0
        Dim k As Integer
        Dim A As Integer
        Dim b As Integer
        Dim c As Integer
        Dim ast_count As Integer
        Dim base_count As Integer
        Dim m As Integer
        Dim n As Integer
        Dim o As Integer

        Dim p As Integer
        Dim q As Integer
        Dim r As Integer
        ' The counters start at -1, so the first matching layer gives index 0.
        ast_count = -1
        base_count = -1
        c = -1

        ' With nothing confirmed, every layer node is removed, always from index 0, and the tree
        ' is left empty.
        If iFRM09NOOFLOAD = 0 Then
            For k = 0 To nn - 1
                frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(0).Remove()
            Next k
        ElseIf iNLAYERS = nn Then
            For k = 0 To nn - 1
                frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.RemoveAt(0)
            Next k
            For j = 0 To iNLAYERS - 1
                layer = "Layer " & j + 1 & "- " & sLAYERTYPE(j)
                nodename = "Layer " & j + 1

                frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Add(nodename, layer)
                ' For an Asphalt layer, the loop counts Asphalt layers up to and including j to
                ' find its place among them. With Asphalt, Asphalt, Base, j=1 gives ast_count=1,
                ' so iFRM10DONE(1) decides the icon.
                If sLAYERTYPE(j) = "Asphalt" Then
                    ast_count = -1
                    For m = 0 To j
                        If sLAYERTYPE(m) = "Asphalt" Then
                            ast_count = ast_count + 1
                        End If
                    Next m
                    ' Image 1 marks a layer whose family slot is flagged as done, and image 0
                    ' marks the rest.
                    If iFRM10DONE(ast_count) = 1 Then
                        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).SelectedImageIndex = 1
                        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).ImageIndex = 1
                    Else
                        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).SelectedImageIndex = 0
                        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).ImageIndex = 0
                    End If
                ElseIf sLAYERTYPE(j) = "Base" Or sLAYERTYPE(j) = "Subbase" Or sLAYERTYPE(j) = "Subgrade" Then
                    base_count = -1
                    For m = 0 To j
                        If sLAYERTYPE(m) = "Base" Or sLAYERTYPE(m) = "Subbase" Or sLAYERTYPE(m) = "Subgrade" Then
                            base_count = base_count + 1
                        End If
                    Next m
                    If iFRM11DONE(base_count) = 1 Then
                        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).SelectedImageIndex = 1
                        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).ImageIndex = 1
                    Else
                        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).SelectedImageIndex = 0
                        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).ImageIndex = 0
                    End If
                Else
                    frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).SelectedImageIndex = 0
                    frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).ImageIndex = 0
                End If
            Next j
        ElseIf iNLAYERS > nn Then
            For k = 0 To nn - 1
                frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.RemoveAt(0)
            Next k
            For j = 0 To iNLAYERS - 1
                layer = "Layer " & j + 1 & "- " & sLAYERTYPE(j)
                nodename = "Layer " & j + 1
                frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Add(nodename, layer)
                If sLAYERTYPE(j) = "Asphalt" Then
                    ast_count = -1
                    For m = 0 To j
                        If sLAYERTYPE(m) = "Asphalt" Then
                            ast_count = ast_count + 1
                        End If
                    Next m
                    If iFRM10DONE(ast_count) = 1 Then
                        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).SelectedImageIndex = 1
                        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).ImageIndex = 1
                    Else
                        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).SelectedImageIndex = 0
                        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).ImageIndex = 0
                    End If
                ElseIf sLAYERTYPE(j) = "Base" Or sLAYERTYPE(j) = "Subbase" Or sLAYERTYPE(j) = "Subgrade" Then
                    base_count = -1
                    For m = 0 To j
                        If sLAYERTYPE(m) = "Base" Or sLAYERTYPE(m) = "Subbase" Or sLAYERTYPE(m) = "Subgrade" Then
                            base_count = base_count + 1
                        End If
                    Next m
                    If iFRM11DONE(base_count) = 1 Then
                        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).SelectedImageIndex = 1
                        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).ImageIndex = 1
                    Else
                        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).SelectedImageIndex = 0
                        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).ImageIndex = 0
                    End If
                Else
                    frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).SelectedImageIndex = 0
                    frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).ImageIndex = 0
                End If
            Next j

        ElseIf iNLAYERS < nn Then
            For k = 0 To nn - 1
                frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.RemoveAt(0)
            Next k
            For j = 0 To iNLAYERS - 1
                layer = "Layer " & j + 1 & "- " & sLAYERTYPE(j)
                nodename = "Layer " & j + 1
                frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Add(nodename, layer)
                If sLAYERTYPE(j) = "Asphalt" Then
                    ast_count = -1
                    For m = 0 To j
                        If sLAYERTYPE(m) = "Asphalt" Then
                            ast_count = ast_count + 1
                        End If
                    Next m
                    If iFRM10DONE(ast_count) = 1 Then
                        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).SelectedImageIndex = 1
                        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).ImageIndex = 1
                    Else
                        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).SelectedImageIndex = 0
                        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).ImageIndex = 0
                    End If
                ElseIf sLAYERTYPE(j) = "Base" Or sLAYERTYPE(j) = "Subbase" Or sLAYERTYPE(j) = "Subgrade" Then
                    base_count = -1
                    For m = 0 To j
                        If sLAYERTYPE(m) = "Base" Or sLAYERTYPE(m) = "Subbase" Or sLAYERTYPE(m) = "Subgrade" Then
                            base_count = base_count + 1
                        End If
                    Next m
                    If iFRM11DONE(base_count) = 1 Then
                        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).SelectedImageIndex = 1
                        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).ImageIndex = 1
                    Else
                        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).SelectedImageIndex = 0
                        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).ImageIndex = 0
                    End If
                Else
                    frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).SelectedImageIndex = 0
                    frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item(j).ImageIndex = 0
                End If
            Next j

        End If

        ' The main form and its trees are re-enabled on every path out of Cancel, and no tree node
        ' is left selected.
        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(3).ExpandAll()
        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvResults.Enabled = True
        frm01NEW.tvInput.SelectedNode = Nothing
        System.GC.Collect()
        ' The form is disposed before Close is called.
        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The length converter opens only while iUCLENGTH is 0. Passing Me as its owner keeps it
        ' in front of this form.
        If iUCLENGTH = 0 Then

            frmUConvertLength.Show(Me)

        End If
    End Sub

    Private Sub dgPavement_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgPavement.CellBeginEdit
        ' A negative row index is ignored, so rowindex always refers to a data row.
        If e.RowIndex >= 0 Then
            rowindex = e.RowIndex
        End If
    End Sub


#End Region


End Class
