' Handles the nested test tabs of the form: it styles one chart when it loads and keeps the
' Previous/Next buttons and the page index i_vmatdttpno in step with whichever tab is selected. On
' the last two outer tabs it also decides whether Solve is enabled and which charts and grids to
' fill. That decision rests on shared form state: seven i_mon_ counters checked against a total
' derived from temperature and frequency counts, the solver state i_SolverMonitor, the flag
' iANALYSIS, and the fitted d_ values that other code must set first.
Option Explicit On

Imports SmartMathLibrary
Imports ZedGraph


Partial Public Class frm10AspMat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Styles the chart when it loads: title and axis titles in black 20 pt Times New Roman (not
    ''' bold), linear axes, and solid major and minor grid lines on both axes.
    ''' </summary>
    Private Sub zchtVMatDtL11_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles zchtVMatDtL11.Load

        ''  create a GraphPane object with labeling
        Dim GraphPane As GraphPane = zchtVMatDtL11.GraphPane

        ' Set the Titles
        GraphPane.Title.Text = "Variation of |E*| Vs Frequency"
        GraphPane.Title.FontSpec.FontColor = Color.Black

        ' To change the Title.FontSpec.Family use this line:
        GraphPane.Title.FontSpec.Family = "Times New Roman"
        GraphPane.Title.FontSpec.Size = 20
        GraphPane.Title.FontSpec.IsBold = False


        '' Axis title
        GraphPane.XAxis.Type = AxisType.Linear
        GraphPane.XAxis.Title.Text = "log logη"
        GraphPane.XAxis.Title.FontSpec.FontColor = Color.Black

        ' To change the Title.FontSpec.Family use this line:
        GraphPane.XAxis.Title.FontSpec.Family = "Times New Roman"
        GraphPane.XAxis.Title.FontSpec.Size = 20
        GraphPane.XAxis.Title.FontSpec.IsBold = False

        ' X Axis Grid 
        GraphPane.XAxis.MajorGrid.IsVisible = True
        GraphPane.XAxis.MinorGrid.IsVisible = True

        ' X Axis Major Grid DashOff =-1 for solid major line, larger positive values will cause more gaps in the line
        GraphPane.XAxis.MajorGrid.DashOff = -1

        ' X Axis Minor Grid
        ' X Axis Minor Grid DashOff =-1 for solid major line, larger positve values will cause more gaps in the line
        GraphPane.XAxis.MinorGrid.DashOff = -1


        ' Y Axis
        GraphPane.YAxis.Type = AxisType.Linear
        GraphPane.YAxis.Title.Text = "log Tr"
        GraphPane.YAxis.Title.FontSpec.FontColor = Color.Black
        GraphPane.YAxis.Title.FontSpec.Family = "Times New Roman"
        GraphPane.YAxis.Title.FontSpec.Size = 20
        GraphPane.YAxis.Title.FontSpec.IsBold = False

        ' Y Axis Grid
        GraphPane.YAxis.MajorGrid.IsVisible = True
        GraphPane.YAxis.MinorGrid.IsVisible = True

        ' Y Axis Major Grid
        ' DashOff =-1 DashOff property makes the major line solid, larger positve values will cause more gaps in the line
        GraphPane.YAxis.MajorGrid.DashOff = -1

        ' Y Axis Minor Grid
        ' DashOff =-1 DashOff property makes the minor line solid, larger positive values will cause more gaps in the line
        GraphPane.YAxis.MinorGrid.DashOff = -1


        ' AxisChange recomputes the axis scales from the settings above, so it has to run before
        ' Refresh repaints the control.
        zchtVMatDtL11.AxisChange()
        zchtVMatDtL11.Refresh()

    End Sub


    ''' <summary>
    ''' Inner tab control: its index 0 is the first page, so Previous is disabled there. Any other
    ''' index leaves the buttons and i_vmatdttpno unchanged.
    ''' </summary>
    Private Sub tcVMatDTEvD_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcVMatDTEvD.SelectedIndexChanged

        If tcVMatDTEvD.SelectedIndex = 0 Then  ' Monitoring
            i_vmatdttpno = 0
            btnPrevious.Enabled = False
            btnNext.Enabled = True


        ElseIf tcVMatDTEvD.SelectedIndex = 1 Then  ' Monitoring
            i_vmatdttpno = 1
            btnPrevious.Enabled = True
            btnNext.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Maps the nested tabs onto one page number 0 to 4. On outer tab 0 the inner tab gives 0 or 1;
    ''' outer tabs 1, 2 and 3 give 2, 3 and 4. Outer tab 3 is the last page, so Next is disabled
    ''' there.
    ''' </summary>
    Private Sub tcVMatDTest_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcVMatDTest.SelectedIndexChanged

        If tcVMatDTest.SelectedIndex = 0 Then  ' Monitoring


            If tcVMatDTEvD.SelectedIndex = 0 Then  ' Monitoring
                i_vmatdttpno = 0
                btnPrevious.Enabled = False
                btnNext.Enabled = True


            ElseIf tcVMatDTEvD.SelectedIndex = 1 Then  ' Monitoring
                i_vmatdttpno = 1
                btnPrevious.Enabled = True
                btnNext.Enabled = True

            End If

        ElseIf tcVMatDTest.SelectedIndex = 1 Then ' Monitoring Controls
            i_vmatdttpno = 2
            btnPrevious.Enabled = True
            btnNext.Enabled = True

        ElseIf tcVMatDTest.SelectedIndex = 2 Then

            btnPrevious.Enabled = True
            btnNext.Enabled = True
            i_vmatdttpno = 3


            ' The counter mismatch is checked first, so it overrides every solver state. Example:
            ' with 3 and 4 in i_dtevdnotemp and i_dtevdnofreq and 2 in
            ' i_vmatdt_supertest_nooftemp, the expected total is 3*4 + (4+3+12+1) + 2*3 + 6 = 44.
            ' Any other counter sum disables Solve and resets both charts.
            If (i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + i_mon_vmatdtpdampt + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt) <> (i_dtevdnotemp * i_dtevdnofreq + (i_dtevdnofreq + i_dtevdnotemp + i_dtevdnotemp * i_dtevdnofreq + 1) + i_vmatdt_supertest_nooftemp * 3 + 6) Then

                btnSolve.Enabled = False

                DrawMasterCurveInitial(zchtMasterCurve)


                DrawMasterCurveInitial(zchtAna)

            ElseIf i_SolverMonitor = 0 And iANALYSIS = 0 Then

                ' Counts match but nothing has been solved yet, so Solve is allowed and both
                ' charts are reset. If iANALYSIS is nonzero with state 0, no branch matches and
                ' nothing changes.
                btnSolve.Enabled = True

                DrawMasterCurveInitial(zchtMasterCurve)

                DrawMasterCurveInitial(zchtAna)

            ElseIf i_SolverMonitor = 1 And iANALYSIS = 0 Then

                btnSolve.Enabled = True

                ' Solver state 1: draws the fitted master curve and its analysis curve, then
                ' writes the fitted values into the grids.
                DrawMasterCurve()

                DrawMasterCurveAna()

                ' FormatNumber keeps four decimals, so a value of 0.123456 shows as 0.1235. The
                ' five equation values go down column 1, rows 0 to 4, of dgEstarEqn.
                dgEstarEqn(1, 0).Value = FormatNumber(d_alpha, 4, , , )
                dgEstarEqn(1, 1).Value = FormatNumber(d_beta, 4, , , )
                dgEstarEqn(1, 2).Value = FormatNumber(d_delta, 4, , , )
                dgEstarEqn(1, 3).Value = FormatNumber(d_gama, 4, , , )
                dgEstarEqn(1, 4).Value = FormatNumber(d_c, 4, , , )

                ' The three shift values go into rows 0 to 2 of the same column of dgEstarShift.
                dgEstarShift(1, 0).Value = FormatNumber(d_aaaa, 4, , , )
                dgEstarShift(1, 1).Value = FormatNumber(d_bbbb, 4, , , )
                dgEstarShift(1, 2).Value = FormatNumber(d_cccc, 4, , , )

                ''
                If (IsNumeric(txtVMatDTAsGenAnaTemp.Text) = True) Then

                    ' IsNumeric is tested first so that CDbl never sees non-numeric text. The
                    ' temperature curve is drawn only for a positive value, so "0" or "-5" skips
                    ' it.
                    If CDbl(txtVMatDTAsGenAnaTemp.Text) > 0 Then

                        DrawMasterCurveAnaTemp()
                    End If
                End If


                ''

            ElseIf i_SolverMonitor = -1 Then
                ' On this tab, solver state -1 only disables Solve and leaves the charts as they
                ' were, unlike outer tab 3, which also resets them.
                btnSolve.Enabled = False

            ElseIf i_SolverMonitor = 2 Then

                ' Solver state 2 draws all three curves, including the temperature curve, without
                ' checking the temperature text box. iANALYSIS only decides whether Solve stays
                ' enabled; the drawing and grid filling are the same in both branches.
                If iANALYSIS = 0 Then

                    btnSolve.Enabled = True

                    DrawMasterCurve()

                    DrawMasterCurveAna()

                    DrawMasterCurveAnaTemp()

                    dgEstarEqn(1, 0).Value = FormatNumber(d_alpha, 4, , , )
                    dgEstarEqn(1, 1).Value = FormatNumber(d_beta, 4, , , )
                    dgEstarEqn(1, 2).Value = FormatNumber(d_delta, 4, , , )
                    dgEstarEqn(1, 3).Value = FormatNumber(d_gama, 4, , , )
                    dgEstarEqn(1, 4).Value = FormatNumber(d_c, 4, , , )

                    dgEstarShift(1, 0).Value = FormatNumber(d_aaaa, 4, , , )
                    dgEstarShift(1, 1).Value = FormatNumber(d_bbbb, 4, , , )
                    dgEstarShift(1, 2).Value = FormatNumber(d_cccc, 4, , , )

                Else

                    btnSolve.Enabled = False

                    DrawMasterCurve()

                    DrawMasterCurveAna()

                    DrawMasterCurveAnaTemp()

                    dgEstarEqn(1, 0).Value = FormatNumber(d_alpha, 4, , , )
                    dgEstarEqn(1, 1).Value = FormatNumber(d_beta, 4, , , )
                    dgEstarEqn(1, 2).Value = FormatNumber(d_delta, 4, , , )
                    dgEstarEqn(1, 3).Value = FormatNumber(d_gama, 4, , , )
                    dgEstarEqn(1, 4).Value = FormatNumber(d_c, 4, , , )

                    dgEstarShift(1, 0).Value = FormatNumber(d_aaaa, 4, , , )
                    dgEstarShift(1, 1).Value = FormatNumber(d_bbbb, 4, , , )
                    dgEstarShift(1, 2).Value = FormatNumber(d_cccc, 4, , , )

                End If


            End If


        ElseIf tcVMatDTest.SelectedIndex = 3 Then

            btnPrevious.Enabled = True
            btnNext.Enabled = False
            i_vmatdttpno = 4

            ' The analysis temperature box is enabled only for solver states 1 and 2. Any other
            ' value leaves its current state alone.
            If i_SolverMonitor = 0 Then

                txtVMatDTAsGenAnaTemp.Enabled = False

            ElseIf i_SolverMonitor = 1 Then

                txtVMatDTAsGenAnaTemp.Enabled = True


            ElseIf i_SolverMonitor = 2 Then

                txtVMatDTAsGenAnaTemp.Enabled = True


            ElseIf i_SolverMonitor = -1 Then

                txtVMatDTAsGenAnaTemp.Enabled = False

            End If

            ' Same expected-total check as on outer tab 2. A mismatch again takes priority over
            ' the solver state.
            If (i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + i_mon_vmatdtpdampt + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt) <> (i_dtevdnotemp * i_dtevdnofreq + (i_dtevdnofreq + i_dtevdnotemp + i_dtevdnotemp * i_dtevdnofreq + 1) + i_vmatdt_supertest_nooftemp * 3 + 6) Then

                btnSolve.Enabled = False

                DrawMasterCurveInitial(zchtMasterCurve)


                DrawMasterCurveInitial(zchtAna)

            ElseIf i_SolverMonitor = 0 And iANALYSIS = 0 Then

                btnSolve.Enabled = True

                DrawMasterCurveInitial(zchtMasterCurve)

                DrawMasterCurveInitial(zchtAna)

            ElseIf i_SolverMonitor = 1 And iANALYSIS = 0 Then

                ' Enabling Solve twice has the same effect as once.
                btnSolve.Enabled = True

                btnSolve.Enabled = True

                DrawMasterCurve()

                DrawMasterCurveAna()

                dgEstarEqn(1, 0).Value = FormatNumber(d_alpha, 4, , , )
                dgEstarEqn(1, 1).Value = FormatNumber(d_beta, 4, , , )
                dgEstarEqn(1, 2).Value = FormatNumber(d_delta, 4, , , )
                dgEstarEqn(1, 3).Value = FormatNumber(d_gama, 4, , , )
                dgEstarEqn(1, 4).Value = FormatNumber(d_c, 4, , , )

                dgEstarShift(1, 0).Value = FormatNumber(d_aaaa, 4, , , )
                dgEstarShift(1, 1).Value = FormatNumber(d_bbbb, 4, , , )
                dgEstarShift(1, 2).Value = FormatNumber(d_cccc, 4, , , )

                ''
                If (IsNumeric(txtVMatDTAsGenAnaTemp.Text) = True) Then

                    ' As on outer tab 2, the temperature curve needs numeric, positive text in the
                    ' analysis temperature box.
                    If CDbl(txtVMatDTAsGenAnaTemp.Text) > 0 Then

                        DrawMasterCurveAnaTemp()

                    End If
                End If

                ''

            ElseIf i_SolverMonitor = -1 Then
                ' Here solver state -1 also clears both charts back to their initial drawing.
                btnSolve.Enabled = False
                DrawMasterCurveInitial(zchtMasterCurve)
                DrawMasterCurveInitial(zchtAna)

            ElseIf i_SolverMonitor = 2 Then

                ' Same two branches as on outer tab 2: both draw and fill the grids, and only
                ' Solve's state differs with iANALYSIS.
                If iANALYSIS = 0 Then

                    btnSolve.Enabled = True

                    DrawMasterCurve()

                    DrawMasterCurveAna()

                    DrawMasterCurveAnaTemp()

                    dgEstarEqn(1, 0).Value = FormatNumber(d_alpha, 4, , , )
                    dgEstarEqn(1, 1).Value = FormatNumber(d_beta, 4, , , )
                    dgEstarEqn(1, 2).Value = FormatNumber(d_delta, 4, , , )
                    dgEstarEqn(1, 3).Value = FormatNumber(d_gama, 4, , , )
                    dgEstarEqn(1, 4).Value = FormatNumber(d_c, 4, , , )

                    dgEstarShift(1, 0).Value = FormatNumber(d_aaaa, 4, , , )
                    dgEstarShift(1, 1).Value = FormatNumber(d_bbbb, 4, , , )
                    dgEstarShift(1, 2).Value = FormatNumber(d_cccc, 4, , , )

                Else

                    btnSolve.Enabled = False

                    DrawMasterCurve()

                    DrawMasterCurveAna()

                    DrawMasterCurveAnaTemp()

                    dgEstarEqn(1, 0).Value = FormatNumber(d_alpha, 4, , , )
                    dgEstarEqn(1, 1).Value = FormatNumber(d_beta, 4, , , )
                    dgEstarEqn(1, 2).Value = FormatNumber(d_delta, 4, , , )
                    dgEstarEqn(1, 3).Value = FormatNumber(d_gama, 4, , , )
                    dgEstarEqn(1, 4).Value = FormatNumber(d_c, 4, , , )

                    dgEstarShift(1, 0).Value = FormatNumber(d_aaaa, 4, , , )
                    dgEstarShift(1, 1).Value = FormatNumber(d_bbbb, 4, , , )
                    dgEstarShift(1, 2).Value = FormatNumber(d_cccc, 4, , , )

                End If


            End If

        End If


    End Sub


    ''' <summary>
    ''' Shows the pressure conversion form only while iUCPRESSURE is 0; for any other value the
    ''' click does nothing.
    ''' </summary>
    Private Sub btnVMatDTAsBPSuperBTDPressUC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVMatDTAsBPSuperBTDPressUC.Click

        If iUCPRESSURE = 0 Then

            frmUConvertPressure.Show()
        End If

    End Sub


End Class
