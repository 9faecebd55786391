' Handles the step-by-step tab navigation of the material input form, turns integer codes into
' column letters and sheet names, and draws three ZedGraph charts: dynamic modulus against
' frequency with one curve per temperature, the same chart styled but empty, and a
' viscosity-temperature plot of data points with a fitted line. The Previous and Next handlers
' share the step counter i_vmatdttpno. Each handler moves the counter first and then sets the tabs
' and buttons from its new value, so their branch tables must stay the same. drawEvsfreq reads
' shared temperature, frequency and modulus arrays that must be filled before it is called. Each
' drawing routine empties the pane's curve list before adding curves, then calls AxisChange before
' Refresh so the scales fit the new data.
Imports ZedGraph

Partial Public Class frm10AspMat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gives control back to the main form by re-enabling it and its four tree views, then releases
    ''' this form. Clearing the input tree's selection leaves no node selected after the form goes
    ''' away.
    ''' </summary>
    Private Sub cbtCANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCANCEL.Click
        i_cancelclick = 0
        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvResults.Enabled = True
        frm01NEW.tvInput.SelectedNode = Nothing

        ' Forces a garbage collection and waits for pending finalizers, then disposes and closes
        ' the form.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Me.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Steps back one page. The counter is decremented first, and the branch for the new value then
    ''' sets everything. With the test-data option, steps 0 and 1 both show outer page 0 and differ
    ''' only in the inner tcVMatDTEvD page. For example, pressing Previous at step 2 gives step 1,
    ''' which shows outer page 0 with inner page 1. There is no lower-bound check here; the counter
    ''' stays at 0 or more only because step 0 disables this button.
    ''' </summary>
    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click

        i_vmatdttpno = i_vmatdttpno - 1

        ' The two radio buttons pick which tab control is driven. If neither is checked, the
        ' counter still changes but nothing on screen is updated.
        If rbVMatDTest.Checked = True Then
            If i_vmatdttpno = 0 Then
                btnPrevious.Enabled = False
                btnNext.Enabled = True
                tcVMatDTest.SelectedIndex = 0
                tcVMatDTEvD.SelectedIndex = 0
            ElseIf i_vmatdttpno = 1 Then
                btnNext.Enabled = True
                btnPrevious.Enabled = True
                tcVMatDTest.SelectedIndex = 0
                tcVMatDTEvD.SelectedIndex = 1
            ElseIf i_vmatdttpno = 2 Then
                btnNext.Enabled = True
                btnPrevious.Enabled = True
                ' Steps 2 and 3 change only the outer tab and leave the inner tcVMatDTEvD page
                ' where it was.
                tcVMatDTest.SelectedIndex = 1
            ElseIf i_vmatdttpno = 3 Then
                btnNext.Enabled = True
                btnPrevious.Enabled = True
                tcVMatDTest.SelectedIndex = 2

            ElseIf i_vmatdttpno = 4 Then
                btnPrevious.Enabled = True
                btnNext.Enabled = False
                ' On the last test-data step, the temperature box is enabled only when
                ' i_SolverMonitor is 1 and disabled when it is 0. Any other value leaves its
                ' current state.
                If i_SolverMonitor = 0 Then
                    txtVMatDTAsGenAnaTemp.Enabled = False
                ElseIf i_SolverMonitor = 1 Then
                    txtVMatDTAsGenAnaTemp.Enabled = True
                End If
                tcVMatDTest.SelectedIndex = 3
            End If

        ElseIf rbVMatWModel.Checked = True Then
            ' The model option has three steps, 0 to 2, each mapped straight to the tcVMatWModel
            ' page with the same index.
            If i_vmatdttpno = 0 Then
                btnPrevious.Enabled = False
                btnNext.Enabled = True
                tcVMatWModel.SelectedIndex = 0
            ElseIf i_vmatdttpno = 1 Then
                btnNext.Enabled = True
                btnPrevious.Enabled = True
                tcVMatWModel.SelectedIndex = 1
            ElseIf i_vmatdttpno = 2 Then
                btnNext.Enabled = False
                btnPrevious.Enabled = True
                tcVMatWModel.SelectedIndex = 2
            End If

        End If

    End Sub
    ''' <summary>
    ''' Steps forward one page. It increments the counter and then applies the same per-step
    ''' settings as btnPrevious_Click, so a given step always shows the same view whichever button
    ''' reached it. Next is disabled on the last step (4 for test data, 2 for the model), which
    ''' keeps the counter from going past it.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        i_vmatdttpno = i_vmatdttpno + 1

        If rbVMatDTest.Checked = True Then
            If i_vmatdttpno = 0 Then
                btnPrevious.Enabled = False
                btnNext.Enabled = True
                tcVMatDTest.SelectedIndex = 0
                tcVMatDTEvD.SelectedIndex = 0
            ElseIf i_vmatdttpno = 1 Then
                btnNext.Enabled = True
                btnPrevious.Enabled = True
                tcVMatDTest.SelectedIndex = 0
                tcVMatDTEvD.SelectedIndex = 1
            ElseIf i_vmatdttpno = 2 Then
                btnNext.Enabled = True
                btnPrevious.Enabled = True
                tcVMatDTest.SelectedIndex = 1
            ElseIf i_vmatdttpno = 3 Then
                btnNext.Enabled = True
                btnPrevious.Enabled = True
                tcVMatDTest.SelectedIndex = 2

            ElseIf i_vmatdttpno = 4 Then
                btnPrevious.Enabled = True
                btnNext.Enabled = False
                If i_SolverMonitor = 0 Then
                    txtVMatDTAsGenAnaTemp.Enabled = False
                ElseIf i_SolverMonitor = 1 Then
                    txtVMatDTAsGenAnaTemp.Enabled = True
                End If
                tcVMatDTest.SelectedIndex = 3
            End If

        ElseIf rbVMatWModel.Checked = True Then
            If i_vmatdttpno = 0 Then
                btnPrevious.Enabled = False
                btnNext.Enabled = True
                tcVMatWModel.SelectedIndex = 0
            ElseIf i_vmatdttpno = 1 Then
                btnNext.Enabled = True
                btnPrevious.Enabled = True
                tcVMatWModel.SelectedIndex = 1
            ElseIf i_vmatdttpno = 2 Then
                btnNext.Enabled = False
                btnPrevious.Enabled = True
                tcVMatWModel.SelectedIndex = 2

            End If

        End If

    End Sub

    ''' <summary>
    ''' Maps a code to a single letter. Codes 1 to 6 give C to H and codes 11 to 16 give N to S, so
    ''' within each range the letter is the (code + 2)th of the alphabet. For example, 3 gives "E"
    ''' and 12 gives "O". Any other code, including 7 to 10 and 0, returns an empty string.
    ''' </summary>
    Public Function freqchar(ByVal freq As Integer) As String
        Dim s_fd As String = ""
        If freq = 1 Then
            s_fd = "C"
        ElseIf freq = 2 Then
            s_fd = "D"
        ElseIf freq = 3 Then
            s_fd = "E"
        ElseIf freq = 4 Then
            s_fd = "F"
        ElseIf freq = 5 Then
            s_fd = "G"
        ElseIf freq = 6 Then
            s_fd = "H"
        ElseIf freq = 11 Then
            s_fd = "N"
        ElseIf freq = 12 Then
            s_fd = "O"
        ElseIf freq = 13 Then
            s_fd = "P"
        ElseIf freq = 14 Then
            s_fd = "Q"
        ElseIf freq = 15 Then
            s_fd = "R"
        ElseIf freq = 16 Then
            s_fd = "S"
        End If

        Return s_fd
    End Function
    ''' <summary>
    ''' Maps codes 1 to 8 to fixed sheet names. Any other value returns an empty string, so callers
    ''' cannot tell an unknown code apart from a valid one unless they check for that.
    ''' </summary>
    Public Function sheetname(ByVal sheetno As Integer) As String
        Dim s_sheetname As String = ""
        If sheetno = 1 Then
            s_sheetname = "Input -EStar"
        ElseIf sheetno = 2 Then
            s_sheetname = "E,ECalc"
        ElseIf sheetno = 3 Then
            s_sheetname = "A-VTS_RTFO"
        ElseIf sheetno = 4 Then
            s_sheetname = "SolverEStar"
        ElseIf sheetno = 5 Then
            s_sheetname = "Solver EStar -Elastic"
        ElseIf sheetno = 6 Then
            s_sheetname = "Solver EStar-viscous"
        ElseIf sheetno = 7 Then
            s_sheetname = "Damping ratio"
        ElseIf sheetno = 8 Then
            s_sheetname = "3DMOVE Input"

        End If
        Return s_sheetname
    End Function

    ''' <summary>
    ''' Plots |E*| against frequency on log-log axes, with one curve per test temperature. Curve i
    ''' takes x from d_dtevdfreq(j) and y from d_vmatdtestar(i)(j) for j from 0 to i_dtevdnofreq -
    ''' 1. The colour and symbol tables have indices 0 to 5 only, so at most six temperatures can be
    ''' drawn.
    ''' </summary>
    Public Sub drawEvsfreq()
        Dim p, temper As Integer
        Dim s_tt As String
        Dim tempcol()
        Dim curve() As LineItem
        Dim myPane As GraphPane
        Dim s_curvecolor() As String
        Dim intcolor() As Integer
        Dim s_symbol() As SymbolType
        Dim i, j As Integer

        ' A units flag of 0 labels temperatures with s_ustemp; any other value uses s_sitemp.
        If GlobVar_frm02.iUNITS = 0 Then
            s_tt = s_ustemp
        Else
            s_tt = s_sitemp
        End If


        ' These tables are sized for six entries. Entry k styles the curve of temperature k.
        ReDim s_curvecolor(5)
        ReDim intcolor(5)
        ReDim s_symbol(5)
        myPane = zchtEStarCurve.GraphPane


        s_curvecolor(0) = "Blue"
        s_curvecolor(1) = "Red"
        s_curvecolor(2) = "Black"
        s_curvecolor(3) = "Green"
        s_curvecolor(4) = "Yellow"
        s_curvecolor(5) = "Brown"

        s_symbol(0) = SymbolType.Diamond
        s_symbol(1) = SymbolType.Circle
        s_symbol(2) = SymbolType.Star
        s_symbol(3) = SymbolType.Plus
        s_symbol(4) = SymbolType.Square
        s_symbol(5) = SymbolType.Triangle

        With myPane
            .Title.Text = "Dynamic Modulus Data"
            .Title.IsVisible = True
            .Title.FontSpec.FontColor = Color.Black
            .Title.FontSpec.Family = "Times New Roman"
            .Title.FontSpec.Size = 22
            .Title.FontSpec.IsBold = False
            ' X axis style settings
            .XAxis.Type = AxisType.Log
            .XAxis.Title.Text = "Frequency (Hz)"
            .XAxis.Title.FontSpec.FontColor = Color.Black
            .XAxis.Title.FontSpec.Family = "Times New Roman"
            .XAxis.Title.FontSpec.Size = 20
            .XAxis.Title.FontSpec.IsBold = False
            .XAxis.MajorGrid.IsVisible = True
            .XAxis.MinorGrid.IsVisible = True
            .XAxis.MajorGrid.Color = Color.Black
            .XAxis.MinorGrid.Color = Color.Gray
            .XAxis.MajorGrid.DashOff = -1
            .XAxis.MinorGrid.DashOff = -1
            .XAxis.Scale.FontSpec.Size = 16
            .XAxis.Scale.FontSpec.Family = "Times New Roman"
            .XAxis.Scale.FontSpec.IsBold = False

            ' Y axis style settings
            .YAxis.Type = AxisType.Log
            ' The Y-axis title takes its stress unit from the shared unit setting, so it follows
            ' the current unit system.
            .YAxis.Title.Text = "Dynamic Modulus " + "|E*|," + " (" + GlobVar_frm02.sSTRESSUNIT + ")"
            .YAxis.Title.FontSpec.FontColor = Color.Black
            .YAxis.Title.FontSpec.Family = "Times New Roman"
            .YAxis.Title.FontSpec.Size = 20
            .YAxis.Title.FontSpec.IsBold = False
            ' Grid Lines
            .YAxis.MajorGrid.IsVisible = True
            .YAxis.MinorGrid.IsVisible = True
            .YAxis.MajorGrid.Color = Color.Black
            .YAxis.MinorGrid.Color = Color.Gray
            .YAxis.MajorGrid.DashOff = -1
            .YAxis.MinorGrid.DashOff = -1
            .YAxis.Scale.FontSpec.Size = 16
            .YAxis.Scale.FontSpec.Family = "Times New Roman"
            .YAxis.Scale.FontSpec.IsBold = False

        End With
        ' The loop bound is read once, so removing item 0 that many times empties the list. For
        ' example, with 3 old curves it runs 3 times. Without this step, redrawing would stack new
        ' curves on top of old ones.
        If myPane.CurveList.Count > 0 Then
            For p = 0 To myPane.CurveList.Count - 1
                myPane.CurveList.RemoveAt(0)
            Next
        End If
        ' tempcol is declared without a type, so each element is cast back to PointPairList when
        ' points are added.
        ReDim tempcol(i_dtevdnotemp - 1)
        For i = 0 To i_dtevdnotemp - 1
            tempcol(i) = New PointPairList

            For j = 0 To i_dtevdnofreq - 1
                ' d_vmatdtestar is indexed by temperature first and then by frequency. Each inner
                ' array needs at least i_dtevdnofreq values.
                CType(tempcol(i), PointPairList).Add(d_dtevdfreq(j), d_vmatdtestar(i)(j))
            Next
        Next
        ReDim curve(i_dtevdnotemp - 1)
        For temper = 0 To i_dtevdnotemp - 1
            ' The legend label is the temperature rounded to one decimal with the unit text
            ' appended, for example 21.1 plus s_tt. The colour is looked up by name through
            ' Color.FromName.
            curve(temper) = myPane.AddCurve(FormatNumber(d_dtevdtemp(temper), 1) + s_tt, CType(tempcol(temper), PointPairList), Color.FromName(s_curvecolor(temper)), s_symbol(temper))
            curve(temper).Line.Style = System.Drawing.Drawing2D.DashStyle.Solid
            curve(temper).Line.IsSmooth = True
            curve(temper).Line.Width = 2
            curve(temper).Symbol.Size = 10
        Next

        ' Both gradient colours are the same system Info colour, so the plot area fills as one
        ' solid colour.
        myPane.Chart.Fill = New Fill(Color.FromKnownColor(System.Drawing.KnownColor.Info), Color.FromKnownColor(System.Drawing.KnownColor.Info), 45.0F)
        With myPane
            ' Legend to show dash pattern
            .Legend.Position = LegendPos.BottomCenter
            .Legend.IsHStack = True ' Create horiztonal layout instead of verticle
            .Legend.FontSpec.Family = "Times New Roman"
            .Legend.FontSpec.Size = 18
            .Legend.FontSpec.IsBold = False
            .Legend.FontSpec.FontColor = Color.Black

            ' Set the overall fill
            .Fill = New Fill(Color.Bisque, Color.WhiteSmoke, 45.0F)
        End With
        ' AxisChange recalculates the axis ranges from the curves now present, and Refresh
        ' repaints the control. Without AxisChange the scales would keep their old limits.
        zchtEStarCurve.AxisChange()
        zchtEStarCurve.Refresh()

    End Sub
    ''' <summary>
    ''' Applies the same title, log axes, grids, legend and fills as drawEvsfreq to the given
    ''' control but adds no curves. The result is an empty, styled modulus chart, and any curves
    ''' already on that pane are removed.
    ''' </summary>
    Public Sub DrawEvsFreqCurveInitial(ByVal zchtcurve As ZedGraph.ZedGraphControl)
        Dim p As Integer
        Dim s_tt As String
        Dim myPane As ZedGraph.GraphPane
        If GlobVar_frm02.iUNITS = 0 Then
            s_tt = s_ustemp
        Else
            s_tt = s_sitemp
        End If
        myPane = zchtcurve.GraphPane

        With myPane
            .Title.Text = "Dynamic Modulus Data"
            .Title.IsVisible = True
            .Title.FontSpec.FontColor = Color.Black
            .Title.FontSpec.Family = "Times New Roman"
            .Title.FontSpec.Size = 22
            .Title.FontSpec.IsBold = False
            ' X axis style settings
            .XAxis.Type = AxisType.Log
            .XAxis.Title.Text = "Frequency (Hz)"
            .XAxis.Title.FontSpec.FontColor = Color.Black
            .XAxis.Title.FontSpec.Family = "Times New Roman"
            .XAxis.Title.FontSpec.Size = 20
            .XAxis.Title.FontSpec.IsBold = False
            .XAxis.MajorGrid.IsVisible = True
            .XAxis.MinorGrid.IsVisible = True
            .XAxis.MajorGrid.Color = Color.Black
            .XAxis.MinorGrid.Color = Color.Gray
            .XAxis.MajorGrid.DashOff = -1
            .XAxis.MinorGrid.DashOff = -1
            .XAxis.Scale.FontSpec.Size = 16
            .XAxis.Scale.FontSpec.Family = "Times New Roman"
            .XAxis.Scale.FontSpec.IsBold = False

            ' Y axis style settings
            .YAxis.Type = AxisType.Log
            .YAxis.Title.Text = "Dynamic Modulus " + "|E*|," + " (" + GlobVar_frm02.sSTRESSUNIT + ")"
            .YAxis.Title.FontSpec.FontColor = Color.Black
            .YAxis.Title.FontSpec.Family = "Times New Roman"
            .YAxis.Title.FontSpec.Size = 20
            .YAxis.Title.FontSpec.IsBold = False
            ' Grid Lines
            .YAxis.MajorGrid.IsVisible = True
            .YAxis.MinorGrid.IsVisible = True
            .YAxis.MajorGrid.Color = Color.Black
            .YAxis.MinorGrid.Color = Color.Gray
            .YAxis.MajorGrid.DashOff = -1
            .YAxis.MinorGrid.DashOff = -1
            .YAxis.Scale.FontSpec.Size = 16
            .YAxis.Scale.FontSpec.Family = "Times New Roman"
            .YAxis.Scale.FontSpec.IsBold = False

        End With
        ' Empties the curve list the same way as drawEvsfreq, so this routine also clears a chart
        ' that was drawn earlier.
        If myPane.CurveList.Count > 0 Then
            For p = 0 To myPane.CurveList.Count - 1
                myPane.CurveList.RemoveAt(0)
            Next
        End If
        myPane.Chart.Fill = New Fill(Color.FromKnownColor(System.Drawing.KnownColor.Info), Color.FromKnownColor(System.Drawing.KnownColor.Info), 45.0F)
        With myPane
            ' Legend to show dash pattern
            .Legend.Position = LegendPos.BottomCenter
            .Legend.IsHStack = True ' Create horiztonal layout instead of verticle
            .Legend.FontSpec.Family = "Times New Roman"
            .Legend.FontSpec.Size = 18
            .Legend.FontSpec.IsBold = False
            .Legend.FontSpec.FontColor = Color.Black

            ' Set the overall fill
            .Fill = New Fill(Color.Bisque, Color.WhiteSmoke, 45.0F)
        End With
        ' The scales are recalculated from an empty curve list, so the axes show default ranges
        ' until data is drawn.
        zchtcurve.AxisChange()
        zchtcurve.Refresh()
    End Sub

    ''' <summary>
    ''' Draws the measured points (d_lltr(i), d_llneeta(i)) and a trend line y = d_aa + d_vvts * x,
    ''' evaluated at the same x values. For example, with d_aa = 10, d_vvts = -3.5 and x = 3, the
    ''' trend y is 10 - 10.5 = -0.5. The loop runs over the bounds of d_llneeta, so d_lltr must be
    ''' at least as long.
    ''' </summary>
    Public Sub drawAVTSGraph(ByVal d_llneeta() As Double, ByVal d_lltr() As Double, ByVal d_aa As Double, ByVal d_vvts As Double, ByVal zcht As ZedGraph.ZedGraphControl)
        Dim p, temper As Integer
        Dim s_curvelegend(1) As String
        ' The trend values are sized from d_llneeta's upper bound, so there is one fitted value
        ' per data point.
        Dim testavts(d_llneeta.GetUpperBound(0)) As Double
        Dim tempcol()
        Dim curve() As LineItem
        Dim myPane As GraphPane
        Dim s_curvecolor() As String
        Dim intcolor() As Integer
        Dim s_symbol() As SymbolType
        Dim i As Integer

        myPane = zcht.GraphPane
        ReDim s_curvecolor(1)
        ReDim intcolor(1)
        ReDim s_symbol(1)



        s_curvecolor(0) = "Blue"
        s_curvecolor(1) = "Red"
        s_symbol(0) = SymbolType.Circle
        s_symbol(1) = SymbolType.None

        With myPane
            .Title.Text = "Viscosity-Temperature Susceptibility " + ControlChars.NewLine + " Using DSR Test AASHTO T315"
            .Title.FontSpec.FontColor = Color.Black
            .Title.FontSpec.Family = "Times New Roman"
            .Title.FontSpec.Size = 22
            .Title.FontSpec.IsBold = False
            ' X axis style settings
            .XAxis.Type = AxisType.Linear
            ' Both axes are linear because the axis titles state that the plotted values are
            ' already logarithms.
            .XAxis.Title.Text = "log Tr(R)"
            .XAxis.Title.FontSpec.FontColor = Color.Black
            .XAxis.Title.FontSpec.Family = "Times New Roman"
            .XAxis.Title.FontSpec.Size = 22
            .XAxis.Title.FontSpec.IsBold = False

            .XAxis.MajorGrid.IsVisible = True
            .XAxis.MinorGrid.IsVisible = False
            .XAxis.MajorGrid.DashOff = -1
            .XAxis.MinorGrid.DashOff = -1
            .XAxis.MajorGrid.Color = Color.Black


            .XAxis.Scale.FontSpec.Size = 16
            .XAxis.Scale.FontSpec.Family = "Times New Roman"
            .XAxis.Scale.FontSpec.IsBold = False


            .YAxis.Type = AxisType.Linear
            .YAxis.Title.Text = "log log η(cP)"
            .YAxis.Title.FontSpec.FontColor = Color.Black
            .YAxis.Title.FontSpec.Family = "Times New Roman"
            .YAxis.Title.FontSpec.Size = 22
            .YAxis.Title.FontSpec.IsBold = False


            .YAxis.MajorGrid.IsVisible = True
            .YAxis.MinorGrid.IsVisible = False
            .YAxis.MajorGrid.DashOff = -1
            .YAxis.MinorGrid.DashOff = -1
            .YAxis.MajorGrid.Color = Color.Black

            .YAxis.Scale.FontSpec.Size = 16
            .YAxis.Scale.FontSpec.Family = "Times New Roman"
            .YAxis.Scale.FontSpec.IsBold = False

        End With
        ' Any earlier data and trend curves are removed before the new pair is added.
        If myPane.CurveList.Count > 0 Then
            For p = 0 To myPane.CurveList.Count - 1
                myPane.CurveList.RemoveAt(0)
            Next
        End If
        ' List 0 holds the measured points and list 1 holds the fitted line. Both are filled in
        ' the same loop, so they have the same length and the same x values.
        ReDim tempcol(1)
        For temper = 0 To 1
            tempcol(temper) = New PointPairList


        Next
        For i = 0 To d_llneeta.GetUpperBound(0)
            ' Evaluates the linear fit at the measured x value, so the trend line passes through
            ' the same abscissas as the data.
            testavts(i) = d_aa + d_vvts * d_lltr(i)
            CType(tempcol(0), PointPairList).Add(d_lltr(i), d_llneeta(i))
            CType(tempcol(1), PointPairList).Add(d_lltr(i), testavts(i))
        Next

        ' The array has slots 0 to 2, but only curves 0 and 1 are created and styled below.
        ReDim curve(2)
        s_curvelegend(0) = "Data Points"
        s_curvelegend(1) = "Trend Line"

        For temper = 0 To 1
            curve(temper) = myPane.AddCurve(s_curvelegend(temper), CType(tempcol(temper), PointPairList), Color.FromName(s_curvecolor(temper)), s_symbol(temper))

        Next
        ' The data series shows circles with no connecting line. The trend series has no symbol,
        ' so only its solid line appears.
        curve(0).Line.IsVisible = False
        curve(1).Line.IsSmooth = True
        curve(1).Line.Style = System.Drawing.Drawing2D.DashStyle.Solid
        curve(1).Line.Width = 2
        curve(0).Symbol.Size = 10

        myPane.Chart.Fill = New Fill(Color.FromKnownColor(System.Drawing.KnownColor.Info), Color.FromKnownColor(System.Drawing.KnownColor.Info), 45.0F)
        With myPane
            ' Legend to show dash pattern
            .Legend.Position = LegendPos.BottomCenter
            .Legend.IsHStack = True ' Create horiztonal layout instead of verticle
            .Legend.FontSpec.Family = "Times New Roman"
            .Legend.FontSpec.Size = 18
            .Legend.FontSpec.IsBold = False
            .Legend.FontSpec.FontColor = Color.Black

            ' Set the overall fill
            .Fill = New Fill(Color.Bisque, Color.WhiteSmoke, 45.0F)
        End With
        ' Rescales the axes to fit both series before repainting the control that was passed in.
        zcht.AxisChange()
        zcht.Refresh()

    End Sub

End Class
