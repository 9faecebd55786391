' Holds shared file-stream handles, their Integer companions and an active flag. Reinitilize drops
' the shared stream reference and zeroes the shared Integers, leaving the per-instance stream and
' Integer untouched.
Imports System.IO
Public Class GlobVarFileAccess
    Friend Shared str3WDPFILESTREAM As FileStream   'FileStream
    Public str3DEFILESTREAM As FileStream   'FileStream
    Public i3DEFILESTREAM As Integer
    Friend Shared i3WDPFILESTREAM As Integer
    Friend Shared iFILEACTIVE As Integer = 0

    Public Shared Sub Reinitilize()
        str3WDPFILESTREAM = Nothing
        i3WDPFILESTREAM = 0
        iFILEACTIVE = 0
    End Sub
End Class
