' Keeps the program's working values in classes made only of Friend Shared fields, so each value
' exists once per process and any code in the assembly reads and writes it directly. Every class
' but GlobVar_frm09_Copy has a Reinitialze routine that returns its fields to 0 or Nothing.
' Calling it is the only reset, and it must come before new values are written. Array fields leave
' a reset as Nothing and need a ReDim before indexing. The _Copy classes keep storage separate
' from the classes they resemble.
Option Strict Off
Option Explicit On

''' <summary>
''' Two parallel sets of the same quantities live here: the unsuffixed fields and the fields ending
''' in c. Nothing in this class copies one set into the other, so the code that writes them has to
''' keep them in step. Reinitialze clears both sets together.
''' </summary>
Public Class GlobVar_frm07_3

    ''' <summary>
    ''' As Shared Doubles these start at 0 when the type is first used, which is the same value
    ''' Reinitialze writes. A zero therefore cannot tell a reset apart from a value that was never
    ''' entered.
    ''' </summary>
    Friend Shared dAL1 As Double
    Friend Shared dAL2 As Double
    Friend Shared dH1 As Double
    Friend Shared dH2 As Double
    Friend Shared dH3 As Double
    'determinatdimensions
    Friend Shared dD1 As Double
    Friend Shared dD2 As Double
    Friend Shared dD3 As Double
    Friend Shared dW1 As Double
    Friend Shared dW2 As Double
    Friend Shared dSLOPE As Double
    Friend Shared dLOADEDRADIUS As Double
    Friend Shared dDRIVEDLC As Double 'DYNAMIC LOAD CAPACITY
    Friend Shared dTRAILERDLC As Double
    Friend Shared dSTEERBG As Double
    Friend Shared dDRIVEBG As Double
    Friend Shared dTRAILERBG As Double
    Friend Shared dSTEERPUSHPRESSURE As Double
    Friend Shared dDRIVEPUSHPRESSURE As Double
    Friend Shared dTRAILERPUSHPRESSURE As Double
    ''' <summary>
    ''' The initializer runs only once, when the type is first touched. Reinitialze later sets this
    ''' field to Nothing, not back to this text, so after a reset it reads Nothing until some code
    ''' assigns it again.
    ''' </summary>
    Friend Shared sSAXLECONFIG As String = "Single Tires"
    Friend Shared iSAXLECONFIG As Integer = 0
    Friend Shared sDAXLECONFIG As String
    Friend Shared iDAXLECONFIG As Integer = 0
    Friend Shared sTAXLECONFIG As String
    Friend Shared iTAXLECONFIG As Integer = 0
    Friend Shared dSTOPDIST As Double
    Friend Shared dSPEEDATBRAKE As Double
    Friend Shared iBRAKINGCONDTION As Integer
    Friend Shared dDL1 As Double
    Friend Shared dTL1 As Double
    Friend Shared dDS1 As Double
    Friend Shared dTS1 As Double
    ''' <summary>
    ''' Tire counts are Integer, unlike the Double loads beside them. With Option Strict Off, a
    ''' Double assigned here is converted silently instead of being rejected at compile time. The
    ''' conversion rounds half to even, so 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Friend Shared iDRIVENOOFTIRES As Integer
    Friend Shared iTRAILNOOFTIRES As Integer
    Friend Shared dSTEERTIRELOAD As Double
    Friend Shared dDRIVETIRELOAD As Double
    Friend Shared dTRAILTIRELOAD As Double
    Friend Shared dSTEERFBC As Double 'FORCEBALANCECONSTANT
    Friend Shared dDRIVEFBC As Double
    Friend Shared dTRAILFBC As Double
    ''' <summary>
    ''' This counter and the done flag below are plain Integers that Reinitialze sets to 0. Nothing
    ''' in this class changes them otherwise.
    ''' </summary>
    Friend Shared iFRM7_3NOOFLOAD As Integer
    Friend Shared iFRM07_3DONE As Integer
    ''' <summary>
    ''' Clears the working fields and the c fields in one call, since the class offers no partial
    ''' reset. It can name the c fields even though they are declared further down, because VB
    ''' resolves class members regardless of their position in the class.
    ''' </summary>
    Public Shared Sub Reinitialze()
        'First time initialization of all Variables
        dAL1 = 0 : dAL2 = 0 : dH1 = 0 : dH2 = 0 : dH3 = 0
        dD1 = 0 : dD2 = 0 : dD3 = 0
        dW1 = 0 : dW2 = 0 : dSLOPE = 0
        dLOADEDRADIUS = 0
        dDRIVEDLC = 0
        dTRAILERDLC = 0
        dSTEERBG = 0 : dDRIVEBG = 0 : dTRAILERBG = 0
        dSTEERPUSHPRESSURE = 0 : dDRIVEPUSHPRESSURE = 0 : dTRAILERPUSHPRESSURE = 0
        ' Strings are set to Nothing, so calling an instance method such as Trim or Length on them
        ' after a reset throws NullReferenceException.
        sSAXLECONFIG = Nothing : iSAXLECONFIG = 0 : sDAXLECONFIG = Nothing : iDAXLECONFIG = 0 : sTAXLECONFIG = Nothing : iTAXLECONFIG = 0
        dSTOPDIST = 0 : dSPEEDATBRAKE = 0 : iBRAKINGCONDTION = 0
        dDL1 = 0 : dTL1 = 0 : dDS1 = 0 : dTS1 = 0
        iDRIVENOOFTIRES = 0 : iTRAILNOOFTIRES = 0
        dSTEERTIRELOAD = 0 : dDRIVETIRELOAD = 0 : dTRAILTIRELOAD = 0
        dSTEERFBC = 0 : dDRIVEFBC = 0 : dTRAILFBC = 0
        iFRM7_3NOOFLOAD = 0
        iFRM07_3DONE = 0
        ' The same reset is repeated here for every c field, in the order of the block above.
        ' Adding a field to one set therefore means adding its twin and a matching line in both
        ' halves of this routine.
        dAL1c = 0 : dAL2c = 0 : dH1c = 0 : dH2c = 0 : dH3c = 0
        dD1c = 0 : dD2c = 0 : dD3c = 0
        dW1c = 0 : dW2c = 0 : dSLOPEc = 0
        dLOADEDRADIUSc = 0
        dDRIVEDLCc = 0
        dTRAILERDLCc = 0
        dSTEERBGc = 0 : dDRIVEBGc = 0 : dTRAILERBGc = 0
        dSTEERPUSHPRESSUREc = 0 : dDRIVEPUSHPRESSUREc = 0 : dTRAILERPUSHPRESSUREc = 0
        sSAXLECONFIGc = Nothing : iSAXLECONFIGc = 0 : sDAXLECONFIGc = Nothing : iDAXLECONFIGc = 0 : sTAXLECONFIGc = Nothing : iTAXLECONFIGc = 0
        dSTOPDISTc = 0 : dSPEEDATBRAKEc = 0 : iBRAKINGCONDTIONc = 0
        dDL1c = 0 : dTL1c = 0 : dDS1c = 0 : dTS1c = 0
        iDRIVENOOFTIRESc = 0 : iTRAILNOOFTIRESc = 0
        dSTEERTIRELOADc = 0 : dDRIVETIRELOADc = 0 : dTRAILTIRELOADc = 0
        dSTEERFBCc = 0 : dDRIVEFBCc = 0 : dTRAILFBCc = 0
    End Sub
    'Variables for Confirmation form
    Friend Shared dAL1c As Double
    Friend Shared dAL2c As Double
    Friend Shared dH1c As Double
    Friend Shared dH2c As Double
    Friend Shared dH3c As Double
    'determinatdimensions
    Friend Shared dD1c As Double
    Friend Shared dD2c As Double
    Friend Shared dD3c As Double
    Friend Shared dW1c As Double
    Friend Shared dW2c As Double
    Friend Shared dSLOPEc As Double
    Friend Shared dLOADEDRADIUSc As Double
    Friend Shared dDRIVEDLCc As Double 'DYNAMIC LOAD CAPACITY
    Friend Shared dTRAILERDLCc As Double
    Friend Shared dSTEERBGc As Double
    Friend Shared dDRIVEBGc As Double
    Friend Shared dTRAILERBGc As Double
    Friend Shared dSTEERPUSHPRESSUREc As Double
    Friend Shared dDRIVEPUSHPRESSUREc As Double
    Friend Shared dTRAILERPUSHPRESSUREc As Double
    ''' <summary>
    ''' This has the same one-time initializer as its working twin, and a reset leaves Nothing here
    ''' too.
    ''' </summary>
    Friend Shared sSAXLECONFIGc As String = "Single Tires"
    Friend Shared iSAXLECONFIGc As Integer = 0
    Friend Shared sDAXLECONFIGc As String
    Friend Shared iDAXLECONFIGc As Integer = 0
    Friend Shared sTAXLECONFIGc As String
    ''' <summary>
    ''' This field has no initializer, unlike its siblings, but an Integer field starts at 0 either
    ''' way, so the behaviour matches.
    ''' </summary>
    Friend Shared iTAXLECONFIGc As Integer
    Friend Shared dSTOPDISTc As Double
    Friend Shared dSPEEDATBRAKEc As Double
    Friend Shared iBRAKINGCONDTIONc As Integer
    Friend Shared dDL1c As Double
    Friend Shared dTL1c As Double
    Friend Shared dDS1c As Double
    Friend Shared dTS1c As Double
    Friend Shared iDRIVENOOFTIRESc As Integer
    Friend Shared iTRAILNOOFTIRESc As Integer
    Friend Shared dSTEERTIRELOADc As Double
    Friend Shared dDRIVETIRELOADc As Double
    Friend Shared dTRAILTIRELOADc As Double
    Friend Shared dSTEERFBCc As Double 'FORCEBALANCECONSTANT
    Friend Shared dDRIVEFBCc As Double
    Friend Shared dTRAILFBCc As Double

