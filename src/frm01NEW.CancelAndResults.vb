' Gates which input-tree nodes can be selected, cancels a running analysis and restores the form
' to an editable state, and opens result views from the results tree. The input handler vetoes a
' selection when prerequisite completion flags are unset, tinting a related node with the Info
' colour as a hint. When iPROJECTDONE is not 1000 it vetoes every selection. Cancelling kills the
' external run process if its status is -1 and re-enables the menus. The full reset of file
' streams, buttons, trees, progress bars, child-form OK buttons and cancel flags runs only when
' all six i_a entries sum to 6 and i_totalprogress is below 400. Result-tree handlers close and
' reopen summary files or show other forms, then clear the selection so the same node can be
' picked again.
Partial Public Class frm01NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every veto sets e.Cancel, clears SelectedNode and paints a related node with
    ''' KnownColor.Info. Nodes whose names match no branch, and branches whose conditions fail,
    ''' select normally.
    ''' </summary>
    Private Sub tvInput_BeforeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvInput.BeforeSelect

        Dim i As Integer
        Dim i_frm10AspConf As Integer

        ' Unless the project flag equals 1000, the Else branch at the end cancels every selection
        ' without highlighting anything.
        If (iPROJECTDONE = 1000) Then

            ' The input root node is never selectable once the project is done.
            If (e.Node.Name = "tvnrInput") Then

                e.Cancel = True
                tvInput.Nodes.Item(0).BackColor = Color.FromKnownColor(KnownColor.Info)
                tvInput.SelectedNode = Nothing
            ElseIf (e.Node.Name = "tvncVSus") Then

                ' The speed node needs the load-case form finished (iFRMLOADFINISH = 1) and a
                ' nonzero iANATYPE. Any iFRMLOADFINISH value other than 0 or 1 lets the selection
                ' through unchecked.
                If (GlobVar_frm04.iFRMLOADFINISH = 0) Then
                    e.Cancel = True
                    tvInput.Nodes.Item(0).BackColor = Color.FromKnownColor(KnownColor.Info)
                    tvInput.SelectedNode = Nothing
                ElseIf (GlobVar_frm04.iFRMLOADFINISH = 1) Then

                    If (iANATYPE = 0) Then
                        e.Cancel = True
                        tvInput.Nodes.Item(0).BackColor = Color.FromKnownColor(KnownColor.Info)
                        tvInput.SelectedNode = Nothing

                    End If
                End If

            ElseIf (e.Node.Name = "tvncPavStruct") Then

                ' Both operands are integer comparisons, so the non-short-circuit Or is harmless
                ' here. The hint goes to the third child of the input root.
                If ((GlobVar_frm04.iFRMLOADFINISH = 0) Or (iFRM8DONE = 0)) Then
                    e.Cancel = True
                    tvInput.Nodes.Item(0).Nodes.Item(2).BackColor = Color.FromKnownColor(KnownColor.Info)
                    tvInput.SelectedNode = Nothing

                End If

            ElseIf (e.Node.Name = "tvncPavLayerProp") Then

                ' The layer-properties parent node is always refused; the hint goes to the fourth
                ' child of the input root.
                e.Cancel = True
                tvInput.Nodes.Item(0).Nodes.Item(3).BackColor = Color.FromKnownColor(KnownColor.Info)
                tvInput.SelectedNode = Nothing

            ElseIf (e.Node.Name = "tvncResPoints") Then

                ' Counts finished material forms across the asphalt, PCC and unbound arrays,
                ' reading indices 0 to count-1 of each. For example, iNLAYERS = 3 with two asphalt
                ' and one unbound form done gives a count of 3. That passes only if iFRM8DONE is
                ' nonzero. A count above iNLAYERS matches neither branch and is allowed.
                i_frm10AspConf = 0
                If (iNLAYERS > 0) Then


                    For i = 0 To iNOOFASPMAT - 1 Step 1
                        If (iFRM10DONE(i) = 1) Then
                            i_frm10AspConf = i_frm10AspConf + 1
                        End If
                    Next i

                    For i = 0 To iNOOFPCCMAT - 1 Step 1
                        If (iFRM10_1DONE(i) = 1) Then
                            i_frm10AspConf = i_frm10AspConf + 1
                        End If
                    Next i

                    For i = 0 To iNOOFUMAT - 1 Step 1
                        If (iFRM11DONE(i) = 1) Then
                            i_frm10AspConf = i_frm10AspConf + 1
                        End If
                    Next i

                    If (i_frm10AspConf < iNLAYERS) Then
                        e.Cancel = True
                        tvInput.Nodes.Item(1).BackColor = Color.FromKnownColor(KnownColor.Info)
                        tvInput.SelectedNode = Nothing

                    ElseIf ((i_frm10AspConf = (iNLAYERS)) And (iFRM8DONE = 0)) Then
                        e.Cancel = True
                        tvInput.Nodes.Item(1).BackColor = Color.FromKnownColor(KnownColor.Info)
                        tvInput.SelectedNode = Nothing
                    End If

                ElseIf (iNLAYERS = 0) Then
                    e.Cancel = True
                    tvInput.Nodes.Item(1).BackColor = Color.FromKnownColor(KnownColor.Info)
                    tvInput.SelectedNode = Nothing
                End If

            ElseIf (e.Node.Name = "tvnrOutput") Then

                ' First case: the analysis type is 0 or iFRM8DONE is 0, and only iFRM12DONE is
                ' checked. For instance, iANATYPE = 1, iFRM8DONE = 0 and iFRM12DONE = 1 allows the
                ' selection. The iFRM13DONE check runs only for type 1 with iFRM8DONE set.
                If ((iANATYPE = 0) Or (iFRM8DONE = 0)) Then
                    If (iFRM12DONE = 0) Then
                        tvInput.Nodes.Item(2).BackColor = Color.FromKnownColor(KnownColor.Info)
                        e.Cancel = True
                        tvInput.SelectedNode = Nothing

                    End If
                ElseIf (iANATYPE = 1) Then

                    If ((iFRM13DONE = 0) Or (iFRM8DONE = 0)) Then
                        e.Cancel = True
                        tvInput.Nodes.Item(2).BackColor = Color.FromKnownColor(KnownColor.Info)
                        tvInput.SelectedNode = Nothing
                    End If
                End If

            ElseIf (e.Node.Name = ("Layer " & (e.Node.Index + 1))) Then
                If (iFRM8DONE = 0) Then
                    e.Cancel = True
                    tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Item((e.Node.Index)).BackColor = Color.FromKnownColor(KnownColor.Info)
                    tvInput.SelectedNode = Nothing
                End If
            End If
        Else
            e.Cancel = True
            tvInput.SelectedNode = Nothing

        End If

    End Sub
    ''' <summary>
    ''' WaitHandle.WaitAll with several handles is not supported on an STA thread. There, each
    ''' handle is instead waited on alone through a one-element WaitAny, in array order. Both paths
    ''' return only after every handle has been signalled.
    ''' </summary>
    Public Sub WaitAll(ByVal waitHandles() As System.Threading.WaitHandle)
        If System.Threading.Thread.CurrentThread.GetApartmentState() = System.Threading.ApartmentState.STA Then
            For Each waitHandle As System.Threading.WaitHandle In waitHandles
                System.Threading.WaitHandle.WaitAny(New System.Threading.WaitHandle() {waitHandle})
            Next
        Else
            System.Threading.WaitHandle.WaitAll(waitHandles)
        End If

    End Sub
    Private Sub btnCancelAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelAnalysis.Click
        Dim iRetVal As Integer

        iRetVal = MsgBox("Do you want to cancel the Analysis?", MsgBoxStyle.YesNo, "Warning - 3D-Move Analysis")

        ' MsgBox returns MsgBoxResult.Yes, value 6, when the user confirms.
        If (iRetVal = 6) Then
            CancelAnalysis()

        End If

    End Sub
    Private Sub CancelAnalysis()

        Dim i As Integer
        Dim totalfilesinsubFolder As Integer

        ' Disables the button and raises iCANCELBG first. Both are restored only inside the
        ' guarded reset below, so if its condition fails the flag stays 1000 and the button stays
        ' disabled.
        btnCancelAnalysis.Enabled = False
        iCANCELBG = 1000

        ' A status of -1 marks the external run process as live. It is killed and the status
        ' returned to 0 before any files are touched.
        If (iRUN3DMOVESTATUS = -1) Then
            p3DMOVERUNPROCESS.Kill()
            iRUN3DMOVESTATUS = 0
        End If


        ' Menus are re-enabled whether or not the guarded reset below runs.
        mnuNew.Enabled = True
        mnuOpen.Enabled = True
        mnuSave.Enabled = True
        mnuSaveas.Enabled = True
        mnuClose.Enabled = True
        mnuExit.Enabled = True

        mnuOption.Enabled = True
        mnuUnits.Enabled = True

        ' The reset runs only when all six i_a entries are set (sum 6) and total progress is under
        ' 400. Otherwise cancelling stops after the menu changes above.
        If ((i_a(0) + i_a(1) + i_a(2) + i_a(3) + i_a(4) + i_a(5)) = 6 And i_totalprogress < 400) Then

            ' The project file stream is closed before Write3DMoveWinFile runs. It is reopened
            ' read-only afterwards from sPROOWNFILENAMEPATH.
            If (GlobVarFileAccess.i3WDPFILESTREAM = 1) Then
                GlobVarFileAccess.str3WDPFILESTREAM.Close()
                GlobVarFileAccess.i3WDPFILESTREAM = 0
            End If
            totalfilesinsubFolder = frm01_2SaveAsProject.GetFileCount(sPRORUNINPUTSUBFOLDER)

            i = 0
            ' Per-file input streams are closed only when the subfolder holds files and FileAccess
            ' was ever allocated.
            If ((totalfilesinsubFolder > 0) And (FileAccess IsNot Nothing)) Then

                If (FileAccess.GetUpperBound(0) >= 0) Then
                    For i = 0 To FileAccess.GetUpperBound(0) Step 1
                        If (FileAccess(i).i3DEFILESTREAM = 1) Then
                            FileAccess(i).str3DEFILESTREAM.Close()
                            FileAccess(i).i3DEFILESTREAM = 0
                        End If
                    Next i

                End If

            End If

            ' iANALYSIS is cleared before writing, and again twice further down.
            iANALYSIS = 0
            FunWriteOwnFile.Write3DMoveWinFile()

            GlobVarFileAccess.i3WDPFILESTREAM = 1
            GlobVarFileAccess.str3WDPFILESTREAM = New System.IO.FileStream(sPROOWNFILENAMEPATH, IO.FileMode.Open, IO.FileAccess.Read)


            ' Recounts the subfolder after the write, because the rebuilt stream arrays are sized
            ' from this count.
            totalfilesinsubFolder = frm01_2SaveAsProject.GetFileCount(sPRORUNINPUTSUBFOLDER)

            If (totalfilesinsubFolder > 0) Then

                Dim str_DirInfoSubfolder As New System.IO.DirectoryInfo(sPRORUNINPUTSUBFOLDER)
                Dim ArrayFilesininputsubfolder As IO.FileInfo() = str_DirInfoSubfolder.GetFiles()

                Dim file As IO.FileInfo
                Dim iArrayi As Integer = -1
                ' ReDim without Preserve drops the old entries, so each slot gets a fresh
                ' GlobVarFileAccess before any stream is assigned.
                ReDim FileAccess(totalfilesinsubFolder - 1)
                For i = 0 To (totalfilesinsubFolder - 1) Step 1
                    Dim tempFileAccess As New ThreeDMoveAnalysis.GlobVarFileAccess()
                    FileAccess(i) = tempFileAccess
                Next i
                ' Relies on GetFileCount matching the number of entries GetFiles returns.
                ' s3DEFiles is indexed by position in GetFiles but sized from the count.
                ReDim s3DEFiles(totalfilesinsubFolder - 1)

                For Each file In ArrayFilesininputsubfolder

                    iArrayi = iArrayi + 1

                    s3DEFiles(iArrayi) = file.FullName

                Next file

                ' Every listed file is reopened read-only and flagged open, restoring the per-file
                ' stream state.
                For i = 0 To (totalfilesinsubFolder - 1) Step 1
                    FileAccess(i).str3DEFILESTREAM = New System.IO.FileStream(s3DEFiles(i), IO.FileMode.Open, IO.FileAccess.Read)
                    FileAccess(i).i3DEFILESTREAM = 1
                Next


            End If

            ' Marks the project file as active again after the streams are reopened.
            GlobVarFileAccess.iFILEACTIVE = 1

            ' Brings back the Run button and hides Cancel. The input and project trees are
            ' unlocked, while the results tree stays disabled.
            btnRunAnalysis.Visible = True
            btnRunAnalysis.Enabled = True
            btnRunAnalysis.Text = "     Run Analysis"
            btnCancelAnalysis.Enabled = False
            btnCancelAnalysis.Visible = False
            iANALYSIS = 0
            tvResults.Enabled = False
            tvProject.Enabled = True
            tvInput.Enabled = True

            ' Resets the icon of every results node to image 0. This assumes a fixed shape: one
            ' root with two children, six nodes under the first child, and two under the second. A
            ' third node under the second child exists only for analysis type 1.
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

            If (iANATYPE = 1) Then
                tvResults.Nodes(0).Nodes(1).Nodes(2).SelectedImageIndex = 0
                tvResults.Nodes(0).Nodes(1).Nodes(2).ImageIndex = 0
            End If

            tvResults.ExpandAll()

            ' Progress bars and the output-start label return to their idle values.
            pgbVerifyInput.Value = 0
            pgbSaveInput.Value = 0
            pgbSaveInputxl.Value = 0
            pgbGenOutFiles.Value = 0
            lblOutStart.Text = ""


            iANALYSIS = 0

            ' Re-enables the OK buttons on the input dialogs' default instances so the user can
            ' edit input again.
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


            ' Clears every cancel flag, including iCANCELBG set at the start, so the next run
            ' begins with no pending cancellation.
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

            mnuOption.Enabled = True
            mnuUnits.Enabled = True

        End If

    End Sub
    ''' <summary>
    ''' Each summary node picks a sheet, calls CloseXLFile on the input-summary workbook, and then
    ''' opens it at that sheet. It skips the open and shows a message if the close reports "File
    ''' does not exist!". Clearing SelectedNode afterwards lets the same node fire AfterSelect
    ''' again.
    ''' </summary>
    Private Sub tvResults_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvResults.AfterSelect
        Dim i As Integer
        Dim FilePathname, sheetName As String
        FilePathname = sPRORUNINPUTFOLDER & "\" & sPRONAME & "_InputSummary.xls"
        sheetName = sPRONAME & "_InputSummary"
        Dim sRet As String
        Dim sheetActiveOrNot As String
        Dim Path As String
        sheetActiveOrNot = ""
        i = 0
        sRet = ""
        ' Excel is detected through the App Paths registry entry. A missing value returns the
        ' default text and a missing key returns Nothing, which CStr turns into an empty string.
        ' Neither is an existing directory, so both lead to the "Excel is required" message.
        Path = CStr(Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\excel.exe", "Path", "Key does not exist"))
        If (e.Node.Name = "tvncProSiteInfoS") Then
            If System.IO.Directory.Exists(Path) Then
                sheetActiveOrNot = sXLPROSHEET


                i = 1
                sRet = CloseXLFile(FilePathname, sheetName)
                If sRet = "File does not exist!" Then
                    MsgBox("File does not exist!")
                Else
                    OpenExcelFile(FilePathname, sheetActiveOrNot)
                End If
            Else
                MsgBox("Microsoft Excel is required to view this file", MsgBoxStyle.Critical, "3D-Move Analysis Warning")
            End If
            tvResults.SelectedNode = Nothing
        ElseIf (e.Node.Name = "tvncAxleConfigS") Then
            If System.IO.Directory.Exists(Path) Then
                sheetActiveOrNot = sXLLOADSHEET


                i = 1
                sRet = CloseXLFile(FilePathname, sheetName)
                If sRet = "File does not exist!" Then
                    MsgBox("File does not exist!")
                Else
                    OpenExcelFile(FilePathname, sheetActiveOrNot)
                End If
            Else
                MsgBox("Microsoft Excel is required to view this file", MsgBoxStyle.Critical, "3D-Move Analysis Warning")
            End If
            tvResults.SelectedNode = Nothing
        ElseIf (e.Node.Name = "Node1") Then
            If (iANATYPE = 1) Then
                If System.IO.Directory.Exists(Path) Then
                    sheetActiveOrNot = sXLPAVLAYERSHEET


                    i = 1
                    sRet = CloseXLFile(FilePathname, sheetName)
                    If sRet = "File does not exist!" Then
                        MsgBox("File does not exist!")
                    Else
                        OpenExcelFile(FilePathname, sheetActiveOrNot)
                    End If
                Else
                    MsgBox("Microsoft Excel is required to view this file", MsgBoxStyle.Critical, "3D-Move Analysis Warning")
                End If
                tvResults.SelectedNode = Nothing
            Else

            End If
        ElseIf (e.Node.Name = "tvncPavStructS") Then
            If System.IO.Directory.Exists(Path) Then
                sheetActiveOrNot = sXLPAVLAYERSHEET


                i = 1
                sRet = CloseXLFile(FilePathname, sheetName)
                If sRet = "File does not exist!" Then
                    MsgBox("File does not exist!")
                Else
                    OpenExcelFile(FilePathname, sheetActiveOrNot)
                End If
            Else
                MsgBox("Microsoft Excel is required to view this file", MsgBoxStyle.Critical, "3D-Move Analysis Warning")
            End If
            tvResults.SelectedNode = Nothing
        ElseIf (e.Node.Name = "tvncPavLayerS") Then
            If System.IO.Directory.Exists(Path) Then
                sheetActiveOrNot = sXLPAVLAYERPROPSHEET


                i = 1
                sRet = CloseXLFile(FilePathname, sheetName)
                If sRet = "File does not exist!" Then
                    MsgBox("File does not exist!")
                Else
                    OpenExcelFile(FilePathname, sheetActiveOrNot)
                End If
            Else
                MsgBox("Microsoft Excel is required to view this file", MsgBoxStyle.Critical, "3D-Move Analysis Warning")
            End If
            tvResults.SelectedNode = Nothing
        ElseIf (e.Node.Name = "tvncResPointsS") Then
            If System.IO.Directory.Exists(Path) Then
                sheetActiveOrNot = sXLRESPONSE


                i = 1
                sRet = CloseXLFile(FilePathname, sheetName)
                If sRet = "File does not exist!" Then
                    MsgBox("File does not exist!")
                Else
                    OpenExcelFile(FilePathname, sheetActiveOrNot)
                End If
            Else
                MsgBox("Microsoft Excel is required to view this file", MsgBoxStyle.Critical, "3D-Move Analysis Warning")
            End If
            tvResults.SelectedNode = Nothing

        ElseIf (e.Node.Name = "XlMode") Then

            If System.IO.Directory.Exists(Path) Then
                Dim FilePathname1, sheetName1 As String
                sheetName1 = ""
                FilePathname1 = ""
                If (iANATYPE = 0) Then
                    Dim sRet1 As String
                    sRet1 = ""
                    FilePathname1 = sPRORUNOUTPUTFOLDER & "\" & sPRONAME & "_Output.xls"
                    sheetName1 = sPRONAME & "_Output"
                    sRet1 = CloseXLFile(FilePathname1, sheetName1)
                    If (sRet1) = "File does not exist!" Then
                        MsgBox("File does not exist!")
                    Else
                        OpenExcelFileonly(FilePathname1)
                    End If
                Else
                    frm17xlsResponse.Show(Me)
                End If
            Else
                MsgBox("Microsoft Excel is required to view this file", MsgBoxStyle.Critical, "3D-Move Analysis Warning")
            End If
            tvResults.SelectedNode = Nothing

        ElseIf (e.Node.Name = "TextMode") Then
            Dim FilePathname1, sheetName1 As String
            sheetName1 = ""
            FilePathname1 = ""
            If (iANATYPE = 0) Then

                Dim MyFile1 As FileInUse
                MyFile1 = New ThreeDMoveAnalysis.FileInUse()
                Dim sRet1 As String
                sRet1 = ""
                FilePathname1 = sPRORUNOUTPUTFOLDER & "\" & sPRONAME & "_Output.txt"
                sheetName1 = sPRONAME & "_Output"
                sRet1 = ClosetxtFile(FilePathname1, sheetName1)
                If (sRet1) = "File does not exist!" Then
                    MsgBox("File does not exist!")
                Else
                    OpentxtFile(FilePathname1)
                End If
            Else

                frm16TxtResponse.Show(Me)
            End If
            tvResults.SelectedNode = Nothing
        ElseIf (e.Node.Name = "GMode") Then

            frmDrawGraph.Show(Me)
            tvResults.SelectedNode = Nothing
        End If

    End Sub

End Class
