' Partial Public Class frm12ResPointsStatic handles the context menu and buttons for the
' dgResStaticIndi grid. Adding one row grows the grid and resizes its columns. It also extends the
' x/y/z arrays and countblackcell so that each array index matches a grid row index. Two button
' handlers open helper forms only when a shared flag is 0. FindLayerNo maps a depth Z to a 1-based
' layer number from cumulative layer thicknesses.
Partial Public Class frm12ResPointsStatic
    Inherits System.Windows.Forms.Form


    Private Sub cmsmAddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsmAddRow.Click
        dgResStaticIndi.Rows.Add(1)
        i_noofindipoints = dgResStaticIndi.Rows.Count
        ' Three cells are counted per row, e.g. 5 rows give 15.
        i_noofcell = i_noofindipoints * 3
        ' Above 14 rows, columns 1–3 shrink from 80 to 75 wide.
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
        btnOK.Enabled = False
        ' The upper bound is Rows.Count - 1 so array indices follow row indices, and Preserve
        ' keeps earlier rows' values.
        ReDim Preserve d_resstaticix(dgResStaticIndi.Rows.Count - 1)
        ReDim Preserve d_resstaticiy(dgResStaticIndi.Rows.Count - 1)
        ReDim Preserve d_resstaticiz(dgResStaticIndi.Rows.Count - 1)
        ReDim Preserve countblackcell(dgResStaticIndi.Rows.Count - 1)
        ' ReDim Preserve leaves the new slot Nothing, so it gets its own Integer array with
        ' indices 0–2.
        countblackcell(dgResStaticIndi.Rows.Count - 1) = New Integer(2) {}
        ' Column 0 shows the 1-based row number.
        dgResStaticIndi.Item(0, dgResStaticIndi.Rows.Count - 1).Value = CStr(dgResStaticIndi.Rows.Count)
    End Sub

    Private Sub cmsmAddRows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsmAddRows.Click

        frmAddRowsSta.Show(frm01NEW)

    End Sub

    Public Function FindLayerNo(ByVal LayerThick() As Double, ByVal Z As Double) As Integer
        'FINDING LAYER NO

        Dim zz As Integer = 0
        Dim depth(LayerThick.GetUpperBound(0)) As Double
        depth(0) = 0
        ' depth(j) is the running total to the bottom of layer j, e.g. thicknesses {2,3,5} give
        ' depths {2,5,10}.
        For j As Integer = 0 To LayerThick.GetUpperBound(0)
            If j = 0 Then
                depth(j) = LayerThick(j)
            Else
                depth(j) = depth(j - 1) + LayerThick(j)
            End If
        Next

        For k As Integer = 0 To LayerThick.GetUpperBound(0)
            ' With those depths, Z = 5 matches k = 1 and returns 2, so a boundary belongs to the
            ' upper layer, while Z = 11 matches nothing and returns 0.
            If (Z <= depth(k)) Then
                zz = k + 1
                Exit For
            End If
        Next
        Return zz
    End Function

    Private Sub dgResStaticIndi_CellContentClick_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgResStaticIndi.CellContentClick

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' frm13Help sets iFRM12HELP to 1 on load and back to 0 on close, so only one help window
        ' opens at a time.
        If iFRM12HELP = 0 Then frm13Help.Show(Me)
    End Sub


    Private Sub btnResStaticDArrayConvLen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResStaticDArrayConvLen.Click
        If iUCLENGTH = 0 Then
            ' The length converter is opened, owned by frm01NEW, only while iUCLENGTH is 0.
            frmUConvertLength.Show(frm01NEW)
        End If
    End Sub

End Class