End Class

''' <summary>
''' Holds a single set of fields, with no c twins to keep in step, and its Reinitialze returns every
''' field declared here to 0 or Nothing.
''' </summary>
Public Class GlobVar_frm07_4
    Friend Shared dTIRELOADpx As Double
    Friend Shared sSELAXLETYPEpx As String
    Friend Shared iPRECLICK As Integer
    Friend Shared sSELAXLE As String
    Friend Shared iSELAXLE As Integer
    Friend Shared iFRCORFBC As Integer
    Friend Shared dTIRELOAD As Double
    Friend Shared dFC As Double
    'Tire Load & pressures
    Friend Shared iSELLOADTYPE As Integer
    Friend Shared dTIREPRESSURE As Double 'Unit Given to set it as constant value
    'Contact Area value
    Friend Shared dRECTASPRATIO As Double
    Friend Shared dCIRCALR As Double
    Friend Shared dELLIPSEL As Double
    Friend Shared dRECTCALA As Double
    Friend Shared dRECTCALB As Double
    'Variable required for Hybrid Model
    Friend Shared sSELLOADGEO As String
    Friend Shared iSELLOADGEO As Integer
    Friend Shared sTIRETYPE As String  '//Actual tire to use in program
    Friend Shared iTIRETYPEINDEX As Integer   '//Number corresponds to index in tire type combo box
    Friend Shared sMEASDEVICE As String
    Friend Shared iMEASDEVICEINDEX As Integer
    Friend Shared sTIREPRESSURE As String  '// Actual Tire Pressure to use in program
    Friend Shared iTIREPRESSUREINDEX As Integer   '//Number corresponds to index in Tire Pressure combo box
    Friend Shared sAVGSPEED As String
    Friend Shared iSPEEDINDEX As Integer
    Friend Shared sDATABASENAME As String
    Friend Shared sMEASDEVICESDUAL As String
    Friend Shared sTIRETYPENO As String

    Friend Shared dTIREINTERMINLOAD As Double
    Friend Shared dTIREINTERMAXLOAD As Double
    Friend Shared sTIREINTERMINLOADNO As String
    Friend Shared sTIREINTERMAXLOADNO As String

    Friend Shared iROLLFRICTYPE As Integer
    ''' <summary>
    ''' Two names and two paths are kept as four separate strings rather than joined. Reinitialze
    ''' sets all four to Nothing, so any path built from them after a reset has to allow for
    ''' Nothing.
    ''' </summary>
    Friend Shared sINTERFILENAME1 As String
    Friend Shared sINTERFILENAME2 As String
    Friend Shared sINTERFILENAMEPATH1 As String
    Friend Shared sINTERFILENAMEPATH2 As String
    Friend Shared sTIREPRESSURENO As String
    Friend Shared sSPEEDNO As String

    Friend Shared dLF1 As Double
    Friend Shared dLF2 As Double
    Friend Shared iFRM07_4DONE As Integer
    Friend Shared iFRM07_4NOOFLOAD As Integer
    ''' <summary>
    ''' Resets every field declared above in one pass, including the index fields, which become 0.
    ''' As a list index, 0 addresses the first entry, so a reset index looks the same as a choice of
    ''' the first item.
    ''' </summary>
    Public Shared Sub Reinitialze()
        dTIRELOADpx = 0 : sSELAXLETYPEpx = Nothing : iPRECLICK = 0 : sSELAXLE = Nothing : iSELAXLE = 0 : iFRCORFBC = 0
        dTIRELOAD = 0 : dFC = 0
        iSELLOADTYPE = 0 : dTIREPRESSURE = 0
        dRECTASPRATIO = 0 : dCIRCALR = 0 : dELLIPSEL = 0 : dRECTCALA = 0 : dRECTCALB = 0
        sSELLOADGEO = Nothing : iSELLOADGEO = 0
        sTIRETYPE = Nothing : iTIRETYPEINDEX = 0 : sMEASDEVICE = Nothing : iMEASDEVICEINDEX = 0 : sTIREPRESSURE = Nothing : iTIREPRESSUREINDEX = 0
        sAVGSPEED = Nothing : iSPEEDINDEX = 0 : sDATABASENAME = Nothing : sMEASDEVICESDUAL = Nothing : sTIRETYPENO = Nothing
        dTIREINTERMINLOAD = 0 : dTIREINTERMAXLOAD = 0 : sTIREINTERMINLOADNO = Nothing : sTIREINTERMAXLOADNO = Nothing
        iROLLFRICTYPE = 0 : sINTERFILENAME1 = Nothing : sINTERFILENAME2 = Nothing : sINTERFILENAMEPATH1 = Nothing : sINTERFILENAMEPATH2 = Nothing
        sTIREPRESSURENO = Nothing : sSPEEDNO = Nothing
        dLF1 = 0 : dLF2 = 0 : iFRM07_4DONE = 0 : iFRM07_4NOOFLOAD = 0
    End Sub
