''' <summary>
''' Holds four shared integers, and Reinitialze sets every one of them back to zero.
''' </summary>
Public Class GlobVar_frm05
    Friend Shared iPRELOADCASE As Integer
    Friend Shared iFRM05NOOFLOAD As Integer
    Friend Shared iFRM5SIGNAL As Integer
    Friend Shared iFRM05DONE As Integer
    Public Shared Sub Reinitialze()
        iPRELOADCASE = Nothing
        iFRM05NOOFLOAD = Nothing
        iFRM5SIGNAL = Nothing
        iFRM05DONE = Nothing
    End Sub
End Class
