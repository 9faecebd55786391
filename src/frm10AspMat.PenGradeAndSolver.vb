' Handles the binder-property part of the material form: it loads preset A and VTS pairs, checks
' the typed inputs, and runs the master-curve fit in the background. Radio buttons for AC and
' penetration grades copy fixed A and VTS pairs into shared text boxes and fields, and text-box
' handlers colour invalid input red and set per-input monitor flags. Most of these handlers then
' re-check one sum of flags to decide whether OK can be pressed. The BackgroundWorker passes the
' collected arrays and the chosen A-VTS source to FunCalcEstar and runs its steps in a fixed
' order. It copies the results into form fields and sets i_SolverMonitor to 1, which the
' completion handler and the penetration-grade handler read.
Imports ZedGraph
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.SS.UserModel
Imports System.Drawing

Partial Public Class frm10AspMat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores a fixed A and VTS pair, the grade number and the label "AC 10" for the AC grade
    ''' option. The label and pair reach SetAVTS4 when the type code is 4. The handler does not test
    ''' Checked, so it also runs when the button is cleared.
    ''' </summary>
    Private Sub rbVMatDTAsBPACG10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatDTAsBPACG10.CheckedChanged
        txtVMatDTAsBPA.Text = "11.0134"
        txtVMatDTAsBPVTS.Text = "-3.6954"
        d_vmatdtaca = 11.0134
        d_vmatdtacvts = -3.6954
        d_vmatdtacno = 10
        s_vmatdtacno = "AC 10"
    End Sub

    ''' <summary>
    ''' Same shape as the AC 10 handler with its own constant pair. The text boxes are shared with
    ''' the penetration grades, so whichever handler runs last sets what is shown.
    ''' </summary>
    Private Sub rbVMatDTAsBPACG20_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatDTAsBPACG20.CheckedChanged
        txtVMatDTAsBPA.Text = "10.7709"
        txtVMatDTAsBPVTS.Text = "-3.6017"
        d_vmatdtaca = 10.7709
        d_vmatdtacvts = -3.6017
        d_vmatdtacno = 20
        s_vmatdtacno = "AC 20"
    End Sub

    Private Sub rbVMatDTAsBPACG30_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatDTAsBPACG30.CheckedChanged
        txtVMatDTAsBPA.Text = "10.6316"
        txtVMatDTAsBPVTS.Text = "-3.548"
        d_vmatdtaca = 10.6316
        d_vmatdtacvts = -3.548
        d_vmatdtacno = 30
        s_vmatdtacno = "AC 30"
    End Sub

    Private Sub rbVMatDTAsBPACG40_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatDTAsBPACG40.CheckedChanged
        txtVMatDTAsBPA.Text = "10.5338"
        txtVMatDTAsBPVTS.Text = "-3.5104"
        d_vmatdtaca = 10.5338
        d_vmatdtacvts = -3.5104
        d_vmatdtacno = 40
        s_vmatdtacno = "AC 40"
    End Sub

    ''' <summary>
    ''' Switches the binder source to penetration grade, but only when no fit result exists. Once a
    ''' fit has run, the user is asked to confirm first, and refusing puts the previous source
    ''' option back.
    ''' </summary>
    Private Sub rbVMatDTAsBPPenG_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatDTAsBPPenG.CheckedChanged
#Region "Local Variable Declaration"
        Dim result As Integer
