''' <summary>
''' Keeps shared unit label strings and integer codes, each starting at a literal default such as
''' psi, lb or in. ReInitializeVar writes back those same literals, so a default changed in one
''' place must also be changed in the other. iUNITS and iFRM02NOOFLOAD are set to Nothing, which
''' returns them to zero as declared.
''' </summary>
Public Class GlobVar_frm02
    Friend Shared iUNITS As Integer = 0
    Friend Shared sSTRESSUNIT As String = "psi"
    Friend Shared sFORCEUNIT As String = "lb"
    Friend Shared sLENGTHUNIT As String = "in"
    Friend Shared sSPEEDUNIT As String = "mph"
    Friend Shared sTEMPUNIT As String = "°F"
    Friend Shared sSYSUNITS As String = "US Customary Units"
    Friend Shared sLENGTHUNITMM As String = "in"
    Friend Shared iFRM02NOOFLOAD As Integer = 0
    Friend Shared iTFUNIT As Integer = 5
    Friend Shared iTLUNIT As Integer = 5
    Friend Shared iTVLUNIT As Integer = 7
    Friend Shared iTVTUNIT As Integer = 1
    Friend Shared iFRM02DONE As Integer = 1

    Public Shared Sub ReInitializeVar()
        iUNITS = Nothing
        sSTRESSUNIT = "psi"
        sFORCEUNIT = "lb"
        sLENGTHUNIT = "in"
        sSPEEDUNIT = "mph"
        sTEMPUNIT = "°F"
        sSYSUNITS = "US Customary Units"
        sLENGTHUNITMM = "in"
        iFRM02NOOFLOAD = Nothing
        iTFUNIT = 5
        iTLUNIT = 5
        iTVLUNIT = 7
        iTVTUNIT = 1
        iFRM02DONE = 1
    End Sub
End Class
