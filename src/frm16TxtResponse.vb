' A dialog that opens text result files from the project's run output folder, one button per
' result kind. While it is open, the main form and its four tree views are disabled. Each result
' button builds a path from the output folder, the project name and a fixed suffix. It passes that
' path and base name to FunrunProcess.ClosetxtFile, then either reports a missing file or opens
' it. Buttons act only when GlobVar_frm04_1.iANATYPE is 1. The two fields are shared by every
' button and overwritten on each click.
Imports System.Windows.Forms
Public Class frm16TxtResponse
    ''' <summary>
    ''' Holds the base name of the last requested result without folder or extension. For example,
    ''' project "Dam1" with the normal-stress button gives "Dam1_NStress".
    ''' </summary>
    Dim txtresfilename As String = ""
    ''' <summary>
    ''' Holds the full path of the last requested result. For example, output folder "C:\out" and
    ''' project "Dam1" give "C:\out\Dam1_NStress.txt".
    ''' </summary>
    Dim txtresfilenamepath As String = ""
    Private Sub frm16TxtResponse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The main form and its trees are re-enabled only in btnCancel_Click, which undoes exactly
        ' these five lines.
        Me.BringToFront()
        frm01NEW.Enabled = False
        frm01NEW.tvProject.Enabled = False
        frm01NEW.tvProInfo.Enabled = False
        frm01NEW.tvInput.Enabled = False
        frm01NEW.tvResults.Enabled = False
        SetFonts()
    End Sub
    Sub SetFonts()
        ' Families(1) is the second family in CGetFonts.FntFC, so that collection must hold at
        ' least two families or this throws. The form gets 8.25 pt and the group box and buttons
        ' get 9 pt; the byte 0 is the GDI character set argument.
        Me.Font = New Font(CGetFonts.FntFC.Families(1), 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        GroupBox2.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnAcc.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnCancel.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnDisp.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnNStrain.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnNStress.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnSStrain.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnSStress.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnVel.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Button1.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Button2.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Reverses every Enabled change made in the Load handler before the dialog goes away.
        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvResults.Enabled = True
        ' Clears the input tree's selection so no node stays selected after the dialog closes.
        frm01NEW.tvInput.SelectedNode = Nothing
        GC.Collect()
        Me.Dispose()
        Me.Close()
    End Sub
    Private Sub btnNStress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNStress.Click
        ' For any analysis type other than 1 the click does nothing, with no message shown.
        If GlobVar_frm04_1.iANATYPE = 1 Then
            Dim ms As String = ""

            txtresfilenamepath = GlobVar_frm01_1.sPRORUNOUTPUTFOLDER & "\" & GlobVar_frm01_1.sPRONAME & "_NStress.txt"
            txtresfilename = GlobVar_frm01_1.sPRONAME & "_NStress"
            ' Only the exact returned text "File does not exist!" counts as missing; any other
            ' result, including an empty string, leads to opening the file.
            ms = FunrunProcess.ClosetxtFile(txtresfilenamepath, txtresfilename)
            If ms = "File does not exist!" Then
                MsgBox("File does not exist!")
            Else
                FunrunProcess.OpentxtFile(txtresfilenamepath)
            End If
            ' Counts normal-stress requests. It is incremented whenever iANATYPE is 1, even when
            ' the file was missing, and no other button touches this counter.
            Globvar_frm01.iTXTDNSTRESS += 1
        End If
    End Sub
    Private Sub btnSStress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSStress.Click
        If GlobVar_frm04_1.iANATYPE = 1 Then

            Dim ms As String = ""

            ' Same sequence as the normal-stress button with the "_SStress" suffix, but without
            ' updating any counter.
            txtresfilenamepath = GlobVar_frm01_1.sPRORUNOUTPUTFOLDER & "\" & GlobVar_frm01_1.sPRONAME & "_SStress.txt"
            txtresfilename = GlobVar_frm01_1.sPRONAME & "_SStress"
            ms = FunrunProcess.ClosetxtFile(txtresfilenamepath, txtresfilename)
            If ms = "File does not exist!" Then
                MsgBox("File does not exist!")
            Else
                FunrunProcess.OpentxtFile(txtresfilenamepath)
            End If
        End If
    End Sub
    Private Sub btnNStrain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNStrain.Click
        If GlobVar_frm04_1.iANATYPE = 1 Then

            Dim ms As String = ""

            ' Same sequence with the "_NStrain" suffix.
            txtresfilenamepath = GlobVar_frm01_1.sPRORUNOUTPUTFOLDER & "\" & GlobVar_frm01_1.sPRONAME & "_NStrain.txt"
            txtresfilename = GlobVar_frm01_1.sPRONAME & "_NStrain"
            ms = FunrunProcess.ClosetxtFile(txtresfilenamepath, txtresfilename)
            If ms = "File does not exist!" Then
                MsgBox("File does not exist!")
            Else
                FunrunProcess.OpentxtFile(txtresfilenamepath)
            End If
        End If
    End Sub
    Private Sub btnSStrain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSStrain.Click
        If GlobVar_frm04_1.iANATYPE = 1 Then
            Dim ms As String = ""

            ' Same sequence with the "_SStrain" suffix.
            txtresfilenamepath = GlobVar_frm01_1.sPRORUNOUTPUTFOLDER & "\" & GlobVar_frm01_1.sPRONAME & "_SStrain.txt"
            txtresfilename = GlobVar_frm01_1.sPRONAME & "_SStrain"
            ms = FunrunProcess.ClosetxtFile(txtresfilenamepath, txtresfilename)
            If ms = "File does not exist!" Then
                MsgBox("File does not exist!")
            Else
                FunrunProcess.OpentxtFile(txtresfilenamepath)
            End If
        End If
    End Sub
    Private Sub btnDisp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisp.Click
        If GlobVar_frm04_1.iANATYPE = 1 Then
            Dim ms As String = ""
            Dim p As New Process

            ' Same sequence with the "_Disp" suffix, opened through FunrunProcess.OpentxtFile.
            txtresfilenamepath = GlobVar_frm01_1.sPRORUNOUTPUTFOLDER & "\" & GlobVar_frm01_1.sPRONAME & "_Disp.txt"
            txtresfilename = GlobVar_frm01_1.sPRONAME & "_Disp"
            ms = FunrunProcess.ClosetxtFile(txtresfilenamepath, txtresfilename)
            If ms = "File does not exist!" Then
                MsgBox("File does not exist!")
            Else
                FunrunProcess.OpentxtFile(txtresfilenamepath)
            End If
        End If
    End Sub
    Private Sub btnVel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVel.Click
        If GlobVar_frm04_1.iANATYPE = 1 Then
            Dim ms As String = ""
            Dim p As New Process
            ' Same path pattern with the "_Vel" suffix, but the file is opened by starting a
            ' Process directly instead of through FunrunProcess.OpentxtFile.
            txtresfilenamepath = GlobVar_frm01_1.sPRORUNOUTPUTFOLDER & "\" & GlobVar_frm01_1.sPRONAME & "_Vel.txt"
            txtresfilename = GlobVar_frm01_1.sPRONAME & "_Vel"
            ms = FunrunProcess.ClosetxtFile(txtresfilenamepath, txtresfilename)
            If ms = "File does not exist!" Then
                MsgBox("File does not exist!")
            Else
                ' A .txt path as FileName opens in the program associated with that extension only
                ' when shell execution is in effect, which is the default on .NET Framework.
                ' Dispose frees the Process object, not the program it started.
                p.StartInfo.FileName = txtresfilenamepath
                p.Start()
                p.Dispose()
            End If
        End If
    End Sub
    Private Sub btnAcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcc.Click
        If GlobVar_frm04_1.iANATYPE = 1 Then
            Dim ms As String = ""
            Dim p As New Process

            ' Same as the velocity button with the "_Acc" suffix, opened by starting a Process
            ' directly.
            txtresfilenamepath = GlobVar_frm01_1.sPRORUNOUTPUTFOLDER & "\" & GlobVar_frm01_1.sPRONAME & "_Acc.txt"
            txtresfilename = GlobVar_frm01_1.sPRONAME & "_Acc"
            ms = FunrunProcess.ClosetxtFile(txtresfilenamepath, txtresfilename)
            If ms = "File does not exist!" Then
                MsgBox("File does not exist!")
            Else
                p.StartInfo.FileName = txtresfilenamepath
                p.Start()
                p.Dispose()
            End If

        End If
    End Sub

End Class
