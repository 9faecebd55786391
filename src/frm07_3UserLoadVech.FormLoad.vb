' Sets up the vehicle-loading input dialog when it opens. It locks the main form and its tree
' views, builds a three-row brake table, labels every input with the global unit strings, and then
' fills the inputs from one of three sources. When iFRM7_3NOOFLOAD is zero, built-in defaults are
' used, imperial or metric according to iUNITS. Otherwise, values are copied back from the
' plain-named shared variables, or from the "c"-suffixed copies when GlobVar_frm07_4.iPRECLICK is
' 1. SetFonts runs last, after every control has its content.
Partial Public Class frm07_3UserLoadVech
    Inherits System.Windows.Forms.Form


#Region "DeclarationS"
#End Region

#Region "Form Load"
    Private Sub frm07_3UserLoadVech_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Me.BringToFront()
        ' The main form and all four of its tree views are disabled, so nothing on the main form
        ' can be used while this dialog is open.
        frm01NEW.Enabled = False
        frm01NEW.tvInput.Enabled = False
        frm01NEW.tvProject.Enabled = False
        frm01NEW.tvProInfo.Enabled = False
        frm01NEW.tvResults.Enabled = False


        ' Highlights the first child of the first input node, marking this step in the main form's
        ' input tree.
        frm01NEW.tvInput.Nodes.Item(0).Nodes(0).BackColor = Color.FromKnownColor(KnownColor.Highlight)

        ' Loading starts with the finish flag at zero and the OK button disabled; only Previous
        ' and Next are usable at first.
        iFRMLOADFINISH = 0
        btnOK.Enabled = False

        btnPrevious.Enabled = True
        btnNext.Enabled = True
        frm04LoadCases.Close()

        ' Adds one row for each axle: steering, driving and trailer, in that order. Column 0 holds
        ' the fixed, read-only axle names, and the later code addresses cells by these row
        ' indices.
        dgBrake.Rows.Add(3)
        dgBrake.Item(0, 0).Value = "Steering Axle"
        dgBrake.Item(0, 0).ReadOnly = True
        dgBrake.Item(0, 1).Value = "Driving Axle"
        dgBrake.Item(0, 1).ReadOnly = True
        dgBrake.Item(0, 2).Value = "Trailer Axle"
        dgBrake.Item(0, 2).ReadOnly = True

        ' Each row's combo cell has its list rebuilt before a value is assigned, because a
        ' DataGridView combo cell whose value is not in its Items raises a DataError when it is
        ' displayed. The steering axle offers only single tires, while the driving and trailer
        ' axles offer dual or wide base tires and default to dual.
        cb = dgBrake.Item(1, 0)
        cb.Items.Clear()
        cb.Items.Add("Single Tires")
        dgBrake.Item(1, 0).Value = "Single Tires"

        cb = dgBrake.Item(1, 1)
        cb.Items.Clear()
        cb.Items.Add("Dual Tires")
        cb.Items.Add("Wide Base Tires")
        dgBrake.Item(1, 1).Value = "Dual Tires"

        cb = dgBrake.Item(1, 2)
        cb.Items.Clear()
        cb.Items.Add("Dual Tires")
        cb.Items.Add("Wide Base Tires")
        dgBrake.Item(1, 2).Value = "Dual Tires"


        Dim c As Integer
        ' Flags 0 through 23 are all set to 1 here; the reload branches below raise flags 10
        ' through 15 again.
        For c = 0 To (23)
            i_monitor(c) = 1
        Next

        Dim i As Integer

        ' All length labels share sLENGTHUNIT, the two weight labels use sFORCEUNIT, and the speed
        ' label uses sSPEEDUNIT.
        lblAL1U.Text = sLENGTHUNIT
        lblAL2U.Text = sLENGTHUNIT
        lblL1U.Text = sLENGTHUNIT
        lblL11U.Text = sLENGTHUNIT
        lblS1U.Text = sLENGTHUNIT
        lblS11U.Text = sLENGTHUNIT
        lblh1U.Text = sLENGTHUNIT
        lblh2U.Text = sLENGTHUNIT
        lblh3U.Text = sLENGTHUNIT
        lbld1U.Text = sLENGTHUNIT
        lbld2U.Text = sLENGTHUNIT
        lbld3U.Text = sLENGTHUNIT

        lblStopDistU.Text = sLENGTHUNIT
        lblLoadRadiusU.Text = sLENGTHUNIT

        lblW1U.Text = sFORCEUNIT
        lblW2U.Text = sFORCEUNIT
        lblSpeedatBrakeU.Text = sSPEEDUNIT

        i = iFRM07_4NOOFLOAD

        '' Load Brake Config Table Units 

        If iUNITS = 0 Then
            ' The torque-gain and pressure column headers follow iUNITS; any value other than 0 or
            ' 1 leaves the headers set in the designer.
            dgBrake.Columns(2).HeaderText = "Torque Gain (in-lb/psi)"
            dgBrake.Columns(3).HeaderText = "Pushout Pressure (psi)"
        ElseIf iUNITS = 1 Then
            dgBrake.Columns(2).HeaderText = "Torque Gain (m-kN/kPa)"
            dgBrake.Columns(3).HeaderText = "Pushout Pressure (kPa)"
        End If

        ' A count of zero takes the default path: the braking option is selected and sample values
        ' are filled in for the current unit system.
        If iFRM7_3NOOFLOAD = 0 Then

            btnNext.Enabled = True

            rbBrake.Checked = True

            If iUNITS = 0 Then
                ' The metric defaults below are the same sample converted; for example, a pushout
                ' pressure of 13.5 psi times about 6.895 gives the 93.1 kPa used there.
                dgBrake.Item(2, 0).Value = CStr(1332.5)
                dgBrake.Item(2, 1).Value = CStr(3280)
                dgBrake.Item(2, 2).Value = CStr(2818.8)

                dgBrake.Item(3, 0).Value = CStr(13.5)
                dgBrake.Item(3, 1).Value = CStr(5.8)
                dgBrake.Item(3, 2).Value = CStr(5.5)

                txtAL1.Text = "224.4"
                txtAL2.Text = "370.1"

                txth1.Text = "32.0"
                txth2.Text = "76.0"
                txth3.Text = "49.0"

                txtd1.Text = "84.8"
                txtd2.Text = "204.7"
                txtd3.Text = "15.3"

                txtSpeedatBrake.Text = "40"
                txtStopDist.Text = "1200"
                txttheta.Text = "0"

                txtL1.Text = "47.2"
                txtL11.Text = "47.2"

                txtS1.Text = "14.6"
                txtS11.Text = "14.6"

                txtW1.Text = "16000"
                txtW2.Text = "64000"

                txtLoadRadius.Text = "20.5"

            ElseIf iUNITS = 1 Then

                dgBrake.Item(2, 0).Value = CStr(0.02183)
                dgBrake.Item(2, 1).Value = CStr(0.05375)
                dgBrake.Item(2, 2).Value = CStr(0.04619)

                dgBrake.Item(3, 0).Value = CStr(93.1)
                dgBrake.Item(3, 1).Value = CStr(40.0)
                dgBrake.Item(3, 2).Value = CStr(37.9)

                txtAL1.Text = "5.70"
                txtAL2.Text = "9.40"

                txth1.Text = "0.81"
                txth2.Text = "1.92"
                txth3.Text = "1.24"

                txtd1.Text = "2.15"
                txtd2.Text = "5.20"
                txtd3.Text = "0.39"

                txtSpeedatBrake.Text = "64.4"
                txtStopDist.Text = "30.5"
                txttheta.Text = "0"

                txtL1.Text = "1.20"
                txtL11.Text = "1.20"

                txtS1.Text = "0.37"
                txtS11.Text = "0.37"

                txtW1.Text = "71.16"
                txtW2.Text = "284.64"

                txtLoadRadius.Text = "0.521"

            End If


        ElseIf iFRM7_3NOOFLOAD > 0 Then


            ' Any value of iPRECLICK other than 1 restores the plain-named shared values; a value
            ' of 1 restores the "c"-suffixed copies instead.
            If GlobVar_frm07_4.iPRECLICK <> 1 Then

                btnNext.Enabled = True

                txtAL1.Text = dAL1
                txtAL2.Text = dAL2

                txth1.Text = dH1
                txth2.Text = dH2
                txth3.Text = dH3

                txtd1.Text = dD1
                txtd2.Text = dD2
                txtd3.Text = dD3

                txtSpeedatBrake.Text = dSPEEDATBRAKE
                txtStopDist.Text = dSTOPDIST
                txttheta.Text = dSLOPE

                txtL1.Text = dDL1
                txtL11.Text = dTL1

                txtS1.Text = dDS1
                txtS11.Text = dTS1

                txtW1.Text = dW1
                txtW2.Text = dW2

                txtLoadRadius.Text = dLOADEDRADIUS

                dgBrake.Item(1, 0).Value = sSAXLECONFIG
                dgBrake.Item(1, 1).Value = sDAXLECONFIG
                dgBrake.Item(1, 2).Value = sTAXLECONFIG


                ' Wide base tires disable and clear the driving-axle spacing box. A configuration
                ' string matching neither option leaves the box's enabled state unchanged.
                If sDAXLECONFIG = "Dual Tires" Then
                    txtS1.Enabled = True

                ElseIf sDAXLECONFIG = "Wide Base Tires" Then
                    txtS1.Enabled = False
                    txtS1.Text = ""

                End If

                ' Applies the same rule to the trailer-axle spacing box, based on the trailer
                ' configuration.
                If sTAXLECONFIG = "Dual Tires" Then
                    txtS11.Enabled = True

                ElseIf sTAXLECONFIG = "Wide Base Tires" Then
                    txtS11.Enabled = False
                    txtS11.Text = ""

                End If


                ' Only a braking condition of 1 refills the torque-gain and pressure columns. Any
                ' other value selects the non-braking option and leaves those cells empty.
                If iBRAKINGCONDTION = 1 Then
                    rbBrake.Checked = True


                    dgBrake.Item(2, 0).Value = CStr(dSTEERBG)
                    dgBrake.Item(2, 1).Value = CStr(dDRIVEBG)
                    dgBrake.Item(2, 2).Value = CStr(dTRAILERBG)

                    dgBrake.Item(3, 0).Value = CStr(dSTEERPUSHPRESSURE)
                    dgBrake.Item(3, 1).Value = CStr(dDRIVEPUSHPRESSURE)
                    dgBrake.Item(3, 2).Value = CStr(dTRAILERPUSHPRESSURE)

                Else
                    rbNonBrake.Checked = True

                End If

                For c = 10 To (15)
                    i_monitor(c) = 1
                Next

                btnNext.Enabled = True


            ElseIf GlobVar_frm07_4.iPRECLICK = 1 Then


                ' This branch mirrors the one above field for field but reads the "c"-suffixed
                ' copies. The flag stays at 1.
                GlobVar_frm07_4.iPRECLICK = 1

                btnNext.Enabled = True
                txtAL1.Text = dAL1c
                txtAL2.Text = dAL2c

                txth1.Text = dH1c
                txth2.Text = dH2c
                txth3.Text = dH3c

                txtd1.Text = dD1c
                txtd2.Text = dD2c
                txtd3.Text = dD3c

                txtSpeedatBrake.Text = dSPEEDATBRAKEc
                txtStopDist.Text = dSTOPDISTc
                txttheta.Text = dSLOPEc

                txtL1.Text = dDL1c
                txtL11.Text = dTL1c

                txtS1.Text = dDS1c
                txtS11.Text = dTS1c

                txtW1.Text = dW1c
                txtW2.Text = dW2c

                txtLoadRadius.Text = dLOADEDRADIUSc

                dgBrake.Item(1, 0).Value = sSAXLECONFIGc
                dgBrake.Item(1, 1).Value = sDAXLECONFIGc
                dgBrake.Item(1, 2).Value = sTAXLECONFIGc

                ' As above, wide base tires disable and clear the matching spacing box, and any
                ' other string leaves it unchanged.
                If sDAXLECONFIGc = "Dual Tires" Then
                    txtS1.Enabled = True

                ElseIf sDAXLECONFIGc = "Wide Base Tires" Then
                    txtS1.Enabled = False
                    txtS1.Text = ""

                End If

                If sTAXLECONFIGc = "Dual Tires" Then
                    txtS11.Enabled = True

                ElseIf sTAXLECONFIGc = "Wide Base Tires" Then
                    txtS11.Enabled = False
                    txtS11.Text = ""

                End If


                ' Only iBRAKINGCONDTIONc equal to 1 restores the brake gains and pressures;
                ' otherwise the non-braking option is selected.
                If iBRAKINGCONDTIONc = 1 Then

                    rbBrake.Checked = True


                    dgBrake.Item(2, 0).Value = CStr(dSTEERBGc)
                    dgBrake.Item(2, 1).Value = CStr(dDRIVEBGc)
                    dgBrake.Item(2, 2).Value = CStr(dTRAILERBGc)

                    dgBrake.Item(3, 0).Value = CStr(dSTEERPUSHPRESSUREc)
                    dgBrake.Item(3, 1).Value = CStr(dDRIVEPUSHPRESSUREc)
                    dgBrake.Item(3, 2).Value = CStr(dTRAILERPUSHPRESSUREc)

                Else
                    rbNonBrake.Checked = True
                End If


                For c = 10 To (15)
                    i_monitor(c) = 1
                Next

                btnNext.Enabled = True

            End If


        End If

        ' Fonts are applied only after all text, headers and cells have been filled, so the new
        ' values are rendered with them.
        SetFonts()

    End Sub
#End Region

End Class
