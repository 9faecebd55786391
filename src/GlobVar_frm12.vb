''' <summary>
''' Static result-point layout and the image dimensions shared across forms.
''' </summary>
Public Class GlobVar_frm12
    Friend Shared dimageL1 As Double        'L1 for resistance LD
    Friend Shared dimageL2 As Double        'L2 for resistance LD
    Friend Shared dimageS1 As Double        'S1 for Resistance LD
    Friend Shared dimageXC As Double        'for DY image
    Friend Shared dimageYC As Double        'for DY image
    Friend Shared dimageXE As Double        'for DY image
    Friend Shared dimageYE As Double        'for DY image

    Friend Shared iFRM12NOOFLOAD As Integer
    ''' <summary>
    ''' The starting value 0 matches the value left by Reinitialze, so a fresh start and a reset
    ''' look the same to readers.
    ''' </summary>
    Friend Shared iSTATICNOOFPOINTS As Integer = 0
    Friend Shared iRESSTATICSELECT As Integer
    Friend Shared iRESSTATICINO As Integer
    Friend Shared dRESSTATICIX() As Double
    Friend Shared dRESSTATICIY() As Double
    Friend Shared dRESSTATICIZ() As Double
    Friend Shared iRESSTATICNOOFARRAY As Integer
    Friend Shared sRESSTATICARRAYNAME() As String
    Friend Shared dRESSTATICDYMIN() As Double
    Friend Shared dRESSTATICDYMAX() As Double
    Friend Shared dRESSTATICDZMIN() As Double
    Friend Shared dRESSTATICDZMAX() As Double
    Friend Shared iRESSTATICDM() As Integer
    Friend Shared iRESSTATICDN() As Integer
    Friend Shared dRESSTATICDXOFF() As Double
    Friend Shared dRESSTATICX() As Double
    Friend Shared dRESSTATICY() As Double
    Friend Shared dRESSTATICZ() As Double

    Friend Shared iFRM12DONE As Integer

    ''' <summary>
    ''' This is a full reset. The image values return to 0.0 and every static result field is
    ''' cleared.
    ''' </summary>
    Public Shared Sub Reinitialze()
        dimageL1 = 0.0# 'must be changed if change of manual image is not allowed.
        dimageL2 = 0.0# 'must be changed if change of manual image is not allowed.
        dimageS1 = 0.0# 'must be changed if change of manual image is not allowed.
        dimageXC = 0.0# 'must be changed if change of manual image is not allowed.
        dimageYC = 0.0# 'must be changed if change of manual image is not allowed.
        dimageXE = 0.0# 'must be changed if change of manual image is not allowed.
        dimageYE = 0.0# 'must be changed if change of manual image is not allowed.

        ' Nothing stores 0 in these Integers and leaves the arrays unallocated until the next
        ' ReDim.
        iFRM12NOOFLOAD = Nothing
        iRESSTATICSELECT = Nothing
        iRESSTATICINO = Nothing
        dRESSTATICIX = Nothing
        dRESSTATICIY = Nothing
        dRESSTATICIZ = Nothing
        iSTATICNOOFPOINTS = Nothing
        iRESSTATICNOOFARRAY = Nothing
        sRESSTATICARRAYNAME = Nothing
        dRESSTATICDYMIN = Nothing
        dRESSTATICDYMAX = Nothing
        dRESSTATICDZMIN = Nothing
        dRESSTATICDZMAX = Nothing
        iRESSTATICDM = Nothing
        iRESSTATICDN = Nothing
        dRESSTATICDXOFF = Nothing
        dRESSTATICX = Nothing
        dRESSTATICY = Nothing
        dRESSTATICZ = Nothing

        iFRM12DONE = Nothing
    End Sub
    ''' <summary>
    ''' This clears the same result fields as Reinitialze but keeps the dimage values. It is used
    ''' when only the analysis type changes. A field added to Reinitialze belongs here too unless it
    ''' should survive that change.
    ''' </summary>
    Public Shared Sub Reinitialze_forAnatype()
        iFRM12NOOFLOAD = Nothing
        iRESSTATICSELECT = Nothing
        iRESSTATICINO = Nothing
        dRESSTATICIX = Nothing
        dRESSTATICIY = Nothing
        dRESSTATICIZ = Nothing
        iSTATICNOOFPOINTS = Nothing
        iRESSTATICNOOFARRAY = Nothing
        sRESSTATICARRAYNAME = Nothing
        dRESSTATICDYMIN = Nothing
        dRESSTATICDYMAX = Nothing
        dRESSTATICDZMIN = Nothing
        dRESSTATICDZMAX = Nothing
        iRESSTATICDM = Nothing
        iRESSTATICDN = Nothing
        dRESSTATICDXOFF = Nothing
        dRESSTATICX = Nothing
        dRESSTATICY = Nothing
        dRESSTATICZ = Nothing

        iFRM12DONE = Nothing
    End Sub
End Class
