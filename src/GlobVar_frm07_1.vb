''' <summary>
''' Keeps program-wide shared values for tire, measuring-device, pressure, load, speed and friction
''' settings, load factors, a database name, two intermediate file paths and names, and three
''' two-dimensional load arrays with their center and size. Code anywhere in the assembly reads and
''' writes these fields directly, and Reinitialze puts the working fields and their c twins back to
''' type defaults in one call.
''' </summary>
Public Class GlobVar_frm07_1
    Friend Shared sTIRETYPE As String
    Friend Shared sTIRETYPENO As String
    Friend Shared sMEASDEVICE As String
    Friend Shared sMEASDEVICESDUAL As String
    Friend Shared sTIREPRESSURE As String
    Friend Shared sTIREPRESSURENO As String
    Friend Shared sTIRELOAD As String
    Friend Shared sTIRELOADNO As String
    Friend Shared sTIREINTERMINLOADNO As String
    Friend Shared sTIREINTERMAXLOADNO As String
    Friend Shared sSPEED As String
    Friend Shared sSPEEDNO As String
    ''' <summary>
    ''' An Integer with no initializer, so it reads 0 both before the first assignment and after a
    ''' reset.
    ''' </summary>
    Friend Shared iTYPREFRIC As Integer
    Friend Shared dFRICCOEFF As Double
    Friend Shared dTIREINTERMINLOAD As Double
    Friend Shared dTIREINTERMAXLOAD As Double
    Friend Shared dTIREINTERLOAD As Double
    Friend Shared iLOADTYPE As Integer
    Friend Shared dLOADFACTOR1 As Double
    Friend Shared dLOADFACTOR2 As Double
    Friend Shared dFRD As Double
    Friend Shared dFRC As Double
    Friend Shared dFBC As Double
    ''' <summary>
    ''' After Reinitialze these names and paths are Nothing. Joining them with &amp; treats Nothing
    ''' as an empty string, while calling a String method on them throws.
    ''' </summary>
    Friend Shared sDATABASENAME As String
    Friend Shared sINTERFILENAMEPATH1 As String
    Friend Shared sINTERFILENAMEPATH2 As String
    Friend Shared sINTER_FILENAME1 As String
    Friend Shared sINTER_FILENAME2 As String
    ''' <summary>
    ''' Two-dimensional arrays. After a reset they are null and must be allocated again, for example
    ''' with ReDim, before use.
    ''' </summary>
    Friend Shared dLOADSZZ(,) As Double
    ''' <summary>
    ''' The declaration fixes the rank at two. ReDim can change each length but not the number of
    ''' dimensions.
    ''' </summary>
    Friend Shared dLOADSXZ(,) As Double
    Friend Shared dLOADSYZ(,) As Double
    Friend Shared dCX As Double
    Friend Shared dCY As Double
    Friend Shared dLOADWIDTH As Double
    Friend Shared dLOADLENGTH As Double
    Friend Shared iFRM07_1NOOFLOAD As Integer
    Friend Shared iFRM07_1DONE As Integer
    ''' <summary>
    ''' Clears the working fields, then their c copies. The load count and the done flag have no
    ''' copy.
    ''' </summary>
    Public Shared Sub Reinitialze()
        ' Strings become null, Integers 0 and Doubles 0.0, the defaults that Nothing gives each
        ' type.
        sTIRETYPE = Nothing
        sTIRETYPENO = Nothing
        sMEASDEVICE = Nothing
        sMEASDEVICESDUAL = Nothing
        sTIREPRESSURE = Nothing
        sTIREPRESSURENO = Nothing
        sTIRELOAD = Nothing
        sTIRELOADNO = Nothing
        sTIREINTERMINLOADNO = Nothing
        sTIREINTERMAXLOADNO = Nothing
        sSPEED = Nothing
        sSPEEDNO = Nothing
        iTYPREFRIC = Nothing
        dFRICCOEFF = Nothing
        dTIREINTERMINLOAD = Nothing
        dTIREINTERMAXLOAD = Nothing
        dTIREINTERLOAD = Nothing
        iLOADTYPE = Nothing
        dLOADFACTOR1 = Nothing
        dLOADFACTOR2 = Nothing
        dFRD = Nothing
        dFRC = Nothing
        dFBC = Nothing
        sDATABASENAME = Nothing
        sINTERFILENAMEPATH1 = Nothing
        sINTERFILENAMEPATH2 = Nothing
        sINTER_FILENAME1 = Nothing
        sINTER_FILENAME2 = Nothing
        ' Setting an array field to Nothing drops only this reference. If its c copy points at the
        ' same array, the elements stay reachable through the copy until the c lines further down
        ' clear it too.
        dLOADSZZ = Nothing
        dLOADSXZ = Nothing
        dLOADSYZ = Nothing
        dCX = Nothing
        dCY = Nothing
        dLOADWIDTH = Nothing
        dLOADLENGTH = Nothing
        ' The counter and the flag end at 0 here, and since neither has a c twin, nothing below
        ' touches them again.
        iFRM07_1NOOFLOAD = Nothing
        iFRM07_1DONE = Nothing
        ' The c fields are declared after this Sub. Shared field order in the file does not affect
        ' access.
        sTIRETYPEc = Nothing
        sTIRETYPENOc = Nothing
        sMEASDEVICEc = Nothing
        sMEASDEVICESDUALc = Nothing
        sTIREPRESSUREc = Nothing
        sTIREPRESSURENOc = Nothing
        sTIRELOADc = Nothing
        sTIRELOADNOc = Nothing
        sTIREINTERMINLOADNOc = Nothing
        sTIREINTERMAXLOADNOc = Nothing
        sSPEEDc = Nothing
        sSPEEDNOc = Nothing
        iTYPREFRICc = Nothing
        dFRICCOEFFc = Nothing
        dTIREINTERMINLOADc = Nothing
        dTIREINTERMAXLOADc = Nothing
        dTIREINTERLOADc = Nothing
        iLOADTYPEc = Nothing
        dLOADFACTOR1c = Nothing
        dLOADFACTOR2c = Nothing
        dFRDc = Nothing
        dFRCc = Nothing
        dFBCc = Nothing
        sDATABASENAMEc = Nothing
        sINTERFILENAMEPATH1c = Nothing
        sINTERFILENAMEPATH2c = Nothing
        sINTER_FILENAME1c = Nothing
        sINTER_FILENAME2c = Nothing
        ' Once both the working and c fields are Nothing, any array they shared can be collected
        ' unless other code still holds it.
        dLOADSZZc = Nothing
        dLOADSXZc = Nothing
        dLOADSYZc = Nothing
        dCXc = Nothing
        dCYc = Nothing
        dLOADWIDTHc = Nothing
        ' Working and copy fields now hold the same defaults, so comparing a copy with its working
        ' field right after a reset finds them equal.
        dLOADLENGTHc = Nothing

    End Sub
    ''' <summary>
    ''' One copy per working field above except iFRM07_1NOOFLOAD and iFRM07_1DONE. A new field needs
    ''' its twin and a reset line for each.
    ''' </summary>
    Friend Shared sTIRETYPEc As String
    Friend Shared sTIRETYPENOc As String
    Friend Shared sMEASDEVICEc As String
    Friend Shared sMEASDEVICESDUALc As String
    Friend Shared sTIREPRESSUREc As String
    Friend Shared sTIREPRESSURENOc As String
    Friend Shared sTIRELOADc As String
    Friend Shared sTIRELOADNOc As String
    Friend Shared sTIREINTERMINLOADNOc As String
    Friend Shared sTIREINTERMAXLOADNOc As String
    Friend Shared sSPEEDc As String
    Friend Shared sSPEEDNOc As String
    Friend Shared iTYPREFRICc As Integer
    Friend Shared dFRICCOEFFc As Double
    Friend Shared dTIREINTERMINLOADc As Double
    Friend Shared dTIREINTERMAXLOADc As Double
    Friend Shared dTIREINTERLOADc As Double
    Friend Shared iLOADTYPEc As Integer
    Friend Shared dLOADFACTOR1c As Double
    Friend Shared dLOADFACTOR2c As Double
    Friend Shared dFRDc As Double
    Friend Shared dFRCc As Double
    Friend Shared dFBCc As Double
    Friend Shared sDATABASENAMEc As String
    Friend Shared sINTERFILENAMEPATH1c As String
    Friend Shared sINTERFILENAMEPATH2c As String
    Friend Shared sINTER_FILENAME1c As String
    Friend Shared sINTER_FILENAME2c As String
    ''' <summary>
    ''' Assigning one of the load arrays to its copy shares the array reference rather than copying
    ''' the elements.
    ''' </summary>
    Friend Shared dLOADSZZc(,) As Double
    Friend Shared dLOADSXZc(,) As Double
    Friend Shared dLOADSYZc(,) As Double
    ''' <summary>
    ''' Scalars are copied by value, so changing dCX after a copy leaves dCXc as it was, unlike the
    ''' arrays above.
    ''' </summary>
    Friend Shared dCXc As Double
    Friend Shared dCYc As Double
    Friend Shared dLOADWIDTHc As Double
    Friend Shared dLOADLENGTHc As Double
End Class
