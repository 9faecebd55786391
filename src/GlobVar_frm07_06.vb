''' <summary>
''' Holds eighteen shared fields: two strings, six integers and ten doubles. sSELAXLE and sLOADSHAPE
''' each sit beside an integer with the same stem, and nothing here keeps the two in step. Several
''' names also appear in GlobVar_frm07, but those are separate storage, so resetting one class
''' leaves the other unchanged. Reinitialze clears all eighteen fields to zero or Nothing.
''' </summary>
Public Class GlobVar_frm07_06
    Friend Shared iPRECLICK As Integer
    Friend Shared iFRM07_06NOOFLOAD As Integer
    Friend Shared sSELAXLE As String
    Friend Shared iSELAXLE As Integer
    Friend Shared dTIREPRESSURE As Double
    Friend Shared iFRICTYPE As Integer
    Friend Shared dFRIC As Double
    Friend Shared iLOADSHAPE As Integer
    Friend Shared sLOADSHAPE As String
    Friend Shared dELLL As Double
    Friend Shared dCIRR As Double
    Friend Shared dRECTa As Double
    Friend Shared dRECTb As Double
    Friend Shared dRECTASP As Double
    Friend Shared dXL1 As Double
    Friend Shared dXS1 As Double
    Friend Shared dTIRELOAD As Double
    Friend Shared iFRM07_06DONE As Integer

    Public Shared Sub Reinitialze()
        iPRECLICK = Nothing
        iFRM07_06NOOFLOAD = Nothing
        sSELAXLE = Nothing
        iSELAXLE = Nothing
        dTIREPRESSURE = Nothing
        iFRICTYPE = Nothing
        dFRIC = Nothing
        iLOADSHAPE = Nothing
        sLOADSHAPE = Nothing
        dELLL = Nothing
        dCIRR = Nothing
        dRECTa = Nothing
        dRECTb = Nothing
        dRECTASP = Nothing
        dXL1 = Nothing
        dXS1 = Nothing
        dTIRELOAD = Nothing
        iFRM07_06DONE = Nothing
    End Sub
End Class
