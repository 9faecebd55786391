' Finishes the background stage that writes the run's window file, keeping the progress bar, the
' shared file handles and the form's controls in step with how the stage ended. The completion
' handler takes one of three paths: a cancel request raises this stage's cancel flags, an error
' gives the controls back, and a normal finish marks slot 1 of the six-entry `i_a` completion
' array. Only when all six slots and the four progress counters show the whole run is done does it
' rewrite the project's own file, reopen every run-input file read-only and lock the input forms.
' A second, independent check then resets the form, the handles and every cancel flag once all
' seven stage cancel flags add up to 7.
Imports System.IO
Imports ZedGraph
Imports System.Math
Imports SmartMath
Imports Microsoft.Office.Interop
Imports CarlosAg.ExcelXmlWriter
Imports System.Windows.Forms
Imports H4xCode

Partial Public Class frm01NEW
    Inherits System.Windows.Forms.Form


#Region "Events"

#Region "BACKGROUND WORKER"

    Private Sub bgw3DMoveWin_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgw3DMoveWin.ProgressChanged
        ' Runs on the thread that owns the form, so the bar can be set directly; it reads the
        ' counter the worker keeps in `i_3dmovewinprogress` and ignores `e.ProgressPercentage`.
        Me.pgbSaveInput.Value = Me.i_3dmovewinprogress
    End Sub

    Private Sub bgw3DMoveWin_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgw3DMoveWin.RunWorkerCompleted
        ' Sums the four stage counters so the finish test below can compare the whole run against
        ' 400, for example four stages that each reached 100.
        Me.i_totalprogress = Me.i_checkprogress + Me.i_3dmovewinprogress + Me.i_ExcelInputprogress + Me.i_ExcelOutprogress

        Dim iFile As Integer
        Dim iFileCount As Integer
        Dim dirInput As DirectoryInfo
        Dim filesInput() As FileInfo
        Dim fileItem As FileInfo
        Dim iIndex As Integer
        Dim newAccess As GlobVarFileAccess
        Dim iNew As Integer
        Dim iOpen As Integer

        Dim iFile2 As Integer
        Dim iFileCount2 As Integer
        Dim dirInput2 As DirectoryInfo
        Dim filesInput2() As FileInfo
        Dim fileItem2 As FileInfo
        Dim iIndex2 As Integer
        Dim newAccess2 As GlobVarFileAccess
        Dim iNew2 As Integer
        Dim iOpen2 As Integer

        ' A value of 1000 in `iCANCELBG` means the user cancelled; this handler raises only three
        ' of the seven flags that the reset test further down adds up.
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITE3DWIN = 1
            Globvar_frm01.iCANCELCHECK = 1
            Globvar_frm01.iCANCELLOADMAT = 1
        ElseIf e.Error IsNot Nothing Then
            ' The worker failed, so this stage is not marked done and the controls are given back.
            MessageBox.Show(e.Error.Message, "Run Analysis", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Zero is the "not analysed" state; the success path sets 1000 instead.
            Globvar_frm01.iANALYSIS = 0
            Me.btnRunAnalysis.Visible = True
            Me.btnRunAnalysis.Enabled = True
            Me.btnRunAnalysis.Text = "     Run Analysis"
            Me.btnCancelAnalysis.Enabled = False
            Me.btnCancelAnalysis.Visible = False
            Me.tvProject.Enabled = True
            Me.tvInput.Enabled = True
            Me.mnuNew.Enabled = True
            Me.mnuOpen.Enabled = True
            Me.mnuSave.Enabled = True
            Me.mnuSaveas.Enabled = True
            Me.mnuClose.Enabled = True
            Me.mnuExit.Enabled = True
            Me.mnuOption.Enabled = True
            Me.mnuUnits.Enabled = True
        Else
            ' Slot 1 of `i_a` belongs to this worker; the other five slots are set by the run's
            ' other stages.
            Me.i_a(1) = 1
            ' The run is finished only when every slot is set, for example {1,1,1,1,1,1} summing
            ' to 6, and the counters reach 400; if another stage is still running, this stage just
            ' records itself and leaves the form as it is.
            If Me.i_a(0) + Me.i_a(1) + Me.i_a(2) + Me.i_a(3) + Me.i_a(4) + Me.i_a(5) = 6 And Me.i_totalprogress = 400 Then
                Globvar_frm01.iANALYSIS = 1000

                ' `i3WDPFILESTREAM` is a shared flag that mirrors whether the shared stream is
                ' open; it is checked first so `Close` is never called on a stream that is not
                ' open.
                If GlobVarFileAccess.i3WDPFILESTREAM = 1 Then
                    GlobVarFileAccess.str3WDPFILESTREAM.Close()
                    GlobVarFileAccess.i3WDPFILESTREAM = 0
                End If

                iFileCount = frm01_2SaveAsProject.GetFileCount(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
                iFile = 0
                ' On a first run the `FileAccess` array may not exist yet, so the Nothing test
                ' guards the loop that closes any per-file streams still marked open.
                If iFileCount > 0 And Not (Globvar_frm01.FileAccess Is Nothing) Then
                    If Globvar_frm01.FileAccess.GetUpperBound(0) >= 0 Then
                        For iFile = 0 To Globvar_frm01.FileAccess.GetUpperBound(0)
                            If Globvar_frm01.FileAccess(iFile).i3DEFILESTREAM = 1 Then
                                Globvar_frm01.FileAccess(iFile).str3DEFILESTREAM.Close()
                                Globvar_frm01.FileAccess(iFile).i3DEFILESTREAM = 0
                            End If
                        Next
                    End If
                End If

                ' Every handle was released above because a FileStream opened with Read access
                ' uses the default FileShare.Read, which lets other readers in but keeps writers
                ' out.
                FunWriteOwnFile.Write3DMoveWinFile()

                GlobVarFileAccess.i3WDPFILESTREAM = 1
                ' The project's own file is reopened read-only right after writing and flagged
                ' open again, so the cancel reset and later runs can close it the same way.
                GlobVarFileAccess.str3WDPFILESTREAM = New FileStream(GlobVar_frm01_1.sPROOWNFILENAMEPATH, FileMode.Open, System.IO.FileAccess.Read)

                ' The count is read again after writing, and the arrays are rebuilt from scratch
                ' so they match the folder as it is now.
                iFileCount = frm01_2SaveAsProject.GetFileCount(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
                If iFileCount > 0 Then
                    dirInput = New DirectoryInfo(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
                    filesInput = dirInput.GetFiles()
                    iIndex = -1
                    ' `ReDim` without `Preserve` drops the old handle objects; their streams were
                    ' already closed above.
                    ReDim Globvar_frm01.FileAccess(iFileCount - 1)
                    For iNew = 0 To iFileCount - 1
                        newAccess = New GlobVarFileAccess
                        Globvar_frm01.FileAccess(iNew) = newAccess
                    Next
                    ReDim Globvar_frm01.s3DEFILES(iFileCount - 1)
                    ' Paths are stored in the order `GetFiles` returns them, so `FileAccess(i)`
                    ' always pairs with `s3DEFILES(i)` in the open loop below.
                    For Each fileItem In filesInput
                        iIndex = iIndex + 1
                        Globvar_frm01.s3DEFILES(iIndex) = fileItem.FullName
                    Next
                    For iOpen = 0 To iFileCount - 1
                        Globvar_frm01.FileAccess(iOpen).str3DEFILESTREAM = New FileStream(Globvar_frm01.s3DEFILES(iOpen), FileMode.Open, System.IO.FileAccess.Read)
                        Globvar_frm01.FileAccess(iOpen).i3DEFILESTREAM = 1
                    Next
                End If
                ' Marks that the project's files are now held open.
                GlobVarFileAccess.iFILEACTIVE = 1

                'Enabled Save all that where disabled before run
                Me.tvResults.Enabled = True
                Me.tvProject.Enabled = True
                Me.tvInput.Enabled = True

                ' Image index 1 is the finished state for every results node; the reset path puts
                ' each one back to 0.
                Me.tvResults.SelectedImageIndex = 1
                Me.tvResults.ImageIndex = 1
                Me.tvResults.Nodes(0).SelectedImageIndex = 1
                Me.tvResults.Nodes(0).ImageIndex = 1
                Me.tvResults.ExpandAll()

                Me.btnRunAnalysis.Enabled = True

                Me.tvResults.Nodes(0).SelectedImageIndex = 1
                Me.tvResults.Nodes(0).ImageIndex = 1
                Me.tvResults.Nodes(0).Nodes(0).SelectedImageIndex = 1
                Me.tvResults.Nodes(0).Nodes(0).ImageIndex = 1
                Me.tvResults.Nodes(0).Nodes(0).Nodes(0).SelectedImageIndex = 1
                Me.tvResults.Nodes(0).Nodes(0).Nodes(0).ImageIndex = 1

                Me.tvResults.Nodes(0).Nodes(0).Nodes(1).SelectedImageIndex = 1
                Me.tvResults.Nodes(0).Nodes(0).Nodes(1).ImageIndex = 1
                Me.tvResults.Nodes(0).Nodes(0).Nodes(2).SelectedImageIndex = 1
                Me.tvResults.Nodes(0).Nodes(0).Nodes(2).ImageIndex = 1
                Me.tvResults.Nodes(0).Nodes(0).Nodes(3).SelectedImageIndex = 1
                Me.tvResults.Nodes(0).Nodes(0).Nodes(3).ImageIndex = 1
                Me.tvResults.Nodes(0).Nodes(0).Nodes(4).SelectedImageIndex = 1
                Me.tvResults.Nodes(0).Nodes(0).Nodes(4).ImageIndex = 1
                Me.tvResults.Nodes(0).Nodes(0).Nodes(5).SelectedImageIndex = 1
                Me.tvResults.Nodes(0).Nodes(0).Nodes(5).ImageIndex = 1
                Me.tvResults.Nodes(0).Nodes(1).SelectedImageIndex = 1
                Me.tvResults.Nodes(0).Nodes(1).ImageIndex = 1
                Me.tvResults.Nodes(0).Nodes(1).Nodes(0).SelectedImageIndex = 1
                Me.tvResults.Nodes(0).Nodes(1).Nodes(0).ImageIndex = 1
                Me.tvResults.Nodes(0).Nodes(1).Nodes(1).SelectedImageIndex = 1
                Me.tvResults.Nodes(0).Nodes(1).Nodes(1).ImageIndex = 1

                ' The third child under the second results group is only touched when `iANATYPE`
                ' is 1, so other analysis types never index it.
                If GlobVar_frm04_1.iANATYPE = 1 Then
                    Me.tvResults.Nodes(0).Nodes(1).Nodes(2).SelectedImageIndex = 1
                    Me.tvResults.Nodes(0).Nodes(1).Nodes(2).ImageIndex = 1
                End If
                ' After a finished run the same button starts a new run or modification instead of
                ' repeating this one.
                Me.btnRunAnalysis.Text = "     New Run /" & vbNewLine & "   Modify Inputs"
                Me.btnCancelAnalysis.Visible = False
                Me.btnCancelAnalysis.Enabled = False
                ' Repeats the 1000 set above.
                Globvar_frm01.iANALYSIS = 1000


                ' Accessing `My.Forms` creates each form's default instance if none exists yet;
                ' disabling their OK buttons stops the inputs from changing while these results
                ' are shown.
                My.Forms.frm02GIandUnits.btnOK.Enabled = False
                My.Forms.frm03SiteInfo.btOK.Enabled = False
                My.Forms.frm04_1AnalysisType.btnOK.Enabled = False
                My.Forms.frm04LoadCases.btnOK.Enabled = False
                My.Forms.frm05PreLoadCase.btnOK.Enabled = False
                My.Forms.frm06UserLoadCase.btnOK.Enabled = False
                My.Forms.frm07UserPreLoadCase.btnOK.Enabled = False
                My.Forms.frm07_1Userdataload.btnOK.Enabled = False
                My.Forms.frm07_2Userdataload.btnOK.Enabled = False
                My.Forms.frm07_3UserLoadVech.btnOK.Enabled = False
                My.Forms.frm07_4UserLoadVech.btnOK.Enabled = False
                My.Forms.frm07_05nonhigh.btnOK.Enabled = False
                My.Forms.frm07_06.btnOK.Enabled = False
                My.Forms.frm08VSpeed.btnOK.Enabled = False
                My.Forms.frm09LayerProp.cbtOK.Enabled = False
                My.Forms.frm10AspMat.btnOK.Enabled = False
                My.Forms.frm11UBMat.btnOK.Enabled = False
                My.Forms.frm12ResPointsStatic.btnOK.Enabled = False
                My.Forms.frm13ResPointsDynamic.btnOK.Enabled = False

                Me.mnuNew.Enabled = True
                Me.mnuOpen.Enabled = True
                Me.mnuSave.Enabled = True
                Me.mnuSaveas.Enabled = True
                Me.mnuClose.Enabled = True
                Me.mnuExit.Enabled = True

                ' After a finished run, options and units stay locked while the file menus stay
                ' available.
                Me.mnuOption.Enabled = False
                Me.mnuUnits.Enabled = False

            End If


        End If

        ' This test runs after any of the three branches above; it resets the form only when the
        ' seven flags sum to 7, for example all seven at 1.
        If Globvar_frm01.iCANCELCHECK + Globvar_frm01.iCANCELLOADMAT + Globvar_frm01.iCANCELWRITE3DTXT + Globvar_frm01.iCANCELWRITE3DWIN + Globvar_frm01.iCANCELWRITEXLINPUT + Globvar_frm01.iCANCELRUN3DMOVE + Globvar_frm01.iCANCELOUTPUT = 7 Then
            If GlobVarFileAccess.i3WDPFILESTREAM = 1 Then
                GlobVarFileAccess.str3WDPFILESTREAM.Close()
                GlobVarFileAccess.i3WDPFILESTREAM = 0
            End If

            ' Closes the same handles in the same order as the success path, for the same locking
            ' reason.
            iFileCount2 = frm01_2SaveAsProject.GetFileCount(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
            iFile2 = 0
            If iFileCount2 > 0 And Not (Globvar_frm01.FileAccess Is Nothing) Then
                If Globvar_frm01.FileAccess.GetUpperBound(0) >= 0 Then
                    For iFile2 = 0 To Globvar_frm01.FileAccess.GetUpperBound(0)
                        If Globvar_frm01.FileAccess(iFile2).i3DEFILESTREAM = 1 Then
                            Globvar_frm01.FileAccess(iFile2).str3DEFILESTREAM.Close()
                            Globvar_frm01.FileAccess(iFile2).i3DEFILESTREAM = 0
                        End If
                    Next
                End If
            End If

            Globvar_frm01.iANALYSIS = 0

            ' The project's own file is reopened here even though nothing was rewritten, so the
            ' handles are left in the same state as after a finished run.
            GlobVarFileAccess.i3WDPFILESTREAM = 1
            GlobVarFileAccess.str3WDPFILESTREAM = New FileStream(GlobVar_frm01_1.sPROOWNFILENAMEPATH, FileMode.Open, System.IO.FileAccess.Read)

            ' Rebuilds the handle and path arrays from the run-input folder exactly as the success
            ' path does, keeping the same index pairing.
            iFileCount2 = frm01_2SaveAsProject.GetFileCount(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
            If iFileCount2 > 0 Then
                dirInput2 = New DirectoryInfo(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
                filesInput2 = dirInput2.GetFiles()
                iIndex2 = -1
                ReDim Globvar_frm01.FileAccess(iFileCount2 - 1)
                For iNew2 = 0 To iFileCount2 - 1
                    newAccess2 = New GlobVarFileAccess
                    Globvar_frm01.FileAccess(iNew2) = newAccess2
                Next
                ReDim Globvar_frm01.s3DEFILES(iFileCount2 - 1)
                For Each fileItem2 In filesInput2
                    iIndex2 = iIndex2 + 1
                    Globvar_frm01.s3DEFILES(iIndex2) = fileItem2.FullName
                Next
                For iOpen2 = 0 To iFileCount2 - 1
                    Globvar_frm01.FileAccess(iOpen2).str3DEFILESTREAM = New FileStream(Globvar_frm01.s3DEFILES(iOpen2), FileMode.Open, System.IO.FileAccess.Read)
                    Globvar_frm01.FileAccess(iOpen2).i3DEFILESTREAM = 1
                Next
            End If
            GlobVarFileAccess.iFILEACTIVE = 1

            ' Gives back the original Run Analysis button and hides cancel, undoing the
            ' running-state layout.
            Me.btnRunAnalysis.Visible = True
            Me.btnRunAnalysis.Enabled = True
            Me.btnRunAnalysis.Text = "     Run Analysis"
            Me.btnCancelAnalysis.Enabled = False
            Me.btnCancelAnalysis.Visible = False

            Globvar_frm01.iANALYSIS = 0

            ' Results are disabled and every node goes back to image index 0, including the
            ' `iANATYPE` 1 node when that type is selected.
            Me.tvResults.Enabled = False
            Me.tvProject.Enabled = True
            Me.tvInput.Enabled = True

            Me.tvResults.SelectedImageIndex = 0
            Me.tvResults.ImageIndex = 0
            Me.tvResults.Nodes(0).SelectedImageIndex = 0
            Me.tvResults.Nodes(0).ImageIndex = 0
            Me.tvResults.Nodes(0).Nodes(0).SelectedImageIndex = 0
            Me.tvResults.Nodes(0).Nodes(0).ImageIndex = 0
            Me.tvResults.Nodes(0).Nodes(0).Nodes(0).SelectedImageIndex = 0
            Me.tvResults.Nodes(0).Nodes(0).Nodes(0).ImageIndex = 0

            Me.tvResults.Nodes(0).Nodes(0).Nodes(1).SelectedImageIndex = 0
            Me.tvResults.Nodes(0).Nodes(0).Nodes(1).ImageIndex = 0
            Me.tvResults.Nodes(0).Nodes(0).Nodes(2).SelectedImageIndex = 0
            Me.tvResults.Nodes(0).Nodes(0).Nodes(2).ImageIndex = 0
            Me.tvResults.Nodes(0).Nodes(0).Nodes(3).SelectedImageIndex = 0
            Me.tvResults.Nodes(0).Nodes(0).Nodes(3).ImageIndex = 0
            Me.tvResults.Nodes(0).Nodes(0).Nodes(4).SelectedImageIndex = 0
            Me.tvResults.Nodes(0).Nodes(0).Nodes(4).ImageIndex = 0
            Me.tvResults.Nodes(0).Nodes(0).Nodes(5).SelectedImageIndex = 0
            Me.tvResults.Nodes(0).Nodes(0).Nodes(5).ImageIndex = 0
            Me.tvResults.Nodes(0).Nodes(1).SelectedImageIndex = 0
            Me.tvResults.Nodes(0).Nodes(1).ImageIndex = 0
            Me.tvResults.Nodes(0).Nodes(1).Nodes(0).SelectedImageIndex = 0
            Me.tvResults.Nodes(0).Nodes(1).Nodes(0).ImageIndex = 0
            Me.tvResults.Nodes(0).Nodes(1).Nodes(1).SelectedImageIndex = 0
            Me.tvResults.Nodes(0).Nodes(1).Nodes(1).ImageIndex = 0

            If GlobVar_frm04_1.iANATYPE = 1 Then
                Me.tvResults.Nodes(0).Nodes(1).Nodes(2).SelectedImageIndex = 0
                Me.tvResults.Nodes(0).Nodes(1).Nodes(2).ImageIndex = 0
            End If

            Me.tvResults.ExpandAll()

            ' Clears all four stage bars and the start label so a new run begins from empty.
            Me.pgbVerifyInput.Value = 0
            Me.pgbSaveInput.Value = 0
            Me.pgbSaveInputxl.Value = 0
            Me.pgbGenOutFiles.Value = 0
            Me.lblOutStart.Text = ""
            Globvar_frm01.iANALYSIS = 0

            ' Unlocks the input forms' OK buttons that a finished run had disabled.
            My.Forms.frm02GIandUnits.btnOK.Enabled = True
            My.Forms.frm03SiteInfo.btOK.Enabled = True
            My.Forms.frm04_1AnalysisType.btnOK.Enabled = True
            My.Forms.frm04LoadCases.btnOK.Enabled = True
            My.Forms.frm05PreLoadCase.btnOK.Enabled = True
            My.Forms.frm06UserLoadCase.btnOK.Enabled = True
            My.Forms.frm07UserPreLoadCase.btnOK.Enabled = True
            My.Forms.frm07_1Userdataload.btnOK.Enabled = True
            My.Forms.frm07_2Userdataload.btnOK.Enabled = True
            My.Forms.frm07_3UserLoadVech.btnOK.Enabled = True
            My.Forms.frm07_4UserLoadVech.btnOK.Enabled = True
            My.Forms.frm07_05nonhigh.btnOK.Enabled = True
            My.Forms.frm07_06.btnOK.Enabled = True
            My.Forms.frm08VSpeed.btnOK.Enabled = True
            My.Forms.frm09LayerProp.cbtOK.Enabled = True
            My.Forms.frm10AspMat.btnOK.Enabled = True
            My.Forms.frm11UBMat.btnOK.Enabled = True
            My.Forms.frm12ResPointsStatic.btnOK.Enabled = True
            My.Forms.frm13ResPointsDynamic.btnOK.Enabled = True

            ' Clearing every cancel flag, including the request flag, is what keeps the next run's
            ' completion from starting this reset again.
            Globvar_frm01.iCANCELBG = 0
            Globvar_frm01.iCANCELCHECK = 0
            Globvar_frm01.iCANCELLOADMAT = 0
            Globvar_frm01.iCANCELWRITE3DTXT = 0
            Globvar_frm01.iCANCELWRITE3DWIN = 0
            Globvar_frm01.iCANCELWRITEXLINPUT = 0
            Globvar_frm01.iCANCELRUN3DMOVE = 0
            Globvar_frm01.iCANCELOUTPUT = 0

            Me.mnuNew.Enabled = True
            Me.mnuOpen.Enabled = True
            Me.mnuSave.Enabled = True
            Me.mnuSaveas.Enabled = True
            Me.mnuClose.Enabled = True
            Me.mnuExit.Enabled = True

            ' Unlike after a finished run, options and units become available again.
            Me.mnuOption.Enabled = True
            Me.mnuUnits.Enabled = True
        End If

    End Sub

#End Region

#End Region

End Class
