''' <summary>
''' Holds sixteen shared fields: two strings, three integers and eleven doubles. Reinitialze sets
''' every one of them to zero or Nothing, in declaration order. A field added to the class needs a
''' matching line there, or it keeps its old value across resets.
''' </summary>
Public Class GlobVar_frm07
    Friend Shared iFRM07NOOFLOAD As Integer
    Friend Shared sAXLEID As String
    Friend Shared dTIREPRESSURE As Double
    Friend Shared dTIRELOAD As Double
    Friend Shared dL1 As Double
    Friend Shared dL2 As Double
    Friend Shared dS1 As Double
    Friend Shared dRECTA As Double
    Friend Shared dRECTB As Double
    Friend Shared dCIRR As Double
    Friend Shared dELLL As Double
    Friend Shared dRECTASP As Double
    Friend Shared sSELUSERPRELOADGEO As String
    Friend Shared iFRICTION As Integer
    Friend Shared dFRICTION As Double
    Friend Shared iFRM07DONE As Integer
    Public Shared Sub Reinitialze()
        iFRM07NOOFLOAD = Nothing
        sAXLEID = Nothing
        dTIREPRESSURE = Nothing
        dTIRELOAD = Nothing
        dL1 = Nothing
        dL2 = Nothing
        dS1 = Nothing
        dRECTA = Nothing
        dRECTB = Nothing
        dCIRR = Nothing
        dELLL = Nothing
        dRECTASP = Nothing
        sSELUSERPRELOADGEO = Nothing
        iFRICTION = Nothing
        dFRICTION = Nothing
        iFRM07DONE = Nothing
    End Sub
End Class
