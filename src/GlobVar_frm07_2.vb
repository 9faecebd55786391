''' <summary>
''' Holds nine shared fields: one string, five doubles and three integers. Reinitialze sets all nine
''' back to zero or Nothing, so nothing from an earlier setup survives a reset.
''' </summary>
Public Class GlobVar_frm07_2
    Friend Shared iPREClICK As Integer
    Friend Shared sAXLENAME As String
    Friend Shared dUL1 As Double
    Friend Shared dUL2 As Double
    Friend Shared dUS1 As Double
    Friend Shared dLF1 As Double
    Friend Shared dLF2 As Double
    Friend Shared iFRM07_2NOOFLOAD As Integer
    Friend Shared iFRM07_2DONE As Integer
    Public Shared Sub Reinitialze()
        iPREClICK = Nothing
        sAXLENAME = Nothing
        dUL1 = Nothing
        dUL2 = Nothing
        dUS1 = Nothing
        dLF1 = Nothing
        dLF2 = Nothing
        iFRM07_2NOOFLOAD = Nothing
        iFRM07_2DONE = Nothing
    End Sub
End Class
