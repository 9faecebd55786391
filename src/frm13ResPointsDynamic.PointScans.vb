' Enables the OK button once every array and cell has been entered, and checks inputs for repeated
' coordinates. The click handler compares entry counters against expected totals and switches to
' the tab that is still incomplete. Each scan compares every ordered pair of rows and stores a
' flag plus the pair's indices in form-level fields for later reading.
Imports System.Math
Imports ZedGraph
Partial Public Class frm13ResPointsDynamic
    Inherits System.Windows.Forms.Form

#Region "COMMENT"
    Private Sub frm13ResPointsDynamic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        ' With nothing to enter, OK stays disabled.
        If i_noofarray = 0 And i_noofcell = 0 Then
            btnOK.Enabled = False
        ElseIf i_okenabled = i_noofarray And totalcountblackcell = i_noofcell Then
            btnOK.Enabled = True
        ElseIf i_okenabled <> i_noofarray And totalcountblackcell <> i_noofcell Then
            btnOK.Enabled = False
        ElseIf i_okenabled <> i_noofarray And totalcountblackcell = i_noofcell Then
            btnOK.Enabled = False
            ' Arrays are incomplete while cells are done, so the second tab is shown.
            tcResponseDynamic.SelectedTab = tcResponseDynamic.TabPages(1)
        ElseIf i_okenabled = i_noofarray And totalcountblackcell <> i_noofcell Then
            btnOK.Enabled = False
            tcResponseDynamic.SelectedTab = tcResponseDynamic.TabPages(0)
        End If
    End Sub
#End Region

    Private Function IndiPointsScan(ByVal _dy As Double(), ByVal _dz As Double(), ByVal _dgindi As DataGridView) As Boolean
        i_ipsmonitor = 0
        ' Exact Double equality is used, and _dz must have at least as many entries as _dy.
        For i As Integer = 0 To _dy.GetUpperBound(0)
            For j As Integer = 0 To _dy.GetUpperBound(0)
                If i <> j Then
                    If _dy(i) = _dy(j) Then
                        If _dz(i) = _dz(j) Then
                            i_ipsmonitor = 1
                            i_ipsmonitorindex(0) = i
                            i_ipsmonitorindex(1) = j
                            ' Stops at the first duplicate: y={1,2,1}, z={5,6,5} stores indices 0
                            ' and 2. With no duplicate, the monitor keeps the 0 set above.
                            Exit Function
                        End If
                    End If
                End If
            Next
        Next
    End Function

    Private Sub ArrayPointsScan(ByVal _dymin As Double(), ByVal _dymax As Double(), ByVal _dzmin As Double(), ByVal _dzmax As Double())
        Dim b_apsmonitor As Boolean = True
        Dim i_count As Integer = -1
        For i As Integer = 0 To _dymin.GetUpperBound(0)
            For j As Integer = 0 To _dymin.GetUpperBound(0)
                If i <> j Then
                    If _dymin(i) = _dymin(j) Then
                        If _dymax(i) = _dymax(j) Then
                            If _dzmin(i) = _dzmin(j) Then
                                If _dzmax(i) = _dzmax(j) Then
                                    b_apsmonitor = False
                                    ' Scanning continues, so the last matching pair wins:
                                    ' identical rows 0 and 1 end with index(0)=0, index(1)=1.
                                    i_apsmonitorindex(0) = j : i_apsmonitorindex(1) = i
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        Next
        ' A monitor value of 1 means two arrays share all four bounds.
        If b_apsmonitor = True Then i_apsmonitor = 0 Else i_apsmonitor = 1
    End Sub

End Class