End Class

''' <summary>
''' Selection strings and their index Integers are stored side by side. Reinitialze clears both
''' halves: the string comes back as Nothing and the index comes back as 0.
''' </summary>
Public Class GlobVar_frm08
    Friend Shared iDLCTYPE As Integer
    Friend Shared sVSUSPENSION As String
    Friend Shared sROADROUGH As String
    Friend Shared sDATABASE As String
    Friend Shared iVSUSPENSIONINDEX As Integer
    Friend Shared iROADROUGHINDEX As Integer
    Friend Shared iDATABASEINDEX As Integer
    Friend Shared iAXLETYPE As Integer      '//Single Tires','Single Dual Tires', 'Multi Tires'
    ''' <summary>
    ''' The explicit 0 initializers on this counter and on the done flag give the same start value
    ''' an Integer gets anyway, and Reinitialze restores that value later.
    ''' </summary>
    Friend Shared iFRM8NOOFLOAD As Integer = 0
    Friend Shared sAXLETYPE As String
    Friend Shared dROADROUGH As Double
    Friend Shared dDLC As Double
    Friend Shared iFRM8DONE As Integer = 0
    Public Shared Sub Reinitialze()
        iDLCTYPE = 0 : sVSUSPENSION = Nothing : sROADROUGH = Nothing : sDATABASE = Nothing
        iVSUSPENSIONINDEX = 0 : iROADROUGHINDEX = 0 : iDATABASEINDEX = 0 : iAXLETYPE = 0 : sAXLETYPE = Nothing
        dROADROUGH = 0 : dDLC = 0 : iFRM8NOOFLOAD = 0 : iFRM8DONE = 0
    End Sub
