''' <summary>
''' Shared storage of scalar counters, per-array bounds and jagged coordinate, point and layer
''' tables; callers must allocate each inner row of a jagged table separately before writing to it.
''' ReInitialize assigns Nothing to every field. For the Integer and Double fields, including iwidth
''' and ilength, which are Double, that yields zero. The arrays become null and throw on element
''' access until they are reallocated.
''' </summary>
Public Class GlobVar_frm13

    Friend Shared iFRM13NOOFLOAD As Integer
    Friend Shared iRESDYINO As Integer
    Friend Shared dRESDYIY() As Double
    Friend Shared dRESDYIZ() As Double
    Friend Shared iRESDYLAYERNO() As Integer
    Friend Shared iRESDYTOTALPOINTS As Integer
    Friend Shared sRESDYARRAYNAME() As String
    Friend Shared dRESDYDYMIN() As Double
    Friend Shared dRESDYDYMAX() As Double
    Friend Shared dRESDYDZMIN() As Double
    Friend Shared dRESDYDZMAX() As Double
    Friend Shared iRESDYDM() As Integer
    Friend Shared iRESDYDN() As Integer

    Friend Shared iNOOFARRAY As Integer
    Friend Shared iRESDYYDIM0 As Integer     's//dim of structre array
    Friend Shared iRESDYYDIM1() As Integer     's//dim of structre array

    Friend Shared dRESDYX As Double
    Friend Shared dRESDYY()() As Double
    Friend Shared dRESDYZ()() As Double
    Friend Shared iPOINTNO()() As Integer
    Friend Shared iLAYERNO()() As Integer
    Friend Shared iLAYERLIST() As Integer
    Friend Shared iLAYERLISTNO As Integer

    Friend Shared iFRM13DONE As Integer
    Friend Shared iwidth As Double

    Friend Shared ilength As Double
    Public Shared Sub ReInitialize()
        iFRM13NOOFLOAD = Nothing
        iRESDYINO = Nothing
        dRESDYIY = Nothing
        dRESDYIZ = Nothing
        iRESDYLAYERNO = Nothing
        iRESDYTOTALPOINTS = Nothing
        sRESDYARRAYNAME = Nothing
        dRESDYDYMIN = Nothing
        dRESDYDYMAX = Nothing
        dRESDYDZMIN = Nothing
        dRESDYDZMAX = Nothing
        iRESDYDM = Nothing
        iRESDYDN = Nothing

        iNOOFARRAY = Nothing
        iRESDYYDIM0 = Nothing
        iRESDYYDIM1 = Nothing

        dRESDYX = Nothing
        dRESDYY = Nothing
        dRESDYZ = Nothing
        iPOINTNO = Nothing
        iLAYERNO = Nothing
        iLAYERLIST = Nothing
        iLAYERLISTNO = Nothing

        iFRM13DONE = Nothing
        iwidth = Nothing
        ilength = Nothing
    End Sub

End Class
