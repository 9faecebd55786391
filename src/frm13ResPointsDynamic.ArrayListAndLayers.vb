' Handles the dynamic-response points on this form: it shows stored array-point bounds when an
' array is picked in the list, checks the Y and Z cells of the individual-point grid, and turns
' each depth into a layer number from cumulative layer thicknesses. Each grid edit sets a 0/1 flag
' pair per row in countblackcell and re-sums the flags into totalcountblackcell. In this file's
' handlers btnOK is enabled only when iANALYSIS is 0, i_okenabled equals i_noofarray and
' totalcountblackcell equals i_noofcell. Rows must be added through cmsmAddRow_Click before their
' cells are edited, because that handler sizes the per-row arrays the grid handler writes into.
Imports System.Math
Imports System.Drawing
Imports System.Windows.Forms
Imports MultiEditDataGridViewApplication


Partial Public Class frm13ResPointsDynamic
    Inherits System.Windows.Forms.Form

#Region " Variables Declaration "


#End Region

#Region " LISTBOX ARRAY LIST SELECTED INDEX CHANGED "

    ''' <summary>
    ''' Copies the six flags stored for the selected array; a zero flag leaves its box blank and a
    ''' nonzero one shows the stored value. The pairing is a to Ymin, c to Ymax, b to Zmin and d to
    ''' Zmax, not alphabetical.
    ''' </summary>
    Private Sub lsbArrayList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsbArrayList.SelectedIndexChanged
        Dim a As Integer = 0
        Dim b As Integer = 0
        Dim c As Integer = 0
        Dim d As Integer = 0
        Dim e1 As Integer = 0
        Dim f As Integer = 0

        If lsbArrayList.SelectedIndex > -1 Then
            i_selectedArray = lsbArrayList.SelectedIndex

            a = i_a(i_selectedArray)
            b = i_b(i_selectedArray)
            c = i_c(i_selectedArray)
            d = i_d(i_selectedArray)
            e1 = i_e(i_selectedArray)
            f = i_f(i_selectedArray)

            txtResDynamicDArrayOriginYmin.Text = ""
            txtResDynamicDArrayOriginYmax.Text = ""
            txtResDynamicDArrayOriginZmin.Text = ""
            txtResDynamicDArrayOriginZmax.Text = ""
            txtResDynamicDArrayN.Text = ""
            txtResDynamicDArrayM.Text = ""

            ' i_arrayselect is 1 only while the boxes below are filled, and returns to 0 at the
            ' end of this block.
            i_arrayselect = 1

            If a = 0 Then txtResDynamicDArrayOriginYmin.Text = "" Else txtResDynamicDArrayOriginYmin.Text = d_resdydymin(i_selectedArray)
            If c = 0 Then txtResDynamicDArrayOriginYmax.Text = "" Else txtResDynamicDArrayOriginYmax.Text = d_resdydymax(i_selectedArray)
            If b = 0 Then txtResDynamicDArrayOriginZmin.Text = "" Else txtResDynamicDArrayOriginZmin.Text = d_resdydzmin(i_selectedArray)
            If d = 0 Then txtResDynamicDArrayOriginZmax.Text = "" Else txtResDynamicDArrayOriginZmax.Text = d_resdydzmax(i_selectedArray)
            If e1 = 0 Then
                txtResDynamicDArrayN.Text = ""
                ' Only a zero flag makes the N box editable; the nonzero branch leaves ReadOnly as
                ' it was.
                txtResDynamicDArrayN.ReadOnly = False
            Else
                txtResDynamicDArrayN.Text = i_resdydn(i_selectedArray)
            End If
            If f = 0 Then
                txtResDynamicDArrayM.Text = ""
                txtResDynamicDArrayM.ReadOnly = False
            Else
                txtResDynamicDArrayM.Text = i_resdydm(i_selectedArray)
            End If

            i_arrayselect = 0
        End If

        ' Decides the OK button. For example, with i_noofarray = 2, i_okenabled = 2, i_noofcell =
        ' 6 and totalcountblackcell = 4, the last branch runs: the button is disabled and Select
        ' is called on tab page 1. If both counts are zero the button stays disabled.
        If iANALYSIS = 0 Then
            If i_noofarray > 0 Or i_noofcell > 0 Then
                If i_okenabled = i_noofarray And totalcountblackcell = i_noofcell Then
                    btnOK.Enabled = True
                ElseIf Not i_okenabled = i_noofarray And Not totalcountblackcell = i_noofcell Then
                    btnOK.Enabled = False
                ElseIf Not i_okenabled = i_noofarray And totalcountblackcell = i_noofcell Then
                    btnOK.Enabled = False
                    tcResponseDynamic.TabPages(0).Select()
                ElseIf i_okenabled = i_noofarray And Not totalcountblackcell = i_noofcell Then
                    btnOK.Enabled = False
                    tcResponseDynamic.TabPages(1).Select()
                End If
            ElseIf i_noofarray = 0 And i_noofcell = 0 Then
                btnOK.Enabled = False
            End If
        Else
            btnOK.Enabled = False
        End If

    End Sub

#End Region

#Region " DYNAMIC DATA GRID INDIVIDUAL POINTS "

    ''' <summary>
    ''' Marks the entered cell as selected.
    ''' </summary>
    Private Sub dgResDynamicIndi_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgResDynamicIndi.CellEnter

        dgResDynamicIndi.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True

    End Sub

    Private Sub dgResDynamicIndi_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgResDynamicIndi.CellValueChanged

        ' d_y and d_z serve only as TryParse outputs; the stored values are taken from the cell
        ' Value itself.
        Dim d_y As Double
        Dim d_z As Double

        If e.RowIndex >= 0 Then

            ' Column 1 holds Y and column 2 holds Z, so ColumnIndex - 1 picks flag slot 0 or 1 in
            ' the row's pair. A failed parse turns the text red and clears the flag.
            If e.ColumnIndex = 1 Then
                If Double.TryParse(dgResDynamicIndi.Item(e.ColumnIndex, e.RowIndex).Value, d_y) = False Then
                    dgResDynamicIndi.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                    countblackcell(e.RowIndex)(e.ColumnIndex - 1) = 0
                Else
                    ' This repeats the check above, so the branch runs whenever the first parse
                    ' succeeded.
                    If Double.TryParse(dgResDynamicIndi.Item(e.ColumnIndex, e.RowIndex).Value, d_y) = True Then
                        dgResDynamicIndi.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                        d_resdyiy(e.RowIndex) = dgResDynamicIndi.Item(e.ColumnIndex, e.RowIndex).Value
                        countblackcell(e.RowIndex)(e.ColumnIndex - 1) = 1
                    End If
                End If

                ' The total is rebuilt over all rows on every edit. For example, three rows with
                ' every Y valid and two Z valid give 5, which does not match i_noofcell = 6.
                totalcountblackcell = 0
                ' Loops over Rows.Count, so countblackcell must already hold a pair for every row.
                For y As Integer = 0 To dgResDynamicIndi.Rows.Count - 1
                    For x As Integer = 0 To 1
                        totalcountblackcell = totalcountblackcell + countblackcell(y)(x)
                    Next
                Next

            ElseIf e.ColumnIndex = 2 Then

                If Double.TryParse(dgResDynamicIndi.Item(e.ColumnIndex, e.RowIndex).Value, d_z) = False Then
                    dgResDynamicIndi.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                    countblackcell(e.RowIndex)(e.ColumnIndex - 1) = 0
                Else
                    If Double.TryParse(dgResDynamicIndi.Item(e.ColumnIndex, e.RowIndex).Value, d_z) = True Then
                        ' A depth is accepted up to and including d_totallayerdepth. Anything
                        ' deeper turns red and clears the flag, and no layer number is written for
                        ' it.
                        If d_totallayerdepth >= dgResDynamicIndi.Item(e.ColumnIndex, e.RowIndex).Value Then
                            dgResDynamicIndi.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                            d_resdyiz(e.RowIndex) = dgResDynamicIndi.Item(e.ColumnIndex, e.RowIndex).Value
                            'CALL THE FUNCTION TO FIND LAYER NUMBER 
                            dgResDynamicIndi.Item(3, e.RowIndex).Value = CStr(FindLayerNo(dLAYERTHICKNESS, d_resdyiz(e.RowIndex)))
                            ' The layer number is read back from column 3, which was just set from
                            ' FindLayerNo.
                            i_resdylayerno(e.RowIndex) = dgResDynamicIndi.Item(3, e.RowIndex).Value
                            countblackcell(e.RowIndex)(e.ColumnIndex - 1) = 1
                        Else
                            dgResDynamicIndi.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                            countblackcell(e.RowIndex)(e.ColumnIndex - 1) = 0
                        End If
                    End If
                End If

                totalcountblackcell = 0
                For y As Integer = 0 To dgResDynamicIndi.Rows.Count - 1
                    For x As Integer = 0 To 1
                        totalcountblackcell = totalcountblackcell + countblackcell(y)(x)
                    Next
                Next
            End If
        End If

        ' The same OK-button rule as the list handler, run after each edit so the button follows
        ' the validity of the grid.
        If iANALYSIS = 0 Then
            If i_noofarray > 0 Or i_noofcell > 0 Then
                If i_okenabled = i_noofarray And totalcountblackcell = i_noofcell Then
                    btnOK.Enabled = True
                ElseIf Not i_okenabled = i_noofarray And Not totalcountblackcell = i_noofcell Then
                    btnOK.Enabled = False
                ElseIf Not i_okenabled = i_noofarray And totalcountblackcell = i_noofcell Then
                    btnOK.Enabled = False
                    tcResponseDynamic.TabPages(0).Select()
                ElseIf i_okenabled = i_noofarray And Not totalcountblackcell = i_noofcell Then
                    btnOK.Enabled = False
                    tcResponseDynamic.TabPages(1).Select()
                End If
            ElseIf i_noofarray = 0 And i_noofcell = 0 Then
                btnOK.Enabled = False
            End If
        Else
            btnOK.Enabled = False
        End If

    End Sub

