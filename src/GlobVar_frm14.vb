''' <summary>
''' Four shared Integer settings; ReInitialize assigns Nothing to each, which for an Integer means
''' zero.
''' </summary>
Public Class GlobVar_frm14

    Friend Shared iPSTRESS As Integer
    Friend Shared iPSTRAIN As Integer
    Friend Shared iFRM14DONE As Integer

    Friend Shared iFRM14NOOFLOAD As Integer

    Public Shared Sub ReInitialize()
        iPSTRESS = Nothing
        iPSTRAIN = Nothing
        iFRM14DONE = Nothing
        iFRM14NOOFLOAD = Nothing
    End Sub
End Class