End Class

''' <summary>
''' Layer values are held in separate one-dimensional arrays. iNLAYERS is a plain Integer that
''' nothing here ties to their lengths, so changing it does not resize any array.
''' </summary>
Public Class GlobVar_frm09
    Friend Shared iFRM09NOOFLOAD As Integer
    Friend Shared iNLAYERS As Integer
    Friend Shared iSEL_PRELOADCASE As Integer
    ''' <summary>
    ''' Declared without bounds, these arrays are Nothing until some code ReDims them. For example,
    ''' ReDim dLAYERTHICKNESS(3) gives four elements, indices 0 through 3, because VB upper bounds
    ''' are inclusive.
    ''' </summary>
    Friend Shared iLAYERNO() As Integer
    Friend Shared dLAYERTHICKNESS() As Double
    Friend Shared sLAYERTYPE() As String
    Friend Shared iLAYERTYPEINDEX() As Integer
    Friend Shared sLAYERMAT() As String
    Friend Shared jLNOINDICATOR As Integer
    Friend Shared iFRM09DONE As Integer
    Friend Shared dMATUNITWEIGHT() As Double
    Friend Shared sMATINDEX() As String
    ''' <summary>
    ''' Sets the counters to 0 and drops every array reference to Nothing, so the next use of any
    ''' layer array needs a ReDim first. It does not touch GlobVar_frm09_Copy, whose array survives
    ''' this reset.
    ''' </summary>
    Public Shared Sub Reinitialze()
        iFRM09NOOFLOAD = 0 : iNLAYERS = 0 : iSEL_PRELOADCASE = 0
        iLAYERNO = Nothing : dLAYERTHICKNESS = Nothing : sLAYERTYPE = Nothing : iLAYERTYPEINDEX = Nothing : sLAYERMAT = Nothing
        jLNOINDICATOR = 0 : iFRM09DONE = 0 : dMATUNITWEIGHT = Nothing : sMATINDEX = Nothing
    End Sub
