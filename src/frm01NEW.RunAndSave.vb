' Handles the end of the input check, the Run Analysis button, project saving, and two helpers for
' copying directories and releasing COM objects. Clicking the button while it reads "Run Analysis"
' starts bgwCheck. When that worker finishes, it does one of three things: it sets every stage
' cancel flag after an error or cancel code, it hands off to bgwLoadMatFile after closing held
' streams and emptying the run folders, or it restores the UI when the inputs are bad. Saving and
' the completion handler share the stream flags on GlobVarFileAccess and Globvar_frm01.FileAccess:
' a stream is only closed while its flag is 1, and the flag is reset to 0 after closing.
Imports System.ComponentModel
Imports System.IO

Partial Public Class frm01NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the UI thread when bgwCheck ends. It decides among abort, start the run, or report
    ''' bad inputs, and then resets the form once all seven stage flags are set.
    ''' </summary>
    Private Sub bgwcheck_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles bgwCheck.RunWorkerCompleted

        Dim iFileExt As String
        Dim sCurrentFileName As String
        Dim i3DMoveDesignPointFile As Integer
        Dim i3DMoveFileCount As Integer
        Dim strxlClosTime, strtxtClosTime As String
        Dim sInputFiles5(), sOutputFiles5(), sInputFiles4() As String
        Dim sInputFil5 As String
        Dim sOutputFil5 As String
        Dim sInputFil4 As String
        Dim b As Integer
        Dim a As Integer
        Dim c As Integer
        ' A worker exception is turned into cancel code 1000, so a failure follows the same path
        ' as a user cancel.
        If e.Error IsNot Nothing Then Globvar_frm01.iCANCELBG = 1000
        ' Setting all seven stage flags to 1 makes their sum equal 7 in the final check, which
        ' triggers the full UI reset below.
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELCHECK = 1
            Globvar_frm01.iCANCELLOADMAT = 1
            Globvar_frm01.iCANCELWRITE3DTXT = 1
            Globvar_frm01.iCANCELWRITE3DWIN = 1
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Globvar_frm01.iCANCELRUN3DMOVE = 1
            Globvar_frm01.iCANCELOUTPUT = 1
        ElseIf e.Result Then
            ' Only an i_checkinput value of 3 goes on to the run. Any other value takes the
            ' bad-input branch.
            If i_checkinput = 3 Then
                ' Locks navigation and file menus while the run is in progress. The cancel button
                ' is the only way out.
                tvProject.Enabled = False
                tvInput.Enabled = False
                tvResults.Enabled = False
                tvRunAnalysis.Enabled = True
                btnRunAnalysis.Enabled = False
                btnCancelAnalysis.Visible = True
                btnCancelAnalysis.Enabled = True
                mnuNew.Enabled = False
                mnuOpen.Enabled = False
                mnuSave.Enabled = False
                mnuSaveas.Enabled = False
                mnuClose.Enabled = False
                mnuExit.Enabled = False
                mnuOption.Enabled = False
                mnuUnits.Enabled = False
                'YOU ARE ALL SET TO RUN ANALYSIS

                If GlobVarFileAccess.i3WDPFILESTREAM = 1 Then
                    GlobVarFileAccess.str3WDPFILESTREAM.Close()
                    GlobVarFileAccess.i3WDPFILESTREAM = 0
                End If

                ' Per-file streams are closed only when the subfolder currently holds files. If it
                ' holds zero, the FileAccess array is left as is.
                i3DMoveFileCount = frm01_2SaveAsProject.GetFileCount(sPRORUNINPUTSUBFOLDER)
                b = 0
                If i3DMoveFileCount > 0 And Not Globvar_frm01.FileAccess Is Nothing Then
                    ' An empty array has an upper bound of -1, so this guard skips the loop in
                    ' that case.
                    If Globvar_frm01.FileAccess.GetUpperBound(0) >= 0 Then
                        For b = 0 To Globvar_frm01.FileAccess.GetUpperBound(0)
                            ' Only streams whose flag is 1 are closed. The flag is then cleared so
                            ' no later pass closes the same stream again.
                            If Globvar_frm01.FileAccess(b).i3DEFILESTREAM = 1 Then
                                Globvar_frm01.FileAccess(b).str3DEFILESTREAM.Close()
                                Globvar_frm01.FileAccess(b).i3DEFILESTREAM = 0
                            End If
                        Next
                    End If
                End If
                ' Resets the shared name, extension and result holders before the three folder
                ' sweeps reuse them.
                sCurrentFileName = ""
                iFileExt = ""
                strtxtClosTime = ""
                ' Sweeps the run input folder. Each file is first passed to a close helper chosen
                ' by extension, then paused for 100 ms, then deleted.
                If Directory.Exists(sPRORUNINPUTFOLDER) Then
                    sInputFiles5 = Directory.GetFiles(sPRORUNINPUTFOLDER)
                    For c = 0 To sInputFiles5.Length - 1
                        sInputFil5 = sInputFiles5(c)
                        If File.Exists(sInputFil5) Then
                            sCurrentFileName = FunrunProcess.Filenamewithout_ext(sInputFil5)
                            iFileExt = FunrunProcess.Ext_Filename(sInputFil5)
                            ' The comparison is exact and case-sensitive, so only an extension
                            ' string equal to "xls" takes the Excel helper. Every other value goes
                            ' to the text helper.
                            If iFileExt = "xls" Then
                                strxlClosTime = FunrunProcess.CloseXLFile(sInputFil5, sCurrentFileName)
                                Threading.Thread.Sleep(100)
                            Else
                                strtxtClosTime = FunrunProcess.ClosetxtFile(sInputFil5, sCurrentFileName)
                                Threading.Thread.Sleep(100)
                            End If
                            ' File.Delete throws IOException if a handle is still open, which is
                            ' why each close runs first.
                            File.Delete(sInputFil5)
                        End If
                    Next
                End If

                ' Same close, pause and delete sweep, applied to the run output folder.
                If Directory.Exists(sPRORUNOUTPUTFOLDER) Then
                    sOutputFiles5 = Directory.GetFiles(sPRORUNOUTPUTFOLDER)
                    For a = 0 To sOutputFiles5.Length - 1
                        sOutputFil5 = sOutputFiles5(a)
                        If File.Exists(sOutputFil5) Then
                            sCurrentFileName = FunrunProcess.Filenamewithout_ext(sOutputFil5)
                            iFileExt = FunrunProcess.Ext_Filename(sOutputFil5)
                            If iFileExt = "xls" Then
                                strxlClosTime = FunrunProcess.CloseXLFile(sOutputFil5, sCurrentFileName)
                                Threading.Thread.Sleep(100)
                            Else
                                strtxtClosTime = FunrunProcess.ClosetxtFile(sOutputFil5, sCurrentFileName)
                                Threading.Thread.Sleep(100)
                            End If
                            File.Delete(sOutputFil5)
                        End If
                    Next
                End If


                ' Sweeps the subfolder whose FileAccess streams were closed above. Those closes
                ' must come first or the deletes here would fail on open handles.
                If Directory.Exists(sPRORUNINPUTSUBFOLDER) Then
                    sInputFiles4 = Directory.GetFiles(sPRORUNINPUTSUBFOLDER)
                    For i3DMoveDesignPointFile = 0 To sInputFiles4.Length - 1
                        sInputFil4 = sInputFiles4(i3DMoveDesignPointFile)
                        If File.Exists(sInputFil4) Then
                            sCurrentFileName = FunrunProcess.Filenamewithout_ext(sInputFil4)
                            iFileExt = FunrunProcess.Ext_Filename(sInputFil4)
                            If iFileExt = "xls" Then
                                strxlClosTime = FunrunProcess.CloseXLFile(sInputFil4, sCurrentFileName)
                                Threading.Thread.Sleep(100)
                            Else
                                strtxtClosTime = FunrunProcess.ClosetxtFile(sInputFil4, sCurrentFileName)
                                Threading.Thread.Sleep(100)
                            End If
                            File.Delete(sInputFil4)
                        End If
                    Next

                End If
                ' Starts the next stage worker. This is reached only on a successful check, after
                ' all three folders have been emptied.
                bgwLoadMatFile.RunWorkerAsync()

            ElseIf i_checkinput <> 3 Then
                tvProject.Enabled = True
                tvInput.Enabled = True
                tvResults.Enabled = False
                btnRunAnalysis.Enabled = True
                btnCancelAnalysis.Visible = False
                btnCancelAnalysis.Enabled = False
                MsgBox("Check the Inputs")
                pgbVerifyInput.Value = 0
                mnuNew.Enabled = True
                mnuOpen.Enabled = True
                mnuSave.Enabled = True
                mnuSaveas.Enabled = True
                mnuClose.Enabled = True
                mnuExit.Enabled = True
                mnuOption.Enabled = True
                mnuUnits.Enabled = True
            End If
        End If

        ' The reset runs only when the seven flags add up to 7. For example, the error branch sets
        ' each one to 1, giving 1+1+1+1+1+1+1 = 7.
        If (Globvar_frm01.iCANCELCHECK + Globvar_frm01.iCANCELLOADMAT + Globvar_frm01.iCANCELWRITE3DTXT + Globvar_frm01.iCANCELWRITE3DWIN + Globvar_frm01.iCANCELWRITEXLINPUT + _
            Globvar_frm01.iCANCELRUN3DMOVE + Globvar_frm01.iCANCELOUTPUT) = 7 Then
            ' Restores the button caption that btnRunAnalysis_Click compares against, so the next
            ' click starts a new check.
            btnRunAnalysis.Visible = True
            btnRunAnalysis.Enabled = True
            btnRunAnalysis.Text = "     Run Analysis"
            btnCancelAnalysis.Enabled = False
            btnCancelAnalysis.Visible = False
            iANALYSIS = 0

            tvResults.Enabled = False
            tvProject.Enabled = True
            tvInput.Enabled = True
            ' Sets every result node icon back to image 0. The fixed indices require the tree to
            ' hold these nodes, or Item throws ArgumentOutOfRangeException.
            tvResults.SelectedImageIndex = 0
            tvResults.ImageIndex = 0

            tvResults.Nodes.Item(0).SelectedImageIndex = 0
            tvResults.Nodes.Item(0).ImageIndex = 0

            tvResults.Nodes.Item(0).Nodes.Item(0).SelectedImageIndex = 0
            tvResults.Nodes.Item(0).Nodes.Item(0).ImageIndex = 0

            tvResults.Nodes.Item(0).Nodes.Item(0).Nodes.Item(0).SelectedImageIndex = 0
            tvResults.Nodes.Item(0).Nodes.Item(0).Nodes.Item(0).ImageIndex = 0

            tvResults.Nodes.Item(0).Nodes.Item(0).Nodes.Item(1).SelectedImageIndex = 0
            tvResults.Nodes.Item(0).Nodes.Item(0).Nodes.Item(1).ImageIndex = 0

            tvResults.Nodes.Item(0).Nodes.Item(0).Nodes.Item(2).SelectedImageIndex = 0
            tvResults.Nodes.Item(0).Nodes.Item(0).Nodes.Item(2).ImageIndex = 0

            tvResults.Nodes.Item(0).Nodes.Item(0).Nodes.Item(3).SelectedImageIndex = 0
            tvResults.Nodes.Item(0).Nodes.Item(0).Nodes.Item(3).ImageIndex = 0

            tvResults.Nodes.Item(0).Nodes.Item(0).Nodes.Item(4).SelectedImageIndex = 0 'spectrum check
            tvResults.Nodes.Item(0).Nodes.Item(0).Nodes.Item(4).ImageIndex = 0

            tvResults.Nodes.Item(0).Nodes.Item(0).Nodes.Item(5).SelectedImageIndex = 0 'sli check
            tvResults.Nodes.Item(0).Nodes.Item(0).Nodes.Item(5).ImageIndex = 0

            tvResults.Nodes.Item(0).Nodes.Item(1).SelectedImageIndex = 0
            tvResults.Nodes.Item(0).Nodes.Item(1).ImageIndex = 0

            tvResults.Nodes.Item(0).Nodes.Item(1).Nodes.Item(0).SelectedImageIndex = 0
            tvResults.Nodes.Item(0).Nodes.Item(1).Nodes.Item(0).ImageIndex = 0

            tvResults.Nodes.Item(0).Nodes.Item(1).Nodes.Item(1).SelectedImageIndex = 0
            tvResults.Nodes.Item(0).Nodes.Item(1).Nodes.Item(1).ImageIndex = 0

            ' The third child under the second branch is only touched when iANATYPE is 1, since
            ' that node is reset only for that analysis type.
            If iANATYPE = 1 Then
                tvResults.Nodes.Item(0).Nodes.Item(1).Nodes.Item(2).SelectedImageIndex = 0
                tvResults.Nodes.Item(0).Nodes.Item(1).Nodes.Item(2).ImageIndex = 0
            End If

            tvResults.ExpandAll()

            ' Clears all four progress bars and the start label so the next run starts from zero.
            pgbVerifyInput.Value = 0
            pgbSaveInput.Value = 0
            pgbSaveInputxl.Value = 0
            pgbGenOutFiles.Value = 0
            lblOutStart.Text = ""

            iANALYSIS = 0

            ' Re-enables the OK buttons on the input forms so inputs can be edited again.
            frm02GIandUnits.btnOK.Enabled = True
            frm03SiteInfo.btOK.Enabled = True
            frm04_1AnalysisType.btnOK.Enabled = True
            frm04LoadCases.btnOK.Enabled = True
            frm05PreLoadCase.btnOK.Enabled = True
            frm06UserLoadCase.btnOK.Enabled = True
            frm07UserPreLoadCase.btnOK.Enabled = True
            frm07_1Userdataload.btnOK.Enabled = True
            frm07_2Userdataload.btnOK.Enabled = True
            frm07_3UserLoadVech.btnOK.Enabled = True
            frm07_4UserLoadVech.btnOK.Enabled = True
            frm07_05nonhigh.btnOK.Enabled = True
            frm07_06.btnOK.Enabled = True
            frm08VSpeed.btnOK.Enabled = True
            frm09LayerProp.cbtOK.Enabled = True
            frm10AspMat.btnOK.Enabled = True
            frm11UBMat.btnOK.Enabled = True
            frm12ResPointsStatic.btnOK.Enabled = True
            frm13ResPointsDynamic.btnOK.Enabled = True

            ' Clears the cancel codes, referenced here by their unqualified names, so the next run
            ' does not immediately meet the reset condition.
            iCANCELBG = 0
            iCANCELCHECK = 0
            iCANCELLOADMAT = 0
            iCANCELWRITE3DTXT = 0
            iCANCELWRITE3DWIN = 0
            iCANCELWRITEXLINPUT = 0
            iCANCELRUN3DMOVE = 0
            iCANCELOUTPUT = 0

            ' Gives menu access back to the user.
            mnuNew.Enabled = True
            mnuOpen.Enabled = True
            mnuSave.Enabled = True
            mnuSaveas.Enabled = True
            mnuClose.Enabled = True
            mnuExit.Enabled = True
            mnuOption.Enabled = True
            mnuUnits.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Chooses its action by exact caption text, including leading spaces and the line break.
    ''' Changing a caption anywhere without changing the matching literal here would make clicks do
    ''' nothing.
    ''' </summary>
    Private Sub btnRunAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRunAnalysis.Click
        Dim Ia As Integer
        If btnRunAnalysis.Text = "     Run Analysis" Then
            ' The analysis tree is enabled before the check starts, and the completion handler
            ' takes over from there.
            tvAnalysis.Enabled = True
            bgwCheck.RunWorkerAsync()

        ElseIf btnRunAnalysis.Text = "     New Run /" + vbNewLine + "   Modify Inputs" Then
            iANALYSIS = 0
            tvProject.Enabled = True
            tvInput.Enabled = True
            tvResults.ExpandAll()
            tvResults.Enabled = False
            tvAnalysis.Enabled = False
            tvResults.SelectedImageIndex = 0
            tvResults.ImageIndex = 0

            tvResults.Nodes.Item(0).SelectedImageIndex = 0
            tvResults.Nodes.Item(0).ImageIndex = 0

            tvResults.Nodes.Item(0).Nodes.Item(0).SelectedImageIndex = 0
            tvResults.Nodes.Item(0).Nodes.Item(0).ImageIndex = 0

            tvResults.Nodes.Item(0).Nodes.Item(0).Nodes.Item(0).SelectedImageIndex = 0
            tvResults.Nodes.Item(0).Nodes.Item(0).Nodes.Item(0).ImageIndex = 0

            tvResults.Nodes.Item(0).Nodes.Item(0).Nodes.Item(1).SelectedImageIndex = 0
            tvResults.Nodes.Item(0).Nodes.Item(0).Nodes.Item(1).ImageIndex = 0

            tvResults.Nodes.Item(0).Nodes.Item(0).Nodes.Item(2).SelectedImageIndex = 0
            tvResults.Nodes.Item(0).Nodes.Item(0).Nodes.Item(2).ImageIndex = 0

            tvResults.Nodes.Item(0).Nodes.Item(0).Nodes.Item(3).SelectedImageIndex = 0
            tvResults.Nodes.Item(0).Nodes.Item(0).Nodes.Item(3).ImageIndex = 0

            tvResults.Nodes.Item(0).Nodes.Item(0).Nodes.Item(4).SelectedImageIndex = 0
            tvResults.Nodes.Item(0).Nodes.Item(0).Nodes.Item(4).ImageIndex = 0

            tvResults.Nodes.Item(0).Nodes.Item(0).Nodes.Item(5).SelectedImageIndex = 0
            tvResults.Nodes.Item(0).Nodes.Item(0).Nodes.Item(5).ImageIndex = 0

            tvResults.Nodes.Item(0).Nodes.Item(1).SelectedImageIndex = 0
            tvResults.Nodes.Item(0).Nodes.Item(1).ImageIndex = 0

            tvResults.Nodes.Item(0).Nodes.Item(1).Nodes.Item(0).SelectedImageIndex = 0
            tvResults.Nodes.Item(0).Nodes.Item(1).Nodes.Item(0).ImageIndex = 0

            tvResults.Nodes.Item(0).Nodes.Item(1).Nodes.Item(1).SelectedImageIndex = 0
            tvResults.Nodes.Item(0).Nodes.Item(1).Nodes.Item(1).ImageIndex = 0

            If iANATYPE = 1 Then
                tvResults.Nodes.Item(0).Nodes.Item(1).Nodes.Item(2).SelectedImageIndex = 0
                tvResults.Nodes.Item(0).Nodes.Item(1).Nodes.Item(2).ImageIndex = 0
            End If


            ' Switching the caption back means the next click takes the Run Analysis branch.
            btnRunAnalysis.Text = "     Run Analysis"
            pgbVerifyInput.Value = 0
            pgbSaveInput.Value = 0
            pgbSaveInputxl.Value = 0
            pgbGenOutFiles.Value = 0
            lblOutStart.Text = ""

            frm02GIandUnits.btnOK.Enabled = True
            frm03SiteInfo.btOK.Enabled = True
            frm04_1AnalysisType.btnOK.Enabled = True
            frm04LoadCases.btnOK.Enabled = True
            frm05PreLoadCase.btnOK.Enabled = True
            frm06UserLoadCase.btnOK.Enabled = True
            frm07UserPreLoadCase.btnOK.Enabled = True
            frm07_1Userdataload.btnOK.Enabled = True
            frm07_2Userdataload.btnOK.Enabled = True
            frm07_3UserLoadVech.btnOK.Enabled = True
            frm07_4UserLoadVech.btnOK.Enabled = True
            frm07_05nonhigh.btnOK.Enabled = True
            frm07_06.btnOK.Enabled = True
            frm08VSpeed.btnOK.Enabled = True
            frm09LayerProp.cbtOK.Enabled = True
            frm10AspMat.btnOK.Enabled = True
            frm11UBMat.btnOK.Enabled = True
            frm12ResPointsStatic.btnOK.Enabled = True
            frm13ResPointsDynamic.btnOK.Enabled = True
            tvResults.ExpandAll()
            ' Sets the first six entries of i_a to -1, so i_a needs at least six elements.
            For Ia = 0 To 5
                i_a(Ia) = -1
            Next

            mnuNew.Enabled = True
            mnuOpen.Enabled = True
            mnuSave.Enabled = True
            mnuSaveas.Enabled = True
            mnuClose.Enabled = True
            mnuExit.Enabled = True
            mnuOption.Enabled = True
            mnuUnits.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Recursively copies Src into Dest and throws DirectoryNotFoundException if Src is missing. A
    ''' top-level call with bQuiet False first deletes any existing Dest and recreates it empty. The
    ''' recursive calls pass True, so subfolders are created inside that fresh tree.
    ''' </summary>
    Public Function CopyDirectory(ByVal Src As String, ByVal Dest As String, Optional ByVal bQuiet As Boolean = False) As Boolean
        If Not Directory.Exists(Src) Then Throw New DirectoryNotFoundException("The directory " & Src & " does not exists")
        If Directory.Exists(Dest) AndAlso Not bQuiet Then
            Dim dir As New DirectoryInfo(Dest)
            dir.Delete(True)
            Directory.CreateDirectory(Dest)
        End If
        ' Adds a trailing separator so names can be appended directly. Dest must not be empty,
        ' because Substring(-1, 1) throws.
        If Not Dest.Substring(Dest.Length - 1, 1) = Path.DirectorySeparatorChar Then Dest &= Path.DirectorySeparatorChar
        If Not Directory.Exists(Dest) Then Directory.CreateDirectory(Dest)
        For Each fsEntry As String In Directory.GetFileSystemEntries(Src)
            If Directory.Exists(fsEntry) Then
                ' A subdirectory recurses under the same name, for example Src\a\b becomes
                ' Dest\a\b.
                CopyDirectory(fsEntry, Dest & Path.GetFileName(fsEntry), True)
            Else
                ' Files are copied with overwrite enabled, so an existing target file is replaced.
                File.Copy(fsEntry, Dest & Path.GetFileName(fsEntry), True)
            End If
        Next
        ' Returns True on every path that completes. Failures surface only as exceptions.
        Return True
    End Function

    ''' <summary>
    ''' Saves the project. It closes every held read stream, empties the subfolder, writes the file,
    ''' and then reopens read-only streams on the project file and on each file now in the
    ''' subfolder.
    ''' </summary>
    Private Sub SaveToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        Dim j, i3DMoveFileCount, i2 As Integer
        Dim iFileAccess As Integer
        ' The project stream must be closed before the write below, because it was opened on
        ' sPROOWNFILENAMEPATH.
        If GlobVarFileAccess.i3WDPFILESTREAM = 1 Then
            GlobVarFileAccess.str3WDPFILESTREAM.Close()
            GlobVarFileAccess.i3WDPFILESTREAM = 0
        End If
        ' The count comes before the delete loop, so the streams are closed while their files
        ' still exist.
        i3DMoveFileCount = frm01_2SaveAsProject.GetFileCount(sPRORUNINPUTSUBFOLDER)
        j = 0
        If i3DMoveFileCount > 0 And Not Globvar_frm01.FileAccess Is Nothing Then
            If Globvar_frm01.FileAccess.GetUpperBound(0) >= 0 Then
                For j = 0 To Globvar_frm01.FileAccess.GetUpperBound(0)
                    If Globvar_frm01.FileAccess(j).i3DEFILESTREAM = 1 Then
                        Globvar_frm01.FileAccess(j).str3DEFILESTREAM.Close()
                        Globvar_frm01.FileAccess(j).i3DEFILESTREAM = 0
                    End If
                Next
            End If
        End If


        ' Deleting after the closes avoids IOException from this process's own open handles.
        If Directory.Exists(sPRORUNINPUTSUBFOLDER) Then
            Dim sInputFiles() As String = Directory.GetFiles(sPRORUNINPUTSUBFOLDER)
            Dim sInputFile As String
            For i2 = 0 To sInputFiles.Length - 1
                sInputFile = sInputFiles(i2)
                If File.Exists(sInputFile) Then
                    File.Delete(sInputFile)
                End If
            Next
        End If
        ' The subfolder is emptied before this write and counted again after it, so the streams
        ' opened below match what exists once it returns.
        Write3DMoveWinFile()
        GlobVarFileAccess.i3WDPFILESTREAM = 1
        ' A read-only FileStream is kept open until the next save or run closes it, and the flag
        ' records that it is open.
        GlobVarFileAccess.str3WDPFILESTREAM = New System.IO.FileStream(sPROOWNFILENAMEPATH, IO.FileMode.Open, IO.FileAccess.Read)
        i3DMoveFileCount = frm01_2SaveAsProject.GetFileCount(sPRORUNINPUTSUBFOLDER)
        If i3DMoveFileCount > 0 Then
            Dim DirInfo3DRFAFiles As DirectoryInfo
            Dim AllFiles3DRFAFiles As FileInfo()
            DirInfo3DRFAFiles = New DirectoryInfo(sPRORUNINPUTSUBFOLDER)
            AllFiles3DRFAFiles = DirInfo3DRFAFiles.GetFiles()
            Dim i3DMoveDesignPointFile As Integer = -1
            Dim fi As FileInfo
            ' The array is sized to the new count, and each slot gets a fresh GlobVarFileAccess,
            ' so no stream objects carry over from before.
            ReDim Globvar_frm01.FileAccess(i3DMoveFileCount - 1)
            For iFileAccess = 0 To i3DMoveFileCount - 1
                Dim FileAccessNew As New GlobVarFileAccess()
                Globvar_frm01.FileAccess(iFileAccess) = FileAccessNew
            Next


            ' Fills s3DEFILES in GetFiles order. With 3 files the index runs -1→0→1→2, matching
            ' the ReDim bound of count - 1 = 2.
            ReDim s3DEFILES(i3DMoveFileCount - 1)
            For Each fi In AllFiles3DRFAFiles
                i3DMoveDesignPointFile = i3DMoveDesignPointFile + 1
                s3DEFILES(i3DMoveDesignPointFile) = fi.FullName
            Next

            For j = 0 To i3DMoveFileCount - 1
                ' Opens a read-only stream for each listed file and sets its flag. These are the
                ' streams the completion handler and the next save close.
                Globvar_frm01.FileAccess(j).str3DEFILESTREAM = New System.IO.FileStream(s3DEFILES(j), IO.FileMode.Open, IO.FileAccess.Read)
                Globvar_frm01.FileAccess(j).i3DEFILESTREAM = 1
            Next
        End If
        ' Sets the active flag once saving and reopening are done.
        GlobVarFileAccess.iFILEACTIVE = 1
    End Sub

    ''' <summary>
    ''' Copies the reference and sets the caller's variable to Nothing, then calls
    ''' Marshal.FinalReleaseComObject on the copy, which drops the wrapper's reference count to
    ''' zero. Passing ByRef is what clears the caller's variable.
    ''' </summary>
    Public Shared Sub FinalReleaseAnyComObject(Of TComType)(ByRef rcw As TComType)
        Dim cache As TComType = rcw
        rcw = Nothing
        System.Runtime.InteropServices.Marshal.FinalReleaseComObject(cache)
    End Sub

End Class
