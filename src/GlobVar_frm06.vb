''' <summary>
''' Holds shared scalars, per-point integer and double arrays, and a file name string. Reinitialze
''' sets the scalars to zero and the arrays and string to Nothing. After it runs, the arrays must be
''' allocated again before any element is read. iNOOFLOADPOINTS is reset to zero along with them.
''' </summary>
Public Class GlobVar_frm06
    Friend Shared dDX As Double
    Friend Shared dDY As Double
    Friend Shared dXc As Double
    Friend Shared iPOINTX() As Integer
    Friend Shared iPOINTY() As Integer
    Friend Shared dSZZ() As Double
    Friend Shared dSXZ() As Double
    Friend Shared dSYZ() As Double
    Friend Shared iNOOFLOADPOINTS As Integer
    Friend Shared iLOADTXTTYPE As Integer
    Friend Shared iFRM06NOOFLOAD As Integer
    Friend Shared sLOADTXTFILE As String
    Friend Shared iFRM06DONE As Integer

    Public Shared Sub Reinitialze()
        dDX = Nothing
        dDY = Nothing
        dXc = Nothing
        iPOINTX = Nothing
        iPOINTY = Nothing
        dSZZ = Nothing
        dSXZ = Nothing
        dSYZ = Nothing
        iLOADTXTTYPE = Nothing
        sLOADTXTFILE = Nothing
        iNOOFLOADPOINTS = Nothing
        iFRM06NOOFLOAD = Nothing
        iFRM06DONE = Nothing
    End Sub
End Class
