' Finishes the static output stage of an analysis run when its background worker ends, and decides
' whether the whole run succeeded or must be rolled back. A worker error is folded into the same
' cancel flag as a user cancel, so both lead to CancelAnalysis. On success, the six stage markers
' in i_a must all be set and the four progress counters must total 400. The handler then rewrites
' the project's own file, reopens it and every file in the run input subfolder as read-only
' streams held in shared global state, and switches the UI to a results view. When all seven
' cancel flags are set, it reopens the same streams, restores the pre-run UI and clears the flags
' for the next run.
Imports System.IO
Partial Public Class frm01NEW
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The success block and the reset block below are not exclusive: the reset test at the end is
    ''' evaluated whichever branch was taken.
    ''' </summary>
    Private Sub bgwWriteStaticXLsOut_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
    Handles bgwWriteStaticXLsOut.RunWorkerCompleted
        ' Sum of the four stage progress counters, which the success test compares to 400. For
        ' example, 100+100+100+100 passes, while 100+100+100+90 = 390 skips the results setup even
        ' when every stage marker is set.
        i_totalprogress = i_checkprogress + i_3dmovewinprogress + i_ExcelInputprogress + i_ExcelOutprogress
        ' An exception from the worker is handled like a user cancel: iCANCELBG is forced to 1000,
        ' so the cancel path below runs.
        If e.Error IsNot Nothing Then Globvar_frm01.iCANCELBG = 1000
        If Globvar_frm01.iCANCELBG = 1000 Then
            ' The output and check flags are set unconditionally. Each other cancel flag is set
            ' only when its matching stage marker, i_a(0) to i_a(4), is 1; otherwise it keeps its
            ' current value.
            Globvar_frm01.iCANCELOUTPUT = 1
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
            If i_a(3) = 1 Then
                Globvar_frm01.iCANCELWRITE3DTXT = 1
            End If
            If i_a(4) = 1 Then
                Globvar_frm01.iCANCELRUN3DMOVE = 1
            End If
            ' Called after the flags above, so they are already in place when CancelAnalysis runs.
            Call CancelAnalysis()
        Else
            ' Marks this sixth stage as done.
            i_a(5) = 1
            ' If the markers hold only 0 or 1, a sum of 6 means every marker is 1. If either test
            ' fails, nothing else happens in this branch.
            If i_a(0) + i_a(1) + i_a(2) + i_a(3) + i_a(4) + i_a(5) = 6 And i_totalprogress = 400 Then
                Globvar_frm01.iANALYSIS = 1000
                ' The shared project stream is closed before Write3DMoveWinFile runs, so the file
                ' is not held open meanwhile. The i3WDPFILESTREAM flag keeps Close from being
                ' called when no stream is open.
                If GlobVarFileAccess.i3WDPFILESTREAM = 1 Then
                    GlobVarFileAccess.str3WDPFILESTREAM.Close()
                    GlobVarFileAccess.i3WDPFILESTREAM = 0
                End If
                Dim lfilecount As Integer = frm01_2SaveAsProject.GetFileCount(sPRORUNINPUTSUBFOLDER)
                Dim a As Integer = 0
                ' Per-file streams from the previous open are closed before the arrays are
                ' rebuilt, because the ReDim below would otherwise drop these objects with their
                ' files still open. The upper-bound test skips an array with zero elements.
                If lfilecount > 0 And Globvar_frm01.FileAccess IsNot Nothing Then
                    If Not Globvar_frm01.FileAccess.GetUpperBound(0) < 0 Then
                        For a = 0 To Globvar_frm01.FileAccess.GetUpperBound(0)
                            If Globvar_frm01.FileAccess(a).i3DEFILESTREAM = 1 Then
                                Globvar_frm01.FileAccess(a).str3DEFILESTREAM.Close()
                                Globvar_frm01.FileAccess(a).i3DEFILESTREAM = 0
                            End If
                        Next
                    End If
                End If
                FunWriteOwnFile.Write3DMoveWinFile()
                GlobVarFileAccess.i3WDPFILESTREAM = 1
                ' Reopened read-only and flagged as open, so the next close in either block knows
                ' a stream exists.
                GlobVarFileAccess.str3WDPFILESTREAM = New IO.FileStream(sPROOWNFILENAMEPATH, IO.FileMode.Open, IO.FileAccess.Read)
                Dim lfileCountOut As Integer
                Dim lfilesOut As FileInfo()
                Dim lfilerteoOut As FileInfo
                Dim lcounterOut As Integer
                Dim FileAccessO As GlobVarFileAccess
                Dim i1O As Integer
                Dim i2O As Integer
                ' Files are recounted after the write. When the subfolder is empty, nothing is
                ' rebuilt and FileAccess and s3DEFILES keep their old contents.
                lfileCountOut = frm01_2SaveAsProject.GetFileCount(sPRORUNINPUTSUBFOLDER)
                If lfileCountOut > 0 Then
                    Dim files1O As New DirectoryInfo(sPRORUNINPUTSUBFOLDER)
                    lfilesOut = files1O.GetFiles()
                    lcounterOut = -1
                    ' FileAccess and s3DEFILES are sized to the same count and filled index by
                    ' index, so FileAccess(i) holds the stream for s3DEFILES(i), in the order
                    ' GetFiles returned. With 3 files, both arrays get bounds 0 to 2 and
                    ' lcounterOut runs from -1 up to 2.
                    ReDim Globvar_frm01.FileAccess(lfileCountOut - 1)
                    For i1O = 0 To lfileCountOut - 1
                        FileAccessO = New GlobVarFileAccess
                        Globvar_frm01.FileAccess(i1O) = FileAccessO
                    Next
                    ReDim Globvar_frm01.s3DEFILES(lfileCountOut - 1)
                    For Each lfilerteoOut In lfilesOut
                        lcounterOut = lcounterOut + 1
                        Globvar_frm01.s3DEFILES(lcounterOut) = lfilerteoOut.FullName
                    Next
                    For i2O = 0 To lfileCountOut - 1
                        Globvar_frm01.FileAccess(i2O).str3DEFILESTREAM = New IO.FileStream(Globvar_frm01.s3DEFILES(i2O), IO.FileMode.Open, IO.FileAccess.Read)
                        Globvar_frm01.FileAccess(i2O).i3DEFILESTREAM = 1
                    Next
                End If
                ' iFILEACTIVE is set to 1 once the streams are open, in both this path and the
                ' reset path.
                GlobVarFileAccess.iFILEACTIVE = 1

                tvResults.Enabled = True
                tvProject.Enabled = True
                tvInput.Enabled = True

                ' Image index 1 is applied to the root and to each listed results node; the reset
                ' block writes 0 to the same nodes.
                tvResults.SelectedImageIndex = 1
                tvResults.ImageIndex = 1
                tvResults.Nodes(0).SelectedImageIndex = 1
                tvResults.Nodes(0).ImageIndex = 1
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

                ' The third child under the second branch is updated only when iANATYPE is 1;
                ' other analysis types leave it untouched.
                If GlobVar_frm04_1.iANATYPE = 1 Then
                    tvResults.Nodes(0).Nodes(1).Nodes(2).SelectedImageIndex = 1
                    tvResults.Nodes(0).Nodes(1).Nodes(2).ImageIndex = 1
                End If

                ' The run button stays enabled but its caption now offers a new run, and the
                ' cancel button is hidden and disabled.
                btnRunAnalysis.Text = "     New Run /" & vbNewLine & _
                "   Modify Inputs"
                btnCancelAnalysis.Visible = False
                btnCancelAnalysis.Enabled = False

                ' The OK button on each input form is disabled while results are shown; the reset
                ' block below turns them back on.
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
                ' The Option and Units menus stay off in the results state, while the file menus
                ' remain available.
                mnuOption.Enabled = False
                mnuUnits.Enabled = False

            End If
        End If

        ' The reset runs only when the seven cancel flags sum to 7. Within this method, that
        ' requires the cancel path with i_a(0) to i_a(4) all at 1. A partial sum leaves the flags
        ' and the UI as they are.
        If Globvar_frm01.iCANCELCHECK + Globvar_frm01.iCANCELLOADMAT + Globvar_frm01.iCANCELWRITE3DTXT + _
                Globvar_frm01.iCANCELWRITE3DWIN + Globvar_frm01.iCANCELWRITEXLINPUT + Globvar_frm01.iCANCELRUN3DMOVE + Globvar_frm01.iCANCELOUTPUT = 7 Then
            ' The same close-and-reopen sequence as the success path, but without calling
            ' Write3DMoveWinFile, so the project's own file is reopened as it stands on disk.
            If GlobVarFileAccess.i3WDPFILESTREAM = 1 Then
                GlobVarFileAccess.str3WDPFILESTREAM.Close()
                GlobVarFileAccess.i3WDPFILESTREAM = 0
            End If
            Dim lfilecount As Integer = frm01_2SaveAsProject.GetFileCount(sPRORUNINPUTSUBFOLDER)
            Dim a As Integer = 0
            If lfilecount > 0 And Globvar_frm01.FileAccess IsNot Nothing Then
                If Not Globvar_frm01.FileAccess.GetUpperBound(0) < 0 Then
                    For a = 0 To Globvar_frm01.FileAccess.GetUpperBound(0)
                        If Globvar_frm01.FileAccess(a).i3DEFILESTREAM = 1 Then
                            Globvar_frm01.FileAccess(a).str3DEFILESTREAM.Close()
                            Globvar_frm01.FileAccess(a).i3DEFILESTREAM = 0
                        End If
                    Next
                End If
            End If
            ' Clears the 1000 that the success path stores in iANALYSIS for a finished run.
            Globvar_frm01.iANALYSIS = 0
            GlobVarFileAccess.i3WDPFILESTREAM = 1
            GlobVarFileAccess.str3WDPFILESTREAM = New IO.FileStream(sPROOWNFILENAMEPATH, IO.FileMode.Open, IO.FileAccess.Read)
            Dim lfileCountOut As Integer
            Dim lfilesOut As FileInfo()
            Dim lfilerteoOut As FileInfo
            Dim lcounterOut As Integer
            Dim FileAccessO As GlobVarFileAccess
            Dim i1O As Integer
            Dim i2O As Integer
            lfileCountOut = frm01_2SaveAsProject.GetFileCount(sPRORUNINPUTSUBFOLDER)
            If lfileCountOut > 0 Then
                Dim files1O As New DirectoryInfo(sPRORUNINPUTSUBFOLDER)
                lfilesOut = files1O.GetFiles()
                lcounterOut = -1
                ReDim Globvar_frm01.FileAccess(lfileCountOut - 1)
                For i1O = 0 To lfileCountOut - 1
                    FileAccessO = New GlobVarFileAccess
                    Globvar_frm01.FileAccess(i1O) = FileAccessO
                Next
                ReDim Globvar_frm01.s3DEFILES(lfileCountOut - 1)
                For Each lfilerteoOut In lfilesOut
                    lcounterOut = lcounterOut + 1
                    Globvar_frm01.s3DEFILES(lcounterOut) = lfilerteoOut.FullName
                Next
                For i2O = 0 To lfileCountOut - 1
                    Globvar_frm01.FileAccess(i2O).str3DEFILESTREAM = New IO.FileStream(Globvar_frm01.s3DEFILES(i2O), IO.FileMode.Open, IO.FileAccess.Read)
                    Globvar_frm01.FileAccess(i2O).i3DEFILESTREAM = 1
                Next
            End If

            GlobVarFileAccess.iFILEACTIVE = 1

            ' Restores the pre-run controls: the run button with its original caption, the cancel
            ' button hidden, and the results tree disabled.
            btnRunAnalysis.Visible = True
            btnRunAnalysis.Enabled = True
            btnRunAnalysis.Text = "     Run Analysis"
            btnCancelAnalysis.Enabled = False
            btnCancelAnalysis.Visible = False
            Globvar_frm01.iANALYSIS = 0

            tvResults.Enabled = False
            tvProject.Enabled = True
            tvInput.Enabled = True

            ' Image index 0 goes to the same nodes the success path set to 1, including the node
            ' that depends on iANATYPE.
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
            ' The progress bars and the output start label are cleared for the next run.
            pgbVerifyInput.Value = 0
            pgbSaveInput.Value = 0

            pgbSaveInputxl.Value = 0
            pgbGenOutFiles.Value = 0
            lblOutStart.Text = ""
            Globvar_frm01.iANALYSIS = 0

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
            ' All eight cancel values are cleared, so the sum test above fails on the next
            ' completion unless a new cancel sets them again.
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

            ' The Option and Units menus, disabled in the results state, are enabled again.
            mnuOption.Enabled = True
            mnuUnits.Enabled = True
        End If

    End Sub


End Class