End Class

''' <summary>
''' Holds a second dMATUNITWEIGHT array with its own storage and no reset routine, so it keeps
''' whatever was last assigned. Assigning one array field to the other copies only the reference,
''' which makes both names share the same elements; an independent copy needs Clone or Array.Copy.
''' </summary>
Public Class GlobVar_frm09_Copy
    Friend Shared dMATUNITWEIGHT() As Double
End Class

''' <summary>
''' The largest group of shared state, mixing plain counters with one-, two- and three-dimensional
''' arrays and jagged arrays. Its Reinitialze returns every counter to 0 and every array to Nothing.
''' </summary>
Public Class GlobVar_frm10
    Friend Shared iASPMATINDEX As Integer
    Friend Shared iTMTYPE() As Integer
    Friend Shared iTMVTYPE() As Integer
    ''' <summary>
    ''' Unlike the scalar load counters and done flags of the other classes, this field and
    ''' iFRM10DONE are arrays here. They must be dimensioned before any element is incremented or
    ''' tested.
    ''' </summary>
    Friend Shared iFRM10NOOFLOAD() As Integer
    'Elastic variables
    Friend Shared iASPMATTYPE() As Integer
    Friend Shared iNOOFASPMAT As Integer = 0
    Friend Shared dASPLMATE() As Double
    Friend Shared iASPLMATPOISSTYPE() As Integer
    Friend Shared dASPLMATCONSTPOISS() As Double
    Friend Shared dASPLMATMODELPOISS() As Double
    Friend Shared dASPLMATMODELPOISSEQNa() As Double
    Friend Shared dASPLMATMODELPOISSEQNb() As Double
    Friend Shared dASPLMATDAMP() As Double
    'For Viscoelastic Database
    Friend Shared iASPDTENOOFFREQ() As Integer
    Friend Shared iASPDTENOOFTEMP() As Integer
    Friend Shared dASPDTEREFTEMP() As Double
    ''' <summary>
    ''' These are rectangular arrays, so a ReDim must give every dimension: ReDim dASPDTEFREQ(2, 9)
    ''' makes 3 by 10, that is 30 elements. ReDim Preserve may change only the last dimension, so
    ''' growing the first means copying the data into a new array.
    ''' </summary>
    Friend Shared dASPDTEFREQ(,) As Double
    Friend Shared dASPDTETEMP(,) As Double
    ''' <summary>
    ''' This array is three-dimensional, so every ReDim and every index takes three bounds; ReDim
    ''' dASPDTESTAR(1, 4, 9) holds 2 by 5 by 10, that is 100 values. dASPDTEPHASEDAMP below has the
    ''' same rank, but nothing here keeps the two shapes equal.
    ''' </summary>
    Friend Shared dASPDTESTAR(,,) As Double
    'Added on 10/09/2008 for checking Phase Damp Calculated is correct
    Friend Shared dASPDTEPHASEDAMP(,,) As Double
    'end of added portion
    Friend Shared dASPDTCONSTDAMP() As Double
    Friend Shared iASPDTDAMPTYPE() As Integer	  'Check for CONST/MODEL Capability
    Friend Shared dASPDTECONSTPOISS() As Double
    Friend Shared dASPDTEMODELPOISS() As Double
    Friend Shared dASPDTEMODELPOISSa() As Double
    Friend Shared dASPDTEMODELPOISSb() As Double
    Friend Shared iASPDTPOISSTYPE() As Integer '10TH SEP    
    ''' <summary>
    ''' These are jagged arrays: the outer ReDim only creates row slots that are Nothing. Each row
    ''' needs its own ReDim or New Double() before use, and rows may differ in length, unlike the
    ''' rectangular arrays above.
    ''' </summary>
    Friend Shared dASPDTFREQFREQ()() As Double
    Friend Shared dASPDTFREQPOISS()() As Double
    Friend Shared dA() As Double
    Friend Shared dVTS() As Double

    'Generated ASPHALT BINDER Parameters
    Friend Shared iASPDTBINDERDATATYPE() As Integer
    'iBINDERDATATYPE=0 ==> original input reading
    'iBINDERDATATYPE=1 ==> G or G and Delta calculated from viscosity
    'iBINDERDATATYPE=2 ==> G or G and Delta calculated from penetration
    Friend Shared dASPDTSUPERTTEMP(,) As Double
    Friend Shared dASPDTSUPERTG(,) As Double
    Friend Shared dASPDTSUPERTPANGLE(,) As Double
    Friend Shared iASPDTSUPERTNOTEMP() As Integer
    'for viscosity input
    Friend Shared dASPDTCONVBTSPT() As Double
    Friend Shared dASPDTCONVBTSPBP() As Double
    Friend Shared dASPDTCONVBTAVT() As Double
    Friend Shared dASPDTCONVBTAVBP() As Double
    Friend Shared dASPDTCONVBTKVT() As Double
    Friend Shared dASPDTCONVBTKVBP() As Double
    Friend Shared dASPDTCONVBTSGT() As Double
    Friend Shared dASPDTCONVBTSGBP() As Double
    'for penetration input
    Friend Shared dASPDTCONVBTPT() As Double
    Friend Shared dASPDTCONVBTPBP() As Double
    'for brookfield viscosity input
    Friend Shared dASPDTCONVBTBVT() As Double
    Friend Shared dASPDTCONVBTBVBP() As Double
    ''' <summary>
    ''' Text values and Integer index values are held in separate arrays, and nothing here keeps
    ''' their lengths or contents in step.
    ''' </summary>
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

    'ASPHALT WEARING MATERIAL USERDEFINED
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
    Friend Shared iASPWMPOISSTYPE() As Integer '10TH SEP 
    Friend Shared dASPWMFREQFREQ()() As Double
    Friend Shared dASPWMFREQPOISS()() As Double
    Friend Shared iFRM10DONE() As Integer

    'Generated ASPHALT BINDER Parameters
    Friend Shared iASPWMBINDERDATATYPE() As Integer
    'iBINDERDATATYPE=0 ==> original input reading
    'iBINDERDATATYPE=1 ==> G or G and Delta calculated from viscosity
    'iBINDERDATATYPE=2 ==> G or G and Delta calculated from penetration
    Friend Shared dASPWMSUPERTTEMP(,) As Double
    Friend Shared dASPWMSUPERTG(,) As Double
    Friend Shared dASPWMSUPERTPANGLE(,) As Double
    Friend Shared iASPWMSUPERTNOTEMP() As Integer
    'for viscosity input
    Friend Shared dASPWMCONVBTSPT() As Double
    Friend Shared dASPWMCONVBTSPBP() As Double
    Friend Shared dASPWMCONVBTAVT() As Double
    Friend Shared dASPWMCONVBTAVBP() As Double
    Friend Shared dASPWMCONVBTKVT() As Double
    Friend Shared dASPWMCONVBTKVBP() As Double
    Friend Shared dASPWMCONVBTSGT() As Double
    Friend Shared dASPWMCONVBTSGBP() As Double
    'for penetration input
    Friend Shared dASPWMCONVBTPT() As Double
    Friend Shared dASPWMCONVBTPBP() As Double
    'for brookfield viscosity input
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

    Friend Shared i_UMlevelmeter As Integer
    ''' <summary>
    ''' These four jagged arrays and iASPUMNO are sized independently of each other, and nothing in
    ''' the class checks that their lengths agree.
    ''' </summary>
    Friend Shared dASPUMESTAR()() As Double
    Friend Shared dASPUMDAMP()() As Double
    Friend Shared dASPUMFREQ()() As Double
    Friend Shared dASPUMPOISS()() As Double
    Friend Shared iASPUMNO() As Integer

    'generated data
    Friend Shared dMESTARE()() As Double
    Friend Shared dMESTARANAFREQ()() As Double
    Friend Shared dMESTAERDAMP()() As Double
    Friend Shared dMESTAERPOISS()() As Double
    Friend Shared dMESTARALPHA() As Double
    Friend Shared dMESTARBETA() As Double
    Friend Shared dMESTARGAMA() As Double
    Friend Shared dMESTARDELTA() As Double
    Friend Shared dMESTARC() As Double
    Friend Shared dMESTARSHIFTA() As Double
    Friend Shared dMESTARSHIFTB() As Double
    Friend Shared dMESTARSHIFTC() As Double
    ''' <summary>
    ''' Zeroes the scalar counters and drops every array reference to Nothing, in the same grouping
    ''' as the declarations. Setting a field to Nothing releases only this class's reference, so
    ''' other code that still holds the same array keeps its elements. After this call, reading
    ''' Length or an element of any array here throws NullReferenceException until the array is
    ''' re-created.
    ''' </summary>
    Public Shared Sub Reinitialze()
        iASPMATINDEX = 0 : iTMTYPE = Nothing : iTMVTYPE = Nothing : iFRM10NOOFLOAD = Nothing
        'Elastic variables
        iASPMATTYPE = Nothing : iNOOFASPMAT = 0 : dASPLMATE = Nothing : iASPLMATPOISSTYPE = Nothing : dASPLMATCONSTPOISS = Nothing
        dASPLMATMODELPOISS = Nothing : dASPLMATMODELPOISSEQNa = Nothing : dASPLMATMODELPOISSEQNb = Nothing : dASPLMATDAMP = Nothing
        'For Viscoelastic Database
        iASPDTENOOFFREQ = Nothing : iASPDTENOOFTEMP = Nothing : dASPDTEREFTEMP = Nothing : dASPDTEFREQ = Nothing : dASPDTETEMP = Nothing : dASPDTESTAR = Nothing
        dASPDTEPHASEDAMP = Nothing : dASPDTCONSTDAMP = Nothing : iASPDTDAMPTYPE = Nothing : dASPDTECONSTPOISS = Nothing : dASPDTEMODELPOISS = Nothing
        dASPDTEMODELPOISSa = Nothing : dASPDTEMODELPOISSb = Nothing : iASPDTPOISSTYPE = Nothing : dASPDTFREQFREQ = Nothing : dASPDTFREQPOISS = Nothing
        dA = Nothing : dVTS = Nothing
        'Generated ASPHALT BINDER Parameters
        iASPDTBINDERDATATYPE = Nothing : dASPDTSUPERTTEMP = Nothing : dASPDTSUPERTG = Nothing : dASPDTSUPERTPANGLE = Nothing
        iASPDTSUPERTNOTEMP = Nothing : dASPDTCONVBTSPT = Nothing : dASPDTCONVBTSPBP = Nothing : dASPDTCONVBTAVT = Nothing : dASPDTCONVBTAVBP = Nothing
        dASPDTCONVBTKVT = Nothing : dASPDTCONVBTKVBP = Nothing : dASPDTCONVBTSGT = Nothing : dASPDTCONVBTSGBP = Nothing : dASPDTCONVBTPT = Nothing
        dASPDTCONVBTPBP = Nothing : dASPDTCONVBTBVT = Nothing : dASPDTCONVBTBVBP = Nothing : sHTEMP = Nothing : sLTEMP = Nothing : sSUPERBGRADE = Nothing
        iSPNOOFCLICK = 0 : iHTEMPINDEX = Nothing : iLTEMPINDEX = Nothing : sCONVBG = Nothing : sPENG = Nothing : dASPANATEMP = Nothing : dASPANAVISCO = Nothing

        'ASPHALT WEARING MATERIAL USERDEFINED
        dASPWMAGG34 = Nothing : dASPWMAGG38 = Nothing : dASPWMAGG4 = Nothing : dASPWMAGG200 = Nothing : dASPWMVPVBEFF = Nothing : dASPWMVPVA = Nothing : dASPWMVPUW = Nothing
        dASPWMCONSTDAMP = Nothing : dASPWMECONSTPOISS = Nothing : dASPWMMODELPOISS = Nothing : dASPWMMODELPOISSa = Nothing : dASPWMMODELPOISSb = Nothing : iASPWMPOISSTYPE = Nothing
        dASPWMFREQFREQ = Nothing : dASPWMFREQPOISS = Nothing : iFRM10DONE = Nothing
        'Generated ASPHALT BINDER Parameters
        iASPWMBINDERDATATYPE = Nothing : dASPWMSUPERTTEMP = Nothing : dASPWMSUPERTG = Nothing : dASPWMSUPERTPANGLE = Nothing : iASPWMSUPERTNOTEMP = Nothing
        dASPWMCONVBTSPT = Nothing : dASPWMCONVBTSPBP = Nothing : dASPWMCONVBTAVT = Nothing : dASPWMCONVBTAVBP = Nothing : dASPWMCONVBTKVT = Nothing
        dASPWMCONVBTKVBP = Nothing : dASPWMCONVBTSGT = Nothing : dASPWMCONVBTSGBP = Nothing : dASPWMCONVBTPT = Nothing : dASPWMCONVBTPBP = Nothing
        dASPWMCONVBTBVT = Nothing : dASPWMCONVBTBVBP = Nothing : sWMHTEMP = Nothing : sWMLTEMP = Nothing : sWMSUPERBGRADE = Nothing
        iWMSPNOOFCLICK = 0 : iWMHTEMPINDEX = Nothing : iWMLTEMPINDEX = Nothing : sWMCONVBG = Nothing : sWMPENG = Nothing : dWMASPANATEMP = Nothing : dWMASPANAVISCO = Nothing

        i_UMlevelmeter = 0 : dASPUMESTAR = Nothing : dASPUMDAMP = Nothing : dASPUMFREQ = Nothing : dASPUMPOISS = Nothing : iASPUMNO = Nothing
        'generated data
        dMESTARE = Nothing : dMESTARANAFREQ = Nothing : dMESTAERDAMP = Nothing : dMESTAERPOISS = Nothing : dMESTARALPHA = Nothing
        dMESTARBETA = Nothing : dMESTARGAMA = Nothing : dMESTARDELTA = Nothing : dMESTARC = Nothing : dMESTARSHIFTA = Nothing : dMESTARSHIFTB = Nothing : dMESTARSHIFTC = Nothing
    End Sub
