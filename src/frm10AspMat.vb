' Sets up the layer-properties dialog for an asphalt material and, when the material was saved
' before, loads it back for editing. The Load handler freezes the main window, fills unit labels
' and the layer thickness, and builds the empty grids. It also holds the A and VTS tables by
' binder grade. If a stored record exists for iASPMATINDEX, the shared global arrays are copied
' into this form's private fields in one of four branches chosen by the stored material type (0 to
' 3). Only after that is a material option checked, so that filling the boxes reads the restored
' fields. For type 1, the fitted master-curve parameters are then shown and the curve is drawn.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm10AspMat
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    '==================================================================================================
    '      Input Required
    Private n As Integer
    Private nn, nnn As Integer

    '==================================================================================================
    'Read from dr_flexpavestr data row of layer table
    '-For Layer Codes for Each Material
    Private a As Integer

    '-For AC Grad Codes for Each Material
    Private b As Integer


    '-For Penetration Codes for fine and coarse For each Material
    Private c As Integer

    '-For temp cbrat codes for fine and coarse for each material
    Private d As Integer

    '-For Layer Thickness for Each Material
    Private f As Integer


    '-For UnitWeight Codes for Each Material
    Private g As Integer

    '-For Reference Temperature Codes for Each Material
    Private h As Integer

    Private k As Integer

    '--------------------------------------------------

    'for LMat
    Private d_lmatuw, d_lmate, d_lmatpoiss, d_lmatdamp As Double
    Private d_lmatpoissa, d_lmatpoissb, d_lmatcalpoiss As Double
    Private i_lmatpoisstype As Integer

    'for VMatDt Astarphase
    Private d_a()() As Double
    ''' <summary>
    ''' Has the same jagged shape as d_a, so d_a(r)(c) and d_vts(r)(c) always describe the same
    ''' grade pair.
    ''' </summary>
    Private d_vts()() As Double

    '------------------------------------
    Private d_vmatdtreftemp As Double

    '-------------------------------------------------
    Private d_vmatdtconstdamp As Double
    ''' <summary>
    ''' A value of 2 here means Poisson's ratio is given as a frequency table; on load that case
    ''' copies the table and sets its column count.
    ''' </summary>
    Private i_vmatdtdamptype As Integer
    Private i_vmatdtpoisstype As Integer
    Private d_vmatdtconstpoiss As Double
    Private d_vmatdtmodelpoissb As Double
    Private d_vmatdtmodelpoissa As Double
    Private d_vmatdtmodelpoiss As Double
    ''' <summary>
    ''' Selects which binder input set is restored on load (1 to 5). Only options 1 and 2 bring back
    ''' A and VTS; options 3 to 5 restore grade strings or list indexes only.
    ''' </summary>
    Private i_vmatdtasbptype As Integer
    '----------------------------------
    'A10AspMSpssbAcVtsStep1
    Private i_vmatdt_supertest_nooftemp As Integer
    Private d_vmatdt_supertest_a As Double
    Private d_vmatdt_supertest_vts As Double

    '----------------------------------
    'A10AspMCbbVtsStep1

    Private d_cbta As Double
    Private d_cbtvts As Double

    'A10AspMCbbVtsStep2
    Private s_vmatdtsbghtemp As String
    Private s_vmatdtsbgltemp As String
    Private i_vmatdtsbghtemppreindex As Integer
    Private i_vmatdtsbgltemppreindex As Integer
    Private i_vmatdtsbghtempindex As Integer
    Private i_vmatdtsbgltempindex As Integer
    Private d_vmatdtsbga As Double
    Private d_vmatdtsbgvts As Double
    '------------------------------------------
    'A10AspMPenVts
    Private d_aacpen As Double

    Private d_vtsacpen As Double
    Private d_vmatdtaca As Double
    Private d_vmatdtacvts As Double

    Private d_vmatdtpena As Double
    Private d_vmatdtpenvts As Double
    Private d_vmatdta, d_vmatdtvts As Double


    'A10AspMSolEqn
    ''' <summary>
    ''' All eight are Doubles that start at 0.0. As form fields they keep their last stored values
    ''' between solves until overwritten, so a solve that stops early leaves stale or zero values in
    ''' the fields it did not reach.
    ''' </summary>
    Private d_alpha As Double
    Private d_delta As Double
    Private d_gama As Double
    Private d_beta As Double
    Private d_c As Double


    Private i_mon_vmatdtestattempt As Integer
    Private i_mon_vmatdtestatfreqt As Integer


    Private i_mon_vmatdtsbtt As Integer
    Private i_mon_vmatdtcbtt As Integer

    '-----------------------------------------------------------------------------------------
    'for A10AspMatWModel
    Private d_vmatwmagg34, d_vmatwmagg38, d_vmatwmagg4, d_vmatwmagg200 As Double
    ''' <summary>
    ''' i_vmatwmpoisstype is declared As Double in this list. On load it is compared with 2, the
    ''' code for a frequency table.
    ''' </summary>
    Private d_vmatwmvbeff, d_vmatwmva, d_vmatwmuw, i_vmatwmpoisstype As Double

    Private d_vmatwmconstpoiss, d_vmatwmmodelpoissa, d_vmatwmmodelpoissb, d_vmatwmconstdamp As Double
    Private i_vmatwmsbtnooftemp As Integer
    Private d_vmatwmsbta, d_vmatwmsbtvts As Double
    Private d_wmcbta As Double
    Private d_wmcbtvts As Double
    '----------------------------------------------------------
    'A10AspMWMASBPSBG
    Private s_vmatwmsbghtemp, s_vmatwmsbgltemp As String
    ''' <summary>
    ''' Positions of the chosen high and low temperatures in their lists, restored together with the
    ''' matching text in s_vmatwmsbghtemp and s_vmatwmsbgltemp.
    ''' </summary>
    Private i_vmatwmsbghtempindex, i_vmatwmsbgltempindex As Integer
    Private d_vmatwmsbga, d_vmatwmsbgvts, d_wa, d_wvts As Double
    '------------------------------------------------------------------------------
    'A10AspMWMAsBPPenG
    Private d_vmatwmacno As Double
    Private s_vmatwmacno As String
    Private d_vmatwmaca, d_vmatwmacvts As Double

    Private d_vmatwmpenno As Double
    Private s_vmatwmpenno As String
    Private d_vmatwmpena, d_vmatwmpenvts As Double
    Private d_vmatwmanatemp As Double

    'A10AspMWMSolEqn

    Private s_degree As String
    Private s_ustemp As String
    Private s_sitemp As String

    Private pgval As Integer

    Private i_mon_vmatwmsbtt As Integer

    Private i_mon_vmatwmcbtt As Integer

    'for VmatUser
    Private i_vmatusernoofrows As Integer
    ''' <summary>
    ''' Each of the four user arrays holds one entry per table row, i_vmatusernoofrows in all; Load
    ''' resizes all of them together.
    ''' </summary>
    Private d_vmatuserfreq() As Double
    Private d_vmatuserestar() As Double
    Private d_vmatuserpoiss() As Double
    Private d_vmatuserdamp() As Double
    Private d_vmatuseruweight As Double
    ''' <summary>
    ''' Jagged array of flags with one inner array per user row; Load gives each inner array four
    ''' slots, indexes 0 to 3.
    ''' </summary>
    Private i_mon_vmatusertable()() As Integer
    Private i_mon_vmatuseruw As Integer
    Private i_mon_vmatusertotal As Integer

    ''' <summary>
    ''' Runs once when the dialog opens. It prepares the controls first, then restores any saved
    ''' material, and marks loading as complete only as the last step.
    ''' </summary>
    Private Sub frm10AspMat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This local k hides the form field k, so uses of k inside this handler never change the
        ' field.
        Dim k, ii, jj As Integer
        ' The main window waits while this dialog is open; OK and Cancel enable it again.
        Me.BringToFront()
        frm01NEW.Enabled = False
        frm01NEW.tvInput.Enabled = False
        frm01NEW.tvProject.Enabled = False
        frm01NEW.tvProInfo.Enabled = False
        frm01NEW.tvResults.Enabled = False
        ' Highlights the tree node for the layer being edited, found under the fourth child of the
        ' input tree's root.
        frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(jLNOINDICATOR).BackColor = Color.FromKnownColor(KnownColor.Highlight)

        ' jLNOINDICATOR is zero-based, so layer index 0 is titled "Layer 1".
        Me.Text = "Layer Properties - Layer " & jLNOINDICATOR + 1
        lblMatLaThickU.Text = sLENGTHUNIT
        txtLAYERTHICK.Text = dLAYERTHICKNESS(jLNOINDICATOR)
        s_ustemp = "°F"
        s_sitemp = "°C"
        lblVMatDTEvDRefTempU.Text = sTEMPUNIT
        lblVMatDTAsGenAnaTempU.Text = sTEMPUNIT
        lblVMatWMAsGenAnaTempU.Text = sTEMPUNIT
        lblVMatDTAsBPSuperGHTU.Text = "°C"
        lblVMatDTAsBPSuperGLTU.Text = "°C"
        lblVMatWMAsBPSuperGHTU.Text = "°C"
        lblVMatWMAsBPSuperGLTU.Text = "°C"
        h = 1
        btnOK.Enabled = False
        ' Unit weight is asked for a dynamic analysis only; otherwise it counts as given.
        If iANATYPE <> 1 Then
            n_lmatuw = 1
            i_mon_vmatdtuw = 1
            i_mon_vmatwmuw = 1
        End If

        ' A and VTS of the RTFO-aged binder by Superpave grade: one row a high temperature (46 to
        ' 82), one entry a low temperature in the order the low-temperature list offers them.
        d_a = New Double()() {New Double() {11.504, 10.101, 8.755}, _
            New Double() {13.386, 13.305, 12.755, 11.84, 10.707, 9.496, 8.31}, _
            New Double() {12.409, 12.316, 11.787, 11.01, 10.035, 8.976}, _
            New Double() {11.432, 11.066, 10.98, 10.312, 9.461, 8.524}, _
            New Double() {10.69, 10.641, 10.299, 9.715, 8.965, 8.129}, _
            New Double() {10.059, 10.015, 9.715, 9.2, 8.532}, _
            New Double() {9.514, 9.475, 9.209, 8.75, 8.151}}
        d_vts = New Double()() {New Double() {-3.901, -3.393, -2.905}, _
            New Double() {-4.57, -4.541, -4.342, -4.012, -3.602, -3.164, -2.736}, _
            New Double() {-4.206, -4.172, -3.981, -3.701, -3.35, -2.968}, _
            New Double() {-3.842, -3.71, -3.68, -3.44, -3.134, -2.798}, _
            New Double() {-3.566, -3.549, -3.426, -3.217, -2.948, -2.648}, _
            New Double() {-3.331, -3.315, -3.208, -3.024, -2.785}, _
            New Double() {-3.128, -3.114, -3.019, -2.856, -2.642}}

        ' Header rows 0 and 1 (title, frequencies) and one row a temperature; the number boxes
        ' add or remove rows and columns from here.
        dgVMatDTEStar.Rows.Add(i_dtevdnotemp + 2)
        dgVMatDTPhaseDamp.Rows.Add(i_dtevdnotemp + 2)
        ' Runs to i_dtevdnotemp + 1 so that the two header rows and every temperature row all get
        ' height 25.
        For ii = 0 To i_dtevdnotemp + 1
            dgVMatDTEStar.Rows(ii).Height = 25
            dgVMatDTPhaseDamp.Rows(ii).Height = 25
        Next
        ' Poisson's ratio against frequency: a label column and three frequencies.
        For Each dg As DataGridView In New DataGridView() {dgFreq, dgWMFreqPoiss}
            For ii = 1 To 4
                dg.Columns.Add("Col" & ii, "col" & ii)
                ' Each of the four columns starts 50 wide; column 0 is widened to 125 after the
                ' loop.
                dg.Columns(ii - 1).Width = 50
            Next
            dg.Columns(0).Width = 125
            dg.Columns(0).ReadOnly = True
            dg.Rows.Add(2)
            dg.Rows(0).Height = 25
            dg.Rows(1).Height = 25
            ' 125 + 3 × 50 = 275 pixels of columns and two 25-pixel rows fit inside 278 × 53 with
            ' a few pixels to spare.
            dg.Width = 278
            dg.Height = 53
        Next
        ' Fit and shift parameter tables of the master curve.
        dgEstarEqn.Rows.Add(5)
        ' Column 0 holds only the symbol; the fitted value for each row goes into column 1, in the
        ' same row order α, β, δ, γ, c.
        dgEstarEqn.Item(0, 0).Value = "α"
        dgEstarEqn.Item(0, 1).Value = "β"
        dgEstarEqn.Item(0, 2).Value = "δ"
        dgEstarEqn.Item(0, 3).Value = "γ"
        dgEstarEqn.Item(0, 4).Value = "c"
        dgEstarShift.Rows.Add(3)
        dgEstarShift.Item(0, 0).Value = "a"
        dgEstarShift.Item(0, 1).Value = "b"
        dgEstarShift.Item(0, 2).Value = "c"
        ' Both Superpave test tables default to three temperature rows; a restored record replaces
        ' these counts.
        i_vmatdt_supertest_nooftemp = 3
        i_vmatwmsbtnooftemp = 3

        k = iASPMATINDEX
        ' Saved data is restored only when the count stored for this material index is positive;
        ' otherwise every field keeps its default.
        If iFRM10NOOFLOAD(k) > 0 Then
            ' The stored material is brought back into the form's own fields (the reverse of OK);
            ' checking its option below fills the boxes from them.
            If iASPMATTYPE(k) = 0 Then
                d_lmate = dASPLMATE(k)
                d_lmatdamp = dASPLMATDAMP(k)
                d_lmatuw = dMATUNITWEIGHT(jLNOINDICATOR)
                i_lmatpoisstype = iASPLMATPOISSTYPE(k)
                d_lmatpoiss = dASPLMATCONSTPOISS(k)
                d_lmatpoissa = dASPLMATMODELPOISSEQNa(k)
                d_lmatpoissb = dASPLMATMODELPOISSEQNb(k)
            ElseIf iASPMATTYPE(k) = 1 Then
                i_aspVMattype = 0
                i_dtevdnotemp = iASPDTENOOFTEMP(k)
                i_dtevdnofreq = iASPDTENOOFFREQ(k)
                d_vmatdtreftemp = dASPDTEREFTEMP(k)
                ' The arrays are sized from the restored counts before they are filled; with a
                ' count of 0, ReDim(-1) gives an empty array.
                ReDim d_dtevdfreq(i_dtevdnofreq - 1)
                ReDim d_dtevdtemp(i_dtevdnotemp - 1)
                ReDim d_vmatdtestar(i_dtevdnotemp - 1)
                ReDim d_vmatdtphasedamp(i_dtevdnotemp - 1)
                ReDim i_mon_vmatdtestar(i_dtevdnotemp - 1)
                ReDim i_mon_vmatdtpdamp(i_dtevdnotemp - 1)
                ReDim i_mon_vmatdtestattemp(i_dtevdnotemp - 1)
                ReDim i_mon_vmatdtestatfreq(i_dtevdnofreq - 1)
                For jj = 0 To i_dtevdnotemp - 1
                    ' Each temperature gets its own inner row, one slot per frequency, so the
                    ' stored (k, temperature, frequency) triples map to (jj)(ii).
                    ReDim d_vmatdtestar(jj)(i_dtevdnofreq - 1)
                    ReDim d_vmatdtphasedamp(jj)(i_dtevdnofreq - 1)
                    ReDim i_mon_vmatdtestar(jj)(i_dtevdnofreq - 1)
                    ReDim i_mon_vmatdtpdamp(jj)(i_dtevdnofreq - 1)
                    d_dtevdtemp(jj) = dASPDTETEMP(k, jj)
                    For ii = 0 To i_dtevdnofreq - 1
                        d_dtevdfreq(ii) = dASPDTEFREQ(k, ii)
                        d_vmatdtestar(jj)(ii) = dASPDTESTAR(k, jj, ii)
                        d_vmatdtphasedamp(jj)(ii) = dASPDTEPHASEDAMP(k, jj, ii)
                    Next
                Next
                d_vmatdtuw = dMATUNITWEIGHT(jLNOINDICATOR)
                i_vmatdtpoisstype = iASPDTPOISSTYPE(k)
                d_vmatdtconstpoiss = dASPDTECONSTPOISS(k)
                d_vmatdtmodelpoissa = dASPDTEMODELPOISSa(k)
                d_vmatdtmodelpoissb = dASPDTEMODELPOISSb(k)
                If i_vmatdtpoisstype = 2 Then
                    ' Clone gives the form its own copy of the frequency table, so edits made in
                    ' the dialog do not change the stored arrays until they are saved.
                    d_vmatdtfreqfreq = dASPDTFREQFREQ(k).Clone()
                    d_vmatdtfreqpoiss = dASPDTFREQPOISS(k).Clone()
                    ' The column count adds one for the label column. For example, three stored
                    ' frequencies give 4 columns, which matches the grids built above.
                    i_vmatdtfreqnoofcol = d_vmatdtfreqfreq.Length + 1
                End If
                i_vmatdtdamptype = iASPDTDAMPTYPE(k)
                d_vmatdtconstdamp = dASPDTCONSTDAMP(k)
                i_vmatdtasbptype = iASPDTBINDERDATATYPE(k)
                If i_vmatdtasbptype = 1 Then
                    i_vmatdt_supertest_nooftemp = iASPDTSUPERTNOTEMP(k)
                    ReDim d_vmatdt_supertest_temp(i_vmatdt_supertest_nooftemp - 1)
                    ReDim d_vmatdt_supertest_g(i_vmatdt_supertest_nooftemp - 1)
                    ReDim d_vmatdt_supertest_pangle(i_vmatdt_supertest_nooftemp - 1)
                    For ii = 0 To i_vmatdt_supertest_nooftemp - 1
                        d_vmatdt_supertest_temp(ii) = dASPDTSUPERTTEMP(k, ii)
                        d_vmatdt_supertest_g(ii) = dASPDTSUPERTG(k, ii)
                        d_vmatdt_supertest_pangle(ii) = dASPDTSUPERTPANGLE(k, ii)
                    Next
                    ' The same dA and dVTS arrays supply A and VTS for the saved binder input
                    ' whichever option produced them.
                    d_vmatdt_supertest_a = dA(k)
                    d_vmatdt_supertest_vts = dVTS(k)
                ElseIf i_vmatdtasbptype = 2 Then
                    ' The five temperatures and five viscosities are kept in the same order, so
                    ' index i of one array pairs with index i of the other.
                    d_vmatdttempcbt = New Double() {dASPDTCONVBTSPT(k), dASPDTCONVBTAVT(k), dASPDTCONVBTKVT(k), dASPDTCONVBTPT(k), dASPDTCONVBTBVT(k)}
                    d_vmatdtviscbt = New Double() {dASPDTCONVBTSPBP(k), dASPDTCONVBTAVBP(k), dASPDTCONVBTKVBP(k), dASPDTCONVBTPBP(k), dASPDTCONVBTBVBP(k)}
                    d_vmatdtcbtgrat = dASPDTCONVBTSGT(k)
                    d_vmatdtcbtgra = dASPDTCONVBTSGBP(k)
                    d_cbta = dA(k)
                    d_cbtvts = dVTS(k)
                ElseIf i_vmatdtasbptype = 3 Then
                    s_vmatdtsbghtemp = sHTEMP(k)
                    s_vmatdtsbgltemp = sLTEMP(k)
                    i_vmatdtsbghtempindex = iHTEMPINDEX(k)
                    i_vmatdtsbgltempindex = iLTEMPINDEX(k)
                ElseIf i_vmatdtasbptype = 4 Then
                    s_vmatdtacno = sCONVBG(k)
                ElseIf i_vmatdtasbptype = 5 Then
                    s_vmatdtpenno = sPENG(k)
                End If
                d_vmatdtanatemp = dASPANATEMP(k)
                d_vmatdtanavisc = dASPANAVISCO(k)
                ' The fitted master curve comes back with its parameters; the reduced frequencies
                ' are the stored analysis frequencies shifted back from the analysis temperature.
                d_delta = dMESTARDELTA(k)
                d_alpha = dMESTARALPHA(k)
                d_gama = dMESTARGAMA(k)
                d_beta = dMESTARBETA(k)
                d_c = dMESTARC(k)
                d_aaaa = dMESTARSHIFTA(k)
                d_bbbb = dMESTARSHIFTB(k)
                d_cccc = dMESTARSHIFTC(k)
                For ii = 0 To 20
                    s_restar(ii) = dMESTARE(k)(ii)
                    s_rdamp(ii) = dMESTAERDAMP(k)(ii)
                    ' Each of the 21 points has its frequency multiplied by 10^(a·T² + b·T + c),
                    ' with T the analysis temperature. For example, a = 0.001, b = -0.2, c = 3.6
                    ' gives an exponent of 0 (factor 1) at T = 20 and an exponent of 1.7 (factor
                    ' about 50) at T = 10.
                    s_rfreq(ii) = dMESTARANAFREQ(k)(ii) * 10 ^ (d_aaaa * d_vmatdtanatemp * d_vmatdtanatemp + d_bbbb * d_vmatdtanatemp + d_cccc)
                Next
            ElseIf iASPMATTYPE(k) = 2 Then
                ' The option index i_aspVMattype is the stored type minus one: 0 for type 1, 1 for
                ' type 2 and 2 for type 3.
                i_aspVMattype = 1
                d_vmatwmagg34 = dASPWMAGG34(k)
                d_vmatwmagg38 = dASPWMAGG38(k)
                d_vmatwmagg4 = dASPWMAGG4(k)
                d_vmatwmagg200 = dASPWMAGG200(k)
                d_vmatwmvbeff = dASPWMVPVBEFF(k)
                d_vmatwmva = dASPWMVPVA(k)
                d_vmatwmuw = dMATUNITWEIGHT(jLNOINDICATOR)
                i_vmatwmpoisstype = iASPWMPOISSTYPE(k)
                d_vmatwmconstpoiss = dASPWMECONSTPOISS(k)
                d_vmatwmmodelpoissa = dASPWMMODELPOISSa(k)
                d_vmatwmmodelpoissb = dASPWMMODELPOISSb(k)
                If i_vmatwmpoisstype = 2 Then
                    ' Cloned for the same reason as the frequency table of the other branch; the
                    ' column count again adds one for the label column.
                    d_vmatwmfreqfreq = dASPWMFREQFREQ(k).Clone()
                    d_vmatwmfreqpoiss = dASPWMFREQPOISS(k).Clone()
                    i_vmatwmfreqnoofcol = d_vmatwmfreqfreq.Length + 1
                End If
                d_vmatwmconstdamp = dASPWMCONSTDAMP(k)
                i_vmatwmavtstype = iASPWMBINDERDATATYPE(k)
                If i_vmatwmavtstype = 1 Then
                    i_vmatwmsbtnooftemp = iASPWMSUPERTNOTEMP(k)
                    ReDim d_vmatwmsbttemp(i_vmatwmsbtnooftemp - 1)
                    ReDim d_vmatwmsbtg(i_vmatwmsbtnooftemp - 1)
                    ReDim d_vmatwmsbtpangle(i_vmatwmsbtnooftemp - 1)
                    For ii = 0 To i_vmatwmsbtnooftemp - 1
                        d_vmatwmsbttemp(ii) = dASPWMSUPERTTEMP(k, ii)
                        d_vmatwmsbtg(ii) = dASPWMSUPERTG(k, ii)
                        d_vmatwmsbtpangle(ii) = dASPWMSUPERTPANGLE(k, ii)
                    Next
                    d_vmatwmsbta = dA(k)
                    d_vmatwmsbtvts = dVTS(k)
                ElseIf i_vmatwmavtstype = 2 Then
                    ' Uses the same five-slot order as d_vmatdttempcbt, so temperatures and
                    ' viscosities pair by index.
                    d_tempwmcbt = New Double() {dASPWMCONVBTSPT(k), dASPWMCONVBTAVT(k), dASPWMCONVBTKVT(k), dASPWMCONVBTPT(k), dASPWMCONVBTBVT(k)}
                    d_viswmcbt = New Double() {dASPWMCONVBTSPBP(k), dASPWMCONVBTAVBP(k), dASPWMCONVBTKVBP(k), dASPWMCONVBTPBP(k), dASPWMCONVBTBVBP(k)}
                    d_wmcbtgrat = dASPWMCONVBTSGT(k)
                    d_wmcbtgra = dASPWMCONVBTSGBP(k)
                    d_wmcbta = dA(k)
                    d_wmcbtvts = dVTS(k)
                ElseIf i_vmatwmavtstype = 3 Then
                    s_vmatwmsbghtemp = sWMHTEMP(k)
                    s_vmatwmsbgltemp = sWMLTEMP(k)
                    i_vmatwmsbghtempindex = iWMHTEMPINDEX(k)
                    i_vmatwmsbgltempindex = iWMLTEMPINDEX(k)
                ElseIf i_vmatwmavtstype = 4 Then
                    s_vmatwmacno = sWMCONVBG(k)
                ElseIf i_vmatwmavtstype = 5 Then
                    s_vmatwmpenno = sWMPENG(k)
                End If
                d_vmatwmanatemp = dWMASPANATEMP(k)
                d_vmatwmanavisc = dWMASPANAVISCO(k)
            ElseIf iASPMATTYPE(k) = 3 Then
                i_aspVMattype = 2
                d_vmatuseruweight = dMATUNITWEIGHT(jLNOINDICATOR)
                i_vmatusernoofrows = iASPUMNO(k)
                ' The four value arrays and the flag array are all sized from one row count, so
                ' they stay the same length.
                ReDim d_vmatuserfreq(i_vmatusernoofrows - 1)
                ReDim d_vmatuserestar(i_vmatusernoofrows - 1)
                ReDim d_vmatuserpoiss(i_vmatusernoofrows - 1)
                ReDim d_vmatuserdamp(i_vmatusernoofrows - 1)
                ReDim i_mon_vmatusertable(i_vmatusernoofrows - 1)
                For ii = 0 To i_vmatusernoofrows - 1
                    ReDim i_mon_vmatusertable(ii)(3)
                Next
            End If
            ' Type 0 checks rbLMat; every other stored type checks rbVMat.
            If iASPMATTYPE(k) = 0 Then
                rbLMat.Checked = True
            Else
                rbVMat.Checked = True
            End If
            ' Only type 1 puts fitted parameters in the tables. Values are formatted to four
            ' decimals, so 1.23456 is shown as 1.2346.
            If iASPMATTYPE(k) = 1 Then
                ' i_SolverMonitor is set to 1 before DrawMasterCurve is called.
                i_SolverMonitor = 1
                dgEstarEqn.Item(1, 0).Value = FormatNumber(d_alpha, 4)
                dgEstarEqn.Item(1, 1).Value = FormatNumber(d_beta, 4)
                dgEstarEqn.Item(1, 2).Value = FormatNumber(d_delta, 4)
                dgEstarEqn.Item(1, 3).Value = FormatNumber(d_gama, 4)
                dgEstarEqn.Item(1, 4).Value = FormatNumber(d_c, 4)
                dgEstarShift.Item(1, 0).Value = FormatNumber(d_aaaa, 4)
                dgEstarShift.Item(1, 1).Value = FormatNumber(d_bbbb, 4)
                dgEstarShift.Item(1, 2).Value = FormatNumber(d_cccc, 4)
                DrawMasterCurve()
            End If
        End If

        SetFonts()
        ' Set only after every control and field has been prepared, as the handler's last step.
        i_frmloadindicator = 1
    End Sub

End Class
