''' <summary>
''' Vehicle and axle-load fields. Each one except the load count and the done flag is mirrored by a
''' c copy declared below.
''' </summary>
Public Class GlobVar_frm07_05
    ''' <summary>
    ''' Shared fields exist once for the whole program, so every caller in the assembly reads and
    ''' writes the same values, and setting one here changes it for all readers.
    ''' </summary>
    Friend Shared sVEHICLETYPE As String
    ''' <summary>
    ''' Starts at -1, like the other two index fields, but Reinitialze assigns Nothing, which makes
    ''' an Integer 0, so after a reset these indexes read 0, not -1, and a check against -1 will not
    ''' match.
    ''' </summary>
    Friend Shared iVEHICLETYPEINDEX As Integer = -1
    Friend Shared sVEHICLEMANU As String
    Friend Shared iVEHICLEMANUINDEX As Integer = -1
    Friend Shared sVEHICLEPID As String
    Friend Shared iVEHICLEPIDINDEX As Integer = -1
    Friend Shared sVEHICLEUSERID As String
    Friend Shared sFRONTAXLECONFIG As String
    Friend Shared sREARAXLECONFIG As String
    Friend Shared iNOOFFRONTTIRES As Integer
    Friend Shared iNOOFREARTIRES As Integer
    Friend Shared dL1 As Double
    Friend Shared dL2 As Double
    Friend Shared dS1 As Double
    Friend Shared iFINALWHEELTOANALYSIS As Integer
    Friend Shared iREARWHEELTOANALYSIS As Integer
    Friend Shared iFRONTWHEELTOANALYSIS As Integer
    Friend Shared dEDGETOLC As Double
    Friend Shared sTIRETYPE As String
    ''' <summary>
    ''' Has no initializer, unlike the three index fields above, so it starts at 0 before any reset.
    ''' </summary>
    Friend Shared iTIRETYPEINDEX As Integer
    Friend Shared dLOADEDAREA As Double
    Friend Shared dFRONTEMPTYLOAD As Double
    Friend Shared dREAREMPTYLOAD As Double
    Friend Shared dPAYLOAD As Double
    Friend Shared dLOADCENTER As Double
    Friend Shared dFRONTAXLELOAD As Double
    Friend Shared dREARAXLELOAD As Double
    Friend Shared dFRONTAXLELOADP As Double
    Friend Shared dREARAXLELOADP As Double
    Friend Shared dFRONTTIRELOAD As Double
    Friend Shared dREARTIRELOAD As Double
    ''' <summary>
    ''' A reset leaves both at 0, so an iFRM07_05DONE of 0 after Reinitialze looks the same as one
    ''' that was never set.
    ''' </summary>
    Friend Shared iFRM07_05NOOFLOAD As Integer
    Friend Shared iFRM07_05DONE As Integer

    ''' <summary>
    ''' Clears the working fields first, then their c copies. A new field needs its own reset line
    ''' here, and its c twin needs one too.
    ''' </summary>
    Public Shared Sub Reinitialze()
        ' Assigning Nothing gives each type its default: a null reference for String, 0 for
        ' Integer and 0.0 for Double. The strings become null rather than empty, so calling a
        ' String method on them afterwards throws a NullReferenceException.
        sVEHICLETYPE = Nothing
        iVEHICLETYPEINDEX = Nothing
        sVEHICLEMANU = Nothing
        iVEHICLEMANUINDEX = Nothing
        sVEHICLEPID = Nothing
        iVEHICLEPIDINDEX = Nothing
        sVEHICLEUSERID = Nothing
        sFRONTAXLECONFIG = Nothing
        sREARAXLECONFIG = Nothing
        iNOOFFRONTTIRES = Nothing
        iNOOFREARTIRES = Nothing
        dL1 = Nothing
        dL2 = Nothing
        dS1 = Nothing
        iFINALWHEELTOANALYSIS = Nothing
        iREARWHEELTOANALYSIS = Nothing
        iFRONTWHEELTOANALYSIS = Nothing
        dEDGETOLC = Nothing
        sTIRETYPE = Nothing
        iTIRETYPEINDEX = Nothing
        dLOADEDAREA = Nothing
        dFRONTEMPTYLOAD = Nothing
        dREAREMPTYLOAD = Nothing
        dPAYLOAD = Nothing
        dLOADCENTER = Nothing
        ' Like the payload and the empty loads, the axle and tire loads return to 0.0, so no load
        ' value from an earlier run survives the reset.
        dFRONTAXLELOAD = Nothing
        dREARAXLELOAD = Nothing
        dFRONTAXLELOADP = Nothing
        dREARAXLELOADP = Nothing
        dFRONTTIRELOAD = Nothing
        dREARTIRELOAD = Nothing
        iFRM07_05NOOFLOAD = Nothing
        iFRM07_05DONE = Nothing
        ' These c fields are declared after this Sub. For Shared fields the textual order does not
        ' matter.
        sVEHICLETYPEc = Nothing
        ' Reset to 0 although its declaration gives -1, the same as the working index.
        iVEHICLETYPEINDEXc = Nothing
        sVEHICLEMANUc = Nothing
        iVEHICLEMANUINDEXc = Nothing
        sVEHICLEPIDc = Nothing
        iVEHICLEPIDINDEXc = Nothing
        sVEHICLEUSERIDc = Nothing
        sFRONTAXLECONFIGc = Nothing
        sREARAXLECONFIGc = Nothing
        iNOOFFRONTTIRESc = Nothing
        iNOOFREARTIRESc = Nothing
        dL1c = Nothing
        dL2c = Nothing
        dS1c = Nothing
        iFINALWHEELTOANALYSISc = Nothing
        iREARWHEELTOANALYSISc = Nothing
        iFRONTWHEELTOANALYSISc = Nothing
        dEDGETOLCc = Nothing
        sTIRETYPEc = Nothing
        iTIRETYPEINDEXc = Nothing
        dLOADEDAREAc = Nothing
        dFRONTEMPTYLOADc = Nothing
        dREAREMPTYLOADc = Nothing
        dPAYLOADc = Nothing
        dLOADCENTERc = Nothing
        dFRONTAXLELOADc = Nothing
        dREARAXLELOADc = Nothing
        dFRONTAXLELOADPc = Nothing
        dREARAXLELOADPc = Nothing
        dFRONTTIRELOADc = Nothing
        ' Both halves are cleared in one call, so once it returns no copy still holds a value that
        ' its working field has lost.
        dREARTIRELOADc = Nothing
    End Sub
    ''' <summary>
    ''' One copy per field above except iFRM07_05NOOFLOAD and iFRM07_05DONE. Keep both lists in
    ''' step.
    ''' </summary>
    Friend Shared sVEHICLETYPEc As String
    ''' <summary>
    ''' Declared at -1 like the working index, so before any reset a copy and its working field
    ''' agree, and after Reinitialze both read 0.
    ''' </summary>
    Friend Shared iVEHICLETYPEINDEXc As Integer = -1
    Friend Shared sVEHICLEMANUc As String
    Friend Shared iVEHICLEMANUINDEXc As Integer = -1
    Friend Shared sVEHICLEPIDc As String
    Friend Shared iVEHICLEPIDINDEXc As Integer = -1
    Friend Shared sVEHICLEUSERIDc As String
    Friend Shared sFRONTAXLECONFIGc As String
    Friend Shared sREARAXLECONFIGc As String
    Friend Shared iNOOFFRONTTIRESc As Integer
    Friend Shared iNOOFREARTIRESc As Integer
    Friend Shared dL1c As Double
    Friend Shared dL2c As Double
    Friend Shared dS1c As Double
    Friend Shared iFINALWHEELTOANALYSISc As Integer
    Friend Shared iREARWHEELTOANALYSISc As Integer
    Friend Shared iFRONTWHEELTOANALYSISc As Integer
    Friend Shared dEDGETOLCc As Double
    Friend Shared sTIRETYPEc As String
    ''' <summary>
    ''' Starts at 0, matching iTIRETYPEINDEX rather than the -1 indexes above.
    ''' </summary>
    Friend Shared iTIRETYPEINDEXc As Integer
    Friend Shared dLOADEDAREAc As Double
    Friend Shared dFRONTEMPTYLOADc As Double
    Friend Shared dREAREMPTYLOADc As Double
    Friend Shared dPAYLOADc As Double
    Friend Shared dLOADCENTERc As Double
    Friend Shared dFRONTAXLELOADc As Double
    Friend Shared dREARAXLELOADc As Double
    Friend Shared dFRONTAXLELOADPc As Double
    Friend Shared dREARAXLELOADPc As Double
    Friend Shared dFRONTTIRELOADc As Double
    Friend Shared dREARTIRELOADc As Double
End Class
