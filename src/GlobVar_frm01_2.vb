''' <summary>
''' Holds two shared integers, which Reinitialize resets to zero.
''' </summary>
Public Class GlobVar_frm01_2
    Friend Shared iFRM01_2DONE As Integer
    Friend Shared iFRM01_2NOOFLOAD As Integer
    Public Shared Sub Reinitialize()
        iFRM01_2DONE = Nothing
        iFRM01_2NOOFLOAD = Nothing
    End Sub
End Class