#End Region

#Region " TAB PAGE CLICK "

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

        ' The same rule, but it checks for both counts being zero first.
        If iANALYSIS = 0 Then
            If i_noofarray = 0 And i_noofcell = 0 Then
                btnOK.Enabled = False
            ElseIf i_okenabled = i_noofarray And totalcountblackcell = i_noofcell Then
                btnOK.Enabled = True
            ElseIf Not i_okenabled = i_noofarray And Not totalcountblackcell = i_noofcell Then
                btnOK.Enabled = False
            ElseIf Not i_okenabled = i_noofarray And totalcountblackcell = i_noofcell Then
                btnOK.Enabled = False
                tcResponseDynamic.TabPages(0).Select()
            ElseIf i_okenabled = i_noofarray And Not totalcountblackcell = i_noofcell Then
                btnOK.Enabled = False
                tcResponseDynamic.TabPages(1).Select()
            End If
        Else
            btnOK.Enabled = False
        End If

    End Sub

#End Region

#Region " FIND LAYER NUMBER "

    ''' <summary>
    ''' Builds running totals of the thicknesses and returns the 1-based index of the first layer
    ''' whose bottom is at or below Z. It needs at least one thickness. For thicknesses {2,3,5} the
    ''' sums are {2,5,10}. Z = 4 gives 2, and Z = 5 also gives 2 because a boundary belongs to the
    ''' upper layer. Z = 11 matches no sum and returns 0.
    ''' </summary>
    Public Function FindLayerNo(ByVal LayerThick() As Double, ByVal Z As Double) As Integer

        Dim i As Integer
        Dim j As Integer
        Dim iLayerNo As Integer = 0
        Dim sum(LayerThick.GetUpperBound(0)) As Double
        sum(0) = 0

        For j = 0 To LayerThick.GetUpperBound(0) Step 1
            If j = 0 Then
                sum(j) = LayerThick(j)
            Else
                sum(j) = sum(j - 1) + LayerThick(j)
            End If
        Next
        ' Exit For stops at the first matching layer, so a shallower layer wins at a shared
        ' boundary.
        For i = 0 To LayerThick.GetUpperBound(0) Step 1
            If Z <= sum(i) Then
                iLayerNo = i + 1
                Exit For
            End If
        Next

        Return iLayerNo
    End Function

