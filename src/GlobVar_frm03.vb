''' <summary>
''' Holds shared strings, one Date and two integers, none of them initialized. ReInitializeVar sets
''' each to Nothing. That leaves the strings null, the integers zero and daPRODATE at the Date
''' default, which is the same as their starting state.
''' </summary>
Public Class GlobVar_frm03
    Friend Shared sPROLOCATION As String
    Friend Shared sPROID As String
    Friend Shared sSECID As String
    Friend Shared daPRODATE As Date
    Friend Shared sSTMPFORMAT As String
    Friend Shared sSTMPBEGIN As String
    Friend Shared sSTMPEND As String
    Friend Shared sTRAFFICDIR As String
    Friend Shared iFRM03NOOFLOAD As Integer
    Friend Shared sPRODESCRIPT As String
    Friend Shared iFRM03DONE As Integer

    Public Shared Sub ReInitializeVar()
        sPROLOCATION = Nothing
        sPROID = Nothing
        sSECID = Nothing
        daPRODATE = Nothing
        sSTMPFORMAT = Nothing
        sSTMPBEGIN = Nothing
        sSTMPEND = Nothing
        sTRAFFICDIR = Nothing
        iFRM03NOOFLOAD = Nothing
        sPRODESCRIPT = Nothing
        iFRM03DONE = Nothing
    End Sub

End Class
