Imports System.IO

Partial Public Class frm01NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A project file is good when its first line is the header WriteOwnTxtFiles writes and every
    ''' file it names (each line after a code line) is in the project's InputFiles\Inputdata folder.
    ''' </summary>
    Public Function read3dwpfile(ByVal s_filename As String) As Boolean
        Dim s_lines() As String = File.ReadAllLines(s_filename)
        Dim s_subfolder As String = s_filename.Substring(0, s_filename.LastIndexOf("\") + 1) & "InputFiles\Inputdata\"
        Dim i As Integer
        If s_lines.Length = 0 OrElse s_lines(0) <> "This file is associated with 3D-Move Analysis." Then
            Return False
        End If
        For i = 2 To s_lines.Length - 1 Step 2
            If Not File.Exists(s_subfolder & s_lines(i)) Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Shows the project panels, labels and bars that Load hides.
    ''' </summary>
    Public Sub frm01ControlsVisble()
        tvProject.Visible = True
        tvInput.Visible = True
        tvResults.Visible = True
        tvProInfo.Visible = True
        tvRunAnalysis.Visible = True
        tvAnalysis.Visible = True
        lblAnaStatus.Visible = True
        lblAnaComplete.Visible = True
        lblProUnits.Visible = True
        lblVerInput.Visible = True
        lblSaveInput.Visible = True
        lblSaveInputxl.Visible = True
        lblGenOutput.Visible = True
        lblGenOutFiles.Visible = True
        lblOutStart.Visible = True
        pgbVerifyInput.Visible = True
        pgbSaveInput.Visible = True
        pgbSaveInputxl.Visible = True
        pgbGenOutFiles.Visible = True
        btnRunAnalysis.Visible = True
        dgProInfo.Visible = True
    End Sub

    ''' <summary>
    ''' Fits the project grid into its panel and shares its width between the two columns.
    ''' </summary>
    Public Sub dgProInfoResize()
        dgProInfo.Width = tvProInfo.ClientSize.Width - 2 * dgProInfo.Left
        dgProInfo.Height = tvProInfo.ClientSize.Height - dgProInfo.Top - dgProInfo.Left
        dgcParameter.Width = CInt((dgProInfo.Width - SystemInformation.VerticalScrollBarWidth - 3) * 0.4)
        dgcValue.Width = dgProInfo.Width - SystemInformation.VerticalScrollBarWidth - 3 - dgcParameter.Width
    End Sub

    Private Sub tvProInfo_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvProInfo.Resize, dgProInfo.Resize
        dgProInfoResize()
    End Sub

    Private Sub tvRunAnalysis_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvRunAnalysis.Resize, btnRunAnalysis.Resize
        btnRunAnalysis.Left = (tvRunAnalysis.ClientSize.Width - btnRunAnalysis.Width) \ 2
        btnCancelAnalysis.Left = (tvRunAnalysis.ClientSize.Width - btnCancelAnalysis.Width) \ 2
    End Sub

    Private Sub tvAnalysis_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvAnalysis.Resize
        pgbVerifyInput.Left = tvAnalysis.ClientSize.Width - pgbVerifyInput.Width - 11
        pgbSaveInput.Left = pgbVerifyInput.Left
        pgbSaveInputxl.Left = pgbVerifyInput.Left
        pgbGenOutFiles.Left = pgbVerifyInput.Left
    End Sub

    Private Sub dgProInfo_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgProInfo.CellContentClick
        dgProInfo.ClearSelection()
    End Sub

    Private Sub dgProInfo_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles dgProInfo.Scroll
        dgProInfo.ClearSelection()
    End Sub

    ''' <summary>
    ''' The project and run panels are edged as the splash window is.
    ''' </summary>
    Private Sub tvProInfo_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles tvProInfo.Paint, tvRunAnalysis.Paint
        ControlPaint.DrawBorder(e.Graphics, CType(sender, Panel).ClientRectangle, Color.LightSkyBlue, 2, ButtonBorderStyle.Solid, _
            Color.LightSkyBlue, 2, ButtonBorderStyle.Solid, Color.LightSkyBlue, 2, ButtonBorderStyle.Solid, Color.LightSkyBlue, 2, ButtonBorderStyle.Solid)
    End Sub

    ''' <summary>
    ''' Group nodes open nothing, and no result opens until a run has finished.
    ''' </summary>
    Private Sub tvResults_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvResults.BeforeSelect
        If Globvar_frm01.iANALYSIS <> 1000 OrElse e.Node.Name = "tvnpResults" OrElse e.Node.Name = "tvnrInputsum" OrElse e.Node.Name = "tvnrOutputSum" Then
            e.Cancel = True
            tvResults.SelectedNode = Nothing
        End If
    End Sub

    Private Sub tvResults_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvResults.EnabledChanged
        tvResults.BackColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Info)
        If tvResults.Enabled = True Then
            tvResults.ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.WindowText)
        Else
            tvResults.ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.GrayText)
        End If
    End Sub

    Private Sub mnuUnits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnits.Click
        frm02GIandUnits.Show(Me)
    End Sub

    Private Sub mnuHelpT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpT.Click
        FunrunProcess.OpentxtFile(sHELPFOLDER & "Help.txt")
    End Sub

    Private Sub AboutToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem1.Click
        MsgBox(My.Application.Info.Title & vbCrLf & "Version " & My.Application.Info.Version.ToString(), MsgBoxStyle.Information, "About")
    End Sub

    Private Sub AboutToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem2.Click
        frmForumAbout.Show(Me)
    End Sub

    Private Sub AccessToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccessToolStripMenuItem.Click
        frmForumAbout.LinkLabel1_LinkClicked(sender, Nothing)
    End Sub

    ''' <summary>
    ''' Closes every project file this program holds open, as Save does before it writes.
    ''' </summary>
    Private Sub ReleaseFileLocks()
        Dim i As Integer
        If GlobVarFileAccess.i3WDPFILESTREAM = 1 Then
            GlobVarFileAccess.str3WDPFILESTREAM.Close()
            GlobVarFileAccess.i3WDPFILESTREAM = 0
        End If
        If Globvar_frm01.FileAccess IsNot Nothing Then
            For i = 0 To Globvar_frm01.FileAccess.GetUpperBound(0)
                If Globvar_frm01.FileAccess(i).i3DEFILESTREAM = 1 Then
                    Globvar_frm01.FileAccess(i).str3DEFILESTREAM.Close()
                    Globvar_frm01.FileAccess(i).i3DEFILESTREAM = 0
                End If
            Next
        End If
        GlobVarFileAccess.iFILEACTIVE = 0
    End Sub

    ''' <summary>
    ''' Holds the project file and every file in its input folder open read-only, as Save does after
    ''' it writes.
    ''' </summary>
    Private Sub LockFiles()
        Dim i As Integer
        GlobVarFileAccess.str3WDPFILESTREAM = New FileStream(sPROOWNFILENAMEPATH, FileMode.Open, IO.FileAccess.Read)
        GlobVarFileAccess.i3WDPFILESTREAM = 1
        s3DEFILES = Directory.GetFiles(sPRORUNINPUTSUBFOLDER)
        ReDim Globvar_frm01.FileAccess(s3DEFILES.Length - 1)
        For i = 0 To s3DEFILES.Length - 1
            Globvar_frm01.FileAccess(i) = New GlobVarFileAccess()
            Globvar_frm01.FileAccess(i).str3DEFILESTREAM = New FileStream(s3DEFILES(i), FileMode.Open, IO.FileAccess.Read)
            Globvar_frm01.FileAccess(i).i3DEFILESTREAM = 1
        Next
        GlobVarFileAccess.iFILEACTIVE = 1
    End Sub

    Private Sub bgwOpen_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwOpen.ProgressChanged
        frmReadFile.lblReadFile.Text = s_lblopenstatus
        Select Case e.ProgressPercentage
            Case 4
                FunReadOwnTxtFile.ReadSiteInfoC()
            Case 5
                FunReadOwnTxtFile.ReadAnaTypeC()
            Case 6
                FunReadOwnTxtFile.ReadLoadTypeC()
            Case 7
                FunReadOwnTxtFile.ReadPreLoadC()
            Case 8, 9, 10
                FunReadOwnTxtFile.ReadPreUserLoadC()
            Case 11, 12
                FunReadOwnTxtFile.ReadDataLoadC()
            Case 13 To 20
                FunReadOwnTxtFile.ReadTruckLoadC()
            Case 21
                FunReadOwnTxtFile.ReadOffLoadC()
            Case 22
                FunReadOwnTxtFile.ReadUserLoadtxtFileC()
            Case 23
                FunReadOwnTxtFile.ReadVSuspensionTxtFileC()
            Case 24
                FunReadOwnTxtFile.ReadLayerTxtFileC()
            Case 25
                FunReadOwnTxtFile.ReadAspLMatC(i_MatnoOpen)
            Case 26 To 35
                FunReadOwnTxtFile.ReadAspVMatDTC(i_MatnoOpen)
            Case 36 To 44
                FunReadOwnTxtFile.ReadAspVMatWitC(i_MatnoOpen)
            Case 45
                FunReadOwnTxtFile.ReadPCCMatC(i_MatnoOpen)
            Case 46
                FunReadOwnTxtFile.ReadUMatC(i_MatnoOpen)
            Case 47, 48
                FunReadOwnTxtFile.ReadStaticC()
            Case 49, 50
                FunReadOwnTxtFile.ReadDynamicC()
            Case 75
                FunReadOwnTxtFile.ReadOutputResSelectionC()
        End Select
    End Sub

    Private Sub bgwOpen_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwOpen.RunWorkerCompleted
        LockFiles()
        frmReadFile.Close()
        If e.Error IsNot Nothing Then
            MsgBox("File is corrupted.", MsgBoxStyle.Critical, "Error")
        End If
        tvProject.SelectedNode = Nothing
        tvInput.SelectedNode = Nothing
        If Globvar_frm01.iANALYSIS = 1000 Then
            ' Results mode, as a finished run leaves the window.
            tvResults.Enabled = True
            tvResults.Nodes(0).SelectedImageIndex = 1
            tvResults.Nodes(0).ImageIndex = 1
            For Each nGroup As TreeNode In tvResults.Nodes(0).Nodes
                nGroup.SelectedImageIndex = 1
                nGroup.ImageIndex = 1
                For Each nItem As TreeNode In nGroup.Nodes
                    nItem.SelectedImageIndex = 1
                    nItem.ImageIndex = 1
                Next
            Next
            tvResults.ExpandAll()
            btnRunAnalysis.Enabled = True
            btnRunAnalysis.Text = "     New Run /" & vbCrLf & "   Modify Inputs"
            btnCancelAnalysis.Visible = False
            For Each btnDialogOK As Button In New Button() {frm02GIandUnits.btnOK, frm03SiteInfo.btOK, frm04_1AnalysisType.btnOK, _
                    frm04LoadCases.btnOK, frm05PreLoadCase.btnOK, frm06UserLoadCase.btnOK, frm07UserPreLoadCase.btnOK, frm07_1Userdataload.btnOK, _
                    frm07_2Userdataload.btnOK, frm07_3UserLoadVech.btnOK, frm07_4UserLoadVech.btnOK, frm07_05nonhigh.btnOK, frm07_06.btnOK, _
                    frm08VSpeed.btnOK, frm09LayerProp.cbtOK, frm10AspMat.btnOK, frm11UBMat.btnOK, frm12ResPointsStatic.btnOK, frm13ResPointsDynamic.btnOK}
                btnDialogOK.Enabled = False
            Next
            mnuOption.Enabled = False
            mnuUnits.Enabled = False
        Else
            tvResults.Enabled = False
            btnRunAnalysis_enabled()
        End If
    End Sub

    ''' <summary>
    ''' File > Close: releases the project files, clears every setting as Open does and shows the
    ''' empty window as Load leaves it.
    ''' </summary>
    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        ReleaseFileLocks()

        ReInitializeProject()

        dgProInfo.Rows.Clear()
        tvInput.Visible = False
        tvProject.Visible = False
        tvResults.Visible = False
        tvProInfo.Visible = False
        tvRunAnalysis.Visible = False
        tvAnalysis.Visible = False
        dgProInfo.Visible = False
        btnRunAnalysis.Visible = False
        btnCancelAnalysis.Visible = False
        pbNewImage.Visible = True
        pbNewImage.Location = New Size(5, 27)
        pbNewImage.BringToFront()

        mnuSave.Enabled = False
        mnuSaveas.Enabled = False
        mnuClose.Enabled = False
        mnuTools.Enabled = False
    End Sub

    ''' <summary>
    ''' Closing the main window stops a running analysis and releases the project files.
    ''' </summary>
    Private Sub frm01NEW_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If btnCancelAnalysis.Enabled Then
            Globvar_frm01.iCANCELBG = 1000
        End If
        If Globvar_frm01.iRUN3DMOVESTATUS = -1 Then
            Globvar_frm01.p3DMOVERUNPROCESS.Kill()
            Globvar_frm01.iRUN3DMOVESTATUS = 0
        End If
        ReleaseFileLocks()
    End Sub

    ''' <summary>
    ''' The splash window is the program's main form, so closing it ends the program, as File >
    ''' Exit does.
    ''' </summary>
    Private Sub frm01NEW_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call frmOpenWindow.Close()
    End Sub

End Class