#End Region

#Region " CHECK FOR REPEATED LAYER NUMBERS "

    ''' <summary>
    ''' Returns the distinct values of the jagged array in order of first appearance, starting from
    ''' LayerNo(0)(0), which must exist. For example {{2,3},{3,1}} gives {2,3,1}.
    ''' </summary>
    Public Function LayerList(ByVal LayerNo As Integer()()) As Integer()

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim iArrLayersTemp(0) As Integer
        Dim iCount As Integer = 0
        Dim iFound As Integer = 0

        iArrLayersTemp(0) = LayerNo(0)(0)
        For i = 0 To LayerNo.GetUpperBound(0)
            For j = 0 To LayerNo(i).GetUpperBound(0)
                ' Only slots 0 to iCount are filled, so the search stops there.
                For k = 0 To iCount
                    If iArrLayersTemp(k) = LayerNo(i)(j) Then
                        iFound = 1
                        Exit For
                    End If
                Next k
                If iFound = 0 Then
                    iCount = iCount + 1
                    ' ReDim Preserve grows the result by one slot for each new value and keeps the
                    ' earlier entries.
                    ReDim Preserve iArrLayersTemp(iCount)
                    iArrLayersTemp(iCount) = LayerNo(i)(j)
                End If
BeforeExitOfIfLoop:
                ' Resets the found flag so the next element starts as unseen.
                iFound = 0
            Next j
        Next i

        Return iArrLayersTemp

    End Function

