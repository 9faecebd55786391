''' <summary>
''' Shared store of per-material asphalt input arrays, in parallel groups for the DTE and WM data
''' sets plus jagged per-layer and three-point analysis arrays; the trailing comments give their
''' intended dimensions. Nothing here allocates them, so callers must ReDim each array, and for a
''' jagged array each inner row, before indexing. Reinitialze sets the arrays to Nothing and the
''' counters to zero, so an element read after it and before reallocation throws a
''' NullReferenceException. It also zeroes iASPMATINDEX and iNOOFASPMAT.
''' </summary>
Public Class GlobVar_frm10_Copy

    'Asphalt Material
    Friend Shared iNOOFASPMAT As Integer = 0
    Friend Shared iASPMATINDEX As Integer
    Friend Shared iTMTYPE() As Integer      'dim(iNOOFASPMAT,11)
    Friend Shared iTMVTYPE() As Integer     'dim(iNOOFASPMAT,11)
    Friend Shared iFRM10NOOFLOAD() As Integer     'dim(iNOOFASPMAT,11)
    Friend Shared iASPMATTYPE() As Integer  'dim(iNOOFASPMAT)  added on 17th Jan 08
    'dynamic modulus = LMATE
    Friend Shared dASPLMATE() As Double     'dim(iNOOFASPMAT)
    Friend Shared iASPLMATPOISSTYPE() As Integer    'dim(iNOOFASPMAT)
    Friend Shared dASPLMATCONSTPOISS() As Double    'dim(iNOOFASPMAT)
    Friend Shared dASPLMATMODELPOISS() As Double    'dim(iNOOFASPMAT)
    Friend Shared dASPLMATMODELPOISSEQNa() As Double    'dim(iNOOFASPMAT)
    Friend Shared dASPLMATMODELPOISSEQNb() As Double    'dim(iNOOFASPMAT)
    Friend Shared dASPLMATDAMP() As Double  'dim(iNOOFASPMAT)
    'dynamic modulus = DTE (Dynamic Test Estimate)
    Friend Shared iASPDTENOOFFREQ() As Integer  'dim(iNOOFASPMAT)
    Friend Shared iASPDTENOOFTEMP() As Integer  'dim(iNOOFASPMAT)
    Friend Shared dASPDTEREFTEMP() As Double    'dim(iNOOFASPMAT)
    Friend Shared dASPDTEFREQ(,) As Double
    Friend Shared dASPDTETEMP(,) As Double      'dim(iNOOFASPMAT,iNOOFTEMP)
    Friend Shared dASPDTESTAR(,,) As Double    'dim(iASPMATINDEX, iNOOFTEMP, iNOOFFREQ)
    Friend Shared dASPDTEPHASEDAMP(,,) As Double    'diim(iMATINDEX, iNOOFTEMP, iNOOFFREQ)
    Friend Shared dASPDTCONSTDAMP() As Double   'dim(iNOOFASPMAT)
    Friend Shared iASPDTDAMPTYPE() As Integer   'dim(iNOOFASPMAT)
    Friend Shared dASPDTECONSTPOISS() As Double 'dim(iNOOFASPMAT)
    Friend Shared dASPDTEMODELPOISS() As Double  'dim(iNOOFASPMAT)
    Friend Shared dASPDTEMODELPOISSa() As Double  'dim(iNOOFASPMAT)
    Friend Shared dASPDTEMODELPOISSb() As Double  'dim(iNOOFASPMAT)
    Friend Shared iASPDTPOISSTYPE() As Integer  'dim(iNOOFASPMAT)
    Friend Shared dASPDTFREQFREQ()() As Double  'dim(iNOOFASPMAT)(iASPDTENOOFFREQ)
    Friend Shared dASPDTFREQPOISS()() As Double 'dim(iNOOFASPMAT)(iASPDTENOOFFREQ)
    Friend Shared dA() As Double
    Friend Shared dVTS() As Double
    Friend Shared iASPDTBINDERDATATYPE() As Integer 'dim(iNOOFASPMAT)
    'Super Trup curve data
    Friend Shared dASPDTSUPERTTEMP(,) As Double
    Friend Shared dASPDTSUPERTG(,) As Double
    Friend Shared dASPDTSUPERTPANGLE(,) As Double
    Friend Shared iASPDTSUPERTNOTEMP() As Integer
    'Convmnetional HMA Data dim(iNoOfAspMat)
    Friend Shared dASPDTCONVBTSPT() As Double
    Friend Shared dASPDTCONVBTSPBP() As Double
    Friend Shared dASPDTCONVBTAVT() As Double
    Friend Shared dASPDTCONVBTAVBP() As Double
    Friend Shared dASPDTCONVBTKVT() As Double
    Friend Shared dASPDTCONVBTKVBP() As Double
    Friend Shared dASPDTCONVBTSGT() As Double
    Friend Shared dASPDTCONVBTSGBP() As Double
    Friend Shared dASPDTCONVBTPT() As Double
    Friend Shared dASPDTCONVBTPBP() As Double
    Friend Shared dASPDTCONVBTBVT() As Double
    Friend Shared dASPDTCONVBTBVBP() As Double
    Friend Shared sHTEMP() As String
    Friend Shared sLTEMP() As String
    Friend Shared sSUPERBGRADE() As String
    Friend Shared iSPNOOFCLICK As Integer = 0
    Friend Shared iHTEMPINDEX() As Integer
    Friend Shared iLTEMPINDEX() As Integer
    Friend Shared sCONVBG() As String
    Friend Shared sPENG() As String

    Friend Shared dASPANATEMP() As Double
    Friend Shared dASPANAVISCO() As Double

    Friend Shared dASPWMAGG34() As Double
    Friend Shared dASPWMAGG38() As Double
    Friend Shared dASPWMAGG4() As Double
    Friend Shared dASPWMAGG200() As Double
    Friend Shared dASPWMVPVBEFF() As Double
    Friend Shared dASPWMVPVA() As Double
    Friend Shared dASPWMVPUW() As Double
    Friend Shared dASPWMCONSTDAMP() As Double
    Friend Shared dASPWMECONSTPOISS() As Double
    Friend Shared dASPWMMODELPOISS() As Double
    Friend Shared dASPWMMODELPOISSa() As Double
    Friend Shared dASPWMMODELPOISSb() As Double
    Friend Shared iASPWMPOISSTYPE() As Integer
    Friend Shared dASPWMFREQFREQ()() As Double  'dim(iNOOFASPMAT)(iASPDTENOOFFREQ)
    Friend Shared dASPWMFREQPOISS()() As Double

    Friend Shared iFRM10DONE() As Integer

    Friend Shared iASPWMBINDERDATATYPE() As Integer 'dim(iNOOFASPMAT)
    'Super Trup curve data
    Friend Shared dASPWMSUPERTTEMP(,) As Double
    Friend Shared dASPWMSUPERTG(,) As Double
    Friend Shared dASPWMSUPERTPANGLE(,) As Double
    Friend Shared iASPWMSUPERTNOTEMP() As Integer
    'Convmnetional HMA Data dim(iNoOfAspMat)
    Friend Shared dASPWMCONVBTSPT() As Double
    Friend Shared dASPWMCONVBTSPBP() As Double
    Friend Shared dASPWMCONVBTAVT() As Double
    Friend Shared dASPWMCONVBTAVBP() As Double
    Friend Shared dASPWMCONVBTKVT() As Double
    Friend Shared dASPWMCONVBTKVBP() As Double
    Friend Shared dASPWMCONVBTSGT() As Double
    Friend Shared dASPWMCONVBTSGBP() As Double
    Friend Shared dASPWMCONVBTPT() As Double
    Friend Shared dASPWMCONVBTPBP() As Double
    Friend Shared dASPWMCONVBTBVT() As Double
    Friend Shared dASPWMCONVBTBVBP() As Double
    Friend Shared sWMHTEMP() As String
    Friend Shared sWMLTEMP() As String
    Friend Shared sWMSUPERBGRADE() As String
    Friend Shared iWMSPNOOFCLICK As Integer = 0
    Friend Shared iWMHTEMPINDEX() As Integer
    Friend Shared iWMLTEMPINDEX() As Integer
    Friend Shared sWMCONVBG() As String
    Friend Shared sWMPENG() As String

    Friend Shared dWMASPANATEMP() As Double
    Friend Shared dWMASPANAVISCO() As Double

    'AUT MATERIAL DATA
    Friend Shared i_UMlevelmeter As Integer
    Friend Shared dASPUMESTAR()() As Double    'Dim (iNooFAspMat, MaxNoOfLayers)
    Friend Shared dASPUMDAMP()() As Double    'Dim (iNooFAspMat, MaxNoOfLayers)
    Friend Shared dASPUMFREQ()() As Double    'Dim (iNooFAspMat, MaxNoOfLayers)
    Friend Shared dASPUMPOISS()() As Double
    Friend Shared iASPUMNO() As Integer 'redim iasnoofmat,nooflayers

    Friend Shared dMESTARE()() As Double    ' (iNoOfAspMat, 3) .. last 3 for analysis data E1,E2,E3
    Friend Shared dMESTARANAFREQ()() As Double  '(iNoOfAspMat, 3) .. last 3 for analysis data F1,F2,F3
    Friend Shared dMESTAERDAMP()() As Double   '(iNoOfAspMat, 3) ..  last 3 for analysis data C1,C2,C3
    Friend Shared dMESTAERPOISS()() As Double   '(iNoOfAspMat, 3) ..  last 3 for analysis data P1,P2,P3
    Friend Shared dMESTARALPHA() As Double  'for the F1,F2 and F3 curve alpha is available ar a point (X1 to X2)
    Friend Shared dMESTARBETA() As Double  'for the F1,F2 and F3 curve beta is available ar a point (X1 to X2)
    Friend Shared dMESTARGAMA() As Double  'for the C1 and C2 curve gama is available ar a point (X1 to X2)
    Friend Shared dMESTARDELTA() As Double  'for the C3 curve delta is available ar a point (X1 to X2)
    Friend Shared dMESTARC() As Double
    Friend Shared dMESTARSHIFTA() As Double
    Friend Shared dMESTARSHIFTB() As Double
    Friend Shared dMESTARSHIFTC() As Double

    Public Shared Sub Reinitialze()
        iASPMATINDEX = 0        'Not restting ( Update_clr_frm2_AsphaltMaterial)
        iTMTYPE = Nothing
        iTMVTYPE = Nothing
        iFRM10NOOFLOAD = Nothing
        iASPMATTYPE = Nothing
        iNOOFASPMAT = 0
        dASPLMATE = Nothing
        iASPLMATPOISSTYPE = Nothing
        dASPLMATCONSTPOISS = Nothing
        dASPLMATMODELPOISS = Nothing
        dASPLMATMODELPOISSEQNa = Nothing
        dASPLMATMODELPOISSEQNb = Nothing
        dASPLMATDAMP = Nothing
        iASPDTENOOFFREQ = Nothing
        iASPDTENOOFTEMP = Nothing
        dASPDTEREFTEMP = Nothing
        dASPDTEFREQ = Nothing
        dASPDTETEMP = Nothing
        dASPDTESTAR = Nothing
        dASPDTEPHASEDAMP = Nothing
        dASPDTCONSTDAMP = Nothing
        iASPDTDAMPTYPE = Nothing
        dASPDTECONSTPOISS = Nothing
        dASPDTEMODELPOISS = Nothing
        dASPDTEMODELPOISSa = Nothing
        dASPDTEMODELPOISSb = Nothing
        iASPDTPOISSTYPE = Nothing
        dASPDTFREQFREQ = Nothing
        dASPDTFREQPOISS = Nothing
        dA = Nothing
        dVTS = Nothing
        iASPDTBINDERDATATYPE = Nothing
        'Super Trup curve data
        dASPDTSUPERTTEMP = Nothing
        dASPDTSUPERTG = Nothing
        dASPDTSUPERTPANGLE = Nothing
        iASPDTSUPERTNOTEMP = Nothing
        'Convmnetional HMA Data dim(iNoOfAspMat)
        dASPDTCONVBTSPT = Nothing
        dASPDTCONVBTSPBP = Nothing
        dASPDTCONVBTAVT = Nothing
        dASPDTCONVBTAVBP = Nothing
        dASPDTCONVBTKVT = Nothing
        dASPDTCONVBTKVBP = Nothing
        dASPDTCONVBTSGT = Nothing
        dASPDTCONVBTSGBP = Nothing
        dASPDTCONVBTPT = Nothing
        dASPDTCONVBTPBP = Nothing
        dASPDTCONVBTBVT = Nothing
        dASPDTCONVBTBVBP = Nothing
        sHTEMP = Nothing
        sLTEMP = Nothing
        sSUPERBGRADE = Nothing
        iSPNOOFCLICK = 0
        iHTEMPINDEX = Nothing
        iLTEMPINDEX = Nothing
        sCONVBG = Nothing
        sPENG = Nothing

        dASPANATEMP = Nothing
        dASPANAVISCO = Nothing

        dASPWMAGG34 = Nothing
        dASPWMAGG38 = Nothing
        dASPWMAGG4 = Nothing
        dASPWMAGG200 = Nothing
        dASPWMVPVBEFF = Nothing
        dASPWMVPVA = Nothing
        dASPWMVPUW = Nothing
        dASPWMCONSTDAMP = Nothing
        dASPWMECONSTPOISS = Nothing
        dASPWMMODELPOISS = Nothing
        dASPWMMODELPOISSa = Nothing
        dASPWMMODELPOISSb = Nothing
        iASPWMPOISSTYPE = Nothing
        dASPWMFREQFREQ = Nothing
        dASPWMFREQPOISS = Nothing

        iFRM10DONE = Nothing

        iASPWMBINDERDATATYPE = Nothing
        'Super Trup curve data
        dASPWMSUPERTTEMP = Nothing
        dASPWMSUPERTG = Nothing
        dASPWMSUPERTPANGLE = Nothing
        iASPWMSUPERTNOTEMP = Nothing
        'Convmnetional HMA Data dim(iNoOfAspMat)
        dASPWMCONVBTSPT = Nothing
        dASPWMCONVBTSPBP = Nothing
        dASPWMCONVBTAVT = Nothing
        dASPWMCONVBTAVBP = Nothing
        dASPWMCONVBTKVT = Nothing
        dASPWMCONVBTKVBP = Nothing
        dASPWMCONVBTSGT = Nothing
        dASPWMCONVBTSGBP = Nothing
        dASPWMCONVBTPT = Nothing
        dASPWMCONVBTPBP = Nothing
        dASPWMCONVBTBVT = Nothing
        dASPWMCONVBTBVBP = Nothing
        sWMHTEMP = Nothing
        sWMLTEMP = Nothing
        sWMSUPERBGRADE = Nothing
        iWMSPNOOFCLICK = 0
        iWMHTEMPINDEX = Nothing
        iWMLTEMPINDEX = Nothing
        sWMCONVBG = Nothing
        sWMPENG = Nothing

        dWMASPANATEMP = Nothing
        dWMASPANAVISCO = Nothing

        'AUT MATERIAL DATA
        i_UMlevelmeter = Nothing
        dASPUMESTAR = Nothing
        dASPUMDAMP = Nothing
        dASPUMFREQ = Nothing
        dASPUMPOISS = Nothing
        iASPUMNO = Nothing
        dMESTARE = Nothing
        dMESTARANAFREQ = Nothing
        dMESTAERDAMP = Nothing
        dMESTAERPOISS = Nothing
        dMESTARALPHA = Nothing
        dMESTARBETA = Nothing
        dMESTARGAMA = Nothing
        dMESTARDELTA = Nothing
        dMESTARC = Nothing
        dMESTARSHIFTA = Nothing
        dMESTARSHIFTB = Nothing
        dMESTARSHIFTC = Nothing
    End Sub

End Class
