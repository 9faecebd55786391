' Runs the solve and chart steps of a tabbed wizard on this form, using ZedGraph for the plots.
' When the user changes tab, the handler updates the page number and the Previous and Next
' buttons. On the last two tabs it also uses the data-entry counters, i_vmatampt_SolverMonitor and
' Globvar_frm01.iANALYSIS to decide whether solving is allowed and which charts to draw. The solve
' button starts a background worker and sets the monitor to -1, which keeps solving blocked.
' DrawMasterCurve reads stored fit results, and the tab handler calls it only in monitor states 1
' and 2.
Imports ZedGraph
Imports Spreadsheet = Microsoft.Office.Interop.Excel
Imports SmartMathLibrary

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps the wizard in step with the selected tab. i_vmatampt_tpno records the page (tab 0
    ''' gives 0, tab 1 gives 2, tab 2 gives 3, tab 3 gives 4). Previous is disabled only on the
    ''' first tab and Next only on the last.
    ''' </summary>
    Private Sub tcVMatAMPTTest_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcVMatAMPTTest.SelectedIndexChanged

        ' The inner test repeats the outer one, so on tab 0 only its first branch runs and page
        ' number 0 is set.
        If tcVMatAMPTTest.SelectedIndex = 0 Then
            If tcVMatAMPTTest.SelectedIndex = 0 Then
                i_vmatampt_tpno = 0
                btnPrevious.Enabled = False
                btnNext.Enabled = True
            ElseIf tcVMatAMPTTest.SelectedIndex = 1 Then
                i_vmatampt_tpno = 1
                btnPrevious.Enabled = True
                btnNext.Enabled = True
            End If
        ElseIf tcVMatAMPTTest.SelectedIndex = 1 Then
            i_vmatampt_tpno = 2
            btnPrevious.Enabled = True
            btnNext.Enabled = True
        ElseIf tcVMatAMPTTest.SelectedIndex = 2 Then
            btnPrevious.Enabled = True
            btnNext.Enabled = True
            i_vmatampt_tpno = 3
            ' Input counts as complete only when the five entry counters add up to T*F + F + T +
            ' T*F + 1, where T is i_vmatampt_estarnotemp and F is i_vmatampt_estarnofreq. For
            ' example, 3 temperatures and 4 frequencies need 12 + 4 + 3 + 12 + 1 = 32. Until then
            ' solving is blocked and both charts are reset, whatever the solver state.
            If i_mon_vmatampt_estatt + i_mon_vmatampt_estatfreqt + i_mon_vmatampt_estattempt + i_mon_vmatampt_reftemp + i_mon_vmatampt_pdampt <> _
               i_vmatampt_estarnotemp * i_vmatampt_estarnofreq + i_vmatampt_estarnofreq + i_vmatampt_estarnotemp + i_vmatampt_estarnotemp * i_vmatampt_estarnofreq + 1 Then
                btnVMatAMPTSolve.Enabled = False
                DrawMasterCurveInitial(zchtAMPTMasterCurve)
                DrawMasterCurveInitial(zchtAna)
            ElseIf i_vmatampt_SolverMonitor = 0 And Globvar_frm01.iANALYSIS = 0 Then
                btnVMatAMPTSolve.Enabled = True
                DrawMasterCurveInitial(zchtAMPTMasterCurve)
                DrawMasterCurveInitial(zchtAna)
            ElseIf i_vmatampt_SolverMonitor = 1 And Globvar_frm01.iANALYSIS = 0 Then
                btnVMatAMPTSolve.Enabled = True
                DrawMasterCurve()
                DrawMasterCurveAna()
                dgVMATAMPTFitPara.Item(1, 0).Value = FormatNumber(d_vmatampt_delta, 4)
                dgVMATAMPTFitPara.Item(1, 1).Value = FormatNumber(d_vmatampt_beta, 4)
                dgVMATAMPTFitPara.Item(1, 2).Value = FormatNumber(d_vmatampt_gama, 4)
                dgVMATAMPTFitPara.Item(1, 3).Value = FormatNumber(d_vmatampt_dEa, 4)
                ' IsNumeric guards the implicit string-to-number conversion in the next
                ' comparison, so an empty or non-numeric box skips the temperature chart instead
                ' of throwing. The chart is drawn only for a value above zero.
                If IsNumeric(txtVMatAMPTAsGenAnaTemp.Text) Then
                    If txtVMatAMPTAsGenAnaTemp.Text > 0 Then
                        DrawMasterCurveAnaTemp()
                    End If
                End If
            ElseIf i_vmatampt_SolverMonitor = -1 Then
                btnVMatAMPTSolve.Enabled = False
            ElseIf i_vmatampt_SolverMonitor = 2 Then 'Temperature analysis
                If Globvar_frm01.iANALYSIS = 0 Then
                    btnVMatAMPTSolve.Enabled = True
                    DrawMasterCurve()
                    DrawMasterCurveAna()
                    DrawMasterCurveAnaTemp()
                    dgVMATAMPTFitPara.Item(1, 0).Value = FormatNumber(d_vmatampt_delta, 4)
                    dgVMATAMPTFitPara.Item(1, 1).Value = FormatNumber(d_vmatampt_beta, 4)
                    dgVMATAMPTFitPara.Item(1, 2).Value = FormatNumber(d_vmatampt_gama, 4)
                    dgVMATAMPTFitPara.Item(1, 3).Value = FormatNumber(d_vmatampt_dEa, 4)
                Else
                    btnVMatAMPTSolve.Enabled = False
                    DrawMasterCurve()
                    DrawMasterCurveAna()
                    DrawMasterCurveAnaTemp()
                    dgVMATAMPTFitPara.Item(1, 0).Value = FormatNumber(d_vmatampt_delta, 4)
                    dgVMATAMPTFitPara.Item(1, 1).Value = FormatNumber(d_vmatampt_beta, 4)
                    dgVMATAMPTFitPara.Item(1, 2).Value = FormatNumber(d_vmatampt_gama, 4)
                    dgVMATAMPTFitPara.Item(1, 3).Value = FormatNumber(d_vmatampt_dEa, 4)
                End If
            End If

        ElseIf tcVMatAMPTTest.SelectedIndex = 3 Then
            ' The last tab repeats the tab 2 logic, but first enables the analysis temperature box
            ' only once a solution exists (states 1 and 2).
            btnPrevious.Enabled = True
            btnNext.Enabled = False
            i_vmatampt_tpno = 4
            If i_vmatampt_SolverMonitor = 0 Then
                txtVMatAMPTAsGenAnaTemp.Enabled = False
            ElseIf i_vmatampt_SolverMonitor = 1 Then
                txtVMatAMPTAsGenAnaTemp.Enabled = True
            ElseIf i_vmatampt_SolverMonitor = 2 Then
                txtVMatAMPTAsGenAnaTemp.Enabled = True
            ElseIf i_vmatampt_SolverMonitor = -1 Then
                txtVMatAMPTAsGenAnaTemp.Enabled = False
            End If

            ' The text box state is set before this check, so incomplete input still leaves the
            ' box enabled or disabled according to the solver state.
            If i_mon_vmatampt_estatt + i_mon_vmatampt_estatfreqt + i_mon_vmatampt_estattempt + i_mon_vmatampt_reftemp + i_mon_vmatampt_pdampt <> _
               i_vmatampt_estarnotemp * i_vmatampt_estarnofreq + i_vmatampt_estarnofreq + i_vmatampt_estarnotemp + i_vmatampt_estarnotemp * i_vmatampt_estarnofreq + 1 Then
                btnVMatAMPTSolve.Enabled = False
                DrawMasterCurveInitial(zchtAMPTMasterCurve)
                DrawMasterCurveInitial(zchtAna)
            ElseIf i_vmatampt_SolverMonitor = 0 And Globvar_frm01.iANALYSIS = 0 Then
                btnVMatAMPTSolve.Enabled = True
                DrawMasterCurveInitial(zchtAMPTMasterCurve)
                DrawMasterCurveInitial(zchtAna)
            ElseIf i_vmatampt_SolverMonitor = 1 And Globvar_frm01.iANALYSIS = 0 Then
                btnVMatAMPTSolve.Enabled = True
                btnVMatAMPTSolve.Enabled = True
                DrawMasterCurve()
                DrawMasterCurveAna()
                dgVMATAMPTFitPara.Item(1, 0).Value = FormatNumber(d_vmatampt_delta, 4)
                dgVMATAMPTFitPara.Item(1, 1).Value = FormatNumber(d_vmatampt_beta, 4)
                dgVMATAMPTFitPara.Item(1, 2).Value = FormatNumber(d_vmatampt_gama, 4)
                dgVMATAMPTFitPara.Item(1, 3).Value = FormatNumber(d_vmatampt_dEa, 4)
                If IsNumeric(txtVMatAMPTAsGenAnaTemp.Text) Then
                    If txtVMatAMPTAsGenAnaTemp.Text > 0 Then
                        DrawMasterCurveAnaTemp()
                    End If
                End If
            ElseIf i_vmatampt_SolverMonitor = -1 Then
                ' Unlike tab 2, state -1 here also resets both charts, so no curves from an
                ' earlier solution show while the worker runs.
                btnVMatAMPTSolve.Enabled = False
                DrawMasterCurveInitial(zchtAMPTMasterCurve)
                DrawMasterCurveInitial(zchtAna)
            ElseIf i_vmatampt_SolverMonitor = 2 Then 'Temperature analysis
                If Globvar_frm01.iANALYSIS = 0 Then
                    btnVMatAMPTSolve.Enabled = True
                    DrawMasterCurve()
                    DrawMasterCurveAna()
                    DrawMasterCurveAnaTemp()
                    dgVMATAMPTFitPara.Item(1, 0).Value = FormatNumber(d_vmatampt_delta, 4)
                    dgVMATAMPTFitPara.Item(1, 1).Value = FormatNumber(d_vmatampt_beta, 4)
                    dgVMATAMPTFitPara.Item(1, 2).Value = FormatNumber(d_vmatampt_gama, 4)
                    dgVMATAMPTFitPara.Item(1, 3).Value = FormatNumber(d_vmatampt_dEa, 4)
                Else
                    btnVMatAMPTSolve.Enabled = False
                    DrawMasterCurve()
                    DrawMasterCurveAna()
                    DrawMasterCurveAnaTemp()
                    dgVMATAMPTFitPara.Item(1, 0).Value = FormatNumber(d_vmatampt_delta, 4)
                    dgVMATAMPTFitPara.Item(1, 1).Value = FormatNumber(d_vmatampt_beta, 4)
                    dgVMATAMPTFitPara.Item(1, 2).Value = FormatNumber(d_vmatampt_gama, 4)
                    dgVMATAMPTFitPara.Item(1, 3).Value = FormatNumber(d_vmatampt_dEa, 4)
                End If
            End If

        End If

    End Sub
    ''' <summary>
    ''' Starts a solve. It disables the four input group boxes so the data cannot change mid-run,
    ''' shows the solver panel in front, and starts bgwVMatAmptSolver. It then sets state -1 so the
    ''' tab handler keeps solving blocked. Disabling the button also stops a second RunWorkerAsync
    ''' call while the worker is busy, which BackgroundWorker rejects with an exception.
    ''' </summary>
    Private Sub btnVMatAMPTSolve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVMatAMPTSolve.Click
        'Protected VMA Analysis
        gbVMatAMPTEStar.Enabled = False
        gbVMatAMPTDamp.Enabled = False
        gbVMatAMPTPoiss.Enabled = False
        gbVMatAMPTUW.Enabled = False
        paVMatAMPTSolver.Visible = True
        paVMatAMPTSolver.BringToFront()
        bgwVMatAmptSolver.RunWorkerAsync()
        i_vmatampt_SolverMonitor = -1
        btnVMatAMPTSolve.Enabled = False
    End Sub
    ''' <summary>
    ''' Plots measured |E*| against frequency on log-log axes as one smoothed curve per test
    ''' temperature. Each curve is labelled with its temperature and unit, then zchtAMPTEStarCurve
    ''' is rescaled and repainted.
    ''' </summary>
    Public Sub drawEvsfreq()
        Dim stemp, colorstr(), symbolstr(), SampleNamestr() As String
        Dim colorstrint() As Integer
        Dim symbolstrint() As SymbolType
        Dim estarcid() As Object
        Dim tempunit As String
        Dim i, k, j, p As New Integer
        Dim j1, j2, k1, k2, k3, k4, k5, k6, k7, k8, k9, k10 As New Integer
        Dim smdm_na, pdm_na, smdm, pdm As Object
        ' An iUNITS of 0 selects the s_ustemp label and any other value selects s_sitemp;
        ' DrawMasterCurve uses the same rule.
        If GlobVar_frm02.iUNITS = 0 Then
            tempunit = s_ustemp
        Else
            tempunit = s_sitemp

        End If
        ' Color names and symbols are paired by index, six of each. For example, curve 1 is red
        ' with circle markers. More than six temperatures would index past these arrays.
        ReDim SampleNamestr(5)
        ReDim colorstrint(5)
        ReDim symbolstrint(5)

        Dim EvsfreqPane As GraphPane = zchtAMPTEStarCurve.GraphPane
        ' Color.FromName resolves these strings as known color names.
        SampleNamestr(0) = "Blue" : SampleNamestr(1) = "Red" : SampleNamestr(2) = "Black"
        SampleNamestr(3) = "Green" : SampleNamestr(4) = "Yellow" : SampleNamestr(5) = "Brown"

        symbolstrint(0) = SymbolType.Diamond
        symbolstrint(1) = SymbolType.Circle
        symbolstrint(2) = SymbolType.Star
        symbolstrint(3) = SymbolType.Plus
        symbolstrint(4) = SymbolType.Square
        symbolstrint(5) = SymbolType.Triangle

        ' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Grpha Display 4: log(fr) vs. E*
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Master curve display settings
        EvsfreqPane.Title.Text = "Dynamic Modulus Data"
        EvsfreqPane.Title.IsVisible = True
        EvsfreqPane.Title.FontSpec.FontColor = Drawing.Color.Black
        EvsfreqPane.Title.FontSpec.Family = "Times New Roman"
        EvsfreqPane.Title.FontSpec.Size = 22
        EvsfreqPane.Title.FontSpec.IsBold = False

        EvsfreqPane.XAxis.Type = AxisType.Log
        EvsfreqPane.XAxis.Title.Text = "Frequency (Hz)"
        EvsfreqPane.XAxis.Title.FontSpec.FontColor = Drawing.Color.Black
        EvsfreqPane.XAxis.Title.FontSpec.Family = "Times New Roman"
        EvsfreqPane.XAxis.Title.FontSpec.Size = 20
        EvsfreqPane.XAxis.Title.FontSpec.IsBold = False
        EvsfreqPane.XAxis.MajorGrid.IsVisible = True
        EvsfreqPane.XAxis.MinorGrid.IsVisible = True
        EvsfreqPane.XAxis.MajorGrid.Color = Drawing.Color.Black
        EvsfreqPane.XAxis.MinorGrid.Color = Drawing.Color.Gray
        EvsfreqPane.XAxis.MajorGrid.DashOff = -1
        EvsfreqPane.XAxis.MinorGrid.DashOff = -1
        EvsfreqPane.XAxis.Scale.FontSpec.Size = 16
        EvsfreqPane.XAxis.Scale.FontSpec.Family = "Times New Roman"
        EvsfreqPane.XAxis.Scale.FontSpec.IsBold = False

        EvsfreqPane.YAxis.Type = AxisType.Log
        EvsfreqPane.YAxis.Title.Text = "Dynamic Modulus |E*|, (" + GlobVar_frm02.sSTRESSUNIT + ")"
        EvsfreqPane.YAxis.Title.FontSpec.FontColor = Drawing.Color.Black
        EvsfreqPane.YAxis.Title.FontSpec.Family = "Times New Roman"
        EvsfreqPane.YAxis.Title.FontSpec.Size = 20
        EvsfreqPane.YAxis.Title.FontSpec.IsBold = False
        EvsfreqPane.YAxis.MajorGrid.IsVisible = True
        EvsfreqPane.YAxis.MinorGrid.IsVisible = True
        EvsfreqPane.YAxis.MajorGrid.Color = Drawing.Color.Black
        EvsfreqPane.YAxis.MinorGrid.Color = Drawing.Color.Gray
        EvsfreqPane.YAxis.MajorGrid.DashOff = -1
        EvsfreqPane.YAxis.MinorGrid.DashOff = -1
        EvsfreqPane.YAxis.Scale.FontSpec.Size = 16
        EvsfreqPane.YAxis.Scale.FontSpec.Family = "Times New Roman"
        EvsfreqPane.YAxis.Scale.FontSpec.IsBold = False

        ' Clear the curves list
        If EvsfreqPane.CurveList.Count > 0 Then
            ' Count is read once when the loop starts, and index 0 is removed on each pass, so
            ' every existing curve is dropped. For example, 3 curves give three removals at index
            ' 0.
            For k1 = 0 To EvsfreqPane.CurveList.Count - 1
                EvsfreqPane.CurveList.RemoveAt(0)
            Next
        End If

        'Convert master curve data to log scale before drawing the master curve
        ReDim estarcid(i_vmatampt_estarnotemp - 1)
        ' Builds one point list per temperature. Each point takes its x from the shared frequency
        ' array d_vmatampt_estarfreq and its y from d_vmatampt_estar(k1)(k2), so every temperature
        ' row needs at least i_vmatampt_estarnofreq values. The points are stored unscaled, and
        ' the log axes do the scaling.
        For k1 = 0 To i_vmatampt_estarnotemp - 1
            estarcid(k1) = New PointPairList()
            For k2 = 0 To i_vmatampt_estarnofreq - 1
                CType(estarcid(k1), PointPairList).Add(d_vmatampt_estarfreq(k2), d_vmatampt_estar(k1)(k2))
            Next
        Next

        Dim EstarCurve(i_vmatampt_estarnotemp - 1) As LineItem
        For k1 = 0 To i_vmatampt_estarnotemp - 1
            ' AddCurve creates the line item and adds it to the pane in one call; the returned
            ' item is then styled. The label is the temperature text plus the unit.
            EstarCurve(k1) = EvsfreqPane.AddCurve(CStr(d_vmatampt_estartemp(k1)) + tempunit, CType(estarcid(k1), PointPairList), Drawing.Color.FromName(SampleNamestr(k1)), symbolstrint(k1))
            EstarCurve(k1).Line.Style = Drawing2D.DashStyle.Solid
            EstarCurve(k1).Line.IsSmooth = True
            EstarCurve(k1).Line.Width = 2
            EstarCurve(k1).Symbol.Size = 10
        Next k1

        ' Fill the axis background with a solid color.
        EvsfreqPane.Chart.Fill = New Fill(Drawing.Color.FromKnownColor(KnownColor.Info), Drawing.Color.FromKnownColor(KnownColor.Info), 45.0F) ' 45 degree angle
        ' The legend sits below the chart with entries stacked side by side, one per temperature.
        EvsfreqPane.Legend.Position = LegendPos.BottomCenter
        EvsfreqPane.Legend.IsHStack = True
        EvsfreqPane.Legend.FontSpec.Family = "Times New Roman"
        EvsfreqPane.Legend.FontSpec.Size = 18
        EvsfreqPane.Legend.FontSpec.IsBold = False
        EvsfreqPane.Legend.FontSpec.FontColor = Drawing.Color.Black
        ' Fill the pane background with a color gradient
        EvsfreqPane.Fill = New Fill(Drawing.Color.Bisque, Drawing.Color.WhiteSmoke, 45.0F) ' Rotate gradient 45 degrees

        'Force a redraw
        zchtAMPTEStarCurve.AxisChange()
        ' AxisChange has just recomputed the axis ranges from the new points, so Refresh paints
        ' with the updated scale.
        zchtAMPTEStarCurve.Refresh()
    End Sub
    ''' <summary>
    ''' Draws the fitted master curve at the reference temperature: 21 points from d_vmatampt_rfreq
    ''' and d_vmatampt_restar on log-log axes, as one blue curve with star markers. The tab handler
    ''' calls it only in solver states 1 and 2.
    ''' </summary>
    Public Sub DrawMasterCurve()
        Dim tempunit, stemp As String
        Dim MasterCurveid() As Object
        Dim temp As Double = 0
        If GlobVar_frm02.iUNITS = 0 Then
            tempunit = s_ustemp
            temp = 100 * 10
        Else
            tempunit = s_sitemp
            temp = 1000
        End If
        Dim MasterPane As GraphPane = zchtAMPTMasterCurve.GraphPane
        Dim k11, k12, k13, MasterCurveDatanotemp As New Integer

        'Master curve display settings
        MasterPane.Title.Text = "Master Curve @ Reference Temperature " + CStr(d_vmatampt_reftemp) + tempunit

        MasterPane.Title.FontSpec.FontColor = Drawing.Color.Black
        MasterPane.Title.FontSpec.Family = "Times New Roman"
        MasterPane.Title.FontSpec.Size = 22
        MasterPane.Title.FontSpec.IsBold = False

        MasterPane.XAxis.Type = AxisType.Log
        MasterPane.XAxis.Title.Text = "Reduced Frequency (Hz)"
        MasterPane.XAxis.Title.FontSpec.FontColor = Drawing.Color.Black
        MasterPane.XAxis.Title.FontSpec.Family = "Times New Roman"
        MasterPane.XAxis.Title.FontSpec.Size = 20
        MasterPane.XAxis.Title.FontSpec.IsBold = False
        MasterPane.XAxis.MajorGrid.IsVisible = True
        ' Minor grids and minor tics are switched off on both axes, so only the major gridlines
        ' are drawn.
        MasterPane.XAxis.MinorGrid.IsVisible = False
        MasterPane.XAxis.MajorGrid.Color = Drawing.Color.Black
        MasterPane.XAxis.MinorGrid.Color = Drawing.Color.Gray
        MasterPane.XAxis.MajorGrid.DashOff = -1
        MasterPane.XAxis.MinorGrid.DashOff = -1
        MasterPane.XAxis.Scale.MajorStep = 1.0#
        MasterPane.XAxis.Scale.MinorStep = 1.0#
        MasterPane.XAxis.MinorTic.IsAllTics = False
        MasterPane.XAxis.Scale.FontSpec.Size = 16
        MasterPane.XAxis.Scale.FontSpec.Family = "Times New Roman"
        MasterPane.XAxis.Scale.FontSpec.IsBold = False

        MasterPane.YAxis.Type = AxisType.Log
        MasterPane.YAxis.Title.Text = "Dynamic Modulus |E*|, (" + GlobVar_frm02.sSTRESSUNIT + ")"
        MasterPane.YAxis.Title.FontSpec.FontColor = Drawing.Color.Black
        MasterPane.YAxis.Title.FontSpec.Family = "Times New Roman"
        MasterPane.YAxis.Title.FontSpec.Size = 20
        MasterPane.YAxis.Title.FontSpec.IsBold = False
        MasterPane.YAxis.MajorGrid.IsVisible = True
        MasterPane.YAxis.MinorGrid.IsVisible = False
        MasterPane.YAxis.MajorGrid.Color = Drawing.Color.Black
        MasterPane.YAxis.MinorGrid.Color = Drawing.Color.Gray
        MasterPane.YAxis.MajorGrid.DashOff = -1
        MasterPane.YAxis.MinorGrid.DashOff = -1
        MasterPane.YAxis.Scale.MajorStep = 1.0#
        MasterPane.YAxis.Scale.MinorStep = 1.0#
        MasterPane.YAxis.MinorTic.IsAllTics = False
        MasterPane.YAxis.Scale.FontSpec.Size = 16
        MasterPane.YAxis.Scale.FontSpec.Family = "Times New Roman"
        MasterPane.YAxis.Scale.FontSpec.IsBold = False

        ' Clear the curves list
        If MasterPane.CurveList.Count > 0 Then
            ' Clears the old curve the same way as drawEvsfreq: the count is taken once and index
            ' 0 is removed on each pass.
            For k11 = 0 To MasterPane.CurveList.Count - 1
                MasterPane.CurveList.RemoveAt(0)
            Next
        End If

        ReDim MasterCurveid(0)
        MasterCurveid(0) = New PointPairList()

        'Display master curve
        For k13 = 0 To 20
            ' Indices 0 to 20 give exactly 21 points, so both result arrays must hold at least 21
            ' entries or this loop raises IndexOutOfRangeException.
            CType(MasterCurveid(0), PointPairList).Add(d_vmatampt_rfreq(k13), d_vmatampt_restar(k13))
        Next
        Dim MasterCurve(0) As LineItem
        ' The curve keeps its descriptive label even though the legend is hidden below; the pane
        ' title names the reference temperature instead.
        MasterCurve(0) = MasterPane.AddCurve("|E*| @ Reference Temperature " + CStr(d_vmatampt_reftemp) + tempunit, CType(MasterCurveid(0), PointPairList), Drawing.Color.Blue, SymbolType.Star)
        MasterCurve(0).Line.Style = Drawing2D.DashStyle.Solid
        MasterCurve(0).Line.Width = 2
        MasterCurve(0).Line.IsSmooth = True
        MasterCurve(0).Symbol.Size = 10

        ' Fill the axis background with a solid color.
        MasterPane.Chart.Fill = New Fill(Drawing.Color.FromKnownColor(KnownColor.Info), Drawing.Color.FromKnownColor(KnownColor.Info), 45.0F) ' 45 degree angle
        ' With a single curve the legend adds nothing, so it is hidden.
        MasterPane.Legend.IsVisible = False
        ' Fill the pane background with a color gradient
        MasterPane.Fill = New Fill(Drawing.Color.OldLace, Drawing.Color.WhiteSmoke, 45.0F) ' Rotate gradient 45 degrees

        'Force a redraw
        zchtAMPTMasterCurve.AxisChange()
        ' The repaint follows AxisChange, so the log axes are fitted to the new curve before
        ' drawing.
        zchtAMPTMasterCurve.Refresh()

    End Sub

End Class
