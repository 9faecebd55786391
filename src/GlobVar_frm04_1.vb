''' <summary>
''' Stores one double and three integers; ReInitializeVar returns all four to zero.
''' </summary>
Public Class GlobVar_frm04_1
    Friend Shared iANATYPE As Integer
    Friend Shared dVSPEED As Double
    Friend Shared iFRM04_1NOOFLOAD As Integer
    Friend Shared iFRM04_1DONE As Integer

    Public Shared Sub ReInitializeVar()
        iANATYPE = Nothing
        dVSPEED = Nothing
        iFRM04_1NOOFLOAD = Nothing
        iFRM04_1DONE = Nothing
    End Sub
End Class
