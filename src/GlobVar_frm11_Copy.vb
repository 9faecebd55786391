''' <summary>
''' Mirrors GlobVar_frm11 field for field, but its Shared fields are separate storage, so writes to
''' one class never show in the other. Reinitialze clears this copy in the same way: arrays to
''' Nothing, index and count to zero.
''' </summary>
Public Class GlobVar_frm11_Copy

    Friend Shared iNOOFUMAT As Integer = 0
    Friend Shared iUMATINDEX As Integer
    Friend Shared sUMATSTTYPE() As String
    Friend Shared iUMATSTTYPE() As Integer
    Friend Shared dUMATE() As Double
    Friend Shared dUMATCBR() As Double
    Friend Shared dUMATR() As Double
    Friend Shared dUMATPOISS() As Double
    Friend Shared dUMATDAMP() As Double

    Friend Shared iMATEIDENTIFIER() As Integer
    Friend Shared iFRM11NOOFLOAD() As Integer     'dim(iNOOFASPMAT,11)
    Friend Shared iFRM11DONE() As Integer

    Public Shared Sub Reinitialze()
        iUMATINDEX = 0
        sUMATSTTYPE = Nothing
        iUMATSTTYPE = Nothing
        dUMATE = Nothing
        dUMATCBR = Nothing
        dUMATR = Nothing
        dUMATPOISS = Nothing
        dUMATDAMP = Nothing

        iMATEIDENTIFIER = Nothing
        iFRM11NOOFLOAD = Nothing
        iFRM11DONE = Nothing

        iNOOFUMAT = 0
    End Sub

End Class
