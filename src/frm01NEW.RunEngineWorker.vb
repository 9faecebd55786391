' Coordinates the analysis run by handing off from the worker that writes the text input to the
' worker that runs the engine. When bgw3DMovetxtFile finishes, either the cancel request is spread
' over the stage cancel flags, or i_a(3) is marked and bgwRun3DMove is started. If the six i_a
' markers sum to 6 and the four progress counters total 400, the project and run-input streams are
' closed and reopened around Write3DMoveWinFile, the results tree is marked ready and the input
' forms are locked. When all seven cancel flags are set, the streams are reopened, the Run
' Analysis state is restored and every cancel flag is reset to zero.
Imports MultiEditDataGridViewApplication
Imports BackgroundWorkerEx
Partial Public Class frm01NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Raised when bgw3DMovetxtFile ends, whether it ran to completion, was cancelled or threw. The
    ''' handler relies on the shared i_a markers, the progress counters and the Globvar_frm01 cancel
    ''' flags that the stage workers set.
    ''' </summary>
    Private Sub bgw3DMovetxtFile_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgw3DMovetxtFile.RunWorkerCompleted

        ' The four stage counters are summed before branching so the completion test below can
        ' compare them against 400. For example, 100 + 100 + 100 + 100 gives 400, while 100 + 100
        ' + 100 + 60 gives 360 and the completion block is skipped.
        i_totalprogress = i_checkprogress + i_3dmovewinprogress + i_ExcelInputprogress + i_ExcelOutprogress
        ' An exception in the worker goes down the same path as a user cancel because iCANCELBG is
        ' set to 1000.
        If e.Error IsNot Nothing Then Globvar_frm01.iCANCELBG = 1000
        ' On cancel, the text, check, run and output flags are always set. The load-material, 3D
        ' window and Excel input flags are set only when that stage's i_a entry is 1. A stage
        ' whose entry is not 1 must set its own flag, or the seven-flag sum below cannot reach 7.
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITE3DTXT = 1
            Globvar_frm01.iCANCELCHECK = 1
            If i_a(0) = 1 Then
                Globvar_frm01.iCANCELLOADMAT = 1
            End If
            If i_a(1) = 1 Then
                Globvar_frm01.iCANCELWRITE3DWIN = 1
            End If
            If i_a(2) = 1 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
            End If
            Globvar_frm01.iCANCELRUN3DMOVE = 1
            Globvar_frm01.iCANCELOUTPUT = 1


        Else
            ' Marks the text-file stage as done before the engine worker is started.
            i_a(3) = 1

            ' RunWorkerAsync throws InvalidOperationException if bgwRun3DMove is still busy from
            ' an earlier start.
            bgwRun3DMove.RunWorkerAsync()
            lblOutStart.Text = "Creating"
            ' Both conditions must hold. All six i_a entries must add up to 6 and the counters
            ' must total 400. And does not short-circuit, so both sides are always evaluated.
            If i_a(0) + i_a(1) + i_a(2) + i_a(3) + i_a(4) + i_a(5) = 6 And i_totalprogress = 400 Then
                Globvar_frm01.iANALYSIS = 1000


                ' The project file stream is closed before Write3DMoveWinFile runs and is reopened
                ' read-only afterwards. Keeping its flag in step with its state lets later close
                ' blocks test the flag safely.
                If GlobVarFileAccess.i3WDPFILESTREAM = 1 Then
                    GlobVarFileAccess.str3WDPFILESTREAM.Close()
                    GlobVarFileAccess.i3WDPFILESTREAM = 0
                End If
                'Read files for 3DMoveOut file
                Dim icount As Integer
                Dim ifnd As Integer
                icount = frm01_2SaveAsProject.GetFileCount(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
                ifnd = 0
                ' Closes every per-file stream recorded in FileAccess and clears each flag. The
                ' old array is then replaced below with no open handles left in it.
                If icount > 0 And Not Globvar_frm01.FileAccess Is Nothing Then
                    If Globvar_frm01.FileAccess.GetUpperBound(0) >= 0 Then
                        For ifnd = 0 To Globvar_frm01.FileAccess.GetUpperBound(0)
                            If Globvar_frm01.FileAccess(ifnd).i3DEFILESTREAM = 1 Then
                                Globvar_frm01.FileAccess(ifnd).str3DEFILESTREAM.Close()
                                Globvar_frm01.FileAccess(ifnd).i3DEFILESTREAM = 0
                            End If

                        Next

                    End If

                End If


                ' Runs while the project stream and the per-file streams are closed.
                Write3DMoveWinFile()


                GlobVarFileAccess.i3WDPFILESTREAM = 1
                GlobVarFileAccess.str3WDPFILESTREAM = New System.IO.FileStream(GlobVar_frm01_1.sPROOWNFILENAMEPATH, IO.FileMode.Open, IO.FileAccess.Read)

                ' The folder is counted again after the write, so the arrays below are sized from
                ' its current contents.
                icount = frm01_2SaveAsProject.GetFileCount(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
                If (icount > 0) Then

                    Dim orun As New IO.DirectoryInfo(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)

                    Dim files = orun.GetFiles
                    Dim ifn As Integer
                    ifn = -1
                    ' Rebuilds FileAccess with one new GlobVarFileAccess object per file. For
                    ' example, an icount of 3 gives entries 0 to 2, each with no open stream yet.
                    ReDim Globvar_frm01.FileAccess(icount - 1)
                    Dim ofile As IO.FileInfo
                    For i = 0 To icount - 1
                        Dim id_file As New GlobVarFileAccess
                        Globvar_frm01.FileAccess(i) = id_file
                    Next
                    ReDim Globvar_frm01.s3DEFILES(icount - 1)
                    ' Paths are stored in the order GetFiles returns them. Entry i of s3DEFILES is
                    ' the file whose stream is opened into FileAccess(i).
                    For Each ofile In files
                        ifn = ifn + 1
                        Globvar_frm01.s3DEFILES(ifn) = ofile.FullName
                    Next
                    For i = 0 To icount - 1
                        ' Each run-input file is opened read-only, and its flag is set to 1 so the
                        ' close loops can find it next time.
                        Globvar_frm01.FileAccess(i).str3DEFILESTREAM = New System.IO.FileStream(Globvar_frm01.s3DEFILES(i), IO.FileMode.Open, IO.FileAccess.Read)
                        Globvar_frm01.FileAccess(i).i3DEFILESTREAM = 1
                    Next
                End If

                ' Records that the shared streams are open again.
                GlobVarFileAccess.iFILEACTIVE = 1


                ' Enables the results tree and switches its nodes to image index 1. The first
                ' group under node 0 has six children updated and the second group has two, plus a
                ' third when iANATYPE is 1.
                tvResults.Enabled = True
                tvProject.Enabled = True
                tvInput.Enabled = True

                tvResults.SelectedImageIndex = 1
                tvResults.ImageIndex = 1
                tvResults.ExpandAll()
                btnRunAnalysis.Enabled = True
                tvResults.Nodes(0).SelectedImageIndex = 1
                tvResults.Nodes(0).ImageIndex = 1
                tvResults.Nodes(0).Nodes(0).SelectedImageIndex = 1
                tvResults.Nodes(0).Nodes(0).ImageIndex = 1
                tvResults.Nodes(0).Nodes(0).Nodes(0).SelectedImageIndex = 1
                tvResults.Nodes(0).Nodes(0).Nodes(0).ImageIndex = 1
                tvResults.Nodes(0).Nodes(0).Nodes(1).SelectedImageIndex = 1
                tvResults.Nodes(0).Nodes(0).Nodes(1).ImageIndex = 1
                tvResults.Nodes(0).Nodes(0).Nodes(2).SelectedImageIndex = 1
                tvResults.Nodes(0).Nodes(0).Nodes(2).ImageIndex = 1
                tvResults.Nodes(0).Nodes(0).Nodes(3).SelectedImageIndex = 1
                tvResults.Nodes(0).Nodes(0).Nodes(3).ImageIndex = 1
                tvResults.Nodes(0).Nodes(0).Nodes(4).SelectedImageIndex = 1
                tvResults.Nodes(0).Nodes(0).Nodes(4).ImageIndex = 1
                tvResults.Nodes(0).Nodes(0).Nodes(5).SelectedImageIndex = 1
                tvResults.Nodes(0).Nodes(0).Nodes(5).ImageIndex = 1


                tvResults.Nodes(0).Nodes(1).SelectedImageIndex = 1
                tvResults.Nodes(0).Nodes(1).ImageIndex = 1
                tvResults.Nodes(0).Nodes(1).Nodes(0).SelectedImageIndex = 1
                tvResults.Nodes(0).Nodes(1).Nodes(0).ImageIndex = 1
                tvResults.Nodes(0).Nodes(1).Nodes(1).SelectedImageIndex = 1
                tvResults.Nodes(0).Nodes(1).Nodes(1).ImageIndex = 1
                ' The third child of the second results group is updated only for analysis type 1.
                ' The same condition guards the reset at the end.
                If GlobVar_frm04_1.iANATYPE = 1 Then
                    tvResults.Nodes(0).Nodes(1).Nodes(2).SelectedImageIndex = 1
                    tvResults.Nodes(0).Nodes(1).Nodes(2).ImageIndex = 1
                End If

                ' After a completed run, the same button is relabelled as the entry point for a
                ' new run or for changing inputs.
                btnRunAnalysis.Text = "     New Run /" + vbCrLf + "   Modify Inputs"

                btnCancelAnalysis.Visible = False
                btnCancelAnalysis.Enabled = False
                Globvar_frm01.iANALYSIS = 1000

                ' The OK buttons on all input forms are disabled while results are shown. Only the
                ' seven-flag cancel block re-enables them.
                frm02GIandUnits.btnOK.Enabled = False
                frm03SiteInfo.btOK.Enabled = False
                frm04_1AnalysisType.btnOK.Enabled = False
                frm04LoadCases.btnOK.Enabled = False
                frm05PreLoadCase.btnOK.Enabled = False
                frm06UserLoadCase.btnOK.Enabled = False
                frm07UserPreLoadCase.btnOK.Enabled = False
                frm07_1Userdataload.btnOK.Enabled = False
                frm07_2Userdataload.btnOK.Enabled = False
                frm07_3UserLoadVech.btnOK.Enabled = False
                frm07_4UserLoadVech.btnOK.Enabled = False
                frm07_05nonhigh.btnOK.Enabled = False
                frm07_06.btnOK.Enabled = False
                frm08VSpeed.btnOK.Enabled = False
                frm09LayerProp.cbtOK.Enabled = False
                frm10AspMat.btnOK.Enabled = False
                frm11UBMat.btnOK.Enabled = False
                frm12ResPointsStatic.btnOK.Enabled = False
                frm13ResPointsDynamic.btnOK.Enabled = False

                mnuNew.Enabled = True
                mnuOpen.Enabled = True
                mnuSave.Enabled = True
                mnuSaveas.Enabled = True
                mnuClose.Enabled = True
                mnuExit.Enabled = True
                ' Options and Units stay disabled after a completed run. The cancel reset block is
                ' the only place here that enables them again.
                mnuOption.Enabled = False
                mnuUnits.Enabled = False
            End If
        End If

        ' Checked after either branch. The seven flags add up to 7 only when every stage has
        ' recorded a cancel, and then the whole run state is rolled back.
        If Globvar_frm01.iCANCELCHECK + Globvar_frm01.iCANCELLOADMAT + Globvar_frm01.iCANCELWRITE3DTXT + Globvar_frm01.iCANCELWRITE3DWIN + Globvar_frm01.iCANCELWRITEXLINPUT + Globvar_frm01.iCANCELRUN3DMOVE + Globvar_frm01.iCANCELOUTPUT = 7 Then

            ' Same close-and-reopen sequence as the completion path, but without writing the
            ' window file in between.
            If GlobVarFileAccess.i3WDPFILESTREAM = 1 Then
                GlobVarFileAccess.str3WDPFILESTREAM.Close()
                GlobVarFileAccess.i3WDPFILESTREAM = 0
            End If
            Dim icount As Integer
            Dim ifnd As Integer
            icount = frm01_2SaveAsProject.GetFileCount(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
            ifnd = 0
            If icount > 0 And Not Globvar_frm01.FileAccess Is Nothing Then
                If Globvar_frm01.FileAccess.GetUpperBound(0) >= 0 Then
                    For ifnd = 0 To Globvar_frm01.FileAccess.GetUpperBound(0)
                        If Globvar_frm01.FileAccess(ifnd).i3DEFILESTREAM = 1 Then
                            Globvar_frm01.FileAccess(ifnd).str3DEFILESTREAM.Close()
                            Globvar_frm01.FileAccess(ifnd).i3DEFILESTREAM = 0
                        End If

                    Next

                End If

            End If
            ' iANALYSIS is set to 0 here and again twice below, leaving the form in the
            ' no-analysis state.
            Globvar_frm01.iANALYSIS = 0


            GlobVarFileAccess.i3WDPFILESTREAM = 1
            GlobVarFileAccess.str3WDPFILESTREAM = New System.IO.FileStream(GlobVar_frm01_1.sPROOWNFILENAMEPATH, IO.FileMode.Open, IO.FileAccess.Read)

            icount = frm01_2SaveAsProject.GetFileCount(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
            If (icount > 0) Then

                Dim orun As New IO.DirectoryInfo(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)

                Dim files = orun.GetFiles
                Dim ifn As Integer
                ifn = -1
                ' Same rebuild as in the completion path. FileAccess and s3DEFILES are resized to
                ' the current file count before the streams are reopened.
                ReDim Globvar_frm01.FileAccess(icount - 1)
                Dim ofile As IO.FileInfo
                For i = 0 To icount - 1
                    Dim id_file As New GlobVarFileAccess
                    Globvar_frm01.FileAccess(i) = id_file
                Next
                ReDim Globvar_frm01.s3DEFILES(icount - 1)
                For Each ofile In files
                    ifn = ifn + 1
                    Globvar_frm01.s3DEFILES(ifn) = ofile.FullName
                Next
                For i = 0 To icount - 1
                    Globvar_frm01.FileAccess(i).str3DEFILESTREAM = New System.IO.FileStream(Globvar_frm01.s3DEFILES(i), IO.FileMode.Open, IO.FileAccess.Read)
                    Globvar_frm01.FileAccess(i).i3DEFILESTREAM = 1
                Next
            End If

            GlobVarFileAccess.iFILEACTIVE = 1

            ' Restores the initial Run Analysis button and hides the cancel button.
            btnRunAnalysis.Visible = True
            btnRunAnalysis.Enabled = True
            btnRunAnalysis.Text = "     Run Analysis"
            btnCancelAnalysis.Enabled = False
            btnCancelAnalysis.Visible = False
            Globvar_frm01.iANALYSIS = 0


            ' The results tree is disabled and every node it touches goes back to image index 0,
            ' mirroring the nodes set to 1 on completion.
            tvResults.Enabled = False
            tvProject.Enabled = True
            tvInput.Enabled = True
            tvResults.SelectedImageIndex = 0
            tvResults.ImageIndex = 0
            tvResults.Nodes(0).SelectedImageIndex = 0
            tvResults.Nodes(0).ImageIndex = 0
            tvResults.Nodes(0).Nodes(0).SelectedImageIndex = 0
            tvResults.Nodes(0).Nodes(0).ImageIndex = 0
            tvResults.Nodes(0).Nodes(0).Nodes(0).SelectedImageIndex = 0
            tvResults.Nodes(0).Nodes(0).Nodes(0).ImageIndex = 0
            tvResults.Nodes(0).Nodes(0).Nodes(1).SelectedImageIndex = 0
            tvResults.Nodes(0).Nodes(0).Nodes(1).ImageIndex = 0
            tvResults.Nodes(0).Nodes(0).Nodes(2).SelectedImageIndex = 0
            tvResults.Nodes(0).Nodes(0).Nodes(2).ImageIndex = 0
            tvResults.Nodes(0).Nodes(0).Nodes(3).SelectedImageIndex = 0
            tvResults.Nodes(0).Nodes(0).Nodes(3).ImageIndex = 0
            tvResults.Nodes(0).Nodes(0).Nodes(4).SelectedImageIndex = 0
            tvResults.Nodes(0).Nodes(0).Nodes(4).ImageIndex = 0
            tvResults.Nodes(0).Nodes(0).Nodes(5).SelectedImageIndex = 0
            tvResults.Nodes(0).Nodes(0).Nodes(5).ImageIndex = 0


            tvResults.Nodes(0).Nodes(1).SelectedImageIndex = 0
            tvResults.Nodes(0).Nodes(1).ImageIndex = 0
            tvResults.Nodes(0).Nodes(1).Nodes(0).SelectedImageIndex = 0
            tvResults.Nodes(0).Nodes(1).Nodes(0).ImageIndex = 0
            tvResults.Nodes(0).Nodes(1).Nodes(1).SelectedImageIndex = 0
            tvResults.Nodes(0).Nodes(1).Nodes(1).ImageIndex = 0
            If GlobVar_frm04_1.iANATYPE = 1 Then
                tvResults.Nodes(0).Nodes(1).Nodes(2).SelectedImageIndex = 0
                tvResults.Nodes(0).Nodes(1).Nodes(2).ImageIndex = 0
            End If
            tvResults.ExpandAll()
            ' Clears all four progress bars and the status label for the next run.
            pgbVerifyInput.Value = 0
            pgbSaveInput.Value = 0
            pgbSaveInputxl.Value = 0
            pgbGenOutFiles.Value = 0
            lblOutStart.Text = ""
            Globvar_frm01.iANALYSIS = 0

            ' Input forms become editable again.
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

            ' Every cancel flag goes back to zero. The next run then starts with the seven-flag
            ' sum at 0, and the stage handlers no longer see iCANCELBG as 1000.
            Globvar_frm01.iCANCELBG = 0
            Globvar_frm01.iCANCELCHECK = 0
            Globvar_frm01.iCANCELLOADMAT = 0
            Globvar_frm01.iCANCELWRITE3DTXT = 0
            Globvar_frm01.iCANCELWRITE3DWIN = 0
            Globvar_frm01.iCANCELWRITEXLINPUT = 0
            Globvar_frm01.iCANCELRUN3DMOVE = 0
            Globvar_frm01.iCANCELOUTPUT = 0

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
    ''' Runs on a worker thread and reads and writes i_a and the shared cancel flags directly, with
    ''' no locking, while the UI thread may also use them.
    ''' </summary>
    Private Sub bgwRun3DMove_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwRun3DMove.DoWork

        ' Clears marker 4 as the engine stage begins.
        i_a(4) = 0
        ' If a cancel was already requested, the engine is not started and only the run stage's
        ' cancel flag is set, which feeds the seven-flag sum.
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELRUN3DMOVE = 1
        Else
            FunrunProcess.Run3DMove()
        End If
        ' On a pending cancel the handler returns with no result. Otherwise e.Result is True,
        ' because CancellationPending is False at that point.
        If bgwRun3DMove.CancellationPending Then
            Exit Sub
        Else
            e.Result = Not bgwRun3DMove.CancellationPending
        End If

    End Sub

    ''' <summary>
    ''' Empty, so any progress reported by bgwRun3DMove has no visible effect in this form.
    ''' </summary>
    Private Sub bgwRun3DMove_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwRun3DMove.ProgressChanged

    End Sub

End Class
