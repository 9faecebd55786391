' Handles the Witczak-model page of the asphalt material form. It switches the visible input tab,
' sets the Poisson's ratio mode (constant or model), sets the binder input level and A-VTS source,
' resizes the binder test table and starts the background solver. The handlers share module-level
' state: stored inputs (d_vmatwm…, where 0 means not entered), per-input monitor counters
' (i_mon_…), and the temperature and frequency-column counts. Most handlers re-sum the monitor
' counters and compare the sum with a target built from those counts. When the sum matches, E* is
' sampled at 21 frequencies from 1e-10 to 1e10 through FunWriteMatfiles.CalcWitzackEStar and drawn
' as a master curve; otherwise the empty initial plot is shown. OK is enabled only when the input
' is complete and Globvar_frm01.iANALYSIS is 0.
Imports System.Threading
Imports ZedGraph
Imports System.IO
Imports System.Math


Partial Public Class frm10AspMat
    Inherits System.Windows.Forms.Form


#Region "Plot Based on frequency"

    ''' <summary>
    ''' Picks the temperature unit string from iUNITS (0 gives the Fahrenheit string, any other
    ''' value the Celsius one), then redraws the E*-versus-frequency plot through drawEvsfreq.
    ''' </summary>
    Private Sub btnUpdatePlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ustemp As String
        If (GlobVar_frm02.iUNITS = 0) Then
            ustemp = s_ustemp ' degr F
        Else
            ustemp = s_sitemp ' deg C
        End If
        drawEvsfreq()
    End Sub

#End Region


#Region "Solver "

    ''' <summary>
    ''' Disables the test-data groups, note and chart, then shows the solver panel on top and starts
    ''' bgwVMatdtSolver. Solve stays disabled afterwards because RunWorkerAsync throws
    ''' InvalidOperationException if the worker is already busy, so a second click could otherwise
    ''' fail.
    ''' </summary>
    Private Sub btnSolve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSolve.Click

        gbVMatDTEStar.Enabled = False
        gbVMatDTDamp.Enabled = False
        gbVMatDTPoiss.Enabled = False
        'vjan2012
        gbVMatDTUW.Enabled = False
        gbVmatDTAsBPILevel.Enabled = False
        gbVMatDTAsBPType.Enabled = False
        gbVMatDTAsBPSuperBTD.Enabled = False
        gbVMatDTAsBPCTestD.Enabled = False
        gbVMatDTAsBPSuperG.Enabled = False
        gbVMatDTAsBPACG.Enabled = False
        gbVMatDTAsBPPenG.Enabled = False
        gbVMatDTAsBPAVTS.Enabled = False
        zchtVMatDtL11.Enabled = False
        lblVMatDTAsBPNote.Enabled = False
        rtxtVMatDTNote.Enabled = False

        paVMatDtSolver.Visible = True
        paVMatDtSolver.BringToFront()
        bgwVMatdtSolver.RunWorkerAsync()
        i_SolverMonitor = -1
        btnSolve.Enabled = False
    End Sub


#End Region


    ''' <summary>
    ''' CheckedChanged fires on both check and uncheck, and only the checked case does anything. It
    ''' shows the Witczak tab control at a fixed position and hides the other three. It then refills
    ''' every input box from stored values and restores the radio and combo selections. Finally it
    ''' runs the completeness check that decides between the master curve and the empty plot.
    ''' </summary>
    Private Sub rbVMatWModel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatWModel.CheckedChanged
        Dim i As Integer

        If rbVMatWModel.Checked = True Then
            i_aspVMattype = 1

            tcVMatDTest.Visible = False
            tcVMatDTest.SendToBack()

            tcVMatWModel.Visible = True
            tcVMatWModel.Location = New Point(12, 153)
            tcVMatWModel.BringToFront()

            tcLMat.Visible = False
            tcLMat.SendToBack()

            tcVMatUser.Visible = False
            tcVMatUser.SendToBack()

            ' change the VP label based on unit
            If GlobVar_frm02.iUNITS = 1 Then
                ' iUNITS = 1 selects the SI unit weight label; any other value selects the US
                ' label.
                lblVMatWMVPUwU.Text = "kN/m³"
            Else
                lblVMatWMVPUwU.Text = "lb/in³"
            End If

            'retain properties if any variable are defined
            If d_vmatwmagg34 <> 0 Then
                ' Relies on implicit Double-to-String conversion. A stored 0 is treated as not
                ' entered and shown as a blank box, so a real zero cannot be displayed.
                txtVMatWMAG34.Text = d_vmatwmagg34
            Else
                txtVMatWMAG34.Text = ""
            End If

            If d_vmatwmagg38 <> 0 Then
                txtVMatWMAG38.Text = d_vmatwmagg38
            Else
                txtVMatWMAG38.Text = ""
            End If

            If d_vmatwmagg4 <> 0 Then
                txtVMatWMAG4.Text = d_vmatwmagg4
            Else
                txtVMatWMAG4.Text = ""
            End If

            If d_vmatwmagg200 <> 0 Then
                txtVMatWMAG200.Text = d_vmatwmagg200
            Else
                txtVMatWMAG200.Text = ""
            End If

            If d_vmatwmvbeff <> 0 Then
                txtVMatWMVPVbeff.Text = d_vmatwmvbeff
            Else
                txtVMatWMVPVbeff.Text = ""

            End If

            If d_vmatwmva <> 0 Then
                txtVMatWMVPVa.Text = d_vmatwmva
            Else
                txtVMatWMVPVa.Text = ""
            End If

            If d_vmatwmuw <> 0 Then
                txtVMatWMVPUw.Text = d_vmatwmuw
            Else
                txtVMatWMVPUw.Text = ""
            End If

            ' Value 0 selects constant mode and 1 selects model mode; any other value (such as 2)
            ' leaves both radios unchanged. Setting Checked raises that radio's own handler, which
            ' resets the Poisson controls and re-runs its check.
            If i_vmatwmpoisstype = 0 Then
                'a = -1.63 
                rbVMatWMConstPoiss.Checked = True
            ElseIf i_vmatwmpoisstype = 1 Then
                'a = -1.63 
                rbVMatWMPoissModel.Checked = True
            End If

            If d_vmatwmconstdamp <> 0 Then
                txtVMatWMDamp.Text = d_vmatwmconstdamp  ' constant damping input
            Else
                txtVMatWMDamp.Text = ""
            End If

            'user select from the drop down boxes
            'not use for model input but for plotting purposes
            If i_vmatwmavtstype = 1 Then 'super pave binder
                ' Types 1–2 belong to level index 0 and types 3–5 to level index 1. The index is
                ' set first, so that cbbVMatWMAsBPILevel_SelectedIndexChanged (when the index
                ' actually changes) shows the matching set of radios before one of them is
                ' checked.
                cbbVMatWMAsBPILevel.SelectedIndex = 0
                rbVMatWMAsBPSuperBT.Checked = True
            ElseIf i_vmatwmavtstype = 2 Then
                cbbVMatWMAsBPILevel.SelectedIndex = 0
                rbVMatWMAsBPConvBT.Checked = True
            ElseIf i_vmatwmavtstype = 3 Then
                cbbVMatWMAsBPILevel.SelectedIndex = 1
                rbVMatWMAsBPSuperBG.Checked = True
            ElseIf i_vmatwmavtstype = 4 Then
                cbbVMatWMAsBPILevel.SelectedIndex = 1
                rbVMatWMAsBPACG.Checked = True
            ElseIf i_vmatwmavtstype = 5 Then
                cbbVMatWMAsBPILevel.SelectedIndex = 1
                rbVMatWMAsBPPenG.Checked = True
            End If

            'user inputs associated with Level1 and/or Level2
            If d_vmatwmanatemp <> 0 Then
                txtVMatWMAsGenAnaTemp.Text = d_vmatwmanatemp
            Else
                txtVMatWMAsGenAnaTemp.Text = ""
            End If

            If d_vmatwmanavisc <> 0 Then
                txtVMatWMAsGenAnaVisco.Text = d_vmatwmanavisc
            Else
                txtVMatWMAsGenAnaVisco.Text = ""
            End If

            'Graph masterfile for AS-BOUND (test case) - STD126
            If i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = (11 + (i_vmatwmsbtnooftemp * 3) + 6 + ((i_vmatwmfreqnoofcol - 1) * 2)) Then
                'freq from 10-10 to 10+10
                For i = 0 To 20 Step 1
                    ' Reached only when the counter sum equals 11 + 3 per binder temperature + 6 +
                    ' 2 per frequency column after the first. For example, 4 temperatures and 3
                    ' columns need 11 + 12 + 6 + 4 = 33. Exponents -10 to 10 fill slots 0–20 with
                    ' 1e-10, 1e-9, …, 1e10, so d_wfreq and d_westar need at least 21 elements.
                    d_wfreq(i) = 10 ^ (-10.0 + i)
                    d_westar(i) = FunWriteMatfiles.CalcWitzackEStar(GlobVar_frm02.iUNITS, d_vmatwmagg200, d_vmatwmagg4, d_vmatwmagg34, d_vmatwmagg38, d_vmatwmvbeff, d_vmatwmva, d_wfreq(i), d_wa, d_wvts, d_vmatwmanatemp)
                Next

                'displays and computes masterfile for STD126 Graphs
                DrawMasterCurveWit(d_wfreq, d_westar)
                ' Complete input alone is not enough: any analysis mode other than 0 keeps OK
                ' disabled.
                If Globvar_frm01.iANALYSIS = 0 Then
                    btnOK.Enabled = True
                Else
                    btnOK.Enabled = False
                End If
            Else
                ' Incomplete input disables OK and replaces any previous curve with the empty
                ' initial plot.
                btnOK.Enabled = False
                'initial master file screen
                DrawMasterCurveWitInitial()

            End If

        End If

    End Sub

    ''' <summary>
    ''' The reset block runs only when this radio becomes checked, but the completeness check at the
    ''' end also runs on uncheck. Unlike the view-switch handler, a passing check here only sets OK
    ''' and does not redraw the master curve.
    ''' </summary>
    Private Sub rbVMatWMConstPoiss_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatWMConstPoiss.CheckedChanged
        Dim i, j As Integer

        If rbVMatWMConstPoiss.Checked = True Then
            ' a = -1.63 
            If i_vmatwmpoisstype = 2 Then 'reset constant poisson to zero
                ' Each RemoveAt(4) shifts the later columns left, so repeating it trims the grid
                ' to columns 0–3. For example, 7 columns give i = 4..6, three removals, and 4
                ' columns remain.
                If i_vmatwmfreqnoofcol > 4 Then

                    For i = 4 To i_vmatwmfreqnoofcol - 1
                        dgWMFreqPoiss.Columns.RemoveAt(4)
                    Next i
                End If

                'If no. of columns is > 3 
                If dgWMFreqPoiss.Columns.Count >= 4 Then
                    ' Column 0 is skipped, and only rows 0 and 1 of the remaining columns are
                    ' blanked.
                    For j = 1 To dgWMFreqPoiss.Columns.Count - 1
                        dgWMFreqPoiss.Item(j, 0).Value = "" 'empty value
                        dgWMFreqPoiss.Item(j, 1).Value = "" 'empty value
                    Next

                End If

                If dgWMFreqPoiss.Columns.Count <= 10 Then
                    ' Allows 50 px per data column plus 125 for column 0 plus 3. For example, 4
                    ' columns give 3*50 + 128 = 278 px, and 10 columns give 578 px, the same width
                    ' as the fixed size used above 10.
                    dgWMFreqPoiss.Width = ((dgWMFreqPoiss.Columns.Count - 1) * 50) + 3 + 125 'fix size of freq/loading grid
                    dgWMFreqPoiss.Height = 53

                Else
                    dgWMFreqPoiss.Width = 578
                    dgWMFreqPoiss.Height = 70
                End If

            End If

            'reset d_vmatwmconstpoiss
            i_vmatwmpoisstype = 0

            'freq and loading (low and high)
            i_mon_vmatwmfreqpoisst = (i_vmatwmfreqnoofcol - 1) * 2

            'a =-1.63 and b =3.84e-6
            txtVMatWMPoissModela.Enabled = False
            ' The coefficient boxes are cleared and locked because constant mode does not use
            ' them.
            txtVMatWMPoissModelb.Enabled = False
            txtVMatWMPoissModela.Text = ""
            txtVMatWMPoissModelb.Text = ""
            btnVMatWMPoissModelEqn.Enabled = False
            'disable datagrid (freq and loading low high)
            dgWMFreqPoiss.Enabled = False
            btnWMAdd.Enabled = False
            btnWMDelete.Enabled = False
            dgWMFreqPoiss.ClearSelection()

            'constant poisson's ratio 
            txtVMatWMConstPoiss.Enabled = True
            ' Constant mode clears index 0 and credits index 1 of the Poisson monitor pair, while
            ' the frequency monitor above gets full credit because the grid is disabled.
            i_mon_vmatwmpoiss(0) = 0
            i_mon_vmatwmpoiss(1) = 1
            If d_vmatwmconstpoiss <> 0 Then
                txtVMatWMConstPoiss.Text = d_vmatwmconstpoiss
            Else
                txtVMatWMConstPoiss.Text = ""
            End If
            txtVMatWMConstPoiss.Focus()

        End If

        'Graph masterfile for AS-BOUND (test case) - STD126
        If (i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = (7 + (i_vmatwmsbtnooftemp * 3) + 6)) Then
            ' This test (remaining counters against 5 + 2 per extra frequency column) and the
            ' outer test (material and binder counters against 7 + 3 per temperature + 6) must
            ' both hold before OK can be enabled. For example, 3 temperatures and 2 columns need
            ' sums of 22 and 7.
            If (h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = (5 + ((i_vmatwmfreqnoofcol - 1) * 2))) Then

                If Globvar_frm01.iANALYSIS = 0 Then
                    btnOK.Enabled = True
                Else
                    btnOK.Enabled = False
                End If
            Else
                btnOK.Enabled = False
            End If
        Else
            btnOK.Enabled = False
            'initial master file screen
            DrawMasterCurveWitInitial()
        End If

    End Sub
    ''' <summary>
    ''' Mirrors the constant-mode handler. It trims and clears the grid when the stored type is 2,
    ''' sets type 1, unlocks the coefficient boxes and equation button, and locks and clears the
    ''' constant box. The completeness check at the end runs on both check and uncheck.
    ''' </summary>
    Private Sub rbVMatWMPoissModel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatWMPoissModel.CheckedChanged
        Dim i, j As Integer

        If rbVMatWMPoissModel.Checked = True Then
            ' Same column trimming and blanking as in constant mode: columns from index 4 on are
            ' removed, and rows 0 and 1 are emptied from column 1.
            If i_vmatwmpoisstype = 2 Then 'reset constant poisson to zero

                ' remove loading column(high) in dggrid up to number of normal columns
                If i_vmatwmfreqnoofcol > 4 Then

                    For i = 4 To i_vmatwmfreqnoofcol - 1
                        dgWMFreqPoiss.Columns.RemoveAt(4)
                    Next i
                End If

                'If no. of columns is > 3 
                If dgWMFreqPoiss.Columns.Count >= 4 Then
                    For j = 1 To dgWMFreqPoiss.Columns.Count - 1
                        dgWMFreqPoiss.Item(j, 0).Value = "" 'empty value
                        dgWMFreqPoiss.Item(j, 1).Value = "" 'empty value
                    Next

                End If

                If dgWMFreqPoiss.Columns.Count <= 10 Then
                    dgWMFreqPoiss.Width = ((dgWMFreqPoiss.Columns.Count - 1) * 50) + 3 + 125 'fix size of freq/loading grid
                    dgWMFreqPoiss.Height = 53
                Else
                    dgWMFreqPoiss.Width = 578
                    dgWMFreqPoiss.Height = 70
                End If
            End If

            'disable datagrid (freq and loading low high)
            dgWMFreqPoiss.Enabled = False
            btnWMAdd.Enabled = False
            btnWMDelete.Enabled = False
            dgWMFreqPoiss.ClearSelection()

            'reset d_vmatwmconstpoiss
            i_vmatwmpoisstype = 1

            'a =-1.63 and b =3.84e-6
            txtVMatWMPoissModela.Enabled = True
            txtVMatWMPoissModelb.Enabled = True
            'constant poisson's ratio input dissabled
            txtVMatWMConstPoiss.Enabled = False
            btnVMatWMPoissModelEqn.Enabled = True


            'reset text
            txtVMatWMConstPoiss.Text = ""

            ' Unlike constant mode, model mode clears both Poisson monitors, so neither counts
            ' toward the second target from this handler.
            i_mon_vmatwmpoiss(0) = 0
            i_mon_vmatwmpoiss(1) = 0


            'freq and loading (low)
            i_mon_vmatwmfreqpoisst = (i_vmatwmfreqnoofcol - 1) * 2

            ' A stored coefficient of 0 counts as unset and is replaced by the default shown.
            If d_vmatwmmodelpoissa <> 0 Then
                txtVMatWMPoissModela.Text = d_vmatwmmodelpoissa
            Else
                txtVMatWMPoissModela.Text = "-1.63"
            End If

            If d_vmatwmmodelpoissb <> 0 Then
                txtVMatWMPoissModelb.Text = d_vmatwmmodelpoissb
            Else
                txtVMatWMPoissModelb.Text = "3.84E-6"
            End If
            txtVMatWMPoissModela.Focus()

        End If

        ' Same two-stage check as in constant mode; only the failure of the outer test redraws the
        ' empty plot.
        If (i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = (7 + (i_vmatwmsbtnooftemp * 3) + 6)) Then
            If (h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = (5 + ((i_vmatwmfreqnoofcol - 1) * 2))) Then

                If Globvar_frm01.iANALYSIS = 0 Then
                    btnOK.Enabled = True
                Else
                    btnOK.Enabled = False
                End If
            Else
                btnOK.Enabled = False
            End If
        Else
            btnOK.Enabled = False
            'initial master file screen
            DrawMasterCurveWitInitial()
        End If

    End Sub

    ''' <summary>
    ''' The level-2 texts are written first as a default, then replaced for index 0. Index 0 shows
    ''' the two binder-test radios and index 1 shows the three binder-grade radios. Any other index
    ''' (for example -1) keeps the level-2 texts and leaves radio visibility unchanged.
    ''' </summary>
    Private Sub cbbVMatWMAsBPILevel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbVMatWMAsBPILevel.SelectedIndexChanged
        'reset AVTS option
        lblVMatWMAsBPAVTS.Text = "A-VTS for Short Term Aged " & vbCrLf & "Asphalt Binder - RTFO"
        rtxtVMatWMNote.Text = "For Level2 , Only the A - VTS for the short -term aged asphalt binder (RTFO -aged) is Provided."
        If cbbVMatWMAsBPILevel.SelectedIndex = 0 Then
            lblVMatWMAsBPAVTS.Text = "A-VTS for Asphalt Binder"
            rtxtVMatWMNote.Text = "For level 1 , A-VTS for the asphalt binder is specified from the test data."

            rbVMatWMAsBPSuperBT.Visible = True
            rbVMatWMAsBPConvBT.Visible = True
            rbVMatWMAsBPSuperBG.Visible = False
            rbVMatWMAsBPACG.Visible = False
            rbVMatWMAsBPPenG.Visible = False

            If i_vmatwmavtstype = 1 Then
                rbVMatWMAsBPSuperBT.Checked = True
            ElseIf i_vmatwmavtstype = 2 Then
                rbVMatWMAsBPConvBT.Checked = True
            Else
                ' A stored type from the other level falls back to the first radio. Checking it
                ' runs rbVMatWMAsBPSuperBT_CheckedChanged, which overwrites i_vmatwmavtstype with
                ' 1.
                rbVMatWMAsBPSuperBT.Checked = True
            End If
        ElseIf cbbVMatWMAsBPILevel.SelectedIndex = 1 Then
            lblVMatWMAsBPAVTS.Text = "A-VTS for Short Term Aged " & vbCrLf & "Asphalt Binder - RTFO"
            rtxtVMatWMNote.Text = "For Level2 , Only the A - VTS for the short -term aged asphalt binder (RTFO -aged) is Provided."


            rbVMatWMAsBPSuperBT.Visible = False
            rbVMatWMAsBPConvBT.Visible = False
            rbVMatWMAsBPSuperBG.Visible = True
            rbVMatWMAsBPACG.Visible = True
            rbVMatWMAsBPPenG.Visible = True

            If i_vmatwmavtstype = 3 Then
                rbVMatWMAsBPSuperBG.Checked = True
            ElseIf i_vmatwmavtstype = 4 Then
                rbVMatWMAsBPACG.Checked = True
            ElseIf i_vmatwmavtstype = 5 Then
                rbVMatWMAsBPPenG.Checked = True
            Else
                ' As at level 1, a type outside 3–5 falls back to the first grade radio.
                rbVMatWMAsBPSuperBG.Checked = True

            End If

        End If

    End Sub


    ''' <summary>
    ''' Acts only when checked. It records type 1, shows only the binder-test data group and chart,
    ''' restores the stored table, recounts the table's monitor flags and then redraws the master
    ''' curve or the empty plot.
    ''' </summary>
    Private Sub rbVMatWMAsBPSuperBT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatWMAsBPSuperBT.CheckedChanged
        Dim i, j As Integer

        If rbVMatWMAsBPSuperBT.Checked = True Then
            i_vmatwmavtstype = 1

            gbVMatWMAsBPSuperBTD.Visible = True
            gbVMatWMAsBPCTestD.Visible = False
            gbVMatWMAsBPSuperG.Visible = False
            gbVMatWMAsBPACG.Visible = False
            gbVMatWMAsBPPenG.Visible = False
            zchtVMatWML11AVTS.Visible = True

            ' Combo index 0 stands for 3 temperatures, so for example 5 temperatures selects index
            ' 2. Changing the index raises cbbVMatWMAsBPSuperBTDNoTemp_SelectedIndexChanged, which
            ' resizes the arrays and grid before the table is refilled below.
            gbVMatWMAsBPSuperBTD.Location = New Point(11, 124)

            'Reset 
            cbbVMatWMAsBPSuperBTDNoTemp.SelectedIndex = i_vmatwmsbtnooftemp - 3

            c1.HeaderText = "Temperature (" + GlobVar_frm02.sTEMPUNIT + ")"
            c2.HeaderText = " G* (" + GlobVar_frm02.sSTRESSUNIT + ")"
            c3.HeaderText = " Phase Angle (deg)"

            'put back the temperature, G* and phase angle data for super bt test
            For i = 0 To i_vmatwmsbtnooftemp - 1
                ' All three cells are gated on the stored temperature, so a row whose temperature
                ' is 0 or below keeps its current cells even if G* and phase angle are stored.
                If d_vmatwmsbttemp(i) > 0 Then
                    dgVMatWMAsBPSuperBTD.Item(0, i).Value = CStr(d_vmatwmsbttemp(i))
                End If

                If d_vmatwmsbttemp(i) > 0 Then
                    dgVMatWMAsBPSuperBTD.Item(1, i).Value = CStr(d_vmatwmsbtg(i))
                End If
                If d_vmatwmsbttemp(i) > 0 Then
                    dgVMatWMAsBPSuperBTD.Item(2, i).Value = CStr(d_vmatwmsbtpangle(i))
                End If

            Next

            'determine monitor input for superbt test
            i_mon_vmatwmsbtt = 0
            ' i_mon_vmatwmcbtt is fixed at 6 to fill the +6 term of the target. i_mon_vmatwmsbtt
            ' sums the three flags per row, so a complete 4-temperature table adds 12 toward the
            ' 3-per-temperature term.
            i_mon_vmatwmcbtt = 6
            For i = 0 To i_vmatwmsbtnooftemp - 1
                For j = 0 To 2
                    i_mon_vmatwmsbtt += i_mon_vmatwmsbt(i)(j)

                Next
            Next
            'Graph masterfile 
            If (i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = ((7 + (i_vmatwmsbtnooftemp * 3) + 6))) Then
                'freq from 10-10 to 10+10
                For i = 0 To 20 Step 1
                    ' Same 21-point frequency sweep and E* calculation as in the view-switch
                    ' handler.
                    d_wfreq(i) = 10 ^ (-10.0 + i)
                    d_westar(i) = FunWriteMatfiles.CalcWitzackEStar(GlobVar_frm02.iUNITS, d_vmatwmagg200, d_vmatwmagg4, d_vmatwmagg34, d_vmatwmagg38, d_vmatwmvbeff, d_vmatwmva, d_wfreq(i), d_wa, d_wvts, d_vmatwmanatemp)
                Next

                'displays and computes masterfile for STD126 Graphs
                DrawMasterCurveWit(d_wfreq, d_westar)

                'enable graph combination for constant poissons if all data exist
                If (h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = (5 + ((i_vmatwmfreqnoofcol - 1) * 2))) Then

                    If Globvar_frm01.iANALYSIS = 0 Then
                        btnOK.Enabled = True
                    Else
                        btnOK.Enabled = False
                    End If
                Else
                    btnOK.Enabled = False
                End If

            Else
                btnOK.Enabled = False
                'initial master file screen
                DrawMasterCurveWitInitial()
            End If


        End If

    End Sub

    ''' <summary>
    ''' Sets the temperature count from the combo text through implicit conversion. It resizes the
    ''' per-temperature arrays and grid to that count, recounts the monitor flags and reruns the
    ''' completeness check, so the target (7 + 3 per temperature + 6) follows the new count.
    ''' </summary>
    Private Sub cbbVMatWMAsBPSuperBTDNoTemp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbVMatWMAsBPSuperBTDNoTemp.SelectedIndexChanged
        Dim isize, idgsize As Integer
        Dim i, j As Integer
        'changed size of matric if noo of col is changed 

        'set the number of temp from the input combo box selected value
        i_vmatwmsbtnooftemp = cbbVMatWMAsBPSuperBTDNoTemp.SelectedItem.ToString

        'change size of sbtmon[x][3] and sbtmon dgwmasbp1[3, x]
        'where fixed columns is [3, x ] = temp, g* and phase angle
        ' 0 - temp (in C), 1-G* (in Pa), 2 - phase angle (deg) 
        'row = x temp

        idgsize = dgVMatWMAsBPSuperBTD.RowCount

        ' change height of data grid
        isize = 25 * i_vmatwmsbtnooftemp + 40

        'change array size of inputs 
        ReDim Preserve d_vmatwmsbttemp(i_vmatwmsbtnooftemp - 1)
        ' Each per-temperature array is resized to upper bound count-1 while keeping its leading
        ' values. Shrinking drops the tail; for example, going from 5 to 3 keeps indexes 0–2.
        ReDim Preserve d_vmatwmsbtg(i_vmatwmsbtnooftemp - 1)
        ReDim Preserve d_vmatwmsbtpangle(i_vmatwmsbtnooftemp - 1)
        ReDim Preserve d_vmatwmsbtltr(i_vmatwmsbtnooftemp - 1)           'logTR = log (thetha reduced)
        ReDim Preserve d_vmatwmsbtlneeta(i_vmatwmsbtnooftemp - 1)        'log(eta)

        ' The outer ReDim sets one entry per temperature, and the loop gives each entry three
        ' flags (0 temperature, 1 G*, 2 phase angle), keeping existing flags.
        ReDim Preserve i_mon_vmatwmsbt(i_vmatwmsbtnooftemp - 1)
        For i = 0 To i_vmatwmsbtnooftemp - 1 Step 1
            ReDim Preserve i_mon_vmatwmsbt(i)(2)
        Next


        'if new no of rows is > old no of row 
        If i_vmatwmsbtnooftemp - idgsize > 0 Then
            ' Growing appends blank rows at the bottom, so existing rows keep their positions and
            ' values.
            dgVMatWMAsBPSuperBTD.Rows.Add(i_vmatwmsbtnooftemp - idgsize)
            'if no of row is < no of rows
        ElseIf i_vmatwmsbtnooftemp - idgsize < 0 Then
            ' Rows are removed from the bottom up; for example, going from 6 rows to 4 removes
            ' index 5, then index 4.
            For i = 1 To idgsize - i_vmatwmsbtnooftemp
                dgVMatWMAsBPSuperBTD.Rows.RemoveAt(idgsize - i)
            Next
        End If
        'set the size back to 25 the rows
        For i = 1 To i_vmatwmsbtnooftemp
            ' Every row, new ones included, is set to 25 px, matching the 25 px per row used in
            ' the height formula.
            dgVMatWMAsBPSuperBTD.Rows(i - 1).Height = 25
        Next

        If i_vmatwmsbtnooftemp <= 4 Then
            ' Sets the height to 25 px per row plus 40. For example, 3 temperatures give 115 and 4
            ' give 140; above 4 the grid is held at 287 × 137.
            dgVMatWMAsBPSuperBTD.Height = isize 'shorter height
            dgVMatWMAsBPSuperBTD.Width = 270
        Else
            dgVMatWMAsBPSuperBTD.Width = 287
            dgVMatWMAsBPSuperBTD.Height = 137

        End If

        ReDim Preserve i_mon_vmatwmsbt(i_vmatwmsbtnooftemp - 1)
        For i = 0 To i_vmatwmsbtnooftemp - 1 Step 1
            ReDim Preserve i_mon_vmatwmsbt(i)(2)
        Next

        'determine monitor input for superbt test
        i_mon_vmatwmsbtt = 0
        ' The flags are re-summed after resizing, so rows removed from the table no longer count
        ' toward the total.
        i_mon_vmatwmcbtt = 6
        For i = 0 To i_vmatwmsbtnooftemp - 1
            For j = 0 To 2
                i_mon_vmatwmsbtt += i_mon_vmatwmsbt(i)(j)
            Next
        Next


        'Graph masterfile 
        If (i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = ((7 + (i_vmatwmsbtnooftemp * 3) + 6))) Then
            'freq from 10-10 to 10+10
            For i = 0 To 20 Step 1
                ' Same 21-point frequency sweep and E* calculation, run once the counters match
                ' the target for the new temperature count.
                d_wfreq(i) = 10 ^ (-10.0 + i)
                d_westar(i) = FunWriteMatfiles.CalcWitzackEStar(GlobVar_frm02.iUNITS, d_vmatwmagg200, d_vmatwmagg4, d_vmatwmagg34, d_vmatwmagg38, d_vmatwmvbeff, d_vmatwmva, d_wfreq(i), d_wa, d_wvts, d_vmatwmanatemp)
            Next

            'displays and computes masterfile for STD126 Graphs
            DrawMasterCurveWit(d_wfreq, d_westar)


            'enable graph combination for constant poissons if all data exist
            If (h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = (5 + ((i_vmatwmfreqnoofcol - 1) * 2))) Then

                ' OK follows the same rule as elsewhere: both targets met and analysis mode 0.
                If Globvar_frm01.iANALYSIS = 0 Then
                    btnOK.Enabled = True
                Else
                    btnOK.Enabled = False
                End If
            Else
                btnOK.Enabled = False
            End If

        Else
            btnOK.Enabled = False
            'initial master file screen
            DrawMasterCurveWitInitial()
        End If
    End Sub

End Class