End Class

''' <summary>
''' A pair of Double arrays, with two Integer fields and two Integer arrays beside them. Reinitialze
''' clears all six fields.
''' </summary>
Public Class GlobVar_frm10_1
    Friend Shared dPCCE() As Double
    Friend Shared dPCCPOISS() As Double
    Friend Shared iPCCMATINDEX As Integer
    Friend Shared iNOOFPCCMAT As Integer
    Friend Shared iFRM10_1NOOFLOAD() As Integer
    Friend Shared iFRM10_1DONE() As Integer
    ''' <summary>
    ''' Returns both Double arrays and both Integer arrays to Nothing and the two Integers to 0. It
    ''' leaves GlobVar_frm10_1_Copy unaffected.
    ''' </summary>
    Public Shared Sub Reinitialze()
        dPCCE = Nothing : dPCCPOISS = Nothing : iPCCMATINDEX = 0 : iNOOFPCCMAT = 0 : iFRM10_1DONE = Nothing : iFRM10_1NOOFLOAD = Nothing
    End Sub
End Class

''' <summary>
''' Has the same field names and types as GlobVar_frm10_1 but separate storage. A value written to
''' one class is not seen in the other unless code copies it, and copying an array field copies only
''' its reference.
''' </summary>
Public Class GlobVar_frm10_1_Copy
    Friend Shared dPCCE() As Double
    Friend Shared dPCCPOISS() As Double
    Friend Shared iPCCMATINDEX As Integer
    Friend Shared iNOOFPCCMAT As Integer
    Friend Shared iFRM10_1NOOFLOAD() As Integer
    Friend Shared iFRM10_1DONE() As Integer
    ''' <summary>
    ''' Resets only this class's fields. When both classes should be cleared, it has to be called
    ''' alongside GlobVar_frm10_1.Reinitialze, not instead of it.
    ''' </summary>
    Public Shared Sub Reinitialze()
        dPCCE = Nothing : dPCCPOISS = Nothing : iPCCMATINDEX = 0 : iNOOFPCCMAT = 0 : iFRM10_1DONE = Nothing : iFRM10_1NOOFLOAD = Nothing
    End Sub
End Class