#End Region

#Region " CHECK FOR REPEATED LAYER NUMBERS AND ITS NUMBER "

    ''' <summary>
    ''' Runs the same distinct-value scan as LayerList but returns only how many values it found;
    ''' {{2,3},{3,1}} gives 3.
    ''' </summary>
    Public Function LayerListNOs(ByVal LayerNo As Integer()()) As Integer

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim iArrLayersTemp(0) As Integer
        Dim iCount As Integer = 0
        Dim iFound As Integer = 0

        iArrLayersTemp(0) = LayerNo(0)(0)
        For i = 0 To LayerNo.GetUpperBound(0)
            For j = 0 To LayerNo(i).GetUpperBound(0)
                For k = 0 To iCount
                    If iArrLayersTemp(k) = LayerNo(i)(j) Then
                        iFound = 1
                        Exit For
                    End If
                Next k
                If iFound = 0 Then
                    iCount = iCount + 1
                    ReDim Preserve iArrLayersTemp(iCount)
                    iArrLayersTemp(iCount) = LayerNo(i)(j)
                End If
BeforeExitOfIfLoop:
                iFound = 0
            Next j
        Next i

        ' The upper bound is iCount, so adding 1 gives the number of distinct values.
        LayerListNOs = iArrLayersTemp.GetUpperBound(0) + 1
        Return LayerListNOs

    End Function

#End Region

    Private Sub dgResDynamicIndi_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgResDynamicIndi.CellContentClick

    End Sub

