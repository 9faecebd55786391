' Holds shared run and file-handling state for frm01NEW, plus two routines that switch its tree
' views off and on. ReInitialize returns the fields to their starting state. It creates a fresh
' Process and restores i3DMOVEOPT to 50 and sOPENFILENAME to an empty string, not to zero or
' Nothing. disblef disables all three tree views, and enablef re-enables them depending on flag
' values.
Imports System
Imports System.Math
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic
Public Class Globvar_frm01
    Friend Shared iPROSIGNAL(1) As Integer
    Friend Shared iBTNANALYSISCANCEL As Integer
    Friend Shared iRUN3DMOVESTATUS As Integer = 0
    Friend Shared iCANCELBG As Integer = 0
    Friend Shared iCANCELCHECK As Integer = 0
    Friend Shared iCANCELLOADMAT As Integer = 0
    Friend Shared iCANCELWRITEXLINPUT As Integer = 0
    Friend Shared iCANCELWRITE3DTXT As Integer = 0
    Friend Shared iCANCELWRITE3DWIN As Integer = 0
    Friend Shared iCANCELRUN3DMOVE As Integer = 0
    Friend Shared iCANCELOUTPUT As Integer = 0
    Friend Shared p3DMOVERUNPROCESS As New Process
    Friend Shared sOPENFILENAME As String = ""
    Friend Shared sXLPROSHEET As String
    Friend Shared sXLLOADSHEET As String
    Friend Shared sXLVEHICLESHEET As String
    Friend Shared sXLPAVLAYERSHEET As String
    Friend Shared sXLPAVLAYERPROPSHEET As String
    Friend Shared sXLRESPONSE As String
    Friend Shared iTXTSOUT As Integer
    Friend Shared iXLSOUT As Integer
    Friend Shared iTXTDNSTRESS As Integer
    Friend Shared iTXTDNSTRAIN As Integer
    Friend Shared i3DMOVEOPT As Integer = 50
    Friend Shared iDATAINFORM As Integer = 0
    Friend Shared iANALYSIS As Integer
    Friend Shared iPROJECTDONE As Integer
    Friend Shared iINPUTDONE As Integer
    Friend Shared iRESULTDONE As Integer
    Friend Shared iENABLEDISABLE As Integer
    Friend Shared iFRM01NOOFLOAD As Integer
    Friend Shared str3WDPFILEREADER As System.IO.StreamReader
    Friend Shared str3DWPFILEWRITER As System.IO.StreamWriter
    Friend Shared str3DEFILEREADER As IO.StreamReader
    Friend Shared s3DEFILES() As String
    Friend Shared FileAccess() As GlobVarFileAccess

    Public Shared Sub ReInitialize()
        iBTNANALYSISCANCEL = Nothing
        ' ReDim swaps in a new two-element array of zeros. Code still holding a reference to the
        ' old array will not see the reset.
        ReDim iPROSIGNAL(1)
        sXLPROSHEET = Nothing
        sXLLOADSHEET = Nothing
        sXLVEHICLESHEET = Nothing
        sXLPAVLAYERSHEET = Nothing
        sXLPAVLAYERPROPSHEET = Nothing
        sXLRESPONSE = Nothing
        iTXTSOUT = Nothing
        iXLSOUT = Nothing
        iTXTDNSTRESS = Nothing
        iTXTDNSTRAIN = Nothing
        iANALYSIS = Nothing
        iPROJECTDONE = Nothing
        iINPUTDONE = Nothing
        iRESULTDONE = Nothing
        iRUN3DMOVESTATUS = Nothing
        iCANCELBG = Nothing
        iCANCELCHECK = Nothing
        iCANCELLOADMAT = Nothing
        iCANCELWRITEXLINPUT = Nothing
        iCANCELWRITE3DTXT = Nothing
        iCANCELWRITE3DWIN = Nothing
        iCANCELRUN3DMOVE = Nothing
        iCANCELOUTPUT = Nothing
        ' A fresh Process matches the field initializer, so the field is not left as Nothing after
        ' a reset.
        p3DMOVERUNPROCESS = New Process
        sOPENFILENAME = ""
        iENABLEDISABLE = Nothing
        iFRM01NOOFLOAD = Nothing
        i3DMOVEOPT = 50
        str3WDPFILEREADER = Nothing
        str3DEFILEREADER = Nothing
        s3DEFILES = Nothing
        FileAccess = Nothing
        iDATAINFORM = Nothing
        str3DWPFILEWRITER = Nothing
    End Sub
    ''' <summary>
    ''' Disable Forms Controls
    ''' </summary>
    Public Shared Sub disblef() 'Back_Ground Color Change
        With frm01NEW
            ' Control and ControlText are system colors that follow the current system theme,
            ' while White is a fixed color.
            Dim White As Color, ControlText As Color, Control As Color
            White = Color.FromKnownColor(KnownColor.White)
            ControlText = Color.FromKnownColor(KnownColor.ControlText)
            Control = Color.FromKnownColor(KnownColor.Control)
            .BackColor = White
            .ForeColor = ControlText
            .msMenu.BackColor = Control
            .msMenu.ForeColor = ControlText
            ' enablef is the counterpart that turns these views back on.
            .tvProject.Enabled = False
            .tvInput.Enabled = False
            .tvResults.Enabled = False
            .tvInput.LineColor = Color.Black
        End With
    End Sub
    ''' <summary>
    ''' Enable Forms Controls
    ''' </summary>
    Public Shared Sub enablef()
        With frm01NEW
            .tvProject.Enabled = True
            ' tvInput is enabled only when iPROJECTDONE equals exactly 1000. Any other value,
            ' including the zero set by ReInitialize, keeps it disabled.
            If iPROJECTDONE = 1000 Then
                .tvInput.Enabled = True
            Else
                .tvInput.Enabled = False
            End If
            ' There is no Else branch here. When GlobVar_frm14.iFRM14DONE is not 1, tvResults
            ' keeps whatever Enabled state it already had, such as the False set by disblef.
            If GlobVar_frm14.iFRM14DONE = 1 Then
                .tvResults.Enabled = True
            End If
        End With
    End Sub

End Class
