' Validates and commits the dynamic response points dialog, and keeps the per-row arrays of its
' individual-point grid the same length as the grid. The add, AddRows and delete routines resize
' d_resdyiy, d_resdyiz, i_resdylayerno and countblackcell as rows change and disable OK; delete
' also recounts the filled-cell flags to decide whether OK may be enabled again. The OK handler
' scans the grid and the point arrays and stops if duplicates are flagged. Otherwise it expands
' each array into evenly spaced grid points appended after the individual points, and builds
' sorted jagged coordinate, point-number and layer arrays through Function13 helpers. It then
' copies the inputs into GlobVar_frm13, marks input tree nodes 0 to 2 as done, re-enables the main
' form and closes.
Partial Public Class frm13ResPointsDynamic
    Inherits System.Windows.Forms.Form

    Private Sub cbtOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim i_ok As Integer
        If dgResDynamicIndi.Rows.Count > 0 Then
            IndiPointsScan(d_resdyiy, d_resdyiz, dgResDynamicIndi)
        End If
        If Me.lsbArrayList.Items.Count > 0 Then
            ArrayPointsScan(d_resdydymin, d_resdydymax, d_resdydzmin, d_resdydzmax)
        End If
        ' The monitor flags and index pairs are read only after the scans above; a value of 1
        ' exits before any global state is written.
        If Me.i_ipsmonitor = 1 Then
            ' The stored indexes are zero-based, so 1 is added to match the row numbers shown in
            ' grid column 0.
            MsgBox("Point " & Me.i_ipsmonitorindex(0) + 1 & " and Point " & Me.i_ipsmonitorindex(1) + 1 & " are same.", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "3D-Move Analysis Warning")
            Exit Sub
        ElseIf Me.i_apsmonitor = 1 Then
            i_ok = MsgBox("Array " & Me.i_apsmonitorindex(0) + 1 & " is same as Array " & Me.i_apsmonitorindex(1) + 1, MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "3D-Move Analysis Warning")
            Exit Sub
        End If

        Dim zzr As Integer()
        Dim temp2 As Integer
        Dim zr As Double()
        Dim y As Integer
        Dim m As Integer
        Dim n As Integer
        Dim p_no As Integer
        Dim pointNumber As Integer
        Dim i As Integer
        Dim j As Integer

        i_okenabled = 0
        temp2 = 0
        ' An array counts as complete when its six flags i_a through i_f sum to 6; the delete
        ' handler compares this count with i_noofarray to decide whether OK may be enabled.
        For y = 0 To Me.i_noofarray - 1
            If Me.i_a(y) + Me.i_b(y) + Me.i_c(y) + Me.i_d(y) + Me.i_e(y) + Me.i_f(y) = 6 Then
                i_okenabled = i_okenabled + 1
            End If
        Next
        Dim totalpoints As Integer
        totalpoints = 0
        If Me.i_noofarray > 0 Then
            GlobVar_frm13.iNOOFARRAY = i_noofarray
            For y = 0 To Me.i_noofarray - 1
                ' Each array yields (m+1)*(n+1) points; for example, i_resdydm = 2 and i_resdydn =
                ' 1 give 3*2 = 6 points.
                totalpoints = totalpoints + (Me.i_resdydm(y) + 1) * (Me.i_resdydn(y) + 1)
            Next
        End If
        If Me.i_noofindipoints > 0 Then
            GlobVar_frm13.iRESDYINO = Me.i_noofindipoints
            totalpoints = totalpoints + Me.i_noofindipoints
        End If
        GlobVar_frm13.iRESDYTOTALPOINTS = totalpoints
        ' This overwrites the value set above with the grid's row count, so it is set even when
        ' there are no individual points.
        GlobVar_frm13.iRESDYINO = Me.dgResDynamicIndi.Rows.Count
        ' Preserve keeps the individual point coordinates in slots 0 to i_noofindipoints-1; the
        ' generated array points are written after them.
        ReDim Preserve Me.d_resdyiy(totalpoints - 1)
        ReDim Preserve Me.d_resdyiz(totalpoints - 1)
        ' Array points start right after the individual points.
        p_no = Me.i_noofindipoints
        For y = 0 To Me.i_noofarray - 1
            ' The z step is the outer loop and the y step the inner one, so y varies fastest
            ' within each array.
            For m = 0 To Me.i_resdydn(y)
                For n = 0 To Me.i_resdydm(y)
                    ' A step count of 0 would divide by zero, so a single column sits at ymin; for
                    ' example, ymin 0, ymax 10 and m = 2 give y = 0, 5 and 10.
                    If Me.i_resdydm(y) > 0 Then
                        Me.d_resdyiy(p_no) = Me.d_resdydymin(y) + (Me.d_resdydymax(y) - Me.d_resdydymin(y)) / Me.i_resdydm(y) * n
                    Else
                        Me.d_resdyiy(p_no) = Me.d_resdydymin(y)
                    End If
                    If Me.i_resdydn(y) > 0 Then
                        Me.d_resdyiz(p_no) = Me.d_resdydzmin(y) + (Me.d_resdydzmax(y) - Me.d_resdydzmin(y)) / Me.i_resdydn(y) * m
                    Else
                        Me.d_resdyiz(p_no) = Me.d_resdydzmin(y)
                    End If
                    p_no = p_no + 1
                Next
            Next
        Next

        ' The z list from ZList is sorted ascending, and its upper bound sets the number of rows
        ' in every jagged result.
        zr = Function13.ZList(Me.d_resdyiz)
        Array.Sort(zr)
        GlobVar_frm13.iRESDYYDIM0 = zr.GetUpperBound(0)
        ReDim zzr(zr.GetUpperBound(0))

        Dim xc As Integer

        xc = 0

        ReDim GlobVar_frm13.dRESDYY(zr.GetUpperBound(0))
        ReDim GlobVar_frm13.dRESDYZ(zr.GetUpperBound(0))
        ' zzr(y) gives the length of row y; it is stored globally and passed to the jagged
        ' builders.
        zzr = Function13.Jaggednumber(Me.d_resdyiz, zr)
        GlobVar_frm13.iRESDYYDIM1 = zzr
        For y = 0 To zr.GetUpperBound(0)
            ReDim GlobVar_frm13.dRESDYY(y)(zzr(y) - 1)
            ReDim GlobVar_frm13.dRESDYZ(y)(zzr(y) - 1)
        Next

        GlobVar_frm13.dRESDYX = dLOADINGAREACENTER

        GlobVar_frm13.dRESDYZ = Function13.JaggedArrayZ(Me.d_resdyiz, zr, zzr)
        GlobVar_frm13.dRESDYY = Function13.JaggedArrayY(Me.d_resdyiz, Me.d_resdyiy, zr, zzr)

        ' Point numbers are one-based and run row by row, then column by column, through dRESDYY,
        ' so the numbering follows the sorted z order.
        pointNumber = 1

        ReDim GlobVar_frm13.iPOINTNO(GlobVar_frm13.dRESDYY.GetUpperBound(0))
        ReDim GlobVar_frm13.iLAYERNO(GlobVar_frm13.dRESDYY.GetUpperBound(0))
        For i = 0 To GlobVar_frm13.dRESDYY.GetUpperBound(0)
            ReDim GlobVar_frm13.iPOINTNO(i)(GlobVar_frm13.dRESDYY(i).GetUpperBound(0))
            ReDim GlobVar_frm13.iLAYERNO(i)(GlobVar_frm13.dRESDYY(i).GetUpperBound(0))
            For j = 0 To GlobVar_frm13.dRESDYY(i).GetUpperBound(0)
                GlobVar_frm13.iPOINTNO(i)(j) = pointNumber
                ' Each point's layer is looked up from its z value and the layer thicknesses in
                ' dLAYERTHICKNESS.
                GlobVar_frm13.iLAYERNO(i)(j) = FindLayerNo(dLAYERTHICKNESS, GlobVar_frm13.dRESDYZ(i)(j))
                pointNumber = pointNumber + 1
            Next
        Next

        ' LayerListNOs supplies the count used to size iLAYERLIST; the array returned by LayerList
        ' then replaces that array.
        GlobVar_frm13.iLAYERLISTNO = LayerListNOs(GlobVar_frm13.iLAYERNO)
        ReDim GlobVar_frm13.iLAYERLIST(GlobVar_frm13.iLAYERLISTNO - 1)
        GlobVar_frm13.iLAYERLIST = LayerList(GlobVar_frm13.iLAYERNO)

        ' Arrays are reference types, so these assignments make the globals refer to the form's
        ' own arrays. dRESDYIY and dRESDYIZ therefore hold the appended array points as well as
        ' the individual ones.
        If GlobVar_frm13.iRESDYINO <> 0 Then
            ReDim GlobVar_frm13.dRESDYIY(i_noofindipoints - 1)
            ReDim GlobVar_frm13.dRESDYIZ(i_noofindipoints - 1)
            ReDim GlobVar_frm13.iRESDYLAYERNO(i_noofindipoints - 1)
            GlobVar_frm13.dRESDYIY = Me.d_resdyiy
            GlobVar_frm13.dRESDYIZ = Me.d_resdyiz
            GlobVar_frm13.iRESDYLAYERNO = Me.i_resdylayerno
        End If
        If Me.i_noofarray > 0 Then
            ReDim GlobVar_frm13.sRESDYARRAYNAME(Me.i_noofarray - 1)
            ReDim GlobVar_frm13.dRESDYDYMIN(Me.i_noofarray - 1)
            ReDim GlobVar_frm13.dRESDYDYMAX(Me.i_noofarray - 1)
            ReDim GlobVar_frm13.dRESDYDZMIN(Me.i_noofarray - 1)
            ReDim GlobVar_frm13.dRESDYDZMAX(Me.i_noofarray - 1)
            ReDim GlobVar_frm13.iRESDYDM(Me.i_noofarray - 1)
            ReDim GlobVar_frm13.iRESDYDN(Me.i_noofarray - 1)
            GlobVar_frm13.sRESDYARRAYNAME = Me.s_arrayname
            GlobVar_frm13.dRESDYDYMIN = Me.d_resdydymin
            GlobVar_frm13.dRESDYDYMAX = Me.d_resdydymax
            GlobVar_frm13.dRESDYDZMIN = Me.d_resdydzmin
            GlobVar_frm13.dRESDYDZMAX = Me.d_resdydzmax
            GlobVar_frm13.iRESDYDM = Me.i_resdydm
            GlobVar_frm13.iRESDYDN = Me.i_resdydn
        End If

        ' The load counters and done flags of both frm13 and frm14 are updated, and their tree
        ' nodes get image index 1.
        GlobVar_frm13.iFRM13NOOFLOAD = GlobVar_frm13.iFRM13NOOFLOAD + 1
        GlobVar_frm13.iFRM13DONE = 1

        frm01NEW.tvInput.Nodes(1).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(1).ImageIndex = 1
        GlobVar_frm14.iFRM14DONE = 1
        GlobVar_frm14.iFRM14NOOFLOAD = GlobVar_frm14.iFRM14NOOFLOAD + 1
        frm01NEW.tvInput.Nodes(2).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(2).ImageIndex = 1

        frm01NEW.tvInput.Nodes(0).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(0).ImageIndex = 1

        ' The main form and its four tree views are re-enabled once all globals are written.
        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvResults.Enabled = True

        frm01NEW.tvInput.SelectedNode = Nothing
        GC.Collect()
        Me.Dispose()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Each row holds two editable cells, so i_noofcell is twice the row count. Above 14 rows the
    ''' data columns are narrowed.
    ''' </summary>
    Private Sub btnResDyAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResDyAdd.Click

        Me.dgResDynamicIndi.Rows.Add(1)

        Me.i_noofindipoints = dgResDynamicIndi.Rows.Count()
        If Me.i_noofindipoints > 14 Then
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

        Me.i_noofcell = Me.i_noofindipoints * 2

        ' A new row has empty cells, so OK stays disabled until the delete handler's recount or
        ' other code re-enables it.
        Me.btnOK.Enabled = False
        ' Preserve keeps the existing rows' values, and the new last slot starts at zero.
        ReDim Preserve Me.d_resdyiy(dgResDynamicIndi.Rows.Count - 1)
        ReDim Preserve Me.d_resdyiz(dgResDynamicIndi.Rows.Count - 1)
        ReDim Preserve Me.i_resdylayerno(dgResDynamicIndi.Rows.Count - 1)

        ReDim Preserve Me.countblackcell(dgResDynamicIndi.Rows.Count - 1)
        ' Only the new last row gets a fresh two-slot flag array, one slot per editable cell;
        ' earlier rows keep theirs through Preserve.
        ReDim Me.countblackcell(dgResDynamicIndi.Rows.Count - 1)(1)


        ' Column 0 shows the one-based row number.
        dgResDynamicIndi.Item(0, dgResDynamicIndi.Rows.Count - 1).Value = CStr(dgResDynamicIndi.Rows.Count)

    End Sub


    ''' <summary>
    ''' Resyncs the per-row arrays and numbering after rows are added outside the Add button. Its
    ''' column-narrowing threshold is 13 rows, not 14, and it renumbers every row.
    ''' </summary>
    Public Sub AddRows()
        Me.i_noofindipoints = dgResDynamicIndi.Rows.Count()
        Me.i_noofcell = Me.i_noofindipoints * 2
        If Me.i_noofindipoints > 13 Then
            dgResDynamicIndi.Columns(0).Width = 45
            dgResDynamicIndi.Columns(1).Width = 83
            dgResDynamicIndi.Columns(2).Width = 83
            dgResDynamicIndi.Columns(3).Width = 70
        Else
            dgResDynamicIndi.Columns(0).Width = 45
            dgResDynamicIndi.Columns(1).Width = 90
            dgResDynamicIndi.Columns(2).Width = 90
            dgResDynamicIndi.Columns(3).Width = 75
        End If

        Me.btnOK.Enabled = False
        ReDim Preserve Me.d_resdyiy(dgResDynamicIndi.Rows.Count - 1)
        ReDim Preserve Me.d_resdyiz(dgResDynamicIndi.Rows.Count - 1)
        ReDim Preserve Me.i_resdylayerno(dgResDynamicIndi.Rows.Count - 1)

        ReDim Preserve Me.countblackcell(dgResDynamicIndi.Rows.Count - 1)
        ' Only rows with no flag array yet (the rows just added, and the empty first slot of a
        ' fresh form) get new two-slot arrays, so existing counts survive.
        For i As Integer = 0 To Me.countblackcell.GetUpperBound(0)
            If Me.countblackcell(i) Is Nothing Then ReDim Me.countblackcell(i)(1)
        Next
        For i As Integer = 1 To dgResDynamicIndi.Rows.Count
            dgResDynamicIndi.Item(0, i - 1).Value = CStr(i)
        Next


    End Sub

    ''' <summary>
    ''' The current row's entry is removed from every per-row array before the grid row itself, so
    ''' array indexes stay aligned with grid rows.
    ''' </summary>
    Private Sub btnResDyDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResDyDelete.Click
        Dim i As Integer

        If dgResDynamicIndi.Rows.Count > 0 Then
            If dgResDynamicIndi.CurrentRow.Index >= 0 Then
                Me.d_resdyiy = Function13.DArrayremove(dgResDynamicIndi.CurrentRow.Index, Me.d_resdyiy)
                Me.d_resdyiz = Function13.DArrayremove(dgResDynamicIndi.CurrentRow.Index, Me.d_resdyiz)
                Me.i_resdylayerno = Function13.IArrayremove(dgResDynamicIndi.CurrentRow.Index, Me.i_resdylayerno)
                Me.countblackcell = Function13.IJaggedArrayremove(dgResDynamicIndi.CurrentRow.Index, Me.countblackcell)

                dgResDynamicIndi.Rows.RemoveAt(dgResDynamicIndi.CurrentRow.Index)
                i_noofindipoints = dgResDynamicIndi.Rows.Count()
                If Me.i_noofindipoints > 14 Then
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

                For i = 1 To dgResDynamicIndi.Rows.Count
                    dgResDynamicIndi.Item(0, i - 1).Value = CStr(i)
                Next

                Me.i_noofcell = Me.i_noofindipoints * 2
                Me.totalcountblackcell = 0

                ' Each row adds its two cell flags. The total equals i_noofcell when every flag is
                ' 1, for example 6 for three fully entered rows.
                For j As Integer = 0 To dgResDynamicIndi.Rows.Count - 1
                    For k As Integer = 0 To 1
                        Me.totalcountblackcell = Me.totalcountblackcell + countblackcell(j)(k)
                    Next
                Next

                ' OK can be enabled only when iANALYSIS is 0; otherwise it stays disabled.
                If Globvar_frm01.iANALYSIS = 0 Then

                    If Me.i_noofarray > 0 Or Me.i_noofcell > 0 Then

                        ' If both parts are complete, OK is enabled. If only the arrays are
                        ' incomplete, tab 0 is selected. If only the individual points are
                        ' incomplete, tab 1 is selected.
                        If Me.i_okenabled = Me.i_noofarray And Me.totalcountblackcell = Me.i_noofcell Then
                            Me.btnOK.Enabled = True
                        ElseIf Not (Me.i_okenabled = Me.i_noofarray) And Not (Me.totalcountblackcell = Me.i_noofcell) Then
                            Me.btnOK.Enabled = False
                        ElseIf Not (Me.i_okenabled = Me.i_noofarray) And Me.totalcountblackcell = Me.i_noofcell Then
                            Me.btnOK.Enabled = False
                            Me.tcResponseDynamic.TabPages.Item(0).Select()
                        ElseIf Me.i_okenabled = Me.i_noofarray And Not (Me.totalcountblackcell = Me.i_noofcell) Then
                            Me.btnOK.Enabled = False
                            Me.tcResponseDynamic.TabPages.Item(1).Select()
                        End If
                    ElseIf Me.i_noofarray = 0 And Me.i_noofcell = 0 Then
                        Me.btnOK.Enabled = False
                    End If
                Else
                    Me.btnOK.Enabled = False
                End If
            End If

        End If


    End Sub

    ''' <summary>
    ''' Returns a new Integer array with indexes 0 to 2, all zero.
    ''' </summary>
    Function CheckXY(ByVal X As String(), ByVal ID As Integer) As Integer()
        Dim y(2) As Integer
        Return y
    End Function

    ''' <summary>
    ''' Pressing the mouse on the Ymin box shows the Ymax &gt;= Ymin rule as a tooltip.
    ''' </summary>
    Private Sub txtResDynamicDArrayOriginYmin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtResDynamicDArrayOriginYmin.MouseDown
        ToolTip1.Show("Ymax >= Ymin", txtResDynamicDArrayOriginYmin)
    End Sub
End Class