#End Region
' Jump target used after the user agrees to discard the fit, so the normal switch path runs again.
ShowPenGrade:
        ' A value of 0 means there is no fitted master curve to protect, so the switch goes ahead
        ' without a prompt.
        If i_SolverMonitor = 0 Then

            If rbVMatDTAsBPPenG.Checked = True Then

                ' Type code 5 makes the solver call SetAVTS5 with the penetration fields, and it
                ' is what the No branch below uses to restore this option.
                i_vmatdtasbptype = 5

                gbVMatDTAsBPSuperBTD.Visible = False
                gbVMatDTAsBPCTestD.Visible = False
                gbVMatDTAsBPSuperG.Visible = False
                gbVMatDTAsBPACG.Visible = False
                gbVMatDTAsBPPenG.Visible = True
                gbVMatDTAsBPPenG.Location = New Drawing.Point(165, 127)
                ' The chart is hidden while the penetration-grade group is shown.
                zchtVMatDtL11.Visible = False

                ' Clearing and then setting Checked makes the grade's CheckedChanged fire even if
                ' it was already checked. This copies its A and VTS back into the shared text
                ' boxes, which an AC grade may have overwritten. The strings must match those
                ' written by the grade handlers exactly, or nothing is re-selected.
                If s_vmatdtpenno = "Pen 40-50" Then
                    rbVMatDTAsBPPenG4050.Checked = False
                    rbVMatDTAsBPPenG4050.Checked = True
                ElseIf s_vmatdtpenno = "Pen 60-70" Then
                    rbVMatDTAsBPPenG6070.Checked = False
                    rbVMatDTAsBPPenG6070.Checked = True
                ElseIf s_vmatdtpenno = "Pen 85-100" Then
                    rbVMatDTAsBPPenG85100.Checked = False
                    rbVMatDTAsBPPenG85100.Checked = True
                ElseIf s_vmatdtpenno = "Pen 120-150" Then
                    rbVMatDTAsBPPenG120150.Checked = False
                    rbVMatDTAsBPPenG120150.Checked = True
                ElseIf s_vmatdtpenno = "Pen 200-300" Then
                    rbVMatDTAsBPPenG200300.Checked = False
                    rbVMatDTAsBPPenG200300.Checked = True
                End If

                ' These two flags are set to their full expected counts, so the terms for the
                ' test-data grids count as complete and do not keep OK disabled while a
                ' penetration grade is in use.
                i_mon_vmatdtsbtt = i_vmatdt_supertest_nooftemp * 3
                i_mon_vmatdtcbtt = 6
                '--------------------------------------------------------------------
                ' Enabling Button "OK"
                '--------------------------------------------------------------------
                If (h + i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + i_mon_vmatdtuw + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt + i_mon_vmatdtanatemp) = (1 + i_dtevdnotemp * i_dtevdnofreq + i_dtevdnofreq + i_dtevdnotemp + 1 + 1 + 1 + (i_vmatdtfreqnoofcol - 1) * 2 + i_dtevdnotemp * i_dtevdnofreq + 1 + (i_vmatdt_supertest_nooftemp * 3) + 6 + 1) And ((iANALYSIS = 0)) Then
                    ' OK is enabled only when the flags add up to the expected count and iANALYSIS
                    ' is 0. A worked example is given in the analysis-temperature handler.
                    btnOK.Enabled = True
                Else
                    btnOK.Enabled = False
                End If
                '--------------------------------------------------------------------
            End If

        ElseIf i_SolverMonitor = 1 And i_frmloadindicator = 1 OrElse i_SolverMonitor = 2 And i_frmloadindicator = 1 Then
            ' DefaultButton2 makes No the default, so pressing Enter keeps the existing fit.
            result = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "3D-Move Analysis Warning")
            If result = vbYes Then

                ' Clearing this box runs its TextChanged handler. The handler treats the text as
                ' invalid, sets the analysis-temperature flag to 0 and removes that curve, so OK
                ' stays off until a new temperature is entered.
                txtVMatDTAsGenAnaTemp.Text = ""
                ' Setting the monitor back to 0 before the jump lets the first branch run on the
                ' second pass instead of prompting again.
                i_SolverMonitor = 0
                GoTo ShowPenGrade
            ElseIf result = vbNo Then
                ' Checking the previous option below raises CheckedChanged events. This handler
                ' prompts only when the indicator is 1, so -1 stops the restore from asking again.
                ' The indicator is set back to 1 afterwards.
                i_frmloadindicator = -1

                ' Re-checks the option that matches the last type code stored, so the visible
                ' selection agrees with the source the existing fit used.
                If i_vmatdtasbptype = 1 Then
                    rbVMatDTAsBPSuperBT.Checked = True
                ElseIf i_vmatdtasbptype = 2 Then
                    rbVMatDTAsBPConvBT.Checked = True
                ElseIf i_vmatdtasbptype = 3 Then
                    rbVMatDTAsBPSuperBG.Checked = True
                ElseIf i_vmatdtasbptype = 4 Then
                    rbVMatDTAsBPACG.Checked = True
                ElseIf i_vmatdtasbptype = 5 Then
                    rbVMatDTAsBPPenG.Checked = True
                End If

                i_frmloadindicator = 1
            End If
        End If

    End Sub

    ''' <summary>
    ''' The penetration-grade handlers store a label and a fixed A and VTS pair. The solver passes
    ''' these to SetAVTS5, and the penetration-grade handler compares the label to re-select the
    ''' grade.
    ''' </summary>
    Private Sub rbVMatDTAsBPPenG4050_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatDTAsBPPenG4050.CheckedChanged
        txtVMatDTAsBPA.Text = "10.5254"
        txtVMatDTAsBPVTS.Text = "-3.5047"
        s_vmatdtpenno = "Pen 40-50"
        d_vmatdtpena = 10.5254
        d_vmatdtpenvts = -3.5047
    End Sub

    ''' <summary>
    ''' Same pattern as the 40-50 handler. The label string written here has to stay identical to
    ''' the one compared in the penetration-grade handler.
    ''' </summary>
    Private Sub rbVMatDTAsBPPenG6070_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatDTAsBPPenG6070.CheckedChanged
        txtVMatDTAsBPA.Text = "10.6508"
        txtVMatDTAsBPVTS.Text = "-3.5537"
        s_vmatdtpenno = "Pen 60-70"
        d_vmatdtpena = 10.6508
        d_vmatdtpenvts = -3.5537
    End Sub

    Private Sub rbVMatDTAsBPPenG85100_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatDTAsBPPenG85100.CheckedChanged
        txtVMatDTAsBPA.Text = "11.8232"
        txtVMatDTAsBPVTS.Text = "-3.621"
        s_vmatdtpenno = "Pen 85-100"
        d_vmatdtpena = 11.8232
        d_vmatdtpenvts = -3.621
    End Sub


    Private Sub rbVMatDTAsBPPenG120150_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatDTAsBPPenG120150.CheckedChanged
        txtVMatDTAsBPA.Text = "11.0897"
        txtVMatDTAsBPVTS.Text = "-3.7252"
        s_vmatdtpenno = "Pen 120-150"
        d_vmatdtpena = 11.0897
        d_vmatdtpenvts = -3.7252
    End Sub

    Private Sub rbVMatDTAsBPPenG200300_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatDTAsBPPenG200300.CheckedChanged
        txtVMatDTAsBPA.Text = "11.8107"
        txtVMatDTAsBPVTS.Text = "-4.0068"
        s_vmatdtpenno = "Pen 200-300"
        d_vmatdtpena = 11.8107
        d_vmatdtpenvts = -4.0068
    End Sub

    ''' <summary>
    ''' Only the text colour changes here. No monitor flag or field is updated, so these boxes do
    ''' not affect OK, and the solver reads the stored grade fields rather than this text.
    ''' </summary>
    Private Sub txtVMatDTAsBPA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVMatDTAsBPA.TextChanged
        If (IsNumeric(txtVMatDTAsBPA.Text) = True) Then
            txtVMatDTAsBPA.ForeColor = Color.Black
        Else
            txtVMatDTAsBPA.ForeColor = Color.Red
        End If
    End Sub

    Private Sub txtVMatDTAsBPVTS_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVMatDTAsBPVTS.TextChanged
        If (IsNumeric(txtVMatDTAsBPVTS.Text) = True) Then
            txtVMatDTAsBPVTS.ForeColor = Color.Black
        Else
            txtVMatDTAsBPVTS.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' A positive number is stored, its flag is set to 1 and the analysis-temperature curve is
    ''' drawn. Anything else stores 0, clears the flag and deletes the curve. OK is re-checked in
    ''' every case.
    ''' </summary>
    Private Sub txtVMatDTAsGenAnaTemp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVMatDTAsGenAnaTemp.TextChanged
        If (IsNumeric(txtVMatDTAsGenAnaTemp.Text) = True) Then
            ' The comparison converts the text to a number implicitly, and it is reached only
            ' after IsNumeric has passed.
            If (txtVMatDTAsGenAnaTemp.Text > 0) Then
                txtVMatDTAsGenAnaTemp.ForeColor = Color.Black
                d_vmatdtanatemp = txtVMatDTAsGenAnaTemp.Text
                i_mon_vmatdtanatemp = 1
                DrawMasterCurveAnaTemp()
            Else
                d_vmatdtanatemp = 0
                txtVMatDTAsGenAnaTemp.ForeColor = Color.Red
                i_mon_vmatdtanatemp = 0
                DeleteMasterCurveAnaTemp()
            End If
        Else
            d_vmatdtanatemp = 0
            txtVMatDTAsGenAnaTemp.ForeColor = Color.Red
            i_mon_vmatdtanatemp = 0
            DeleteMasterCurveAnaTemp()
        End If
        ' For example, with 3 temperatures, 4 frequencies, 5 frequency columns and 2 test
        ' temperatures, the expected sum is 1+12+4+3+1+1+1+8+12+1+6+6+1 = 57. OK turns on only
        ' when the flags reach exactly 57.
        If (h + i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + i_mon_vmatdtuw + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt + i_mon_vmatdtanatemp) = (1 + i_dtevdnotemp * i_dtevdnofreq + i_dtevdnofreq + i_dtevdnotemp + 1 + 1 + 1 + (i_vmatdtfreqnoofcol - 1) * 2 + i_dtevdnotemp * i_dtevdnofreq + 1 + (i_vmatdt_supertest_nooftemp * 3) + 6 + 1) And ((iANALYSIS = 0)) Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The viscosity is stored when it is positive and reset to 0 otherwise. It has no monitor
    ''' flag, so it never affects OK.
    ''' </summary>
    Private Sub txtVMatDTAsGenAnaVisco_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVMatDTAsGenAnaVisco.TextChanged
        If (IsNumeric(txtVMatDTAsGenAnaVisco.Text) = True) Then
            If (txtVMatDTAsGenAnaVisco.Text > 0) Then
                d_vmatdtanavisc = txtVMatDTAsGenAnaVisco.Text
                txtVMatDTAsGenAnaVisco.ForeColor = Color.Black
            Else
                txtVMatDTAsGenAnaVisco.ForeColor = Color.Red
                d_vmatdtanavisc = 0
            End If
        Else
            txtVMatDTAsGenAnaVisco.ForeColor = Color.Red
            d_vmatdtanavisc = 0
        End If
    End Sub

    ''' <summary>
    ''' Opens the Poisson model form owned by this form, but only while iPOISSMODELHELP is 0.
    ''' </summary>
    Private Sub btnVMatDTModelPoissEqn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVMatDTModelPoissEqn.Click
        If iPOISSMODELHELP = 0 Then
            frmPOISSMODEL.Show(Me)
        End If
    End Sub


    Private Sub txtVMatDTUW_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVMatDTUW.TextChanged
        ' The value is checked only when iANATYPE is 1. For any other type the flag keeps its
        ' previous value, but OK is still re-checked below.
        If (iANATYPE = 1) Then
            If (IsNumeric(txtVMatDTUW.Text) = True) Then
                If (txtVMatDTUW.Text > 0.0) Then
                    txtVMatDTUW.ForeColor = Color.Black
                    d_vmatdtuw = txtVMatDTUW.Text
                    i_mon_vmatdtuw = 1

                Else
                    txtVMatDTUW.ForeColor = Color.Red
                    i_mon_vmatdtuw = 0
                End If
            Else
                txtVMatDTUW.ForeColor = Color.Red
                i_mon_vmatdtuw = 0

            End If
        End If
        '--------------------------------------------------------------------
        ' Enabling Button "OK"
        '--------------------------------------------------------------------
        If (h + i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + i_mon_vmatdtuw + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt + i_mon_vmatdtanatemp) = (1 + i_dtevdnotemp * i_dtevdnofreq + i_dtevdnofreq + i_dtevdnotemp + 1 + 1 + 1 + (i_vmatdtfreqnoofcol - 1) * 2 + i_dtevdnotemp * i_dtevdnofreq + 1 + (i_vmatdt_supertest_nooftemp * 3) + 6 + 1) And ((iANALYSIS = 0)) Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It sets the measured data on a FunCalcEstar instance, then the
    ''' A-VTS source, then runs the fitting and reference steps in a fixed order, because later
    ''' steps use the results of earlier ones. Progress goes through i_vmatdtsolverper, which
    ''' ProgressChanged reads.
    ''' </summary>
    Private Sub bgwVMatdtSolver_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwVMatdtSolver.DoWork
#Region "Local Variable Declaration"
        Dim k As Integer
        Dim objestar As FunCalcEstar
        Dim d_eshift(2) As Double
        Dim d_estarshift(4) As Double
        Dim d_calcrfreq(20) As Double
        Dim d_calcrestar(20) As Double
        Dim d_calcrefdamp(20) As Double
        Dim d_esf As Double


#End Region
        ' A pending cancel is used up here, so the next start runs normally. i_SolverMonitor is
        ' left unchanged in that case.
        If i_cancelclick = 1 Then
            i_cancelclick = 0
        Else
            ' Units and the damping type of the current asphalt material are fixed when the object
            ' is built.
            objestar = New FunCalcEstar(iUNITS, 30, iASPDTDAMPTYPE(iASPMATINDEX))
            '----------------------------------------------------------------------------------
            ' Declaring Value To E* Module
            '----------------------------------------------------------------------------------
            If i_vmatdtdamptype = 0 Then
                ' Damping type 0 passes only the temperature, frequency, E* and
                ' reference-temperature data. Type 1 adds the phase damping array.
                objestar.SetVarE(d_dtevdtemp, d_dtevdfreq, d_vmatdtestar, d_vmatdtreftemp)
                i_vmatdtsolverper = 10
                bgwVMatdtSolver.ReportProgress(10)
            Else
                objestar.SetVarEP(d_dtevdtemp, d_dtevdfreq, d_vmatdtestar, d_vmatdtphasedamp, d_vmatdtreftemp)
                i_vmatdtsolverper = 10
                bgwVMatdtSolver.ReportProgress(10)
            End If

            '----------------------------------------------------------------------------------
            ' Declaring Value To A(VTS) Module
            '----------------------------------------------------------------------------------
            If (i_vmatdtasbptype = 1) Then
                ' Each type code from 1 to 5 sends a different A-VTS source. Any other code sets
                ' none before CalcViscosity runs.
                objestar.SetAVTS1(d_vmatdt_supertest_temp, d_vmatdt_supertest_g, d_vmatdt_supertest_pangle, d_vmatdt_supertest_a, d_vmatdt_supertest_vts)
                i_vmatdtsolverper = 20
                bgwVMatdtSolver.ReportProgress(20)
            ElseIf (i_vmatdtasbptype = 2) Then
                ' Rows 0 to 5 of the conventional test grid feed the setters in a fixed order,
                ' with the value pairs taken from columns 1 and 2. Reordering the rows changes
                ' which test each pair is taken as.
                objestar.SetAVTS2SP(dgVMatDTAsBPCTestD.Item(1, 0).Value, dgVMatDTAsBPCTestD.Item(2, 0).Value)
                objestar.SetAVTS2AV(dgVMatDTAsBPCTestD.Item(1, 1).Value, dgVMatDTAsBPCTestD.Item(2, 1).Value)
                objestar.SetAVTS2KV(dgVMatDTAsBPCTestD.Item(1, 2).Value, dgVMatDTAsBPCTestD.Item(2, 2).Value)
                objestar.SetAVTS2P(dgVMatDTAsBPCTestD.Item(1, 3).Value, dgVMatDTAsBPCTestD.Item(2, 3).Value)
                objestar.SetAVTS2BV(dgVMatDTAsBPCTestD.Item(1, 4).Value, dgVMatDTAsBPCTestD.Item(2, 4).Value)
                objestar.SetAVTS2SV(dgVMatDTAsBPCTestD.Item(1, 5).Value, dgVMatDTAsBPCTestD.Item(2, 5).Value)
                objestar.SetAVTS2SG(dgVMatDTAsBPCTestD.Item(1, 5).Value, dgVMatDTAsBPCTestD.Item(2, 5).Value)
                ' The separately stored A and VTS pair for the conventional tests is passed after
                ' the six grid rows.
                objestar.SetAVTS2avts(d_cbta, d_cbtvts)
                i_vmatdtsolverper = 20
                bgwVMatdtSolver.ReportProgress(20)

            ElseIf (i_vmatdtasbptype = 3) Then
                ' Passes the two stored temperature strings and the A and VTS values.
                objestar.SetAVTS3(s_vmatdtsbghtemp, s_vmatdtsbgltemp, d_vmatdtsbga, d_vmatdtsbgvts)
                i_vmatdtsolverper = 20
                bgwVMatdtSolver.ReportProgress(20)
            ElseIf (i_vmatdtasbptype = 4) Then
                objestar.SetAVTS4(s_vmatdtacno, d_vmatdtaca, d_vmatdtacvts)
                i_vmatdtsolverper = 20
                bgwVMatdtSolver.ReportProgress(20)
            ElseIf (i_vmatdtasbptype = 5) Then
                objestar.SetAVTS5(s_vmatdtpenno, d_vmatdtpena, d_vmatdtpenvts)
                i_vmatdtsolverper = 20
                bgwVMatdtSolver.ReportProgress(20)
            End If
            ' Viscosity is calculated before any E* fit, once the A-VTS data is in place.
            objestar.CalcViscosity()
            i_vmatdtsolverper = 30
            bgwVMatdtSolver.ReportProgress(30)
            '----------------------------------------------------------------------------------

            '----------------------------------------------------------------------------------
            ' Call E* Fit Program
            '----------------------------------------------------------------------------------
            objestar.RunSolverEStar()
            i_vmatdtsolverper = 40
            bgwVMatdtSolver.ReportProgress(40)

            '----------------------------------------------------------------------------------
            ' Call EE* Fit Program
            '----------------------------------------------------------------------------------
            If i_vmatdtdamptype = 1 Then
                ' The EE* and VE* fits run only with damping type 1. Both report the same 40 step
                ' first.
                objestar.RunSolverEEStar()
                i_vmatdtsolverper = 40
                bgwVMatdtSolver.ReportProgress(40)

                '----------------------------------------------------------------------------------
                ' Call VE* Fit Program
                '----------------------------------------------------------------------------------
                objestar.RunSolverVEStar()
                i_vmatdtsolverper = 45
                bgwVMatdtSolver.ReportProgress(45)
            End If

            '----------------------------------------------------------------------------------
            ' Call E* Ref Freq and Ref E* Program
            '----------------------------------------------------------------------------------

            objestar.CalcRefEstar()
            ' The reference E* is calculated for every damping type. The reference EE*, VE* and
            ' damping steps below need damping type 1.
            i_vmatdtsolverper = 50
            bgwVMatdtSolver.ReportProgress(50)
            '----------------------------------------------------------------------------------

            '----------------------------------------------------------------------------------
            ' Call E* Ref Freq and Ref EE* Program
            '----------------------------------------------------------------------------------
            If i_vmatdtdamptype = 1 Then
                objestar.CalcRefEEstar()
                i_vmatdtsolverper = 52
                bgwVMatdtSolver.ReportProgress(52)

                '----------------------------------------------------------------------------------

                '----------------------------------------------------------------------------------
                ' Call E* Ref Freq and Ref VE* Program
                '----------------------------------------------------------------------------------
                objestar.CalcRefVEstar()
                i_vmatdtsolverper = 54
                bgwVMatdtSolver.ReportProgress(54)
                '----------------------------------------------------------------------------------

                '----------------------------------------------------------------------------------
                ' Call E* Ref Freq and Ref Phase Damp Program
                '----------------------------------------------------------------------------------
                objestar.CalcDamp()
                i_vmatdtsolverper = 55
                bgwVMatdtSolver.ReportProgress(55)
            End If
            '----------------------------------------------------------------------------------

            '----------------------------------------------------------------------------------
            ' Call Shift Factors Program
            '----------------------------------------------------------------------------------
            objestar.CalcShiftFactor()
            i_vmatdtsolverper = 60
            ' The shift factors come last, after all fits and reference curves are done.
            bgwVMatdtSolver.ReportProgress(60)
            '----------------------------------------------------------------------------------

            '----------------------------------------------------------------------------------
            ' Load Data and Copy to Global Variables
            '----------------------------------------------------------------------------------
            'Temporarily stores Adjusted Temp, Shift factors E*, Ref Freq, Ref E*, Ref Phase Damp
            ReDim d_eshift(2)
            ReDim d_estarshift(4)
            ReDim d_calcrfreq(20)
            ReDim d_calcrestar(20)
            ReDim d_calcrefdamp(20)
            ' The getters replace the arrays allocated above. The loop below reads indexes 0 to
            ' 20, so the frequency, E* and damping arrays each need at least 21 entries.
            d_estarshift = objestar.GetEStartFitPara
            d_calcrfreq = objestar.GetRefFreq
            d_calcrestar = objestar.GetRefEStar
            d_eshift = objestar.GetEShiftFactors
            '--------------------------------------------------------------------------------
            ' Load Phase Damping Data for i_vmatdtdamptype = 1
            '----------------------------------------------------------------------------------
            If i_vmatdtdamptype = 1 Then
                ' Reference damping is read only for type 1. With type 0 the loop uses the
                ' constant damping instead, so this array is never read.
                d_calcrefdamp = objestar.GetRefDamp
            End If
            i_vmatdtsolverper = 80
            bgwVMatdtSolver.ReportProgress(80)
            '----------------------------------------------------------------------------------
            '----------------------------------------------------------------------------------
            'Converting Ref E* to Psi or Pa
            '-----------------------------------------------------------------------------------
            d_esf = 0
            ' The scale factor is 1000 when iUNITS is 0. A reference E* of 2.5 becomes 2500, or
            ' 17236.89 in the other unit system.
            If iUNITS = 0 Then
                d_esf = 1000
            Else
                d_esf = 6894.757
            End If
            For k = 0 To 20
                s_rfreq(k) = d_calcrfreq(k)
                s_restar(k) = d_calcrestar(k) * d_esf
                If Me.i_vmatdtdamptype = 1 Then
                    s_rdamp(k) = d_calcrefdamp(k)
                Else
                    ' With constant damping, all 21 damping rows hold the same value converted to
                    ' text.
                    s_rdamp(k) = CStr(d_vmatdtconstdamp)
                End If
            Next
            i_vmatdtsolverper = 90
            bgwVMatdtSolver.ReportProgress(90)
            '----------------------------------------------------------------------------------
            ' Copy Data to global variables for Shift Factors
            '----------------------------------------------------------------------------------
            d_aaaa = d_eshift(2)
            d_bbbb = d_eshift(1)
            d_cccc = d_eshift(0)
            i_vmatdtsolverper = 95
            bgwVMatdtSolver.ReportProgress(i_vmatdtsolverper)
            '----------------------------------------------------------------------------------
            ' Copy Data to global variables for E* Fit Parameters
            '----------------------------------------------------------------------------------
            d_delta = d_estarshift(0)
            d_alpha = d_estarshift(1)
            d_gama = d_estarshift(3)
            d_beta = d_estarshift(2)
            d_c = d_estarshift(4)
            i_vmatdtsolverper = 100
            bgwVMatdtSolver.ReportProgress(i_vmatdtsolverper)
            ' Set only after every step has finished. An exception thrown earlier leaves the
            ' monitor unchanged, and the completion handler then sees the error instead.
            i_SolverMonitor = 1
        End If
    End Sub

    ''' <summary>
    ''' Shows the shared percentage field rather than e.ProgressPercentage. Every call site sets the
    ''' field just before reporting, so the two agree.
    ''' </summary>
    Private Sub bgwVMatdtSolver_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwVMatdtSolver.ProgressChanged
        pgbVMatDTSolPer.Value = i_vmatdtsolverper
        lblVMatDTSolPer.Text = i_vmatdtsolverper & " % Completed"
    End Sub

    Private Sub bgwVMatdtSolver_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwVMatdtSolver.RunWorkerCompleted
        ' Runs on the UI thread. An exception from DoWork is shown here and the results branch is
        ' skipped.
        If e.Error IsNot Nothing Then
            MsgBox("The master curve fitting could not be completed. " & e.Error.Message, MsgBoxStyle.Exclamation, "3D-Move Analysis Warning")
        End If
        ' Results are shown only after a successful run that set the monitor to 1.
        If e.Error Is Nothing AndAlso i_SolverMonitor = 1 Then
            '--------------------------------------------------------------------------------
            ' Display E* Fit Parameters in Data Grid
            '--------------------------------------------------------------------------------
            dgEstarEqn.Item(1, 0).Value = FormatNumber(d_alpha, 4)
            dgEstarEqn.Item(1, 1).Value = FormatNumber(d_beta, 4)
            dgEstarEqn.Item(1, 2).Value = FormatNumber(d_delta, 4)
            dgEstarEqn.Item(1, 3).Value = FormatNumber(d_gama, 4)
            dgEstarEqn.Item(1, 4).Value = FormatNumber(d_c, 4)

            '--------------------------------------------------------------------------------
            ' Display Shift Factors in Data Grid
            '--------------------------------------------------------------------------------
            dgEstarShift.Item(1, 0).Value = FormatNumber(d_aaaa, 4)
            dgEstarShift.Item(1, 1).Value = FormatNumber(d_bbbb, 4)
            dgEstarShift.Item(1, 2).Value = FormatNumber(d_cccc, 4)
            ' The chart is redrawn from the newly stored fit values before OK is re-checked.
            DrawMasterCurve()


            If (h + i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + i_mon_vmatdtuw + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt + i_mon_vmatdtanatemp) = (1 + i_dtevdnotemp * i_dtevdnofreq + i_dtevdnofreq + i_dtevdnotemp + 1 + 1 + 1 + (i_vmatdtfreqnoofcol - 1) * 2 + i_dtevdnotemp * i_dtevdnofreq + 1 + (i_vmatdt_supertest_nooftemp * 3) + 6 + 1) And ((iANALYSIS = 0)) Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If

            ' Hides the progress panel and re-enables the input groups that are disabled while the
            ' solver runs.
            paVMatDtSolver.Visible = False
            paVMatDtSolver.Enabled = False
            btnSolve.Enabled = True
            gbVMatDTEStar.Enabled = True
            gbVMatDTDamp.Enabled = True
            gbVMatDTPoiss.Enabled = True
            gbVMatDTUW.Enabled = True
            gbVmatDTAsBPILevel.Enabled = True
            gbVMatDTAsBPType.Enabled = True
            gbVMatDTAsBPSuperBTD.Enabled = True
            gbVMatDTAsBPCTestD.Enabled = True
            gbVMatDTAsBPSuperG.Enabled = True
            gbVMatDTAsBPACG.Enabled = True
            gbVMatDTAsBPPenG.Enabled = True
            gbVMatDTAsBPAVTS.Enabled = True
            zchtVMatDtL11.Enabled = True
            lblVMatDTAsBPNote.Enabled = True
            rtxtVMatDTNote.Enabled = True
        ElseIf e.Error IsNot Nothing OrElse i_SolverMonitor = 0 Then
            ' The same restore without showing results, used when the fit did not run or did not finish.
            paVMatDtSolver.Visible = False
            paVMatDtSolver.Enabled = False
            btnSolve.Enabled = True
            gbVMatDTEStar.Enabled = True
            gbVMatDTDamp.Enabled = True
            gbVMatDTPoiss.Enabled = True
            gbVMatDTUW.Enabled = True
            gbVmatDTAsBPILevel.Enabled = True
            gbVMatDTAsBPType.Enabled = True
            gbVMatDTAsBPSuperBTD.Enabled = True
            gbVMatDTAsBPCTestD.Enabled = True
            gbVMatDTAsBPSuperG.Enabled = True
            gbVMatDTAsBPACG.Enabled = True
            gbVMatDTAsBPPenG.Enabled = True
            gbVMatDTAsBPAVTS.Enabled = True
            zchtVMatDtL11.Enabled = True
            lblVMatDTAsBPNote.Enabled = True
            rtxtVMatDTNote.Enabled = True
        End If
    End Sub

End Class
