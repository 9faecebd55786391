''' <summary>
''' Holds program-wide shared values: a name and number pair with a c copy, a load count, integer
''' signal and finish flags, and a load area's center, length, width and X and Y division counts.
''' Callers in the same assembly read and write the fields directly, and ReInitialize resets them.
''' </summary>
Public Class GlobVar_frm04
    Friend Shared sLCASE As String
    Friend Shared iLCASENO As Integer
    Friend Shared sLCASEc As String
    Friend Shared iLCASENOc As Integer
    ''' <summary>
    ''' The explicit 0 equals the value a reset leaves, so a fresh start and a reset begin alike.
    ''' </summary>
    Friend Shared iFRM04NOOFLOAD As Integer = 0
    Friend Shared iTLTYPE As Integer
    Friend Shared iFRM04DONE As Integer
    Friend Shared iFRM4SIGNAL As Integer
    Friend Shared iFRMLOADSIGNAL As Integer
    Friend Shared iFRMLOADFINISH As Integer = 0
    Friend Shared dLOADINGAREACENTER As Double
    Friend Shared dLOADAREALENGTH As Double
    Friend Shared dLOADAREAWIDTH As Double
    Friend Shared iLOADNOOFDIVX As Integer
    Friend Shared iLOADNOOFDIVY As Integer
    ''' <summary>
    ''' Returns every field, including the c copies and the load-area size and division counts, to 0
    ''' or Nothing.
    ''' </summary>
    Public Shared Sub ReInitialize()
        sLCASE = Nothing
        iLCASENO = Nothing
        sLCASEc = Nothing   'for temporary usage 
        iLCASENOc = Nothing
        iFRM04NOOFLOAD = Nothing
        iTLTYPE = Nothing
        iFRM04DONE = Nothing
        iFRM4SIGNAL = Nothing
        iFRMLOADSIGNAL = Nothing
        iFRMLOADFINISH = Nothing
        dLOADINGAREACENTER = Nothing
        dLOADAREAWIDTH = Nothing
        dLOADAREALENGTH = Nothing
        iLOADNOOFDIVX = Nothing
        iLOADNOOFDIVY = Nothing
    End Sub
End Class
