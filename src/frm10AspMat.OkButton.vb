' Handles the OK button of the asphalt material dialog by copying the form's inputs into shared
' arrays indexed by material (iASPMATINDEX) and by layer (jLNOINDICATOR), then updating the main
' project form. Radio buttons choose one of four material types: constant moduli (0), dynamic test
' (1), Witczac model (2) or a user table (3). Only the chosen type's branch copies data. Many
' sources are module-level d_/s_/i_ values rather than controls, so they must already hold current
' results when OK is pressed. After storing, the handler marks the layer complete in the main tree
' and summary grid, lists analysis temperatures, re-enables the main form and closes this one.
Imports System.Windows.Forms.DataVisualization.Charting
Imports ZedGraph
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Data.OleDb

Partial Public Class frm10AspMat
    Inherits System.Windows.Forms.Form

#Region " Material Options "
    ''' <summary>
    ''' Text-box values go into numeric arrays through Visual Basic's implicit conversion, so
    ''' non-numeric text raises a conversion exception partway through. Anything already stored by
    ''' then stays stored, and the form does not close.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' The layer thickness is stored per layer rather than per material, so it is kept
        ' whichever material type is chosen.
        dLAYERTHICKNESS(jLNOINDICATOR) = d_layerthick

        '#Region " Asphalt Mix Type "
        ' = All

        If rbLMat.Checked = True Then
            ' iASPMATTYPE holds the material model code, while iTMTYPE only separates constant
            ' moduli (0) from the three viscoelastic options (1). i_UMlevelmeter is set to 1 for
            ' types 0 and 3 and is left unchanged for types 1 and 2.
            iASPMATTYPE(iASPMATINDEX) = 0
            iTMTYPE(jLNOINDICATOR) = 0
            i_UMlevelmeter = 1
        ElseIf rbVMatDTest.Checked = True Then
            iASPMATTYPE(iASPMATINDEX) = 1
            iTMTYPE(jLNOINDICATOR) = 1
        ElseIf rbVMatWModel.Checked = True Then
            iASPMATTYPE(iASPMATINDEX) = 2
            iTMTYPE(jLNOINDICATOR) = 1
        ElseIf rbVMatUser.Checked = True Then
            iASPMATTYPE(iASPMATINDEX) = 3
            iTMTYPE(jLNOINDICATOR) = 1
            i_UMlevelmeter = 1
        End If

        ' The branch tests the stored code rather than the radio buttons. If no button is checked,
        ' whatever code this material already had decides which data is copied.
        If iASPMATTYPE(iASPMATINDEX) = 0 Then
            '#Region " Constant Moduli "
            ' = 0
            dASPLMATE(iASPMATINDEX) = txtLMatE.Text
            dASPLMATDAMP(iASPMATINDEX) = txtLMatDamp.Text

            ' When iANATYPE is 1 the unit weight comes from the text box. Otherwise a fixed
            ' default is chosen by the unit system in iUNITS.
            If iANATYPE = 1 Then
                dMATUNITWEIGHT(jLNOINDICATOR) = txtLMatUW.Text
            ElseIf iUNITS = 0 Then
                dMATUNITWEIGHT(jLNOINDICATOR) = 0.0883833
            Else
                dMATUNITWEIGHT(jLNOINDICATOR) = 24
            End If

            '#Region " Poisson's Ratio "
            ' = 0

            If rbLMatConstPoiss.Checked = True Then
                iASPLMATPOISSTYPE(iASPMATINDEX) = 0
                dASPLMATCONSTPOISS(iASPMATINDEX) = txtLMatConstPoiss.Text
            ElseIf rbLMatModelPoiss.Checked = True Then
                iASPLMATPOISSTYPE(iASPMATINDEX) = 1
                dASPLMATMODELPOISSEQNa(iASPMATINDEX) = txtLMatModelPoissEqna.Text
                dASPLMATMODELPOISSEQNb(iASPMATINDEX) = txtLMatModelPoissEqnb.Text
                ' The model Poisson's ratio stored here is simply the product of the two
                ' coefficients; for example, a = 0.5 and b = 0.7 give 0.35.
                dASPLMATMODELPOISS(iASPMATINDEX) = dASPLMATMODELPOISSEQNa(iASPMATINDEX) * dASPLMATMODELPOISSEQNb(iASPMATINDEX)
            End If

        ElseIf iASPMATTYPE(iASPMATINDEX) = 1 Then
            '#Region " Dynamic Test Viscoelastic Moduli "
            ' = 1

            iASPDTENOOFTEMP(iASPMATINDEX) = i_dtevdnotemp
            iASPDTENOOFFREQ(iASPMATINDEX) = i_dtevdnofreq
            dASPDTEREFTEMP(iASPMATINDEX) = d_vmatdtreftemp

            If iANATYPE = 1 Then
                dMATUNITWEIGHT(jLNOINDICATOR) = txtVMatDTUW.Text
            ElseIf iUNITS = 0 Then
                dMATUNITWEIGHT(jLNOINDICATOR) = 0.0883833
            Else
                dMATUNITWEIGHT(jLNOINDICATOR) = 24
            End If
            If rbVMatDTConstPoiss.Checked = True Then
                dASPDTECONSTPOISS(iASPMATINDEX) = d_vmatdtconstpoiss
                iASPDTPOISSTYPE(iASPMATINDEX) = 0
            ElseIf rbVMatDTModelPoiss.Checked = True Then
                dASPDTEMODELPOISSa(iASPMATINDEX) = d_vmatdtmodelpoissa
                dASPDTEMODELPOISSb(iASPMATINDEX) = d_vmatdtmodelpoissb
                iASPDTPOISSTYPE(iASPMATINDEX) = 1
            ElseIf rbVMatDTFreqPoiss.Checked = True Then
                iASPDTPOISSTYPE(iASPMATINDEX) = 2
                ' Each table is sized to one entry fewer than the grid's column count. For
                ' example, a 6-column grid gives indices 0 to 4, and the loop fills exactly those
                ' five entries from the d_vmatdtfreq arrays.
                ReDim dASPDTFREQFREQ(iASPMATINDEX)(dgFreq.Columns.Count - 2)
                ReDim dASPDTFREQPOISS(iASPMATINDEX)(dgFreq.Columns.Count - 2)
                For ii = 0 To dgFreq.Columns.Count - 2
                    dASPDTFREQFREQ(iASPMATINDEX)(ii) = d_vmatdtfreqfreq(ii)
                    dASPDTFREQPOISS(iASPMATINDEX)(ii) = d_vmatdtfreqpoiss(ii)
                Next
            End If

            If rbVMatDTCostDamp.Checked = True Then
                dASPDTCONSTDAMP(iASPMATINDEX) = d_vmatdtconstdamp
                iASPDTDAMPTYPE(iASPMATINDEX) = 0
            ElseIf rbVMatDTPhaseDamp.Checked = True Then
                iASPDTDAMPTYPE(iASPMATINDEX) = 1
            End If
            ' This replaces the count set at the start of the branch, so the combo box selection
            ' decides how many temperature rows are copied.
            iASPDTENOOFTEMP(iASPMATINDEX) = cbbVMatDTEvDNoTemp.SelectedItem
            For jj = 0 To iASPDTENOOFTEMP(iASPMATINDEX) - 1
                For ii = 0 To iASPDTENOOFFREQ(iASPMATINDEX) - 1
                    ' All temperatures share one frequency list, so it is copied only on the first
                    ' temperature pass. The E* values are copied for every temperature/frequency
                    ' pair.
                    If jj = 0 Then dASPDTEFREQ(iASPMATINDEX, ii) = d_dtevdfreq(ii)
                    dASPDTESTAR(iASPMATINDEX, jj, ii) = d_vmatdtestar(jj)(ii)
                    ' Phase-angle damping is copied only when damping type 1 was chosen. With
                    ' constant damping, any earlier phase-damping values stay in place.
                    If iASPDTDAMPTYPE(iASPMATINDEX) = 1 Then
                        dASPDTEPHASEDAMP(iASPMATINDEX, jj, ii) = d_vmatdtphasedamp(jj)(ii)
                    End If
                Next
                dASPDTETEMP(iASPMATINDEX, jj) = d_dtevdtemp(jj)
            Next

            'Set the Superpave Variables
            If rbVMatDTAsBPSuperBT.Checked = True Then
                ' The number of Superpave rows comes from the combo box. Grid columns 0, 1 and 2
                ' are read into the temperature, G and phase-angle arrays for each of those rows.
                iASPDTSUPERTNOTEMP(iASPMATINDEX) = cbbVMatDTAsBPSuperBTDNoTemp.SelectedItem
                For ii = 0 To CInt(cbbVMatDTAsBPSuperBTDNoTemp.SelectedItem) - 1
                    dASPDTSUPERTTEMP(iASPMATINDEX, ii) = dgVMatDTAsBPSuperBTD.Item(0, ii).Value
                    dASPDTSUPERTG(iASPMATINDEX, ii) = dgVMatDTAsBPSuperBTD.Item(1, ii).Value
                    dASPDTSUPERTPANGLE(iASPMATINDEX, ii) = dgVMatDTAsBPSuperBTD.Item(2, ii).Value
                Next
                dA(iASPMATINDEX) = txtVMatDTAsBPA.Text
                dVTS(iASPMATINDEX) = txtVMatDTAsBPVTS.Text
                ' Binder data types are coded 1 to 5 in the order of these radio buttons. dA and
                ' dVTS are set in every branch, so they always match the chosen binder source.
                iASPDTBINDERDATATYPE(iASPMATINDEX) = 1
            ElseIf rbVMatDTAsBPConvBT.Checked = True Then
                ' The conventional binder grid is read at fixed cells: rows 0 to 5, with column 1
                ' going to the ...T arrays and column 2 to the ...BP arrays.
                dASPDTCONVBTSPT(iASPMATINDEX) = dgVMatDTAsBPCTestD.Item(1, 0).Value
                dASPDTCONVBTSPBP(iASPMATINDEX) = dgVMatDTAsBPCTestD.Item(2, 0).Value
                dASPDTCONVBTAVT(iASPMATINDEX) = dgVMatDTAsBPCTestD.Item(1, 1).Value
                dASPDTCONVBTAVBP(iASPMATINDEX) = dgVMatDTAsBPCTestD.Item(2, 1).Value
                dASPDTCONVBTKVT(iASPMATINDEX) = dgVMatDTAsBPCTestD.Item(1, 2).Value
                dASPDTCONVBTKVBP(iASPMATINDEX) = dgVMatDTAsBPCTestD.Item(2, 2).Value
                dASPDTCONVBTPT(iASPMATINDEX) = dgVMatDTAsBPCTestD.Item(1, 3).Value
                dASPDTCONVBTPBP(iASPMATINDEX) = dgVMatDTAsBPCTestD.Item(2, 3).Value
                dASPDTCONVBTBVT(iASPMATINDEX) = dgVMatDTAsBPCTestD.Item(1, 4).Value
                dASPDTCONVBTBVBP(iASPMATINDEX) = dgVMatDTAsBPCTestD.Item(2, 4).Value
                dASPDTCONVBTSGT(iASPMATINDEX) = dgVMatDTAsBPCTestD.Item(1, 5).Value
                dASPDTCONVBTSGBP(iASPMATINDEX) = dgVMatDTAsBPCTestD.Item(2, 5).Value
                dA(iASPMATINDEX) = txtVMatDTAsBPA.Text
                dVTS(iASPMATINDEX) = txtVMatDTAsBPVTS.Text
                iASPDTBINDERDATATYPE(iASPMATINDEX) = 2

            ElseIf rbVMatDTAsBPSuperBG.Checked = True Then
                sHTEMP(iASPMATINDEX) = s_vmatdtsbghtemp
                sLTEMP(iASPMATINDEX) = s_vmatdtsbgltemp
                iHTEMPINDEX(iASPMATINDEX) = i_vmatdtsbghtempindex
                iLTEMPINDEX(iASPMATINDEX) = i_vmatdtsbgltempindex
                dA(iASPMATINDEX) = d_vmatdtsbga
                dVTS(iASPMATINDEX) = d_vmatdtsbgvts
                iASPDTBINDERDATATYPE(iASPMATINDEX) = 3

            ElseIf rbVMatDTAsBPACG.Checked = True Then
                sCONVBG(iASPMATINDEX) = s_vmatdtacno
                dA(iASPMATINDEX) = d_vmatdtaca
                dVTS(iASPMATINDEX) = d_vmatdtacvts
                iASPDTBINDERDATATYPE(iASPMATINDEX) = 4


            ElseIf rbVMatDTAsBPPenG.Checked = True Then
                sPENG(iASPMATINDEX) = s_vmatdtpenno
                dA(iASPMATINDEX) = d_vmatdtpena
                dVTS(iASPMATINDEX) = d_vmatdtpenvts
                iASPDTBINDERDATATYPE(iASPMATINDEX) = 5

            End If

            'Get the other asp mat properties
            dASPANATEMP(iASPMATINDEX) = txtVMatDTAsGenAnaTemp.Text.ToString()
            ' A zero viscosity is not stored, so the material keeps its previous analysis
            ' viscosity in that case.
            If d_vmatdtanavisc <> 0 Then dASPANAVISCO(iASPMATINDEX) = d_vmatdtanavisc
            ' Exactly 21 points (indices 0 to 20) are copied, so s_restar, s_rdamp, d_anafreq and
            ' each per-material inner array need at least 21 elements.
            For ii = 0 To 20
                dMESTARE(iASPMATINDEX)(ii) = s_restar(ii)
                dMESTAERDAMP(iASPMATINDEX)(ii) = s_rdamp(ii)
                dMESTARANAFREQ(iASPMATINDEX)(ii) = d_anafreq(ii)

                If rbVMatDTFreqPoiss.Checked = True Then
                    ' With the frequency table option, each point's Poisson's ratio comes from
                    ' InterFreqPoiss, which is given the table and that point's analysis
                    ' frequency.
                    dMESTAERPOISS(iASPMATINDEX)(ii) = InterFreqPoiss(d_vmatdtfreqfreq, d_vmatdtfreqpoiss, d_anafreq(ii))
                ElseIf rbVMatDTConstPoiss.Checked = True Then
                    dMESTAERPOISS(iASPMATINDEX)(ii) = dASPDTECONSTPOISS(iASPMATINDEX)
                ElseIf rbVMatDTModelPoiss.Checked = True Then
                    If iUNITS = 0 Then
                        ' The model gives 0.15 + 0.35 / (1 + exp(a + b·E*(14))), which always lies
                        ' between 0.15 and 0.5. For example, a + b·E* = 0 gives 0.15 + 0.175 =
                        ' 0.325. Because it always uses point 14, every one of the 21 points gets
                        ' the same value.
                        dASPDTEMODELPOISS(iASPMATINDEX) = 0.15 + (0.35 / ((1) + Exp(d_vmatdtmodelpoissa + d_vmatdtmodelpoissb * s_restar(14))))
                    Else
                        ' In the other unit system the b·E* term is multiplied by 0.14503773801
                        ' before the same formula is applied.
                        dASPDTEMODELPOISS(iASPMATINDEX) = 0.15 + (0.35 / ((1) + Exp(d_vmatdtmodelpoissa + (0.14503773801 * d_vmatdtmodelpoissb * s_restar(14)))))
                    End If
                    dMESTAERPOISS(iASPMATINDEX)(ii) = dASPDTEMODELPOISS(iASPMATINDEX)
                End If
            Next

            'Save the other properties
            dMESTARALPHA(iASPMATINDEX) = d_alpha
            ' The fit parameters and shift coefficients behind the E* curve are saved per
            ' material, copied unchanged from module-level values.
            dMESTARBETA(iASPMATINDEX) = d_beta
            dMESTARDELTA(iASPMATINDEX) = d_delta
            dMESTARGAMA(iASPMATINDEX) = d_gama
            dMESTARC(iASPMATINDEX) = d_c
            dMESTARSHIFTA(iASPMATINDEX) = d_aaaa
            dMESTARSHIFTB(iASPMATINDEX) = d_bbbb
            dMESTARSHIFTC(iASPMATINDEX) = d_cccc

        ElseIf iASPMATTYPE(iASPMATINDEX) = 2 Then
            '#Region " Witczac Model "
            ' = 2
            '#Region " Parameters "
            ' = 2
            dASPWMAGG34(iASPMATINDEX) = txtVMatWMAG34.Text
            dASPWMAGG38(iASPMATINDEX) = txtVMatWMAG38.Text
            dASPWMAGG4(iASPMATINDEX) = txtVMatWMAG4.Text
            dASPWMAGG200(iASPMATINDEX) = txtVMatWMAG200.Text
            dASPWMVPVBEFF(iASPMATINDEX) = txtVMatWMVPVbeff.Text
            dASPWMVPVA(iASPMATINDEX) = txtVMatWMVPVa.Text

            If iANATYPE = 1 Then
                dMATUNITWEIGHT(jLNOINDICATOR) = txtVMatWMVPUw.Text
            ElseIf iUNITS = 0 Then
                dMATUNITWEIGHT(jLNOINDICATOR) = 0.0883833
            Else
                dMATUNITWEIGHT(jLNOINDICATOR) = 24
            End If

            'Poisson's Ratio
            ' = 2
            If rbVMatWMConstPoiss.Checked = True Then
                dASPWMECONSTPOISS(iASPMATINDEX) = txtVMatWMConstPoiss.Text
                iASPWMPOISSTYPE(iASPMATINDEX) = 0
            ElseIf rbVMatWMPoissModel.Checked = True Then
                dASPWMMODELPOISSa(iASPMATINDEX) = txtVMatWMPoissModela.Text
                dASPWMMODELPOISSb(iASPMATINDEX) = txtVMatWMPoissModelb.Text
                iASPWMPOISSTYPE(iASPMATINDEX) = 1
            ElseIf rbVmatWMFreqPoiss.Checked = True Then
                iASPWMPOISSTYPE(iASPMATINDEX) = 2
                ReDim dASPWMFREQFREQ(iASPMATINDEX)(dgWMFreqPoiss.Columns.Count - 2)
                ReDim dASPWMFREQPOISS(iASPMATINDEX)(dgWMFreqPoiss.Columns.Count - 2)

                For ii = 0 To dgWMFreqPoiss.Columns.Count - 2
                    dASPWMFREQFREQ(iASPMATINDEX)(ii) = d_vmatwmfreqfreq(ii)
                    dASPWMFREQPOISS(iASPMATINDEX)(ii) = d_vmatwmfreqpoiss(ii)
                Next

            End If
            ' A single constant damping value is stored for the Witczac branch and is used for all
            ' 21 points below.
            dASPWMCONSTDAMP(iASPMATINDEX) = txtVMatWMDamp.Text
            'Set the Superpave Variables
            If rbVMatWMAsBPSuperBT.Checked = True Then
                iASPWMSUPERTNOTEMP(iASPMATINDEX) = cbbVMatWMAsBPSuperBTDNoTemp.SelectedItem
                For ii = 0 To CInt(cbbVMatWMAsBPSuperBTDNoTemp.SelectedItem) - 1
                    dASPWMSUPERTTEMP(iASPMATINDEX, ii) = dgVMatWMAsBPSuperBTD.Item(0, ii).Value
                    dASPWMSUPERTG(iASPMATINDEX, ii) = dgVMatWMAsBPSuperBTD.Item(1, ii).Value
                    dASPWMSUPERTPANGLE(iASPMATINDEX, ii) = dgVMatWMAsBPSuperBTD.Item(2, ii).Value
                Next
                iASPWMBINDERDATATYPE(iASPMATINDEX) = 1
                dA(iASPMATINDEX) = txtVMatWMAsBPA.Text
                dVTS(iASPMATINDEX) = txtVMatWMAsBPVTS.Text

            ElseIf rbVMatWMAsBPConvBT.Checked = True Then
                dASPWMCONVBTSPT(iASPMATINDEX) = dgVMatWMAsBPCTestD.Item(1, 0).Value
                dASPWMCONVBTSPBP(iASPMATINDEX) = dgVMatWMAsBPCTestD.Item(2, 0).Value
                dASPWMCONVBTAVT(iASPMATINDEX) = dgVMatWMAsBPCTestD.Item(1, 1).Value
                dASPWMCONVBTAVBP(iASPMATINDEX) = dgVMatWMAsBPCTestD.Item(2, 1).Value
                dASPWMCONVBTKVT(iASPMATINDEX) = dgVMatWMAsBPCTestD.Item(1, 2).Value
                dASPWMCONVBTKVBP(iASPMATINDEX) = dgVMatWMAsBPCTestD.Item(2, 2).Value
                dASPWMCONVBTPT(iASPMATINDEX) = dgVMatWMAsBPCTestD.Item(1, 3).Value
                dASPWMCONVBTPBP(iASPMATINDEX) = dgVMatWMAsBPCTestD.Item(2, 3).Value
                dASPWMCONVBTBVT(iASPMATINDEX) = dgVMatWMAsBPCTestD.Item(1, 4).Value
                dASPWMCONVBTBVBP(iASPMATINDEX) = dgVMatWMAsBPCTestD.Item(2, 4).Value
                dASPWMCONVBTSGT(iASPMATINDEX) = dgVMatWMAsBPCTestD.Item(1, 5).Value
                dASPWMCONVBTSGBP(iASPMATINDEX) = dgVMatWMAsBPCTestD.Item(2, 5).Value
                dA(iASPMATINDEX) = txtVMatWMAsBPA.Text
                dVTS(iASPMATINDEX) = txtVMatWMAsBPVTS.Text
                iASPWMBINDERDATATYPE(iASPMATINDEX) = 2
            ElseIf rbVMatWMAsBPSuperBG.Checked = True Then

                sWMHTEMP(iASPMATINDEX) = s_vmatwmsbghtemp
                sWMLTEMP(iASPMATINDEX) = s_vmatwmsbgltemp
                iWMHTEMPINDEX(iASPMATINDEX) = i_vmatwmsbghtempindex
                iWMLTEMPINDEX(iASPMATINDEX) = i_vmatwmsbgltempindex
                ' A and VTS are looked up in the jagged d_a and d_vts tables, using the chosen
                ' high-temperature index and then the low-temperature index.
                dA(iASPMATINDEX) = d_a(i_vmatwmsbghtempindex)(i_vmatwmsbgltempindex)
                dVTS(iASPMATINDEX) = d_vts(i_vmatwmsbghtempindex)(i_vmatwmsbgltempindex)
                iASPWMBINDERDATATYPE(iASPMATINDEX) = 3

            ElseIf rbVMatWMAsBPACG.Checked = True Then
                sWMCONVBG(iASPMATINDEX) = s_vmatwmacno
                dA(iASPMATINDEX) = d_vmatwmaca
                dVTS(iASPMATINDEX) = d_vmatwmacvts
                iASPWMBINDERDATATYPE(iASPMATINDEX) = 4

            ElseIf rbVMatWMAsBPPenG.Checked = True Then
                sWMPENG(iASPMATINDEX) = s_vmatwmpenno
                dA(iASPMATINDEX) = d_vmatwmpena
                dVTS(iASPMATINDEX) = d_vmatwmpenvts
                iASPWMBINDERDATATYPE(iASPMATINDEX) = 5

            End If
            dWMASPANATEMP(iASPMATINDEX) = txtVMatWMAsGenAnaTemp.Text.ToString()
            ' The viscosity is stored only when the text is numeric and greater than zero, so the
            ' numeric check keeps the comparison from failing on text. Otherwise the earlier value
            ' is kept.
            If IsNumeric(txtVMatWMAsGenAnaVisco.Text) = True Then
                If txtVMatWMAsGenAnaVisco.Text > 0 Then
                    dWMASPANAVISCO(iASPMATINDEX) = txtVMatWMAsGenAnaVisco.Text.ToString()
                End If
            End If

            ' The Witczac branch fills the same dMESTAR arrays as the dynamic-test branch, using
            ' the 21-point d_westar and d_wfreq results, so the code that reads them later sees
            ' one layout.
            For ii = 0 To 20
                dMESTARE(iASPMATINDEX)(ii) = d_westar(ii)
                dMESTARANAFREQ(iASPMATINDEX)(ii) = d_wfreq(ii)
                dMESTAERDAMP(iASPMATINDEX)(ii) = dASPWMCONSTDAMP(iASPMATINDEX)
                If rbVmatWMFreqPoiss.Checked = True Then
                    dMESTAERPOISS(iASPMATINDEX)(ii) = InterFreqPoiss(d_vmatwmfreqfreq, d_vmatwmfreqpoiss, d_wfreq(ii))
                ElseIf rbVMatWMConstPoiss.Checked = True Then
                    dMESTAERPOISS(iASPMATINDEX)(ii) = dASPWMECONSTPOISS(iASPMATINDEX)
                ElseIf rbVMatWMPoissModel.Checked = True Then
                    If iUNITS = 0 Then
                        ' This is the same bounded Poisson model as in the dynamic-test branch,
                        ' evaluated at d_westar(14), with the same unit scaling in the other unit
                        ' system.
                        dASPWMMODELPOISS(iASPMATINDEX) = 0.15 + (0.35 / ((1) + Exp(d_vmatwmmodelpoissa + d_vmatwmmodelpoissb * d_westar(14))))
                    Else
                        dASPWMMODELPOISS(iASPMATINDEX) = 0.15 + (0.35 / ((1) + Exp(d_vmatwmmodelpoissa + (0.14503773801 * d_vmatwmmodelpoissb * d_westar(14)))))
                    End If
                    dMESTAERPOISS(iASPMATINDEX)(ii) = dASPWMMODELPOISS(iASPMATINDEX)
                End If
            Next
        ElseIf iASPMATTYPE(iASPMATINDEX) = 3 Then
            '#Region " User Defined Modulus "
            ' = 3
            If iANATYPE = 1 Then
                dMATUNITWEIGHT(jLNOINDICATOR) = txtUserMatUW.Text
            ElseIf iUNITS = 0 Then
                dMATUNITWEIGHT(jLNOINDICATOR) = 0.0883833
            Else
                dMATUNITWEIGHT(jLNOINDICATOR) = 24
            End If

            ' The number of user-table entries is taken directly from the grid's row count.
            iASPUMNO(iASPMATINDEX) = dgVMatUser.Rows.Count

            ' The outer arrays keep one entry for every asphalt material, so the other materials'
            ' tables stay. Each inner array gets iASPUMNO + 1 slots, and the loop fills one fewer.
            ReDim Preserve dASPUMFREQ(iNOOFASPMAT - 1)
            ReDim Preserve dASPUMFREQ(iASPMATINDEX)(iASPUMNO(iASPMATINDEX))
            ReDim Preserve dASPUMESTAR(iNOOFASPMAT - 1)
            ReDim Preserve dASPUMESTAR(iASPMATINDEX)(iASPUMNO(iASPMATINDEX))
            ReDim Preserve dASPUMPOISS(iNOOFASPMAT - 1)
            ReDim Preserve dASPUMPOISS(iASPMATINDEX)(iASPUMNO(iASPMATINDEX))
            ReDim Preserve dASPUMDAMP(iNOOFASPMAT - 1)
            ReDim Preserve dASPUMDAMP(iASPMATINDEX)(iASPUMNO(iASPMATINDEX))

            ' The loop copies iASPUMNO entries from the d_vmatuser arrays, so each of those arrays
            ' must hold at least that many values.
            For ii = 0 To iASPUMNO(iASPMATINDEX) - 1

                dASPUMFREQ(iASPMATINDEX)(ii) = d_vmatuserfreq(ii)
                dASPUMESTAR(iASPMATINDEX)(ii) = d_vmatuserestar(ii)
                dASPUMPOISS(iASPMATINDEX)(ii) = d_vmatuserpoiss(ii)
                dASPUMDAMP(iASPMATINDEX)(ii) = d_vmatuserdamp(ii)

            Next ii
        End If

        '#Region " Material Summary Table "
        ' = All

        Dim j As New Integer
        j = 0
        ' Summary rows for layers start at grid row 5; for example, layer index 2 writes "Layer 3"
        ' into row 7, with the thickness and length unit in column 1.
        frm01NEW.dgProInfo.Item(0, 5 + jLNOINDICATOR).Value = "Layer " & jLNOINDICATOR + 1
        frm01NEW.dgProInfo.Item(1, 5 + jLNOINDICATOR).Value = " Asphalt ( " & d_layerthick & " " & sLENGTHUNIT & " )"
        ' Image index 1 marks a layer node as fully specified in the input tree.
        frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(jLNOINDICATOR).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(jLNOINDICATOR).ImageIndex = 1

        ' The parent node is marked complete only when every layer node shows image 1. For
        ' example, with 4 layers and 3 marked, the parent is left unchanged; nothing here ever
        ' clears its mark.
        Dim indicator As Integer = 0 'Determine if All the layers were fully specified
        For layerno = 0 To iNLAYERS - 1
            If frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(layerno).ImageIndex = 1 Then indicator += 1
        Next
        If indicator = iNLAYERS Then
            frm01NEW.tvInput.Nodes(0).Nodes(3).SelectedImageIndex = 1
            frm01NEW.tvInput.Nodes(0).Nodes(3).ImageIndex = 1
        End If

        ' The done flag decides whether this material's analysis temperature is listed below. The
        ' load counter goes up on every OK, including repeated edits of the same material.
        iFRM10DONE(iASPMATINDEX) = 1

        iFRM10NOOFLOAD(iASPMATINDEX) = iFRM10NOOFLOAD(iASPMATINDEX) + 1
        ' A header row is written at 5 + iNLAYERS. Entries for completed type 1 and type 2
        ' materials follow from 6 + iNLAYERS, with j packing them into consecutive rows; for
        ' example, with 3 layers the first entry lands in row 9. Types 0 and 3 get no row, and the
        ' label uses the material index plus one.
        For ii = 0 To iNOOFASPMAT - 1
            If iASPMATTYPE(ii) = 1 Then
                If iFRM10DONE(ii) = 1 Then
                    frm01NEW.dgProInfo.Item(0, 5 + iNLAYERS).Value = "Analysis Temperature"
                    frm01NEW.dgProInfo.Item(0, 6 + iNLAYERS + j).Value = "Layer " & ii + 1
                    frm01NEW.dgProInfo.Item(1, 6 + iNLAYERS + j).Value = dASPANATEMP(ii) & " " & sTEMPUNIT
                    j = j + 1
                End If
            ElseIf iASPMATTYPE(ii) = 2 Then
                If iFRM10DONE(ii) = 1 Then
                    frm01NEW.dgProInfo.Item(0, 5 + iNLAYERS).Value = "Analysis Temperature"
                    frm01NEW.dgProInfo.Item(0, 6 + iNLAYERS + j).Value = "Layer " & ii + 1
                    frm01NEW.dgProInfo.Item(1, 6 + iNLAYERS + j).Value = dWMASPANATEMP(ii) & " " & sTEMPUNIT
                    j = j + 1
                End If
            End If
        Next

        frm01NEW.dgProInfo.Refresh()

        ' The main form and its four trees are re-enabled, and the input tree selection is
        ' cleared, so no layer node stays selected after the dialog closes.
        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvResults.Enabled = True
        frm01NEW.tvInput.SelectedNode = Nothing
        ' A full garbage collection is forced, and the code waits for pending finalizers before
        ' this form is disposed and closed.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Dispose()
        Me.Close()
    End Sub

#End Region


End Class
