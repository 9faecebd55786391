' Finishes an analysis run when the background worker that writes the stress output completes, and
' moves the main form into either a results state or a ready-to-run state. On success it marks
' this last stage done. Once all six stage flags are set and the four progress counters sum to
' 400, it regenerates the project file, reopens it and every input file read-only, lights up the
' results tree and locks the input dialogs. On a worker error or cancel request it raises cancel
' flags stage by stage. When all seven cancel flags reach 1, it reopens the same files, restores
' the pre-run UI and clears the flags. State is shared with the other stages through i_a, the
' progress counters and the Globvar_frm01 and GlobVarFileAccess fields. Streams must be closed
' before files are rewritten or reopened.
Partial Public Class frm01NEW
    Inherits System.Windows.Forms.Form

#Region " Variable "

#End Region

#Region " Background Worker "

    ''' <summary>
    ''' Runs on the UI thread after the worker ends, so it can touch controls and other forms
    ''' directly. It does not reset i_a or the progress counters; they keep their values for
    ''' whatever runs next.
    ''' </summary>
    Private Sub bgwWriteDyxlsStress_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwWriteDyxlsStress.RunWorkerCompleted

        ' Recomputed here so the success test sees the final value of every counter. For example,
        ' 100 + 100 + 100 + 100 gives 400 and passes; 100 + 100 + 100 + 90 gives 390, and the
        ' success branch does nothing.
        i_totalprogress = i_checkprogress + i_3dmovewinprogress + i_ExcelInputprogress + i_ExcelOutprogress
        ' An exception in the worker is handled exactly like a user cancel, by forcing the cancel
        ' code 1000.
        If e.Error IsNot Nothing Then Globvar_frm01.iCANCELBG = 1000
        If Globvar_frm01.iCANCELBG = 1000 Then
            ' Output and check are always flagged as cancelled. The other five cancel flags are
            ' set only for stages whose i_a entry is 1. The seven-flag test below can reach 7 from
            ' this branch alone only when i_a(0) through i_a(4) are all 1; otherwise it depends on
            ' flag values already held.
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

        Else
            ' Slot 5 records that this output stage itself finished.
            i_a(5) = 1

            ' Both conditions are required: all six i_a entries equal to 1, sum 6, and total
            ' progress exactly 400. Uses And, so both sides are always evaluated.
            If i_a(0) + i_a(1) + i_a(2) + i_a(3) + i_a(4) + i_a(5) = 6 And i_totalprogress = 400 Then
                Globvar_frm01.iANALYSIS = 1000

                ' i3WDPFILESTREAM tracks whether the project stream is open. Close is called only
                ' when it is 1, and the flag is cleared so a second close is not attempted.
                If GlobVarFileAccess.i3WDPFILESTREAM = 1 Then
                    GlobVarFileAccess.str3WDPFILESTREAM.Close()
                    GlobVarFileAccess.i3WDPFILESTREAM = 0
                End If

                Dim s3DInputFileCounti As Integer
                Dim s3DInputFileCount As Integer
                ' Old input streams are closed only when the input folder has files and the
                ' FileAccess array exists.
                s3DInputFileCounti = frm01_2SaveAsProject.GetFileCount(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
                s3DInputFileCount = 0

                If s3DInputFileCounti > 0 And Globvar_frm01.FileAccess IsNot Nothing Then
                    If Globvar_frm01.FileAccess.GetUpperBound(0) >= 0 Then


                        ' Iterates the existing array's own bounds rather than the new file count,
                        ' so every previously opened entry is closed even if the folder contents
                        ' changed.
                        For s3DInputFileCount = 0 To Globvar_frm01.FileAccess.GetUpperBound(0)
                            If Globvar_frm01.FileAccess(s3DInputFileCount).i3DEFILESTREAM = 1 Then
                                Globvar_frm01.FileAccess(s3DInputFileCount).str3DEFILESTREAM.Close()
                                Globvar_frm01.FileAccess(s3DInputFileCount).i3DEFILESTREAM = 0
                            End If
                        Next
                    End If
                End If

                ' Runs after the project stream is released and before it is reopened below.
                Write3DMoveWinFile()
                GlobVarFileAccess.i3WDPFILESTREAM = 1
                ' Reopened read-only with FileMode.Open, which throws if the file at
                ' sPROOWNFILENAMEPATH does not exist.
                GlobVarFileAccess.str3WDPFILESTREAM = New System.IO.FileStream(GlobVar_frm01_1.sPROOWNFILENAMEPATH, IO.FileMode.Open, IO.FileAccess.Read)


                Dim s3DInputFileCounte As Integer
                ' Counted again after the project file is rewritten, so the arrays are sized to
                ' the folder as it is now.
                s3DInputFileCounte = frm01_2SaveAsProject.GetFileCount(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
                If s3DInputFileCounte > 0 Then
                    Dim di As IO.DirectoryInfo = New IO.DirectoryInfo(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
                    Dim aryFi As IO.FileInfo() = di.GetFiles
                    Dim sa As Integer
                    Dim fi As IO.FileInfo
                    Dim i As Integer
                    sa = -1
                    Dim targetvar As GlobVarFileAccess
                    ' ReDim without Preserve discards the old entries, so each slot gets a fresh
                    ' GlobVarFileAccess before any stream is attached.
                    ReDim Globvar_frm01.FileAccess(s3DInputFileCounte - 1)
                    For i = 0 To s3DInputFileCounte - 1
                        targetvar = New GlobVarFileAccess
                        Globvar_frm01.FileAccess(i) = targetvar

                    Next
                    ReDim Globvar_frm01.s3DEFILES(s3DInputFileCounte - 1)
                    ' sa starts at -1 and rises by one per file, so each full path lands at its
                    ' position in the GetFiles result: the first file at 0, the second at 1.
                    For Each fi In aryFi

                        sa = sa + 1
                        Globvar_frm01.s3DEFILES(sa) = fi.FullName
                    Next

                    Dim k As Integer
                    For k = 0 To (s3DInputFileCounte - 1)

                        ' Stream k is opened on s3DEFILES(k), keeping the two arrays
                        ' index-aligned; the flag is set only after the open succeeds.
                        Globvar_frm01.FileAccess(k).str3DEFILESTREAM = New System.IO.FileStream(Globvar_frm01.s3DEFILES(k), IO.FileMode.Open, IO.FileAccess.Read)
                        Globvar_frm01.FileAccess(k).i3DEFILESTREAM = 1
                    Next
                End If
                ' Marks the project and input files as held open.
                GlobVarFileAccess.iFILEACTIVE = 1

                ' Results become browsable, and image index 1 is applied to the root and each
                ' fixed child node by position.
                tvResults.Enabled = True
                tvProject.Enabled = True
                tvInput.Enabled = True
                tvResults.SelectedImageIndex = 1
                tvResults.ImageIndex = 1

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

                ' The third child of the second results branch is updated only when iANATYPE is 1.
                If GlobVar_frm04_1.iANATYPE = 1 Then
                    tvResults.Nodes(0).Nodes(1).Nodes(2).SelectedImageIndex = 1
                    tvResults.Nodes(0).Nodes(1).Nodes(2).ImageIndex = 1

                End If
                tvResults.ExpandAll()
                btnRunAnalysis.Enabled = True
                ' The run button is relabelled for starting a new run or modifying inputs, and the
                ' cancel button is hidden.
                btnRunAnalysis.Text = "     New Run /" & vbCrLf & "   Modify Inputs"
                btnCancelAnalysis.Visible = False
                btnCancelAnalysis.Enabled = False

                Globvar_frm01.iANALYSIS = 1000
                ' The OK buttons on every input dialog are disabled so inputs cannot be committed
                ' while results are shown; frm09LayerProp uses cbtOK instead of btnOK.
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

                ' Options and units stay locked in the results state while the file menu is
                ' re-enabled.
                mnuOption.Enabled = False
                mnuUnits.Enabled = False

            End If


        End If


        ' True only when all seven cancel flags are 1. A normal success does not set them, so this
        ' block then runs only if they already held 1.
        If (Globvar_frm01.iCANCELCHECK + Globvar_frm01.iCANCELLOADMAT + Globvar_frm01.iCANCELWRITE3DTXT + Globvar_frm01.iCANCELWRITE3DWIN + Globvar_frm01.iCANCELWRITEXLINPUT + Globvar_frm01.iCANCELRUN3DMOVE + Globvar_frm01.iCANCELOUTPUT = 7) Then

            ' Same release-and-reopen sequence as the success path, but the project file is not
            ' rewritten first.
            If GlobVarFileAccess.i3WDPFILESTREAM = 1 Then
                GlobVarFileAccess.str3WDPFILESTREAM.Close()
                GlobVarFileAccess.i3WDPFILESTREAM = 0
            End If

            Dim s3DInputFileCounti As Integer
            Dim s3DInputFileCount As Integer
            s3DInputFileCounti = frm01_2SaveAsProject.GetFileCount(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
            s3DInputFileCount = 0

            If s3DInputFileCounti > 0 And Globvar_frm01.FileAccess IsNot Nothing Then
                If Globvar_frm01.FileAccess.GetUpperBound(0) >= 0 Then


                    For s3DInputFileCount = 0 To Globvar_frm01.FileAccess.GetUpperBound(0)
                        If Globvar_frm01.FileAccess(s3DInputFileCount).i3DEFILESTREAM = 1 Then
                            Globvar_frm01.FileAccess(s3DInputFileCount).str3DEFILESTREAM.Close()
                            Globvar_frm01.FileAccess(s3DInputFileCount).i3DEFILESTREAM = 0
                        End If
                    Next
                End If
            End If
            ' The flag is set before the open, so it reads 1 even if the FileStream constructor
            ' throws.
            GlobVarFileAccess.i3WDPFILESTREAM = 1
            GlobVarFileAccess.str3WDPFILESTREAM = New System.IO.FileStream(GlobVar_frm01_1.sPROOWNFILENAMEPATH, IO.FileMode.Open, IO.FileAccess.Read)


            Dim s3DInputFileCounte As Integer
            s3DInputFileCounte = frm01_2SaveAsProject.GetFileCount(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
            ' Rebuilds FileAccess and s3DEFILES from the folder exactly as in the success path,
            ' leaving every input file open read-only.
            If s3DInputFileCounte > 0 Then
                Dim di As IO.DirectoryInfo = New IO.DirectoryInfo(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
                Dim aryFi As IO.FileInfo() = di.GetFiles
                Dim sa As Integer
                Dim fi As IO.FileInfo
                Dim i As Integer
                sa = -1
                Dim targetvar As GlobVarFileAccess
                ReDim Globvar_frm01.FileAccess(s3DInputFileCounte - 1)
                For i = 0 To s3DInputFileCounte - 1
                    targetvar = New GlobVarFileAccess
                    Globvar_frm01.FileAccess(i) = targetvar

                Next
                ReDim Globvar_frm01.s3DEFILES(s3DInputFileCounte - 1)
                For Each fi In aryFi

                    sa = sa + 1
                    Globvar_frm01.s3DEFILES(sa) = fi.FullName
                Next

                Dim k As Integer
                For k = 0 To (s3DInputFileCounte - 1)

                    Globvar_frm01.FileAccess(k).str3DEFILESTREAM = New System.IO.FileStream(Globvar_frm01.s3DEFILES(k), IO.FileMode.Open, IO.FileAccess.Read)
                    Globvar_frm01.FileAccess(k).i3DEFILESTREAM = 1
                Next
            End If
            GlobVarFileAccess.iFILEACTIVE = 1

            ' Returns the form to its pre-run state: Run Analysis is shown and enabled, cancel is
            ' hidden, and iANALYSIS is back to 0.
            btnRunAnalysis.Visible = True
            btnRunAnalysis.Enabled = True
            btnRunAnalysis.Text = "     Run Analysis"
            btnCancelAnalysis.Enabled = False
            btnCancelAnalysis.Visible = False
            Globvar_frm01.iANALYSIS = 0
            ' Results are disabled and every node shown earlier with image 1 is set back to image
            ' 0, including the conditional node when iANATYPE is 1.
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

            ' Progress bars and the start label are cleared for the next run.
            pgbVerifyInput.Value = 0
            pgbSaveInput.Value = 0
            pgbSaveInputxl.Value = 0
            pgbGenOutFiles.Value = 0
            lblOutStart.Text = ""
            Globvar_frm01.iANALYSIS = 0
            ' Re-enables the OK buttons on the same dialogs that the success path disables.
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

            ' All cancel flags are cleared so the next completion does not find the sum at 7 and
            ' reset the form again.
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

            ' Options and units are unlocked only on this path.
            mnuOption.Enabled = True
            mnuUnits.Enabled = True


        End If

    End Sub

#End Region

#Region " TREE VIEW "


    ''' <summary>
    ''' Empty handler: a selection in tvProject is never cancelled here.
    ''' </summary>
    Private Sub tvProject_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvProject.BeforeSelect
    End Sub


#End Region

End Class
