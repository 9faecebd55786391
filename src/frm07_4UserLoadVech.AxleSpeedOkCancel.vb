' Collects the tire load, contact pressure and contact-area shape for one axle of the semi-trailer
' truck load case, then writes them into shared global variables for the main form frm01NEW.
' Choosing an axle in cbbSelAxle loads that axle's tire load and friction coefficient, lists the
' tire types whose load window contains that load, and recalculates the contact area. Picking a
' speed in lbSpeed and the brake checkbox together decide when btnOK becomes enabled. btnOK copies
' the working (c-suffixed) truck values into the committed globals, then sizes the loading area
' and its division grid. That grid comes from either the drawn shape or interpolated tire data
' files. btnPrevious and btnCancel close the form without committing; btnPrevious sets iPRECLICK
' so that the next axle change leaves the pass-through load and axle type untouched.
Partial Public Class frm07_4UserLoadVech
    Inherits System.Windows.Forms.Form

#Region "Declaration"
#End Region

#Region "Routines"

#Region "Contact Area Calculation"
    ''' <summary>
    ''' Recomputes the contact-area dimension of whichever shape option is checked, from d_tireload
    ''' and the pressure text. Assigning txtEllipseCalL.Text below raises this handler again, but
    ''' the second pass writes the same text, so no further change event follows. Worked example
    ''' with load 100 and pressure 1: a circle gives R = sqrt(100/π) = 5.642, and an ellipse gives L
    ''' = sqrt(100/0.5227) = 13.831.
    ''' </summary>
    Private Sub txtEllipseCalL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEllipseCalL.TextChanged
        ' d_tireload is only refreshed when the load text is numeric; otherwise the previous load
        ' stays in use.
        If IsNumeric(txtTireLoad1.Text) Then
            d_tireload = txtTireLoad1.Text
        End If
        ' OrElse stops evaluation when the text is not numeric, so the "<= 0" comparison only runs
        ' on numeric text. A missing, zero or negative pressure paints the pressure red and zeroes
        ' the output of the checked shape.
        If (Not IsNumeric(txtTirePressure.Text) OrElse (IsNumeric(txtTirePressure.Text) And txtTirePressure.Text <= 0)) Then
            txtTirePressure.ForeColor = Color.Red
            If rbCircle.Checked = True Then
                d_cirr = 0
                txtCircleCalR.ForeColor = Color.Red
                txtCircleCalR.Text = String.Format("{0:n3}", d_cirr)
            ElseIf rbEllipse.Checked = True Then
                d_elll = 0
                txtEllipseCalL.Text = String.Format("{0:n3}", d_elll)
                txtEllipseCalL.ForeColor = Color.Red
            ElseIf rbRectangle.Checked = True Then
                d_recta = 0
                d_rectb = 0
                txtRectCala.Text = String.Format("{0:n3}", d_recta)
                txtRectCalb.Text = String.Format("{0:n3}", d_rectb)
                txtRectCala.ForeColor = Color.Red
                txtRectCalb.ForeColor = Color.Red
            End If
        Else
            If IsNumeric(txtTirePressure.Text) Then
                txtTirePressure.ForeColor = Color.Black
                d_tirepressure = txtTirePressure.Text
                If rbCircle.Checked Then
                    d_cirr = Math.Sqrt(d_tireload / (Math.PI * d_tirepressure))
                    txtCircleCalR.Text = String.Format("{0:n3}", d_cirr)
                    txtCircleCalR.ForeColor = Color.Black
                ElseIf rbEllipse.Checked Then
                    d_elll = Math.Sqrt(d_tireload / (0.5227 * d_tirepressure))
                    txtEllipseCalL.Text = String.Format("{0:n3}", d_elll)
                    txtEllipseCalL.ForeColor = Color.Black
                ElseIf rbRectangle.Checked Then
                    ' The rectangle also needs a positive aspect ratio; without one, both sides
                    ' are shown as red zeros.
                    If (Not IsNumeric(txtRectAspRatio.Text) OrElse (IsNumeric(txtRectAspRatio.Text) And txtRectAspRatio.Text <= 0)) Then
                        d_recta = 0
                        d_rectb = 0
                        txtRectCala.Text = String.Format("{0:n3}", d_recta)
                        txtRectCalb.Text = String.Format("{0:n3}", d_rectb)
                        txtRectCala.ForeColor = Color.Red
                        txtRectCalb.ForeColor = Color.Red
                    Else
                        d_rectasp = txtRectAspRatio.Text
                        ' Side a comes from area = load / pressure = a × (ratio × a), so a =
                        ' sqrt(load / pressure / ratio) and b = ratio × a. For example, load 100,
                        ' pressure 1 and ratio 4 give a = 5 and b = 20.
                        d_recta = Math.Sqrt(d_tireload / d_tirepressure / d_rectasp)
                        d_rectb = d_rectasp * d_recta
                        txtRectCala.Text = String.Format("{0:n3}", d_recta)
                        txtRectCalb.Text = String.Format("{0:n3}", d_rectb)
                        txtRectCala.ForeColor = Color.Black
                        txtRectCalb.ForeColor = Color.Black
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets iPRECLICK before closing, so that cbbSelAxle_SelectedIndexChanged later skips
    ''' overwriting dTIRELOADpx and sSELAXLETYPEpx. It then reopens frm07_3UserLoadVech owned by
    ''' frm01NEW.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        GlobVar_frm07_4.iPRECLICK = 1
        Me.Close()
        frm07_3UserLoadVech.Show(frm01NEW)
    End Sub

#Region "Changes in Combo Boxes - cbbSelAxle"
    ''' <summary>
    ''' Switches the working axle among steer (0), drive (1) and trailer (2). It resets every
    ''' list-box choice and the monitored indices to -1, rebuilds the tire-type list for the new
    ''' load, and recomputes the contact area when the pre-defined shape option is active.
    ''' </summary>
    Private Sub cbbSelAxle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbSelAxle.SelectedIndexChanged
        i_tireindextomonitor = -1 'reset index of selected i_tireindextomonitor
        i_deviceindextomonitor = -1 'reset index of selected i_deviceindextomonitor
        i_pressureindextomonitor = -1 'reset index of selected i_pressureindextomonitor
        i_speedindextomonitor = -1  'reset index of selected i_speedindextomonitor
        'change load and fric based on selindex
        If cbbSelAxle.SelectedIndex = 0 Then  ' steer axle
            ' Change Number and selaxle type
            If GlobVar_frm07_4.iPRECLICK = 1 Then
            Else
                ' Only when iPRECLICK is not 1 does the axle choice also become the pass-through
                ' load and axle configuration.
                dTIRELOADpx = d_stireload
                sSELAXLETYPEpx = sSAXLECONFIGc
            End If
            txtTireLoad1.Text = String.Format("{0:n1}", d_stireload)
            ' The load is passed through its one-decimal text form, so the value used for tire
            ' lookups and area matches what txtTireLoad1 shows.
            d_tireload = String.Format("{0:n1}", d_stireload)
            ' A single friction coefficient per axle fills both the database-tire and user-tire
            ' slots.
            d_fricdb = String.Format("{0:n3}", d_sfbc)
            d_fricub = String.Format("{0:n3}", d_sfbc)
            i_selAxle = 0
        ElseIf cbbSelAxle.SelectedIndex = 1 Then
            ' Change Number and selaxle type
            If GlobVar_frm07_4.iPRECLICK = 1 Then
            Else
                dTIRELOADpx = d_dtireload
                sSELAXLETYPEpx = sDAXLECONFIGc
            End If
            txtTireLoad1.Text = String.Format("{0:n1}", d_dtireload)
            d_tireload = String.Format("{0:n1}", d_dtireload)
            d_fricdb = String.Format("{0:n3}", d_dfbc)
            d_fricub = String.Format("{0:n3}", d_dfbc)
            i_selAxle = 1
        ElseIf cbbSelAxle.SelectedIndex = 2 Then
            ' Change Number and selaxle type
            If GlobVar_frm07_4.iPRECLICK = 1 Then
            Else
                dTIRELOADpx = d_ttireload
                sSELAXLETYPEpx = sTAXLECONFIGc
            End If
            txtTireLoad1.Text = String.Format("{0:n1}", d_ttireload)
            d_tireload = String.Format("{0:n1}", d_ttireload)
            d_fricdb = String.Format("{0:n3}", d_tfbc)
            d_fricub = String.Format("{0:n3}", d_tfbc)
            i_selAxle = 2
        End If

        ' Under friction condition 1 the new axle's coefficient is shown in the user brake box, or
        ' in the database brake box when tire data is selected.
        If i_friccondition = 1 Then
            If rbPreDefinedTire.Checked = True And chbBrackFriULoad.Checked = True Then
                txtBrakeFriULoad.Text = FormatNumber(d_fricub, 3)
            ElseIf rbTireData.Checked = True Then
                txtBrakeFricDLoadV.Text = FormatNumber(d_fricdb, 3)
            End If
        End If

        ' Setting SelectedIndex to -1 before clearing keeps the dependent lists from carrying a
        ' choice made for the previous axle.
        lbTireType.SelectedIndex = -1
        lbTireConfig.SelectedIndex = -1
        lbTirePressure.SelectedIndex = -1
        lbSpeed.SelectedIndex = -1
        ' Under friction condition 0 the rolling-friction choices are cleared and the group stays
        ' disabled; lbSpeed_SelectedIndexChanged enables it again once a speed is picked.
        If i_friccondition = 0 Then
            i_fricdtype = 0
            chbRollFricDLoad.Checked = False
            chbRollFricDLoadD.Checked = False
            chbRollFricDLoadV.Checked = False
            txtRollFricDLoadV.Text = ""
            gbFricDLoad.Enabled = False
        End If
        If lbTireType.Items.Count > 0 Then
            lbTireType.Items.Clear()
        End If

        'Add tire info to lbTireType
        If cbbSelAxle.SelectedIndex = 0 Then  'steer axle
            ' Each tire is listed only when the load lies inside its window, scaled by
            ' d_loadfactor and rounded to whole numbers. With d_loadfactor 1 the windows are 26–56
            ' and 4–41, so a load of 30 lists both entries and a load of 50 lists only the first.
            If d_tireload >= FormatNumber(26 * d_loadfactor, 0) And d_tireload <= FormatNumber(56 * d_loadfactor, 0) Then
                lbTireType.Items.Add("GoodYear G159 A,11R22.5 Tire")
            End If
            If d_tireload >= FormatNumber(4.45 * d_loadfactor, 0) And d_tireload <= FormatNumber(41 * d_loadfactor, 0) Then
                lbTireType.Items.Add("GoodYear 295/75R22.5 Tire")
            End If

        ElseIf cbbSelAxle.SelectedIndex = 1 Then  ' Drive axle
            ' Drive and trailer axles choose between two pairs of tires by their configuration
            ' text; any other configuration text lists nothing.
            If sDAXLECONFIGc = "Dual Tires" Then
                If d_tireload >= FormatNumber(26 * d_loadfactor, 0) And d_tireload <= FormatNumber(56 * d_loadfactor, 0) Then
                    lbTireType.Items.Add("GoodYear G159 A,11R22.5 Tire")
                End If
                If d_tireload >= FormatNumber(4.45 * d_loadfactor, 0) And d_tireload <= FormatNumber(41 * d_loadfactor, 0) Then
                    lbTireType.Items.Add("GoodYear 295/75R22.5 Tire")
                End If
            ElseIf sDAXLECONFIGc = "Wide Base Tires" Then
                If d_tireload >= FormatNumber(36 * d_loadfactor, 0) And d_tireload <= FormatNumber(56 * d_loadfactor, 0) Then
                    lbTireType.Items.Add("GoodYear 385/65R22.5 G178 Tire")
                End If
                If d_tireload >= FormatNumber(8.6 * d_loadfactor, 0) And d_tireload <= FormatNumber(106 * d_loadfactor, 0) Then
                    lbTireType.Items.Add("GoodYear 425/65R22.5 Wide Base Tire")
                End If
            End If

        ElseIf cbbSelAxle.SelectedIndex = 2 Then  ' Trailer axle
            If sTAXLECONFIGc = "Dual Tires" Then
                If d_tireload >= FormatNumber(26 * d_loadfactor, 0) And d_tireload <= FormatNumber(56 * d_loadfactor, 0) Then
                    lbTireType.Items.Add("GoodYear G159 A,11R22.5 Tire")
                End If
                If d_tireload >= FormatNumber(4.45 * d_loadfactor, 0) And d_tireload <= FormatNumber(41 * d_loadfactor, 0) Then
                    lbTireType.Items.Add("GoodYear 295/75R22.5 Tire")
                End If
            ElseIf sTAXLECONFIGc = "Wide Base Tires" Then
                If d_tireload >= FormatNumber(36 * d_loadfactor, 0) And d_tireload <= FormatNumber(56 * d_loadfactor, 0) Then
                    lbTireType.Items.Add("GoodYear 385/65R22.5 G178 Tire")
                End If
                If d_tireload >= FormatNumber(8.6 * d_loadfactor, 0) And d_tireload <= FormatNumber(106 * d_loadfactor, 0) Then
                    lbTireType.Items.Add("GoodYear 425/65R22.5 Wide Base Tire")
                End If
            End If

        End If
        lbTireConfig.Items.Clear()
        lbTirePressure.Items.Clear()
        lbSpeed.Items.Clear()

        ' With no matching tire, the tire-data option is disabled and the pre-defined shape option
        ' is forced on, so the form stays usable.
        If lbTireType.Items.Count < 1 Then
            rbTireData.Enabled = False
            rbPreDefinedTire.Checked = True
        Else
            rbTireData.Enabled = True
        End If

        ' A placeholder entry replaces the empty list, and all four data lists are disabled so
        ' that no database choice can be made.
        If lbTireType.Items.Count = 0 Then
            lbTireType.Items.Add("No tires avaliable for selected Loads")
            lbTireType.Enabled = False
            lbTireConfig.Enabled = False
            lbTirePressure.Enabled = False
            lbSpeed.Enabled = False
        End If
        txtTirePressure.Focus()

        ' This recalculation uses d_tirepressure as last stored by txtEllipseCalL_TextChanged; the
        ' text boxes here only decide whether to compute or to blank the result.
        If rbPreDefinedTire.Checked = True Then
            If rbCircle.Checked = True Then
                If IsNumeric(txtTireLoad1.Text) And IsNumeric(txtTirePressure.Text) Then
                    If CDbl(txtTireLoad1.Text) > 0 And CDbl(txtTirePressure.Text) > 0 Then

                        d_cirr = Math.Sqrt(d_tireload / (Math.PI * d_tirepressure))
                        txtCircleCalR.Text = FormatNumber(d_cirr, 3)
                    Else : txtCircleCalR.Text = ""
                    End If
                Else : txtCircleCalR.Text = ""
                End If
            ElseIf rbEllipse.Checked = True Then
                If IsNumeric(txtTireLoad1.Text) And IsNumeric(txtTirePressure.Text) Then
                    If CDbl(txtTireLoad1.Text) > 0 And CDbl(txtTirePressure.Text) > 0 Then
                        d_elll = Math.Sqrt(d_tireload / (0.5227 * d_tirepressure))
                        txtEllipseCalL.Text = FormatNumber(d_elll, 3)
                    Else : txtEllipseCalL.Text = ""
                    End If
                Else : txtEllipseCalL.Text = ""
                End If
            ElseIf rbRectangle.Checked = True Then
                ' A non-numeric aspect ratio zeroes both sides and marks them red but leaves their
                ' text as it was.
                If Not (IsNumeric(txtRectAspRatio.Text)) Then
                    d_recta = 0
                    d_rectb = 0
                    txtRectCala.ForeColor = Color.Red
                    txtRectCalb.ForeColor = Color.Red
                ElseIf IsNumeric(txtRectAspRatio.Text) Then
                    If txtRectAspRatio.Text <= 0 Then
                        txtRectAspRatio.ForeColor = Color.Red
                        d_recta = 0
                        d_rectb = 0
                        txtRectCala.ForeColor = Color.Red
                        txtRectCalb.ForeColor = Color.Red
                    ElseIf txtRectAspRatio.Text > 0 Then
                        txtRectAspRatio.ForeColor = Color.Black
                        d_rectasp = txtRectAspRatio.Text
                        ' Slot 1 of i_monitoru records a valid aspect ratio;
                        ' chbBrackFriULoad_CheckedChanged enables OK only when all three slots are
                        ' 1.
                        i_monitoru(1) = 1

                        If IsNumeric(txtTirePressure.Text) And IsNumeric(txtTireLoad1.Text) Then
                            If CDbl(txtTirePressure.Text) > 0 And CDbl(txtTireLoad1.Text) > 0 Then
                                d_tirepressure = txtTirePressure.Text
                                d_tireload = txtTireLoad1.Text
                                ' This uses the same area relation as txtEllipseCalL_TextChanged,
                                ' a = (load / pressure / ratio)^0.5, with b = ratio × a.
                                d_recta = (d_tireload / d_tirepressure / d_rectasp) ^ (0.5)
                                d_rectb = d_rectasp * d_recta
                                txtRectCala.Text = FormatNumber(d_recta, 3)
                                txtRectCalb.Text = FormatNumber(d_rectb, 3)
                                txtRectCala.ForeColor = Color.Black
                                txtRectCalb.ForeColor = Color.Black
                            Else
                                txtRectCala.Text = ""
                                txtRectCalb.Text = ""
                                d_recta = 0.0
                                d_rectb = 0.0
                            End If
                        Else
                            txtRectCala.Text = ""
                            txtRectCalb.Text = ""
                            d_recta = 0.0
                            d_rectb = 0.0
                        End If
                    Else
                        txtRectCala.Text = ""
                        txtRectCalb.Text = ""
                        d_recta = 0.0
                        d_rectb = 0.0
                    End If
                End If
            End If
        End If
    End Sub
