' Generates the analysis input files on a background worker and then decides how the run
' continues. DoWork writes the load file for the selected load case and a material file for each
' asphalt layer, and it stops early whenever iCANCELBG is 1000. The completion handler takes one
' of two paths. If DoWork was cancelled or failed, it marks all seven stage cancel flags.
' Otherwise it starts the next three workers and, only if every stage reports done, locks the
' inputs and shows the results. When all seven cancel flags are set, it returns the form to its
' pre-run state. Both paths close the shared file streams before rewriting or reallocating them
' and reopen the run-input files read-only afterwards.
Imports System.IO

Partial Public Class frm01NEW
    Inherits System.Windows.Forms.Form

#Region " 3D-Move Analysis "

    ''' <summary>
    ''' Writes the load file of the chosen load case (none for case 1) and the material file of each
    ''' asphalt layer that is not linear elastic, named by its layer number.
    ''' </summary>
    Private Sub bgwLoadMatFile_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwLoadMatFile.DoWork
        Dim iFL As Integer
        Dim iAspMat As Integer = 0
        ' A pending cancel request is honoured before any file is written. Setting iCANCELLOADMAT
        ' to 1 records that this stage stopped.
        If iCANCELBG = 1000 Then
            iCANCELLOADMAT = 1
            Exit Sub
        End If
        ' Only load cases 2 to 6 produce a load file. Case 1, and any other value, writes no load
        ' file, but the material loop below still runs.
        Select Case iLCASENO
            Case 2 : FunWriteLoadFile.GeneratePreUserLoad_LoadFile()
            Case 3 : FunWriteLoadFile.GenerateUserDataLoad_LoadFile()
            Case 4 : FunWriteLoadFile.GenerateTruckLoad_LoadFile()
            Case 5 : FunWriteLoadFile.GenerateOffTruckLoad_LoadFile()
            Case 6 : FunWriteLoadFile.GenerateUserLoad_LoadFile()
        End Select
        ' iAspMat counts asphalt layers only, so it is the 1-based position among asphalt layers,
        ' while iFL + 1 is the position among all layers. Example: for layers Asphalt, a
        ' non-asphalt layer, Asphalt, layer 1 gets iAspMat 1 and reads iASPMATTYPE(0), and layer 3
        ' gets iAspMat 2 and reads iASPMATTYPE(1).
        For iFL = 0 To iNLAYERS - 1
            ' The cancel check is repeated for each layer, so a request stops the loop between
            ' files. Files already written stay on disk.
            If iCANCELBG = 1000 Then
                iCANCELLOADMAT = 1
                Exit Sub
            End If
            If sLAYERTYPE(iFL) = "Asphalt" Then
                iAspMat += 1
                ' Types 1 and 2 read the same global inputs, but the two writers take them in
                ' different argument orders, so each call must follow its own signature. Type 3
                ' needs only the layer and asphalt numbers. Any other type writes nothing for that
                ' layer.
                Select Case iASPMATTYPE(iAspMat - 1)
                    Case 1 : WriteEstarMatDataFile(iFL + 1, iFL + 1, iAspMat, dMESTARANAFREQ, dMESTARE, dMESTAERDAMP, dMESTAERPOISS, iTLUNIT, iTFUNIT)
                    Case 2 : WriteWitzackMatDataFile(iFL + 1, iFL + 1, iAspMat, dMESTAERDAMP, dMESTAERPOISS, dMESTARANAFREQ, dMESTARE, iTLUNIT, iTFUNIT)
                    Case 3 : WriteUserMatDataFile(iFL + 1, iAspMat)
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Decides the next step of the chain from shared flags. On a cancel request, or when DoWork
    ''' threw, it sets all seven stage cancel flags; otherwise it starts the next three workers. The
    ''' reset block at the end runs only when all seven flags equal 1, which always holds after the
    ''' cancel branch.
    ''' </summary>
    Private Sub bgwLoadMatFile_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwLoadMatFile.RunWorkerCompleted
        'Check the cancelation

        i_totalprogress = i_checkprogress + i_3dmovewinprogress + i_ExcelInputprogress + i_ExcelOutprogress

        ' A non-null e.Error means DoWork raised an exception, and that is handled exactly like a
        ' user cancel.
        If Globvar_frm01.iCANCELBG = 1000 OrElse e.Error IsNot Nothing Then
            Globvar_frm01.iCANCELCHECK = 1
            Globvar_frm01.iCANCELLOADMAT = 1
            Globvar_frm01.iCANCELWRITE3DWIN = 1
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Globvar_frm01.iCANCELWRITE3DTXT = 1
            Globvar_frm01.iCANCELRUN3DMOVE = 1
            Globvar_frm01.iCANCELOUTPUT = 1
        Else

            ' Slot 0 of i_a marks this stage as done. The test below needs all six slots at 1.
            i_a(0) = 1
            ' These three workers start together and run concurrently. RunWorkerAsync throws
            ' InvalidOperationException if any of them is still busy.
            bgw3DMovetxtFile.RunWorkerAsync()
            bgw3DMoveWin.RunWorkerAsync()
            bgwExcelInput.RunWorkerAsync()

            ' This test runs straight after the starts above. It passes only if the other five
            ' slots of i_a are already 1 and the counters sum to 400. And evaluates both sides.
            If (i_a(0) + i_a(1) + i_a(2) + i_a(3) + i_a(4) + i_a(5)) = 6 And i_totalprogress = 400 Then

                Globvar_frm01.iANALYSIS = 1000

                ' The project's own file stream is closed before Write3DMoveWinFile rewrites that
                ' file, and it is reopened read-only once the write is done.
                If GlobVarFileAccess.i3WDPFILESTREAM = 1 Then
                    GlobVarFileAccess.str3WDPFILESTREAM.Close()
                    GlobVarFileAccess.i3WDPFILESTREAM = 0
                End If

                ' Every open run-input stream is closed before FileAccess is reallocated. ReDim
                ' without Preserve drops the old objects, so a stream still open here would lose
                ' its only reference.
                Dim iSettingFileCount As Integer = frm01_2SaveAsProject.GetFileCount(Globvar_frm01_1.sPRORUNINPUTSUBFOLDER)
                ' Inside this block, i_a is a local loop counter that hides the i_a array tested
                ' above.
                Dim i_a As Integer
                i_a = 0
                If iSettingFileCount > 0 And Not (Globvar_frm01.FileAccess Is Nothing) Then
                    If Globvar_frm01.FileAccess.GetUpperBound(0) >= 0 Then
                        For i_a = 0 To Globvar_frm01.FileAccess.GetUpperBound(0)
                            If Globvar_frm01.FileAccess(i_a).i3DEFILESTREAM = 1 Then
                                Globvar_frm01.FileAccess(i_a).str3DEFILESTREAM.Close()
                                Globvar_frm01.FileAccess(i_a).i3DEFILESTREAM = 0
                            End If
                        Next i_a
                    End If
                End If


                FunWriteOwnFile.Write3DMoveWinFile()

                ' Setting the flag to 1 is what lets the next close pass find and close this
                ' stream.
                GlobVarFileAccess.i3WDPFILESTREAM = 1
                GlobVarFileAccess.str3WDPFILESTREAM = New FileStream(Globvar_frm01_1.sPROOWNFILENAMEPATH, FileMode.Open, FileAccess.Read)

                ' The folder is counted again after the write, so the arrays match its current
                ' contents.
                iSettingFileCount = frm01_2SaveAsProject.GetFileCount(Globvar_frm01_1.sPRORUNINPUTSUBFOLDER)
                If iSettingFileCount > 0 Then


                    Dim infoprorun As New System.IO.DirectoryInfo(Globvar_frm01_1.sPRORUNINPUTSUBFOLDER)
                    Dim prorunfiles() As System.IO.FileInfo = infoprorun.GetFiles()
                    Dim file1 As FileInfo
                    Dim m_xmlara As Integer = -1

                    ' FileAccess and s3DEFILES are both sized from this count, while s3DEFILES is
                    ' filled from GetFiles, so the two counts must agree. Entries follow the order
                    ' GetFiles returns.
                    ReDim Globvar_frm01.FileAccess(iSettingFileCount - 1)
                    Dim i_b As Integer
                    For i_b = 0 To (iSettingFileCount - 1)
                        Dim aGlobvarFileaccess As New GlobVarFileAccess
                        Globvar_frm01.FileAccess(i_b) = aGlobvarFileaccess
                    Next i_b
                    ReDim Globvar_frm01.s3DEFILES(iSettingFileCount - 1)
                    For Each file1 In prorunfiles
                        m_xmlara = m_xmlara + 1
                        Globvar_frm01.s3DEFILES(m_xmlara) = file1.FullName
                    Next

                    Dim i_c As Integer
                    For i_c = 0 To (iSettingFileCount - 1)
                        ' Each run-input file is held open for reading with its flag set to 1, the
                        ' pair that the close loops test.
                        Globvar_frm01.FileAccess(i_c).str3DEFILESTREAM = New FileStream(Globvar_frm01.s3DEFILES(i_c), FileMode.Open, FileAccess.Read)
                        Globvar_frm01.FileAccess(i_c).i3DEFILESTREAM = 1
                    Next i_c
                End If

                GlobVarFileAccess.iFILEACTIVE = 1

                Me.tvResults.Enabled = True
                Me.tvProject.Enabled = True
                Me.tvInput.Enabled = True

                ' Image index 1 is applied to the results tree and to each fixed node path under
                ' it. These paths expect six children under the first group and at least two under
                ' the second.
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

                ' The third child of the second group is updated only when iANATYPE is 1, in both
                ' this path and the reset path.
                If GlobVar_frm04_1.iANATYPE = 1 Then
                    Me.tvResults.Nodes(0).Nodes(1).Nodes(2).SelectedImageIndex = 1
                    Me.tvResults.Nodes(0).Nodes(1).Nodes(2).ImageIndex = 1
                End If


                Me.btnRunAnalysis.Text = ("     New Run /" & Microsoft.VisualBasic.ControlChars.CrLf & "   Modify Inputs")
                Me.btnCancelAnalysis.Visible = False
                Me.btnCancelAnalysis.Enabled = False

                Globvar_frm01.iANALYSIS = 1000

                ' Locking every input form's OK button keeps the inputs fixed while results are
                ' shown. The reset path re-enables the same set.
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
                ' Options and Units stay disabled in this state, and only the reset path enables
                ' them again.
                mnuOption.Enabled = False
                mnuUnits.Enabled = False

            End If
        End If

        ' The sum equals 7 only when every one of the seven flags is 1, so a single stage flag by
        ' itself does not trigger the reset.
        If (Globvar_frm01.iCANCELCHECK + Globvar_frm01.iCANCELLOADMAT + Globvar_frm01.iCANCELWRITE3DTXT + Globvar_frm01.iCANCELWRITE3DWIN + Globvar_frm01.iCANCELWRITEXLINPUT + Globvar_frm01.iCANCELRUN3DMOVE + Globvar_frm01.iCANCELOUTPUT = 7) Then

            ' This follows the same close-then-reopen order as the success path, except that the
            ' project's own file is only closed here, not rewritten or reopened.
            If GlobVarFileAccess.i3WDPFILESTREAM = 1 Then
                GlobVarFileAccess.str3WDPFILESTREAM.Close()
                GlobVarFileAccess.i3WDPFILESTREAM = 0
            End If

            Dim iSettingFileCount As Integer = frm01_2SaveAsProject.GetFileCount(Globvar_frm01_1.sPRORUNINPUTSUBFOLDER)
            Dim i_a As Integer
            i_a = 0
            If iSettingFileCount > 0 And Not (Globvar_frm01.FileAccess Is Nothing) Then
                If Globvar_frm01.FileAccess.GetUpperBound(0) >= 0 Then
                    For i_a = 0 To Globvar_frm01.FileAccess.GetUpperBound(0)
                        If Globvar_frm01.FileAccess(i_a).i3DEFILESTREAM = 1 Then
                            Globvar_frm01.FileAccess(i_a).str3DEFILESTREAM.Close()
                            Globvar_frm01.FileAccess(i_a).i3DEFILESTREAM = 0
                        End If
                    Next i_a
                End If
            End If
            Globvar_frm01.iANALYSIS = 0

            ' The run-input files are reopened read-only so that they stay held after the reset,
            ' with the same sizing rule as in the success path.
            iSettingFileCount = frm01_2SaveAsProject.GetFileCount(Globvar_frm01_1.sPRORUNINPUTSUBFOLDER)
            If iSettingFileCount > 0 Then


                Dim infoprorun As New System.IO.DirectoryInfo(Globvar_frm01_1.sPRORUNINPUTSUBFOLDER)
                Dim prorunfiles() As System.IO.FileInfo = infoprorun.GetFiles()
                Dim file1 As FileInfo
                Dim m_xmlara As Integer = -1

                ReDim Globvar_frm01.FileAccess(iSettingFileCount - 1)
                Dim i_b As Integer
                For i_b = 0 To (iSettingFileCount - 1)
                    Dim aGlobvarFileaccess As New GlobVarFileAccess
                    Globvar_frm01.FileAccess(i_b) = aGlobvarFileaccess
                Next i_b
                ReDim Globvar_frm01.s3DEFILES(iSettingFileCount - 1)
                For Each file1 In prorunfiles
                    m_xmlara = m_xmlara + 1
                    Globvar_frm01.s3DEFILES(m_xmlara) = file1.FullName
                Next

                Dim i_c As Integer
                For i_c = 0 To (iSettingFileCount - 1)
                    Globvar_frm01.FileAccess(i_c).str3DEFILESTREAM = New FileStream(Globvar_frm01.s3DEFILES(i_c), FileMode.Open, FileAccess.Read)
                    Globvar_frm01.FileAccess(i_c).i3DEFILESTREAM = 1
                Next i_c
            End If


            GlobVarFileAccess.iFILEACTIVE = 1

            ' Controls return to the pre-run state: the Run Analysis label, a disabled results
            ' tree, and icons back at index 0 on the same node paths as the success path.
            Me.btnRunAnalysis.Visible = True
            Me.btnRunAnalysis.Enabled = True
            Me.btnRunAnalysis.Text = ("     Run Analysis")
            Me.btnCancelAnalysis.Enabled = False
            Me.btnCancelAnalysis.Visible = False
            Globvar_frm01.iANALYSIS = 0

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

            ' Progress bars and the output label are cleared so the next run starts from zero.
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

            ' All flags, including the iCANCELBG request itself, return to 0. Without this, the
            ' next run's DoWork would stop at its first check.
            Globvar_frm01.iCANCELBG = 0
            Globvar_frm01.iCANCELCHECK = 0
            Globvar_frm01.iCANCELLOADMAT = 0
            Globvar_frm01.iCANCELWRITE3DTXT = 0
            Globvar_frm01.iCANCELWRITE3DWIN = 0
            Globvar_frm01.iCANCELWRITEXLINPUT = 0
            Globvar_frm01.iCANCELRUN3DMOVE = 0
            Globvar_frm01.iCANCELOUTPUT = 0

            ' Unlike the success path, every menu item is enabled here, including Options and
            ' Units.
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

#End Region
End Class
