Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports ZedGraph

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the analysis chart from scratch: every existing curve is removed and a single curve
    ''' is added from entries 0 to 20 of d_vmatampt_rfreq and d_vmatampt_restar, drawn on log-log
    ''' axes. Because it is the only curve after the clear, it sits at index 0 of CurveList, which
    ''' DrawMasterCurveAnaTemp and DeleteMasterCurveAnaTemp rely on when they treat index 1 as the
    ''' analysis-temperature curve.
    ''' </summary>
    Public Sub DrawMasterCurveAna()
        Dim i, j, k As Integer
        Dim LineList() As LineItem
        Dim MasterCurve() As Object
        Dim st02 As String
        ' The temperature suffix used in labels depends only on iUNITS: 0 selects s_ustemp and any
        ' other value selects s_sitemp.
        If GlobVar_frm02.iUNITS = 0 Then
            st02 = s_ustemp
        Else
            st02 = s_sitemp
        End If

        Dim myPane1 As GraphPane = zchtAna.GraphPane
        With myPane1
            .Title.Text = "Master Curves"
            .Title.FontSpec.FontColor = Color.Black
            .Title.FontSpec.Family = "Times New Roman"
            .Title.FontSpec.Size = 22
            .Title.FontSpec.IsBold = False

            .XAxis.Type = AxisType.Log
            .XAxis.Title.Text = "Reduced Frequency (Hz)"
            .XAxis.Title.FontSpec.FontColor = Color.Black
            .XAxis.Title.FontSpec.Family = "Times New Roman"
            .XAxis.Title.FontSpec.Size = 20
            .XAxis.Title.FontSpec.IsBold = False
            .XAxis.MajorGrid.IsVisible = True
            .XAxis.MinorGrid.IsVisible = False
            .XAxis.MajorGrid.Color = Color.Black
            .XAxis.MinorGrid.Color = Color.Gray
            .XAxis.MajorGrid.DashOff = -1
            .XAxis.MinorGrid.DashOff = -1
            .XAxis.Scale.MajorStep = 1
            .XAxis.Scale.MinorStep = 2

            .XAxis.MinorTic.IsAllTics = False
            .XAxis.Scale.FontSpec.Size = 16
            .XAxis.Scale.FontSpec.Family = "Times New Roman"
            .XAxis.Scale.FontSpec.IsBold = False

            .YAxis.Type = AxisType.Log
            .YAxis.Title.Text = "Dynamic Modulus |E*|, (" & GlobVar_frm02.sSTRESSUNIT & ")"
            .YAxis.Title.FontSpec.FontColor = Color.Black
            .YAxis.Title.FontSpec.Family = "Times New Roman"
            .YAxis.Title.FontSpec.Size = 20
            .YAxis.Title.FontSpec.IsBold = False
            .YAxis.MajorGrid.IsVisible = True
            .YAxis.MinorGrid.IsVisible = False
            .YAxis.MajorGrid.Color = Color.Black
            .YAxis.MinorGrid.Color = Color.Gray
            .YAxis.MajorGrid.DashOff = -1
            .YAxis.MinorGrid.DashOff = -1
            .YAxis.Scale.MajorStep = 1
            .YAxis.Scale.MinorStep = 2
            .YAxis.MinorTic.IsAllTics = False
            .YAxis.Scale.FontSpec.Size = 16
            .YAxis.Scale.FontSpec.Family = "Times New Roman"
            .YAxis.Scale.FontSpec.IsBold = False

            ' A VB For loop evaluates its upper bound once, so removing the head item Count times
            ' empties the list even though Count shrinks. For example, with 2 curves j runs 0 to 1
            ' and two RemoveAt(0) calls leave the list empty.
            If .CurveList.Count > 0 Then
                For j = 0 To .CurveList.Count - 1
                    .CurveList.RemoveAt(0)
                Next
            End If

            ReDim MasterCurve(0)
            MasterCurve(0) = New PointPairList()
            ' Both source arrays must hold at least 21 entries (indices 0 to 20), or the indexer
            ' throws. Each point pairs a reduced frequency with its |E*| value.
            For k = 0 To 20
                CType(MasterCurve(0), PointPairList).Add(d_vmatampt_rfreq(k), d_vmatampt_restar(k))
            Next
            ReDim LineList(0)
            ' AddCurve appends to CurveList, so the curve's position comes from the clear above,
            ' not from the LineList slot. The legend text joins the reference temperature with the
            ' unit suffix.
            LineList(0) = .AddCurve("|E*| @ Reference Temperature " & d_vmatampt_reftemp & st02, CType(MasterCurve(0), PointPairList), Color.Blue, SymbolType.Star)
            LineList(0).Line.Style = Drawing2D.DashStyle.Solid
            LineList(0).Line.Width = 2
            LineList(0).Line.IsSmooth = True
            LineList(0).Symbol.Size = 10

            .Chart.Fill = New Fill(Color.FromKnownColor(KnownColor.Info), Color.FromKnownColor(KnownColor.Info), 45.0F)

            .Legend.Position = LegendPos.BottomCenter
            .Legend.FontSpec.Family = "Times New Roman"
            .Legend.FontSpec.Size = 18
            .Legend.IsHStack = True
            .Legend.FontSpec.IsBold = False
            .Legend.FontSpec.FontColor = Color.Black

            .Fill = New Fill(Color.Bisque, Color.WhiteSmoke, 45.0F)
        End With
        ' AxisChange recomputes the axis ranges from the curves now in the pane. It has to run
        ' before Refresh, or the repaint would use ranges fitted to the old curves.
        Call zchtAna.AxisChange()
        Call zchtAna.Refresh()

    End Sub
    ''' <summary>
    ''' Adds or replaces the second curve on the analysis chart: the same 21 master-curve points,
    ''' shifted along the frequency axis to the analysis temperature. Curve 0 is left alone, so
    ''' DrawMasterCurveAna should run first; on an empty pane the new curve would land at index 0
    ''' instead.
    ''' </summary>
    Public Sub DrawMasterCurveAnaTemp()
        Dim dShift As Double
        Dim i, j, k As Integer
        Dim LineList() As LineItem
        Dim MasterCurve() As Object
        Dim st02 As String
        If GlobVar_frm02.iUNITS = 0 Then
            st02 = s_ustemp
        Else
            st02 = s_sitemp
        End If
        Dim myPane As GraphPane = zchtAna.GraphPane
        With myPane
            .Title.Text = "Master Curves"
            .Title.FontSpec.FontColor = Color.Black
            .Title.FontSpec.Family = "Times New Roman"
            .Title.FontSpec.Size = 22
            .Title.FontSpec.IsBold = False

            .XAxis.Type = AxisType.Log
            .XAxis.Title.Text = "Reduced Frequency (Hz)"
            .XAxis.Title.FontSpec.FontColor = Color.Black
            .XAxis.Title.FontSpec.Family = "Times New Roman"
            .XAxis.Title.FontSpec.Size = 20
            .XAxis.Title.FontSpec.IsBold = False
            .XAxis.MajorGrid.IsVisible = True
            .XAxis.MinorGrid.IsVisible = False
            .XAxis.MajorGrid.Color = Color.Black
            .XAxis.MinorGrid.Color = Color.Gray
            .XAxis.MajorGrid.DashOff = -1
            .XAxis.MinorGrid.DashOff = -1
            .XAxis.Scale.MajorStep = 1
            .XAxis.Scale.MinorStep = 2
            .XAxis.MinorTic.IsAllTics = False
            .XAxis.Scale.FontSpec.Size = 16
            .XAxis.Scale.FontSpec.Family = "Times New Roman"
            .XAxis.Scale.FontSpec.IsBold = False

            .YAxis.Type = AxisType.Log
            .YAxis.Title.Text = "Dynamic Modulus, |E*| (" & GlobVar_frm02.sSTRESSUNIT & ")"
            .YAxis.Title.FontSpec.FontColor = Color.Black
            .YAxis.Title.FontSpec.Family = "Times New Roman"
            .YAxis.Title.FontSpec.Size = 20
            .YAxis.Title.FontSpec.IsBold = False
            .YAxis.MajorGrid.IsVisible = True
            .YAxis.MinorGrid.IsVisible = False
            .YAxis.MajorGrid.Color = Color.Black
            .YAxis.MinorGrid.Color = Color.Gray
            .YAxis.MajorGrid.DashOff = -1
            .YAxis.MinorGrid.DashOff = -1
            .YAxis.Scale.MajorStep = 1
            .YAxis.Scale.MinorStep = 2
            .YAxis.MinorTic.IsAllTics = False
            .YAxis.Scale.FontSpec.Size = 16
            .YAxis.Scale.FontSpec.Family = "Times New Roman"
            .YAxis.Scale.FontSpec.IsBold = False

            ' Only the curve at index 1 is removed, so calling this again replaces the earlier
            ' analysis-temperature curve rather than stacking another one.
            If .CurveList.Count > 1 Then
                .CurveList.RemoveAt(1)
            End If

            ' The shift factor of the fit at the analysis temperature, with the temperatures turned
            ' into kelvin as the solver (built with unit 0) turned them.
            dShift = 10 ^ (d_vmatampt_dEa / 10000.0 / 19.14714 * (1 / ((5.0 / 9.0) * (d_vmatampt_anatemp - 32.0) + 273.0) - 1 / ((5.0 / 9.0) * (d_vmatampt_reftemp - 32.0) + 273.0)))
            ' When the analysis temperature equals the reference temperature the exponent is 0, so
            ' dShift is 1 and the new curve lies on the reference curve. If the exponent comes out
            ' as -1, dShift is 0.1 and each reduced frequency is multiplied by 10.
            ReDim MasterCurve(0)
            MasterCurve(0) = New PointPairList()
            ' Only the x values are divided by dShift; the |E*| values are reused unchanged. On
            ' the log x axis this slides the whole curve sideways by log10(dShift) decades.
            For k = 0 To 20
                CType(MasterCurve(0), PointPairList).Add(d_vmatampt_rfreq(k) / dShift, d_vmatampt_restar(k))
            Next
            ' AddCurve appends, so this curve is at index 1 only when the reference curve is
            ' already in the pane.
            ReDim LineList(1)
            LineList(1) = .AddCurve("|E*| @ Analysis Temperature " & d_vmatampt_anatemp & st02, _
                                    CType(MasterCurve(0), PointPairList), Color.Red, SymbolType.Square)
            LineList(1).Line.Width = 2
            LineList(1).Symbol.Size = 10
            LineList(1).Line.IsSmooth = True
            LineList(1).Line.Style = Drawing2D.DashStyle.Solid

            .Chart.Fill = New Fill(Color.FromKnownColor(KnownColor.Info), Color.FromKnownColor(KnownColor.Info), 45.0F)

            .Legend.Position = LegendPos.BottomCenter
            .Legend.FontSpec.Family = "Times New Roman"
            .Legend.FontSpec.Size = 18
            .Legend.FontSpec.IsBold = False
            .Legend.FontSpec.FontColor = Color.Black
            .Legend.IsHStack = True

            .Fill = New Fill(Color.Bisque, Color.WhiteSmoke, 45.0F)
        End With
        Call zchtAna.AxisChange()
        Call zchtAna.Refresh()

    End Sub
    ''' <summary>
    ''' Styles the chart passed in by the caller with a title naming the reference temperature, and
    ''' clears all of its curves without adding any. Both axes use a minor step of 1 here, where the
    ''' analysis chart uses 2.
    ''' </summary>
    Public Sub DrawMasterCurveInitial(ByVal zchtcurve As ZedGraph.ZedGraphControl)
        Dim i, j As Integer
        Dim st02 As String
        If GlobVar_frm02.iUNITS = 0 Then
            st02 = s_ustemp
        Else
            st02 = s_sitemp
        End If

        Dim myPane As GraphPane = zchtcurve.GraphPane
        With myPane
            .Title.Text = "Master Curve @ Reference Temperature " & d_vmatampt_reftemp & st02
            .Title.FontSpec.FontColor = Color.Black
            .Title.FontSpec.Family = "Times New Roman"
            .Title.FontSpec.Size = 22
            .Title.FontSpec.IsBold = False
            .XAxis.Type = AxisType.Log
            .XAxis.Title.Text = "Reduced Frequency (Hz)"
            .XAxis.Title.FontSpec.FontColor = Color.Black
            .XAxis.Title.FontSpec.Family = "Times New Roman"
            .XAxis.Title.FontSpec.Size = 22
            .XAxis.Title.FontSpec.IsBold = False
            .XAxis.MajorGrid.IsVisible = True
            .XAxis.MinorGrid.IsVisible = False

            .XAxis.MajorGrid.Color = Color.Black
            .XAxis.MinorGrid.Color = Color.Gray
            .XAxis.MajorGrid.DashOff = -1
            .XAxis.MinorGrid.DashOff = -1
            .XAxis.Scale.MajorStep = 1
            .XAxis.Scale.MinorStep = 1

            .XAxis.MinorTic.IsAllTics = False
            .XAxis.Scale.FontSpec.Size = 16
            .XAxis.Scale.FontSpec.Family = "Times New Roman"
            .XAxis.Scale.FontSpec.IsBold = False

            .YAxis.Type = AxisType.Log
            .YAxis.Title.Text = "Dynamic Modulus |E*|, (" & GlobVar_frm02.sSTRESSUNIT & ")"
            .YAxis.Title.FontSpec.FontColor = Color.Black
            .YAxis.Title.FontSpec.Family = "Times New Roman"
            .YAxis.Title.FontSpec.Size = 20
            .YAxis.Title.FontSpec.IsBold = False

            .YAxis.MajorGrid.IsVisible = True
            .YAxis.MinorGrid.IsVisible = False
            .YAxis.MajorGrid.Color = Color.Black
            .YAxis.MinorGrid.Color = Color.Gray
            .YAxis.MajorGrid.DashOff = -1
            .YAxis.MinorGrid.DashOff = -1
            .YAxis.Scale.MajorStep = 1
            .YAxis.Scale.MinorStep = 1

            .YAxis.MinorTic.IsAllTics = False
            .YAxis.Scale.FontSpec.Size = 16
            .YAxis.Scale.FontSpec.Family = "Times New Roman"
            .YAxis.Scale.FontSpec.IsBold = False
            ' Same single-evaluation loop bound as in DrawMasterCurveAna, which empties the list.
            If .CurveList.Count > 0 Then
                For i = 0 To .CurveList.Count - 1
                    .CurveList.RemoveAt(0)
                Next
            End If

            .Chart.Fill = New Fill(Color.FromKnownColor(KnownColor.Info), Color.FromKnownColor(KnownColor.Info), 45.0F)

            .Legend.Position = LegendPos.BottomCenter
            .Legend.IsHStack = True
            .Legend.FontSpec.Family = "Times New Roman"
            .Legend.FontSpec.Size = 18
            .Legend.FontSpec.IsBold = False
            .Legend.FontSpec.FontColor = Color.Black
            .Fill = New Fill(Color.Bisque, Color.WhiteSmoke, 45.0F)
        End With
        ' Rescales before repainting, so the cleared chart is drawn with ranges that match its
        ' now-empty curve list.
        Call zchtcurve.AxisChange()
        Call zchtcurve.Refresh()
    End Sub
    ''' <summary>
    ''' Removes only the analysis-temperature curve at index 1 and keeps the reference curve. It
    ''' does nothing to the list when there are fewer than two curves.
    ''' </summary>
    Public Sub DeleteMasterCurveAnaTemp()
        Dim st02 As String
        If GlobVar_frm02.iUNITS = 0 Then
            st02 = s_ustemp
        Else
            st02 = s_sitemp
        End If

        Dim myPane As GraphPane = zchtAna.GraphPane
        With myPane
            If .CurveList.Count > 1 Then
                .CurveList.RemoveAt(1)
            End If
        End With
        ' Rescaling after the removal fits the axes to the curve that remains.
        Call zchtAna.AxisChange()
        Call zchtAna.Refresh()
    End Sub
    ''' <summary>
    ''' Returns a new array one element shorter, with the element at indexx dropped and the later
    ''' elements moved down one place. For example, {10, 20, 30, 40} with indexx 1 gives res of size
    ''' 3: i=0 copies 10, then i=1 and i=2 take 30 and 40, giving {10, 30, 40}. If indexx is past
    ''' the last index, the last element is dropped; if it is negative, the first element is
    ''' dropped. A one-element input returns an empty array.
    ''' </summary>
    Public Function DArrayremove(ByVal indexx As Integer, ByVal ParamArray array1() As Double) As Double()
        Dim res(array1.GetUpperBound(0) - 1) As Double

        For i As Integer = 0 To array1.GetUpperBound(0) - 1
            If i < indexx Then
                res(i) = array1(i)
            ElseIf i >= indexx Then
                res(i) = array1(i + 1)
            End If
        Next

        ' array1 is a local reference, so pointing it at res does not change the caller's array.
        ' Callers must use the return value.
        ReDim array1(array1.GetUpperBound(0) - 1)
        array1 = res

        Return array1
    End Function
    ''' <summary>
    ''' Integer counterpart of DArrayremove, with the same index rules and the same result for
    ''' out-of-range indexx.
    ''' </summary>
    Public Function IArrayremove(ByVal indexx As Integer, ByVal ParamArray array1() As Integer) As Integer()
        Dim res(array1.GetUpperBound(0) - 1) As Integer

        For i As Integer = 0 To array1.GetUpperBound(0) - 1
            If i < indexx Then
                res(i) = array1(i)
            ElseIf i >= indexx Then
                res(i) = array1(i + 1)
            End If
        Next

        ReDim array1(array1.GetUpperBound(0) - 1)
        array1 = res

        Return array1
    End Function
    ''' <summary>
    ''' Linearly interpolates a Poisson value at interfreq from matching freq and poiss tables,
    ''' clamping at both ends. Below freq(0) it returns poiss(0), and at or above the last frequency
    ''' it returns the last poiss. The scan assumes freq is ascending and that both arrays have the
    ''' same length. For example, freq {1, 10}, poiss {0.3, 0.4} and interfreq 5.5 give 0.3 +
    ''' (0.1/9)*4.5 = 0.35.
    ''' </summary>
    Public Function InterFreqPoiss(ByVal freq() As Double, ByVal poiss() As Double, ByVal interfreq As Double) As Double
        Dim poissren As Double
        poissren = 0
        If interfreq < freq(0) Then
            poissren = poiss(0)
        ElseIf interfreq >= freq(freq.GetUpperBound(0)) Then
            poissren = poiss(poiss.GetUpperBound(0))
        Else
            For i As Integer = 0 To freq.GetUpperBound(0)
                ' This guard keeps freq(i + 1) in bounds, so the final pass (i equal to the upper
                ' bound) does nothing.
                If i <= freq.GetUpperBound(0) - 1 Then
                    If interfreq > freq(i) And interfreq < freq(i + 1) Then
                        poissren = poiss(i) + ((poiss(i + 1) - poiss(i)) / (freq(i + 1) - freq(i))) * (interfreq - freq(i))
                        Exit For
                    ElseIf interfreq = freq(i) Then
                        poissren = poiss(i)
                        Exit For
                    ElseIf freq(i) = 2000 Then
                        Exit For
                    End If
                End If
            Next
        End If

        Return poissren
    End Function

    ''' <summary>
    ''' Runs when the background solver finishes; for a worker started from the UI thread this
    ''' handler runs on that thread, so it can touch controls. A monitor value of 1 means results
    ''' are available: the fitted parameters are shown and the master curve is redrawn. A value of 0
    ''' only restores the input controls. Any other value leaves the panel and controls as they are.
    ''' </summary>
    Private Sub bgwVMatAmptSolver_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwVMatAmptSolver.RunWorkerCompleted
        If i_vmatampt_SolverMonitor = 1 Then
            ' The four parameters go into column 1, rows 0 to 3, formatted to four decimals; for
            ' example, 1.23456 is shown as 1.2346.
            dgVMATAMPTFitPara.Item(1, 0).Value = FormatNumber(d_vmatampt_delta, 4)
            dgVMATAMPTFitPara.Item(1, 1).Value = FormatNumber(d_vmatampt_beta, 4)
            dgVMATAMPTFitPara.Item(1, 2).Value = FormatNumber(d_vmatampt_gama, 4)
            dgVMATAMPTFitPara.Item(1, 3).Value = FormatNumber(d_vmatampt_dEa, 4)
            ' The grid is filled before the redraw, and the solver panel is hidden only after the
            ' chart is updated.
            Call DrawMasterCurve()
            paVMatAMPTSolver.Visible = False
            paVMatAMPTSolver.Enabled = False
            btnVMatAMPTSolve.Enabled = True

            gbVMatAMPTEStar.Enabled = True
            gbVMatAMPTDamp.Enabled = True
            gbVMatAMPTPoiss.Enabled = True
            gbVMatAMPTUW.Enabled = True

        ElseIf i_vmatampt_SolverMonitor = 0 Then

            paVMatAMPTSolver.Visible = False
            paVMatAMPTSolver.Enabled = False
            btnVMatAMPTSolve.Enabled = True

            gbVMatAMPTEStar.Enabled = True
            gbVMatAMPTDamp.Enabled = True
            gbVMatAMPTPoiss.Enabled = True
            gbVMatAMPTUW.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Valid text turns black and updates d_vmatampt_vma. Invalid text turns red and leaves the
    ''' previous stored value in place, so later calculations keep using the last accepted number.
    ''' The range is 0 to 100, checked as NumCheck defines it.
    ''' </summary>
    Private Sub txtVMatAMPT_VMA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVMatAMPT_VMA.TextChanged
        If NumCheck.isRangeDoubleLEGT(txtVMatAMPT_VMA.Text, 0, 100) = True Then
            txtVMatAMPT_VMA.ForeColor = Color.Black
            d_vmatampt_vma = CDbl(txtVMatAMPT_VMA.Text)
        ElseIf NumCheck.isRangeDoubleLEGT(txtVMatAMPT_VMA.Text, 0, 100) = False Then
            txtVMatAMPT_VMA.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' This field is checked with the integer range test but stored as a Double through CDbl. As
    ''' with VMA, rejected text only changes the colour and keeps the last accepted d_vmatampt_vfa.
    ''' </summary>
    Private Sub txtVMatAMPT_VFA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVMatAMPT_VFA.TextChanged
        If NumCheck.isRangeIntegerLEGT(txtVMatAMPT_VFA.Text, 0, 100) = True Then
            txtVMatAMPT_VFA.ForeColor = Color.Black
            d_vmatampt_vfa = CDbl(txtVMatAMPT_VFA.Text)
        ElseIf NumCheck.isRangeIntegerLEGT(txtVMatAMPT_VFA.Text, 0, 100) = False Then
            txtVMatAMPT_VFA.ForeColor = Color.Red
        End If
    End Sub

    Private Sub dgVMatAMPTEStar_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVMatAMPTEStar.CellContentClick

    End Sub
End Class
