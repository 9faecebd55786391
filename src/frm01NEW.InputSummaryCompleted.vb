' Finishes the run pipeline once the Excel-input background worker ends, deciding between a
' completed analysis and a full cancellation, and supplies the worker body that writes the 3D move
' text and wave files. Six stage-done flags in i_a, four progress counters and seven iCANCEL flags
' are shared with other handlers and drive every decision here. In both outcomes, read-only
' streams on the project's own file and on each file in the run-input subfolder are closed, then
' reopened. The completed path also rewrites the own file in between. Afterwards the tree views,
' input forms and menus are switched to either a results state or an editable state.
Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Stream
Imports ZedGraph
Imports System.Drawing.Drawing2D
Imports System.Drawing.Color
Imports System.Runtime.Serialization.Formatters.Binary
Imports H4xCode
Imports CarlosAg.ExcelXmlWriter
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports System.Threading.Thread
Partial Public Class frm01NEW
    Inherits System.Windows.Forms.Form

    Private Sub bgwExcelInput_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwExcelInput.RunWorkerCompleted
        ' The four stage counters are summed so the completion test below can require 400, reached
        ' for instance when each counter stands at 100.
        i_totalprogress = i_checkprogress + i_3dmovewinprogress + i_ExcelInputprogress + i_ExcelOutprogress
        ' A worker that threw is handled like a user cancel by forcing iCANCELBG to 1000, so
        ' failure and cancellation share one branch.
        If e.Error IsNot Nothing Then iCANCELBG = 1000
        If iCANCELBG = 1000 Then
            ' The check and Excel-input flags are set unconditionally. Each other stage's cancel
            ' flag is set only if that stage has already marked itself done in i_a. A stage still
            ' running keeps its flag at 0 here.
            iCANCELWRITEXLINPUT = 1
            iCANCELCHECK = 1
            If i_a(0) = 1 Then iCANCELLOADMAT = 1
            If i_a(1) = 1 Then iCANCELWRITE3DWIN = 1
            If i_a(3) = 1 Then iCANCELWRITE3DTXT = 1
            If i_a(4) = 1 Then iCANCELRUN3DMOVE = 1
            If i_a(5) = 1 Then iCANCELOUTPUT = 1

        Else
            ' Index 2 is this worker's done flag. The run counts as complete only when all six
            ' flags are 1 and the progress total is exactly 400.
            i_a(2) = 1
            If i_a(0) + i_a(1) + i_a(2) + i_a(3) + i_a(4) + i_a(5) = 6 And i_totalprogress = 400 Then
                iANALYSIS = 1000
                ' The own file must be released before Write3DMoveWinFile rewrites it. FileStream
                ' opened for read shares only reading by default, so a writer would otherwise
                ' fail.
                If GlobVarFileAccess.i3WDPFILESTREAM = 1 Then
                    GlobVarFileAccess.str3WDPFILESTREAM.Close()
                    GlobVarFileAccess.i3WDPFILESTREAM = 0
                End If

                ' Existing per-file streams are closed before the array is rebuilt below. The Is
                ' Nothing test guards the first run, when no array exists yet.
                Dim iFileCount As Integer = frm01_2SaveAsProject.GetFileCount(sPRORUNINPUTSUBFOLDER)
                Dim i As Integer = 0
                If iFileCount > 0 And Globvar_frm01.FileAccess Is Nothing = False Then
                    If Globvar_frm01.FileAccess.GetUpperBound(0) >= 0 Then
                        For i = 0 To Globvar_frm01.FileAccess.GetUpperBound(0)
                            If Globvar_frm01.FileAccess(i).i3DEFILESTREAM = 1 Then
                                Globvar_frm01.FileAccess(i).str3DEFILESTREAM.Close()
                                Globvar_frm01.FileAccess(i).i3DEFILESTREAM = 0
                            End If
                        Next i
                    End If
                End If
                ' The own file is written first and then reopened read-only, with the flag
                ' recording that the stream now needs closing later.
                FunWriteOwnFile.Write3DMoveWinFile()
                GlobVarFileAccess.i3WDPFILESTREAM = 1
                GlobVarFileAccess.str3WDPFILESTREAM = New FileStream(sPROOWNFILENAMEPATH, FileMode.Open, IO.FileAccess.Read)
                ' The folder is recounted after the write, so the array size matches the files
                ' present now.
                iFileCount = frm01_2SaveAsProject.GetFileCount(sPRORUNINPUTSUBFOLDER)
                If iFileCount > 0 Then

                    Dim di As New IO.DirectoryInfo(sPRORUNINPUTSUBFOLDER)
                    Dim aryFi As IO.FileInfo() = di.GetFiles()
                    Dim fi As IO.FileInfo
                    Dim iCount As Integer = -1
                    ' ReDim discards the old entries, and each slot gets a fresh GlobVarFileAccess
                    ' before any stream is assigned to it.
                    ReDim Globvar_frm01.FileAccess(iFileCount - 1)
                    For i = 0 To Globvar_frm01.FileAccess.Length - 1
                        Dim aclass As New GlobVarFileAccess
                        Globvar_frm01.FileAccess(i) = aclass
                    Next i
                    ReDim s3DEFILES(iFileCount - 1)
                    ' Paths are stored in GetFiles order, so stream i in the loop below belongs to
                    ' s3DEFILES(i).
                    For Each fi In aryFi
                        iCount = iCount + 1
                        s3DEFILES(iCount) = fi.FullName
                    Next

                    ' Each file stays open read-only with its flag at 1, so the close loops in
                    ' this handler can find and release it on the next pass.
                    For i = 0 To iFileCount - 1
                        Globvar_frm01.FileAccess(i).str3DEFILESTREAM = New FileStream(s3DEFILES(i), FileMode.Open, IO.FileAccess.Read)
                        Globvar_frm01.FileAccess(i).i3DEFILESTREAM = 1
                    Next i
                End If

                GlobVarFileAccess.iFILEACTIVE = 1
                tvResults.Enabled = True
                tvProject.Enabled = True
                tvInput.Enabled = True

                ' Image index 1 marks result nodes as available, and the cancel branch below
                ' resets them to 0. The same fixed node paths are set in both branches.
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

                ' The third child under the second results group is touched only for analysis type
                ' 1, in both branches.
                If iANATYPE = 1 Then
                    tvResults.Nodes(0).Nodes(1).Nodes(2).SelectedImageIndex = 1
                    tvResults.Nodes(0).Nodes(1).Nodes(2).ImageIndex = 1

                End If

                ' The run button is reused to start a new run or modify inputs. Every input form's
                ' OK button is disabled, so inputs cannot change while results are shown.
                btnRunAnalysis.Text = "     New Run /" + vbCrLf + "   Modify Inputs"
                btnCancelAnalysis.Visible = False
                btnCancelAnalysis.Enabled = False
                iANALYSIS = 1000
                frm02GIandUnits.btnOK.Enabled = False
                frm03SiteInfo.btOK.Enabled = False
                frm04_1AnalysisType.btnOK.Enabled = False
                frm04LoadCases.btnOK.Enabled = False ' Added frm 4 option '9:01:2014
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
                ' Options and units stay locked until the cancel reset below re-enables them.
                mnuOption.Enabled = False
                mnuUnits.Enabled = False
            End If
        End If

        ' A reset happens here only when all seven cancel flags are 1. For example, if stage 3 had
        ' not set i_a(3), only six flags are raised above and the sum is 6, so nothing is reset
        ' here. The exception is when iCANCELWRITE3DTXT was already set by the text-file worker.
        If iCANCELCHECK + iCANCELLOADMAT + iCANCELWRITE3DTXT + iCANCELWRITE3DWIN +
            iCANCELWRITEXLINPUT + iCANCELRUN3DMOVE + iCANCELOUTPUT = 7 Then
            If GlobVarFileAccess.i3WDPFILESTREAM = 1 Then
                GlobVarFileAccess.str3WDPFILESTREAM.Close()
                GlobVarFileAccess.i3WDPFILESTREAM = 0
            End If

            ' The same close sequence as the completion path, but the own file is reopened below
            ' without being rewritten.
            Dim iFileCount As Integer = frm01_2SaveAsProject.GetFileCount(sPRORUNINPUTSUBFOLDER)
            Dim i As Integer = 0
            If iFileCount > 0 And Globvar_frm01.FileAccess Is Nothing = False Then
                If Globvar_frm01.FileAccess.GetUpperBound(0) >= 0 Then
                    For i = 0 To Globvar_frm01.FileAccess.GetUpperBound(0)
                        If Globvar_frm01.FileAccess(i).i3DEFILESTREAM = 1 Then
                            Globvar_frm01.FileAccess(i).str3DEFILESTREAM.Close()
                            Globvar_frm01.FileAccess(i).i3DEFILESTREAM = 0
                        End If
                    Next i
                End If
            End If
            ' iANALYSIS 0 marks no finished analysis, in contrast with 1000 on the completion
            ' path.
            iANALYSIS = 0

            GlobVarFileAccess.i3WDPFILESTREAM = 1
            GlobVarFileAccess.str3WDPFILESTREAM = New FileStream(sPROOWNFILENAMEPATH, FileMode.Open, IO.FileAccess.Read)
            ' The stream array is rebuilt the same way as on the completion path, so later close
            ' loops see a consistent state.
            iFileCount = frm01_2SaveAsProject.GetFileCount(sPRORUNINPUTSUBFOLDER)
            If iFileCount > 0 Then

                Dim di As New IO.DirectoryInfo(sPRORUNINPUTSUBFOLDER)
                Dim aryFi As IO.FileInfo() = di.GetFiles()
                Dim fi As IO.FileInfo
                Dim iCount As Integer = -1
                ReDim Globvar_frm01.FileAccess(iFileCount - 1)
                For i = 0 To Globvar_frm01.FileAccess.Length - 1
                    Dim aclass As New GlobVarFileAccess
                    Globvar_frm01.FileAccess(i) = aclass
                Next i
                ReDim s3DEFILES(iFileCount - 1)
                For Each fi In aryFi
                    iCount = iCount + 1
                    s3DEFILES(iCount) = fi.FullName
                Next

                For i = 0 To iFileCount - 1
                    Globvar_frm01.FileAccess(i).str3DEFILESTREAM = New FileStream(s3DEFILES(i), FileMode.Open, IO.FileAccess.Read)
                    Globvar_frm01.FileAccess(i).i3DEFILESTREAM = 1
                Next i
            End If

            GlobVarFileAccess.iFILEACTIVE = 1
            btnRunAnalysis.Visible = True
            btnRunAnalysis.Enabled = True

            ' The button returns to its start label, and the results tree is disabled with all
            ' icons set back to index 0.
            btnRunAnalysis.Text = "     Run Analysis"
            btnCancelAnalysis.Enabled = False
            btnCancelAnalysis.Visible = False
            iANALYSIS = 0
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

            If iANATYPE = 1 Then
                tvResults.Nodes(0).Nodes(1).Nodes(2).SelectedImageIndex = 0
                tvResults.Nodes(0).Nodes(1).Nodes(2).ImageIndex = 0

            End If

            tvResults.ExpandAll()
            ' Progress bars and the start label are cleared so a new run starts from zero.
            pgbVerifyInput.Value = 0
            pgbSaveInput.Value = 0
            pgbSaveInputxl.Value = 0
            pgbGenOutFiles.Value = 0
            lblOutStart.Text = ""
            iANALYSIS = 0
            ' Input forms accept edits again, reversing the lockout applied on completion.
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

            ' Every cancel flag and iCANCELBG return to 0. Otherwise the next run would see stale
            ' flags and fall straight into the cancel branch or this reset.
            iCANCELBG = 0
            iCANCELCHECK = 0
            iCANCELLOADMAT = 0
            iCANCELWRITE3DTXT = 0
            iCANCELWRITE3DWIN = 0
            iCANCELWRITEXLINPUT = 0
            iCANCELRUN3DMOVE = 0
            iCANCELOUTPUT = 0

            mnuNew.Enabled = True
            mnuOpen.Enabled = True
            mnuSave.Enabled = True
            mnuSaveas.Enabled = True
            mnuClose.Enabled = True
            mnuExit.Enabled = True
            ' Options and units are re-enabled only on this reset path.
            mnuOption.Enabled = True
            mnuUnits.Enabled = True
        End If
    End Sub

    Private Sub bgw3DMovetxtFile_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgw3DMovetxtFile.DoWork
        ' If a cancel was raised before this worker started, it writes nothing and only raises its
        ' own cancel flag, which counts toward the seven-flag reset.
        If iCANCELBG = 1000 Then
            iCANCELWRITE3DTXT = 1
        Else
            ' The stage is marked not done before writing, so the completion test cannot pass
            ' while these files are being produced.
            i_a(3) = 0
            FunWrite3DmovetxtFile.Write3DmoveFile()
            FunWrite3DmovetxtFile.WriteWaveFile()
        End If

        ' e.Result is set to True only when no cancellation is pending. e.Cancel is never set
        ' here, so the completion event's Cancelled property does not reflect a cancel request
        ' from this handler.
        If bgw3DMovetxtFile.CancellationPending Then
        Else
            e.Result = Not bgw3DMovetxtFile.CancellationPending
        End If
    End Sub

    ''' <summary>
    ''' Progress reports from this worker change nothing on the form.
    ''' </summary>
    Private Sub bgw3DMovetxtFile_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgw3DMovetxtFile.ProgressChanged

    End Sub

End Class