#End Region

#Region " Changes in Combo Boxes - lbSpeed"
    ''' <summary>
    ''' Records the chosen speed index. Under friction condition 0 it opens the friction group with
    ''' the brake checkbox cleared and disabled. There, rolling type 0 leaves the rolling checkbox
    ''' unchecked, and any higher type checks it.
    ''' </summary>
    Private Sub lbSpeed_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbSpeed.SelectedIndexChanged
        If lbSpeed.Items.Count > 0 Then
            If lbSpeed.SelectedIndex <> -1 Then
                i_speedindextomonitor = lbSpeed.SelectedIndex
                If i_friccondition = 0 Then
                    gbFricDLoad.Enabled = True
                    If i_fricdtype = 0 Then 'if it is rolling friction
                        chbRollFricDLoad.Enabled = True
                        chbRollFricDLoad.Checked = False
                        chbBrakeFricDLoad.Checked = False
                        chbBrakeFricDLoad.Enabled = False
                        txtBrakeFricDLoadV.Text = ""
                        txtBrakeFricDLoadV.Enabled = False
                    ElseIf i_fricdtype >= 1 Then
                        chbBrakeFricDLoad.Checked = False
                        chbBrakeFricDLoad.Enabled = False
                        txtBrakeFricDLoadV.Text = ""
                        txtBrakeFricDLoadV.Enabled = False
                        chbRollFricDLoad.Enabled = True
                        chbRollFricDLoad.Checked = True
                    End If
                Else
                    ' Under any friction condition other than 0, choosing a speed is enough to
                    ' allow OK.
                    btnOK.Enabled = True
                End If

            End If
            ' This also enables OK when the list has items but none is selected, as long as the
            ' friction condition is not 0.
            If i_friccondition <> 0 Then btnOK.Enabled = True
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Commits this form's inputs to the shared globals, derives the loading-area size and its
    ''' division grid, marks this form done, and hands control back to frm01NEW.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim d_tempdx As Double = 0
        Dim i_tmp As Integer = 513
        Dim s_file As String = ""
        Dim i As Integer
        Dim d_lf1 As Double = 1.0
        Dim d_lf2 As Double = 1.0

        ' A change of load case clears the done flags and load counts of forms 12, 13 and 14, and
        ' resets tree nodes 1 and 2 to image 0, so results from the old case cannot be reused.
        If iLCASENO <> iLCASENOc Then
            iFRM12DONE = 0
            iFRM12NOOFLOAD = 0
            iFRM13DONE = 0
            iFRM13NOOFLOAD = 0
            iFRM14DONE = 0
            iFRM14NOOFLOAD = 0
            frm01NEW.tvInput.Nodes(1).SelectedImageIndex = 0
            frm01NEW.tvInput.Nodes(1).ImageIndex = 0
            frm01NEW.tvInput.Nodes(2).SelectedImageIndex = 0
            frm01NEW.tvInput.Nodes(2).ImageIndex = 0
        End If
        sLCASE = sLCASEc
        iLCASENO = iLCASENOc

        ' The truck of frm07_3UserLoadVech is committed with this load.
        dAL1 = dAL1c : dAL2 = dAL2c : dH1 = dH1c : dH2 = dH2c : dH3 = dH3c
        dD1 = dD1c : dD2 = dD2c : dD3 = dD3c : dW1 = dW1c : dW2 = dW2c : dSLOPE = dSLOPEc
        dLOADEDRADIUS = dLOADEDRADIUSc : dDRIVEDLC = dDRIVEDLCc : dTRAILERDLC = dTRAILERDLCc
        dSTEERBG = dSTEERBGc : dDRIVEBG = dDRIVEBGc : dTRAILERBG = dTRAILERBGc
        dSTEERPUSHPRESSURE = dSTEERPUSHPRESSUREc : dDRIVEPUSHPRESSURE = dDRIVEPUSHPRESSUREc : dTRAILERPUSHPRESSURE = dTRAILERPUSHPRESSUREc
        sSAXLECONFIG = sSAXLECONFIGc : iSAXLECONFIG = iSAXLECONFIGc : sDAXLECONFIG = sDAXLECONFIGc : iDAXLECONFIG = iDAXLECONFIGc
        sTAXLECONFIG = sTAXLECONFIGc : iTAXLECONFIG = iTAXLECONFIGc
        dSTOPDIST = dSTOPDISTc : dSPEEDATBRAKE = dSPEEDATBRAKEc : iBRAKINGCONDTION = iBRAKINGCONDTIONc
        dDL1 = dDL1c : dTL1 = dTL1c : dDS1 = dDS1c : dTS1 = dTS1c
        iDRIVENOOFTIRES = iDRIVENOOFTIRESc : iTRAILNOOFTIRES = iTRAILNOOFTIRESc
        dSTEERTIRELOAD = dSTEERTIRELOADc : dDRIVETIRELOAD = dDRIVETIRELOADc : dTRAILTIRELOAD = dTRAILTIRELOADc
        dSTEERFBC = dSTEERFBCc : dDRIVEFBC = dDRIVEFBCc : dTRAILFBC = dTRAILFBCc

        ' The selected axle index, its text and its tire load go into GlobVar_frm07_4;
        ' i_tiredataunitype decides which of the two branches below fills the rest.
        GlobVar_frm07_4.iSELAXLE = cbbSelAxle.SelectedIndex
        GlobVar_frm07_4.sSELAXLE = cbbSelAxle.SelectedItem
        GlobVar_frm07_4.dTIRELOAD = d_tireload
        iSELLOADTYPE = i_tiredataunitype
        iFRCORFBC = i_friccondition

        ' The axle's second axle and second tire of the working sketch.
        dimageL2 = 0
        If cbbSelAxle.SelectedIndex = 1 Then
            dimageL1 = dDL1 : dimageS1 = dDS1
        ElseIf cbbSelAxle.SelectedIndex = 2 Then
            dimageL1 = dTL1 : dimageS1 = dTS1
        Else
            dimageL1 = 0 : dimageS1 = 0
        End If

        ' Type 0 is the user-drawn shape: the friction coefficient and the calculated shape
        ' dimensions are stored directly.
        If i_tiredataunitype = 0 Then
            iROLLFRICTYPE = i_fricutype
            If i_friccondition = 0 Then dFC = d_fricur Else dFC = d_fricub
            GlobVar_frm07_4.dTIREPRESSURE = d_tirepressure
            iSELLOADGEO = i_seluserpreloadgeo
            sSELLOADGEO = s_seluserpreloadgeo
            dCIRCALR = d_cirr
            dELLIPSEL = d_elll
            dRECTASPRATIO = d_rectasp
            dRECTCALA = d_recta
            dRECTCALB = d_rectb
            ' Cells of the shape templates: R/9, L/22 and a/18.
            If i_seluserpreloadgeo = 0 Then
                ' Each shape sets the grid step from its main dimension, and half-extents in x and
                ' y on both sides of the centre. For example, a circle with R = 5.642 gives a step
                ' of 0.627 and extents of R on every side; an ellipse with L = 22 gives a step of
                ' 1, 11 along x and 6.6 across y.
                d_tempdx = d_cirr / 9
                dimageXC = d_cirr : dimageXE = d_cirr : dimageYC = d_cirr : dimageYE = d_cirr
            ElseIf i_seluserpreloadgeo = 1 Then
                d_tempdx = d_elll / 22
                dimageXC = d_elll * 0.5 : dimageXE = d_elll * 0.5 : dimageYC = d_elll * 0.5 * 0.6 : dimageYE = d_elll * 0.5 * 0.6
            Else
                d_tempdx = d_recta / 18
                dimageXC = d_recta * 0.5 : dimageXE = d_recta * 0.5 : dimageYC = d_rectb * 0.5 : dimageYE = d_rectb * 0.5
            End If
        Else
            ' The other type takes its contact pressure from database files, chosen through the
            ' tire, device, pressure and speed lists.
            iROLLFRICTYPE = i_fricdtype
            If i_friccondition = 0 Then dFC = d_fricdr Else dFC = d_fricdb
            GlobVar_frm07_4.sTIRETYPE = lbTireType.SelectedItem
            GlobVar_frm07_4.iTIRETYPEINDEX = lbTireType.SelectedIndex
            GlobVar_frm07_4.sMEASDEVICE = lbTireConfig.SelectedItem
            iMEASDEVICEINDEX = lbTireConfig.SelectedIndex
            GlobVar_frm07_4.sTIREPRESSURE = lbTirePressure.SelectedItem
            iTIREPRESSUREINDEX = lbTirePressure.SelectedIndex
            sAVGSPEED = lbSpeed.SelectedItem
            iSPEEDINDEX = lbSpeed.SelectedIndex
            GlobVar_frm07_4.sDATABASENAME = s_database
            GlobVar_frm07_4.sMEASDEVICESDUAL = s_measurementdevice
            GlobVar_frm07_4.sTIRETYPENO = s_tiretypeno
            GlobVar_frm07_4.sTIREPRESSURENO = FunWriteLoadFile.PressureChar(lbTirePressure.SelectedItem)
            GlobVar_frm07_4.sSPEEDNO = FunWriteLoadFile.SpeedChar(lbSpeed.SelectedItem)
            ' The data files of the listed loads next to the tire load; one file when it is listed.
            GlobVar_frm07_4.dTIREINTERMINLOAD = d_tireloadlist(0)
            GlobVar_frm07_4.dTIREINTERMAXLOAD = d_tireloadlist(0)
            ' An exact match uses one file. Otherwise the two neighbouring listed loads bracket
            ' the tire load; for example, a list of 10, 20, 30 with load 25 gives 20 and 30.
            For i = 0 To d_tireloadlist.GetUpperBound(0)
                If d_tireloadlist(i) = d_tireload Then
                    GlobVar_frm07_4.dTIREINTERMINLOAD = d_tireloadlist(i)
                    GlobVar_frm07_4.dTIREINTERMAXLOAD = d_tireloadlist(i)
                    Exit For
                ElseIf i > 0 AndAlso d_tireloadlist(i - 1) < d_tireload And d_tireloadlist(i) > d_tireload Then
                    GlobVar_frm07_4.dTIREINTERMINLOAD = d_tireloadlist(i - 1)
                    GlobVar_frm07_4.dTIREINTERMAXLOAD = d_tireloadlist(i)
                    Exit For
                End If
            Next
            GlobVar_frm07_4.sTIREINTERMINLOADNO = FunWriteLoadFile.LoadCharr(CStr(GlobVar_frm07_4.dTIREINTERMINLOAD), iUNITS)
            GlobVar_frm07_4.sTIREINTERMAXLOADNO = FunWriteLoadFile.LoadCharr(CStr(GlobVar_frm07_4.dTIREINTERMAXLOAD), iUNITS)
            ' The file name joins tire number, device, "_P" plus pressure code, "L" plus load
            ' code, "S" plus speed code, "_" and the database name; the folder and ".txt" make the
            ' full path.
            s_file = s_tiretypeno & s_measurementdevice & "_" & "P" & GlobVar_frm07_4.sTIREPRESSURENO & "L" & GlobVar_frm07_4.sTIREINTERMINLOADNO & "S" & GlobVar_frm07_4.sSPEEDNO & "_" & s_database
            sINTERFILENAME1 = s_file
            GlobVar_frm07_4.sINTERFILENAMEPATH1 = s_dataBaseFolder & "\" & s_file & ".txt"
            ' When both bounds are equal, the second file name and path are blanked; InterReadVar
            ' then gets the first path twice with weights 1.0.
            If GlobVar_frm07_4.dTIREINTERMINLOAD = GlobVar_frm07_4.dTIREINTERMAXLOAD Then
                sINTERFILENAME2 = ""
                GlobVar_frm07_4.sINTERFILENAMEPATH2 = ""
            Else
                s_file = s_tiretypeno & s_measurementdevice & "_" & "P" & GlobVar_frm07_4.sTIREPRESSURENO & "L" & GlobVar_frm07_4.sTIREINTERMAXLOADNO & "S" & GlobVar_frm07_4.sSPEEDNO & "_" & s_database
                sINTERFILENAME2 = s_file
                GlobVar_frm07_4.sINTERFILENAMEPATH2 = s_dataBaseFolder & "\" & s_file & ".txt"
                ' Linear weights sum to 1 and favour the nearer load. With bounds 20 and 30 and a
                ' load of 27, d_lf1 = 0.3 (lower file) and d_lf2 = 0.7 (upper file).
                d_lf1 = (GlobVar_frm07_4.dTIREINTERMAXLOAD - d_tireload) / (GlobVar_frm07_4.dTIREINTERMAXLOAD - GlobVar_frm07_4.dTIREINTERMINLOAD)
                d_lf2 = (d_tireload - GlobVar_frm07_4.dTIREINTERMINLOAD) / (GlobVar_frm07_4.dTIREINTERMAXLOAD - GlobVar_frm07_4.dTIREINTERMINLOAD)
            End If
            ' The measured contact area gives the centre and extents of the working sketch.
            Dim frmLoadFile As New FunWriteLoadFile
            If GlobVar_frm07_4.sINTERFILENAMEPATH2 = "" Then
                frmLoadFile.InterReadVar(GlobVar_frm07_4.sINTERFILENAMEPATH1, GlobVar_frm07_4.sINTERFILENAMEPATH1, 1.0, 1.0, 1.0, 0, 0, iTFUNIT, iTLUNIT, dimageL1, dimageL2, dimageS1, iUNITS)
            Else
                frmLoadFile.InterReadVar(GlobVar_frm07_4.sINTERFILENAMEPATH1, GlobVar_frm07_4.sINTERFILENAMEPATH2, d_lf1, d_lf2, 1.0, 0, 0, iTFUNIT, iTLUNIT, dimageL1, dimageL2, dimageS1, iUNITS)
            End If
            ' In the tire-data branch the grid step is fixed by the unit system rather than
            ' derived from a shape.
            If iUNITS = 0 Then d_tempdx = 0.1968503937007874 Else d_tempdx = 0.005
        End If

        ' Width is both y half-extents plus the extra tire spacing; length is both x half-extents
        ' plus the extra axle lengths.
        dLOADAREAWIDTH = dimageYC + dimageYE + dimageS1
        dLOADAREALENGTH = dimageXC + dimageXE + dimageL1 + dimageL2
        ' One division count serves both directions, so the grid has as many divisions in x as in
        ' y.
        i_tmp = FunWriteLoadFile.NoofFourierAreaDiv(dLOADAREALENGTH, d_tempdx)
        iLOADNOOFDIVX = i_tmp
        iLOADNOOFDIVY = i_tmp
        ' The centre is half of the gridded span plus the area length; for example, 64 divisions
        ' of 0.5 and a length of 20 give (32 + 20) / 2 = 26.
        dLOADINGAREACENTER = (i_tmp * d_tempdx + dLOADAREALENGTH) * 0.5
        dRESDYX = dLOADINGAREACENTER

        ' Only this form is marked done; the other load-entry forms are cleared so that the
        ' committed load case has one source, and the load count grows by one on each OK.
        iFRM05DONE = 0
        iFRM07DONE = 0
        iFRM07_2DONE = 0
        iFRM07_4DONE = 1
        iFRM07_06DONE = 0
        iFRM06DONE = 0
        iFRM07_4NOOFLOAD = iFRM07_4NOOFLOAD + 1
        iFRMLOADFINISH = 1
        iFRMLOADSIGNAL = 1

        ' The project description row and image index 1 on the first input node show that this
        ' load case is set.
        frm01NEW.dgProInfo(1, 3).Value = "Semi-Trailor Truck Including Vehicle Dynamics"
        frm01NEW.tvInput.Nodes(0).Nodes(0).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(0).Nodes(0).ImageIndex = 1

        ' The main form and its four trees are re-enabled before this form is disposed, and
        ' btnRunAnalysis_enabled lets the main form decide whether analysis can run.
        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvResults.Enabled = True
        frm01NEW.tvInput.SelectedNode = Nothing
        frm01NEW.btnRunAnalysis_enabled()

        GC.Collect()
        Me.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Leaves without committing anything from this form. It restores the description row and done
    ''' flags of whichever load case iLCASENO already holds, so the main form shows its prior state.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Unless the committed case is the truck case (4), the truck form's done flag is cleared.
        If iLCASENO <> 4 Then iFRM07_3DONE = 0
        'call specific forms based on iLCASE
        'frm01 button disable & reinvoke frm05 (load case)
        'if none of the vehicle call form 5
        If iLCASENO = 1 Then
            'frm01
            frm01NEW.dgProInfo(1, 3).Value = "Pre-Defined Load Cases"
            iFRM05DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 2 Then
            frm01NEW.dgProInfo(1, 3).Value = "User-Selected  Pre-Defined " & vbNewLine & "Axle/Tire Configuration (Uniform Pressure)"
            iFRM07DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 3 Then 'case 3
            frm01NEW.dgProInfo(1, 3).Value = "User-Selected Tire Configuration and Contact Pressure Distribution from Database"
            iFRM07_1DONE = 1
            iFRM07_2DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 4 Then

            frm01NEW.dgProInfo(1, 3).Value = "Semi-Trailor Truck Including Vehicle Dynamics"
            iFRM07_3DONE = 1
            iFRM07_4DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 5 Then

            frm01NEW.dgProInfo(1, 3).Value = "Special Non-Highway Vehicles"
            iFRM07_05DONE = 1
            iFRM07_06DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 6 Then

            frm01NEW.dgProInfo(1, 3).Value = "User-Input Tire Configuration and Contact Pressure Distribution"
            iFRM06DONE = 1
            iFRM06DONE = 1
            iFRMLOADFINISH = 1
        End If

        'set forms for revisiting

        frm01NEW.Enabled = True
        ' As in btnOK_Click, the main form's trees are re-enabled and the tree selection is
        ' cleared before this form is disposed and closed.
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
    ''' Forwards the event, with the same sender and arguments, to txtTireLoad_TextChanged.
    ''' </summary>
    Private Sub txtTireLoad1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTireLoad1.TextChanged
        txtTireLoad_TextChanged(sender, e)
    End Sub

#Region "Changes in Brake Checkbox"
    ''' <summary>
    ''' While enabled, the checkbox cannot be unchecked: any uncheck is turned back into a check.
    ''' </summary>
    Private Sub chbBrackFriULoad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbBrackFriULoad.CheckedChanged
        If chbBrackFriULoad.Enabled Then
            If chbBrackFriULoad.Checked = False Then
                chbBrackFriULoad.Checked = True
            End If
        End If
        ' Slot 2 of i_monitoru records that the brake choice was seen; OK is enabled only when all
        ' three slots are 1 and iANALYSIS is 0, and disabled otherwise.
        i_monitoru(2) = 1
        If i_monitoru(0) + i_monitoru(1) + i_monitoru(2) = 3 And iANALYSIS = 0 Then btnOK.Enabled = True Else btnOK.Enabled = False
    End Sub

#End Region

#End Region
#End Region


End Class
