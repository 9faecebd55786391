' Runs when the background worker bgwRun3DMove ends, on the form thread, and picks a
' cancel/failure path or a success path. On success it sets stage flag i_a(4) and starts one of
' two output workers chosen by iANATYPE. Once all six stage flags are set and the summed progress
' is 400, it releases and re-takes read-only streams on the project file and on every file in the
' run-input folder around FunWriteOwnFile.Write3DMoveWinFile, then shows the results tree and
' locks the input forms. On error or cancel it raises per-stage cancel flags, and when all seven
' are 1 it re-takes the same streams, restores forms and menus for a new run and clears the flags.
Imports System.Windows.Forms
Imports System.Threading
Imports System.Resources
Imports system.IO
Partial Public Class frm01NEW
    Inherits System.Windows.Forms.Form

    Private Sub bgwRun3DMove_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwRun3DMove.RunWorkerCompleted
        ' The four stage progress counters are summed before either branch so the success test
        ' below can require exactly 400, for instance four counters each at 100.
        i_totalprogress = i_checkprogress + i_3dmovewinprogress + i_ExcelInputprogress + i_ExcelOutprogress
        ' A worker that ended with an exception is routed into the same path as a user cancel by
        ' setting iCANCELBG to 1000, the only value tested next.
        If e.Error IsNot Nothing Then Globvar_frm01.iCANCELBG = 1000
        ' The run, check and output flags are always raised here. The four stage flags are raised
        ' only for stages whose i_a entry is 1, so the seven-way sum further down reaches 7 only
        ' if every one of the seven flags ends at 1, assuming each holds 0 or 1.
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELRUN3DMOVE = 1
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
            Globvar_frm01.iCANCELOUTPUT = 1
        Else
            ' i_a(4) records that this stage finished; it is one of the six entries summed in the
            ' completion test below.
            i_a(4) = 1
            lblOutStart.Text = "Completed"
            ' Holds the form thread for one second before the output worker starts; the window
            ' processes no messages during it.
            Thread.Sleep(1000)
            ' Only iANATYPE 0 or 1 starts an output worker; any other value starts none.
            ' RunWorkerAsync throws if the chosen worker is already busy.
            If GlobVar_frm04_1.iANATYPE = 0 Then
                bgwWriteStaticXLsOut.RunWorkerAsync()
            ElseIf GlobVar_frm04_1.iANATYPE = 1 Then
                bgwWriteDyxlsStress.RunWorkerAsync()
            End If
            ' Needs all six i_a entries at 1 and the progress sum at exactly 400. i_a(5) is not
            ' set in this handler, so it must already be 1 when this stage ends.
            If i_a(0) + i_a(1) + i_a(2) + i_a(3) + i_a(4) + i_a(5) = 6 And i_totalprogress = 400 Then
                Dim i As Integer
                'UNLOCK THE 3WDP FILE AND ALLOW EDITING
                Globvar_frm01.iANALYSIS = 1000
                ' The project-file stream is closed before Write3DMoveWinFile runs. A FileStream
                ' opened with FileAccess.Read keeps the default FileShare.Read, which blocks any
                ' writer of that file while it stays open.
                If GlobVarFileAccess.i3WDPFILESTREAM = 1 Then
                    GlobVarFileAccess.str3WDPFILESTREAM.Close()
                    GlobVarFileAccess.i3WDPFILESTREAM = 0

                End If
                'UNLOCK THE 3DE FILE AND ALLOW EDITING
                Dim fleccount As Integer
                ' Streams are closed only when the run-input folder has files and the FileAccess
                ' array exists. An empty array has upper bound -1, which the next check skips.
                fleccount = frm01_2SaveAsProject.GetFileCount(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
                i = 0
                If fleccount > 0 Then
                    If Not (Globvar_frm01.FileAccess Is Nothing) Then
                        If Globvar_frm01.FileAccess.GetUpperBound(0) >= 0 Then
                            For i = 0 To Globvar_frm01.FileAccess.GetUpperBound(0)
                                ' The per-entry flag guards Close, so entries whose flag is not 1
                                ' are passed over; the flag is zeroed after closing.
                                If Globvar_frm01.FileAccess(i).i3DEFILESTREAM = 1 Then
                                    Globvar_frm01.FileAccess(i).str3DEFILESTREAM.Close()
                                    Globvar_frm01.FileAccess(i).i3DEFILESTREAM = 0
                                End If
                            Next
                        End If
                    End If
                End If
                ' Sits between the release and the re-lock, so the files are free of these streams
                ' only for the length of this call.
                FunWriteOwnFile.Write3DMoveWinFile()
                'LOCK THE 3WDP FILE AND IT CAN NOT BE EDITED
                GlobVarFileAccess.i3WDPFILESTREAM = 1
                ' Reopened read-only with FileMode.Open, so a missing file throws here. The stream
                ' is kept open, and its flag of 1 lets the next unlock close it.
                GlobVarFileAccess.str3WDPFILESTREAM = New FileStream(GlobVar_frm01_1.sPROOWNFILENAMEPATH, _
                                                                     FileMode.Open, FileAccess.Read)
                ' The folder is counted again after the write because the arrays below are sized
                ' from this count, not the earlier one.
                fleccount = frm01_2SaveAsProject.GetFileCount(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
                'LOCK THE 3DE FILES AND IT CAN NOT BE EDITED
                If fleccount > 0 Then
                    Dim dir As DirectoryInfo = New DirectoryInfo(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
                    Dim fileinfos() As FileInfo = dir.GetFiles()
                    ' y starts at -1 so the first increment puts the first file at index 0.
                    Dim y As Integer = -1
                    ' ReDim without Preserve drops the old entries, whose streams were closed
                    ' above, and leaves every slot Nothing. Each slot therefore gets a new
                    ' GlobVarFileAccess before use.
                    ReDim Globvar_frm01.FileAccess(fleccount - 1)
                    For j = 0 To fleccount - 1
                        Dim threelockthefile As GlobVarFileAccess = New GlobVarFileAccess()
                        Globvar_frm01.FileAccess(j) = threelockthefile
                    Next
                    ReDim Globvar_frm01.s3DEFILES(fleccount - 1)
                    ' Paths are stored one per slot in the order GetFiles returns them, so the
                    ' loop expects GetFiles to list exactly fleccount files.
                    For Each file As FileInfo In fileinfos
                        y = y + 1
                        Globvar_frm01.s3DEFILES(y) = file.FullName
                    Next
                    For i = 0 To fleccount - 1
                        ' Each file is held open read-only and flagged 1, which is what the unlock
                        ' loops test before closing.
                        Globvar_frm01.FileAccess(i).str3DEFILESTREAM = New FileStream(Globvar_frm01.s3DEFILES(i), FileMode.Open, FileAccess.Read)
                        Globvar_frm01.FileAccess(i).i3DEFILESTREAM = 1
                    Next
                End If
                GlobVarFileAccess.iFILEACTIVE = 1
                tvResults.Enabled = True
                tvProject.Enabled = True
                tvInput.Enabled = True
                ' Image index 1 goes on the results tree and on each fixed results node. The
                ' indexed paths assume Nodes(0).Nodes(0) has six children and Nodes(0).Nodes(1) at
                ' least two; indexing a missing node throws.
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
                ' The third child under Nodes(0).Nodes(1) is touched only when iANATYPE is 1, the
                ' same value that started the second output worker.
                If GlobVar_frm04_1.iANATYPE = 1 Then
                    tvResults.Nodes(0).Nodes(1).Nodes(2).SelectedImageIndex = 1
                    tvResults.Nodes(0).Nodes(1).Nodes(2).ImageIndex = 1
                End If
                ' The run button stays enabled with new text rather than being hidden, while the
                ' cancel button is hidden.
                btnRunAnalysis.Text = "     New Run /" & vbNewLine & "   Modify Inputs"
                btnCancelAnalysis.Visible = False
                btnCancelAnalysis.Enabled = False
                Globvar_frm01.iANALYSIS = 1000
                ' The OK buttons of the listed input forms are disabled while results are shown.
                ' The reset block re-enables the same list, so a form added to one list belongs in
                ' the other.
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
                ' Option and Units stay disabled on success; only the reset block turns them back
                ' on.
                mnuOption.Enabled = False
                mnuUnits.Enabled = False
            End If
        End If
        ' Reset runs only when all seven cancel flags sum to 7. With each flag 0 or 1 that means
        ' every stage is marked cancelled; otherwise nothing below runs in this call.
        If Globvar_frm01.iCANCELCHECK + Globvar_frm01.iCANCELLOADMAT + Globvar_frm01.iCANCELWRITE3DTXT + _
            Globvar_frm01.iCANCELWRITE3DWIN + Globvar_frm01.iCANCELWRITEXLINPUT + Globvar_frm01.iCANCELRUN3DMOVE + _
            Globvar_frm01.iCANCELOUTPUT = 7 Then
            'UNLOCK THE 3WDP FILE AND ALLOW EDITING
            Dim i As Integer
            Dim fleccount As Integer
            ' The unlock and re-lock below repeat the success path's steps without the write
            ' between them, so the project file and run-input files end up held open read-only
            ' again.
            If GlobVarFileAccess.i3WDPFILESTREAM = 1 Then
                GlobVarFileAccess.str3WDPFILESTREAM.Close()
                GlobVarFileAccess.i3WDPFILESTREAM = 0

            End If
            'UNLOCK THE 3DE FILE AND ALLOW EDITING
            fleccount = frm01_2SaveAsProject.GetFileCount(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
            i = 0
            If fleccount > 0 Then
                If Not (Globvar_frm01.FileAccess Is Nothing) Then
                    If Globvar_frm01.FileAccess.GetUpperBound(0) >= 0 Then
                        For i = 0 To Globvar_frm01.FileAccess.GetUpperBound(0)
                            If Globvar_frm01.FileAccess(i).i3DEFILESTREAM = 1 Then
                                Globvar_frm01.FileAccess(i).str3DEFILESTREAM.Close()
                                Globvar_frm01.FileAccess(i).i3DEFILESTREAM = 0
                            End If
                        Next
                    End If
                End If
            End If
            Globvar_frm01.iANALYSIS = 0
            'LOCK THE 3WDP FILE AND IT CAN NOT BE EDITED
            GlobVarFileAccess.i3WDPFILESTREAM = 1
            GlobVarFileAccess.str3WDPFILESTREAM = New FileStream(GlobVar_frm01_1.sPROOWNFILENAMEPATH, _
                                                                 FileMode.Open, FileAccess.Read)
            fleccount = frm01_2SaveAsProject.GetFileCount(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
            'LOCK THE 3DE FILES AND IT CAN NOT BE EDITED
            If fleccount > 0 Then
                Dim dir As DirectoryInfo = New DirectoryInfo(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
                Dim fileinfos() As FileInfo = dir.GetFiles()
                Dim y As Integer = -1
                ReDim Globvar_frm01.FileAccess(fleccount - 1)
                For j = 0 To fleccount - 1
                    Dim threelockthefile As GlobVarFileAccess = New GlobVarFileAccess()
                    Globvar_frm01.FileAccess(j) = threelockthefile
                Next
                ReDim Globvar_frm01.s3DEFILES(fleccount - 1)
                For Each file As FileInfo In fileinfos
                    y = y + 1
                    Globvar_frm01.s3DEFILES(y) = file.FullName
                Next
                For i = 0 To fleccount - 1
                    Globvar_frm01.FileAccess(i).str3DEFILESTREAM = New FileStream(Globvar_frm01.s3DEFILES(i), FileMode.Open, FileAccess.Read)
                    Globvar_frm01.FileAccess(i).i3DEFILESTREAM = 1

                Next
            End If
            GlobVarFileAccess.iFILEACTIVE = 1
            ' The form returns to its pre-run layout: run button restored with its original text,
            ' cancel hidden, and results tree disabled with image index 0 on the same node paths.
            btnRunAnalysis.Visible = True
            btnRunAnalysis.Enabled = True
            btnRunAnalysis.Text = "     Run Analysis"
            btnCancelAnalysis.Enabled = False
            btnCancelAnalysis.Visible = False
            Globvar_frm01.iANALYSIS = 0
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
            ' Progress bars and the status label are cleared so the next run starts from zero.
            pgbVerifyInput.Value = 0
            pgbSaveInput.Value = 0
            pgbSaveInputxl.Value = 0
            pgbGenOutFiles.Value = 0
            lblOutStart.Text = ""
            Globvar_frm01.iANALYSIS = 0
            ' The same input-form list as the success path, re-enabled here.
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
            ' All eight cancel flags, iCANCELBG included, return to 0, so a later cancel must
            ' again raise each one to reach the sum of 7.
            Globvar_frm01.iCANCELBG = 0
            Globvar_frm01.iCANCELCHECK = 0
            Globvar_frm01.iCANCELLOADMAT = 0
            Globvar_frm01.iCANCELWRITE3DTXT = 0
            Globvar_frm01.iCANCELWRITE3DWIN = 0
            Globvar_frm01.iCANCELWRITEXLINPUT = 0
            Globvar_frm01.iCANCELRUN3DMOVE = 0
            Globvar_frm01.iCANCELOUTPUT = 0
            ' Unlike the success path, Option and Units are re-enabled here.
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
End Class