#Region " RIGHT CLICK DYNAMIC DATA GRID INDIVIDUAL POINTS "

    ''' <summary>
    ''' A right click opens the add menu 50 pixels to the right of the button's top-left corner.
    ''' </summary>
    Private Sub btnResDyAdd_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnResDyAdd.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            cmsAdd.Show(btnResDyAdd, New Point(50, 0))
        End If

    End Sub

#End Region

#Region " ADD ROWS INDIVIDUAL POINTS "

    ''' <summary>
    ''' Adds one row and keeps the per-row arrays and cell count in step with the grid.
    ''' </summary>
    Private Sub cmsmAddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsmAddRow.Click

        dgResDynamicIndi.Rows.Add(1)
        i_noofindipoints = dgResDynamicIndi.Rows.Count
        'also enable me to change the width of datagridview so that it can fit into tabpage layout
        If i_noofindipoints > 14 Then
            dgResDynamicIndi.Columns(0).Width = 45
            dgResDynamicIndi.Columns(1).Width = 85
            dgResDynamicIndi.Columns(2).Width = 85
            dgResDynamicIndi.Columns(3).Width = 70
        Else
            dgResDynamicIndi.Columns(0).Width = 45
            dgResDynamicIndi.Columns(1).Width = 90
            dgResDynamicIndi.Columns(2).Width = 90
            dgResDynamicIndi.Columns(3).Width = 75
        End If

        ' Each row has two checked cells, Y and Z. For example, 15 rows give i_noofcell = 30.
        i_noofcell = i_noofindipoints * 2
        'reset the globalization for apply button for input data to false
        btnOK.Enabled = False

        'dynamically increase the array sizes of d_resdyiy(), d_resdyiz(), i_resdylayerno() and countblackcell()
        ReDim Preserve d_resdyiy(dgResDynamicIndi.Rows.Count - 1)
        ' ReDim Preserve keeps the values of existing rows and adds one slot for the new row.
        ReDim Preserve d_resdyiz(dgResDynamicIndi.Rows.Count - 1)
        ReDim Preserve i_resdylayerno(dgResDynamicIndi.Rows.Count - 1)
        ReDim Preserve countblackcell(dgResDynamicIndi.Rows.Count - 1)
        ' The new row gets a fresh {0,0} flag pair; without it the summing loops would hit an
        ' empty entry.
        countblackcell(dgResDynamicIndi.Rows.Count - 1) = New Integer(1) {}

        ' Column 0 shows the 1-based row number.
        dgResDynamicIndi.Item(0, dgResDynamicIndi.Rows.Count - 1).Value = dgResDynamicIndi.Rows.Count.ToString
    End Sub
#End Region

#Region " ADD ROWS FORM "

    Private Sub cmsmAddRows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsmAddRows.Click

        ' Opens the add-rows form with frm01NEW as its owner.
        frmAddRows.Show(frm01NEW)

    End Sub

#End Region

#Region " INDIVIDUAL POINTS ROW ADDED "

    Private Sub dgResDynamicIndi_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgResDynamicIndi.RowsAdded

    End Sub

#End Region

#Region " UNIT CONVERSION IN DYNAMIC INDIVIDUAL POINT "

    Private Sub btnResDynamicConvLen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResDynamicConvLen.Click

        ' The length converter opens only while iUCLENGTH is 0.
        If iUCLENGTH = 0 Then
            frmUConvertLength.Show(frm01NEW)
        End If

    End Sub

#End Region

#Region " UNIT CONVERSION IN DYNAMIC ARRAY POINTS "

    Private Sub btnResDynamicDArrayConvLen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResDynamicDArrayConvLen.Click

        ' Uses the same guard and owner as the individual-point converter button.
        If iUCLENGTH = 0 Then
            frmUConvertLength.Show(frm01NEW)
        End If

    End Sub

#End Region

#Region " WHATS THIS?? SHOW HELP "

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The help form opens, owned by this form, only while iFRM12HELP is 0.
        If iFRM12HELP = 0 Then
            frm13Help.Show(Me)

        End If
    End Sub
#End Region


End Class 'frm13ResPointsDynamic
