''' <summary>
''' Shared Integer settings that all start at zero and are never reset here, so any value set
''' elsewhere lasts for the rest of the process.
''' </summary>
Public Class GlobVar_ShowHide
    Friend Shared iUCLENGTH As Integer = 0
    Friend Shared iUCFORCE As Integer = 0
    Friend Shared iUCPRESSURE As Integer = 0
    Friend Shared iUCVSPEED As Integer = 0

    Friend Shared iFRM12HELP As Integer = 0
    Friend Shared iPOISSMODELHELP As Integer = 0
    Friend Shared iUSERLOADLHELP As Integer = 0
End Class
