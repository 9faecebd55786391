' Keeps program-wide Y-axis chart settings as shared, changeable fields in YAxisVar, and names
' Greek letters and two other symbols through enums whose values are Unicode code points. The
' fields are Shared, so the whole assembly reads and writes one copy. A value set anywhere holds
' for every later read until something assigns it again.
Imports System.Net.Mail
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' Members are reached through the class name, such as YAxisVar.dYMAX, and need no instance.
''' </summary>
Public Class YAxisVar
    '''''' Y - axis parameters
    Friend Shared dYMAX As Double = Nothing ' max value of Y axis
    Friend Shared dYMIN As Double = Nothing ' min value of Y axis
    Friend Shared iYMARGIN As Integer = Nothing

    '' Y Axis Tick Text Font Style
    Friend Shared sYAXISTFONT As String = "Arial"
    Friend Shared sYAXISTFONTSTYLE As String = "Regular"
    Friend Shared sYAXISTFONTCOLOR As String = "Black"
    Friend Shared iYAXISTFONTSIZE As Integer = 10
    Friend Shared iYAXISTFONTINDEX As Integer = 4
    Friend Shared iYAXISTFONTSTYLEINDEX As Integer = 0
    Friend Shared iYAXISTFONTCOLORINDEX As Integer = 0
    Friend Shared iYAXISTFONTSIZEINDEX As Integer = 2
    Friend Shared iYAXISTDELTAX As Integer = Nothing ' On horizontal side
    Friend Shared iYAXISTDELTAY As Integer = Nothing ' On vertical side

    ' Y Axis Label Font style
    Friend Shared sYAXISLAFONT As String = "Arial"
    Friend Shared sYAXISLAFONTSTYLE As String = "Regular"
    Friend Shared sYAXISLAFONTCOLOR As String = "Black"
    Friend Shared iYAXISLAFONTSIZE As Integer = 8
    Friend Shared iYAXISLAFONTINDEX As Integer = 2
    Friend Shared iYAXISLAFONTSTYLEINDEX As Integer = 0
    Friend Shared iYAXISLAFONTCOLORINDEX As Integer = 0
    Friend Shared iYAXISLAFONTSIZEINDEX As Integer = 0
    Friend Shared iYAXISLADELTAX As Integer = 0 ' Delated of Y Axis label
    Friend Shared iYAXISLADELTAY As Integer = 0 ' Delated of Y Axis label


    'Y Axis line
    Friend Shared iYAXISLINEOPTION As Integer = 1 ''Yes
    Friend Shared sYAXISLINESTYLE As String = "Solid"

    Friend Shared sYAXISLINECOLOR As String = "Black"

    Friend Shared iYAXISLINETHICK As Integer = 1
    Friend Shared iYAXISLINESTYLEINDEX As Integer = 0
    Friend Shared iYAXISLINECOLORINDEX As Integer = 0
    Friend Shared iYAXISLINETHICKINDEX As Integer = 0


    'Y Axis Scale MAJOR TICK
    Friend Shared iYAXISMAJTICKOPTION As Integer = 1 'YES
    Friend Shared iYAXISMITICKOPTION As Integer = 0 'NO
    Friend Shared dYAXISMAJTICKSPACING As Double = 0
    Friend Shared iYAXISMAJTICKTHICK As Integer = 5
    Friend Shared sYAXISMAJTICKLCOLOR As String = "Black"
    Friend Shared iYAXISMAJTICKLTHICK As Integer = 1
    Friend Shared iYAXISMAJTICKMARKTYPE As Integer = 1 '' Marker_Type = Inside
    Friend Shared iYAXISMAJTICKTHICKINDEX As Integer = 4       ' Index order
    Friend Shared iYAXISMAJTICKLCOLORINDEX As Integer = 0
    Friend Shared iYAXISMAJTICKLTHICKINDEX As Integer = 0
    Friend Shared iYAXISMAJTICKMARKTYPEINDEX As Integer = 0

    'Y Axis Scale MINOR TICK
    Friend Shared iYAXISMINOOFTICK As Integer = 5
    Friend Shared iYAXISMITICKTHICK As Integer = 3
    Friend Shared sYAXISMITICKCOLOR As String = "Black"
    Friend Shared iYAXISMITICKLTHICK As Integer = 1
    Friend Shared iYAXISMITICKMARKTYPE As Integer = 1 ''Marker_Type =Inside
    Friend Shared iYAXISMITICKTHICKINDEX As Integer = 3        ' Index order
    ''' <summary>
    ''' Visual Basic ignores case, so a reference spelled iYAXISMITICKCOLORINDEX resolves to this
    ''' field.
    ''' </summary>
    Friend Shared IYAXISMITICKCOLORINDEX As Integer = 0
    Friend Shared iYAXISMITICKLTHICKINDEX As Integer = 0
    Friend Shared iYAXISMITICKMARKTYPEINDEX As Integer = 0

End Class

''' <summary>
''' Members of a module are shared and can be used within the assembly without qualifying them by
''' the module name.
''' </summary>
Friend Module Symbol
    ''' <summary>
    ''' Each value is a Unicode code point, so ChrW(GreekLower.alpha) gives the lowercase alpha.
    ''' Final sigma at 962 is skipped, and the accented forms run 940 to 944 and 970 to 974.
    ''' </summary>
    Enum GreekLower
        alpha = 945
        beta = 946
        gamma = 947
        delta = 948
        epsilon = 949
        zeta = 950
        eta = 951
        theta = 952
        lota = 953
        kappa = 954
        lamda = 955
        mu = 956
        nu = 957
        xi = 958
        omicron = 959
        pi = 960
        rho = 961
        sigma = 963
        tau = 964
        upsilon = 965
        phi = 966
        chi = 967
        psi = 968
        omega = 969
        iotawithdialytika = 970
        upsilonwithdialytika = 971
        omicronwithtonos = 972
        upsilonwithtonos = 973
        omegawithtonos = 974
        alphawithtonos = 940
        epsilonwithtonos = 941
        etawithtonos = 942
        iotawithtonos = 943
        upsilonwithdialytikaandtonos = 944
    End Enum

    ''' <summary>
    ''' Capitals run from 913 to 937 and skip 930, which Unicode leaves unassigned. DOUBLEANGLE and
    ''' VULGAR, at 187 and 189, lie in the Latin-1 range rather than the Greek block.
    ''' </summary>
    Enum GreekUpper
        ALPHA = 913
        BETA = 914
        GAMMA = 915
        DELTA = 916
        EPSILON = 917
        ZETA = 918
        ETA = 919
        THETA = 920
        LOTA = 921
        KAPPA = 922
        LAMDA = 923
        MU = 924
        NU = 925
        XI = 926
        OMICRON = 927
        PI = 928
        RHO = 929
        SIGMA = 931
        TAU = 932
        UPSILON = 933
        PHI = 934
        CHI = 935
        PSI = 936
        OMEGA = 937
        EPSILONWITHTONOS = 904
        ETAWITHTONOS = 905
        IOTAWITHTONOS = 906
        DOUBLEANGLE = 187
        VULGAR = 189
        IOTAWITHDIALYTIKA = 938
        UPSILONWITHDIALYTIKA = 939
        OMICRONWITHTONOS = 908
        UPSILONWITHTONOS = 910
        OMEGAWITHTONOS = 911
    End Enum
End Module
