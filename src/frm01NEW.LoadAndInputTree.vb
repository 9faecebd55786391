' Main project window that sets up shared folder paths and unit labels, lays out its tree-view
' panels in proportion to the status strip, and opens the right input dialog for the tree node the
' user picks. Load fills the global settings, hides every panel, and then calls the Resize handler
' directly, so the layout is computed once before the window is first drawn. The input tree
' handler reads completion flags and layer tables from the GlobVar modules to choose and prefill a
' dialog, and disables this form while that dialog is open. The background worker reads those same
' flags to measure how complete the input is. It stores the stage it reached in i_checkinput and
' its progress in i_checkprogress, which the ProgressChanged handler copies to the verify-input
' progress bar.
Partial Public Class frm01NEW
    Inherits System.Windows.Forms.Form

    Private Sub frm01NEW_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' sFONTSFOLDER is set again with the other resource folders below; the later assignment
        ' gives the same value.
        sFONTSFOLDER = System.AppDomain.CurrentDomain.BaseDirectory + "\Resources\Fonts\"
        dgProInfo.ClearSelection()

        'Assign Global Variables 

        sPROJECTFOLDER = Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\3D-Move Analysis"
        ' Most resource paths add a leading backslash to BaseDirectory, while
        ' s3DMOVEFOLDERANYSHAPE and sIMAGESFOLDER do not; Windows accepts the resulting double
        ' separator.
        s3DMOVEFOLDER = System.AppDomain.CurrentDomain.BaseDirectory + "\Resources\3DMove\"
        sTEMPFOLDER = System.IO.Path.GetTempPath() 'Windows Temp Folder
        sDATALOADFOLDER = System.AppDomain.CurrentDomain.BaseDirectory + "\Resources\DataLoad\"
        s3DMOVEFOLDERANYSHAPE = System.AppDomain.CurrentDomain.BaseDirectory + "Resources\UniformLoad\"
        sFONTSFOLDER = System.AppDomain.CurrentDomain.BaseDirectory + "\Resources\Fonts\"
        sICONFOLDER = System.AppDomain.CurrentDomain.BaseDirectory + "\Resources\Icon\"
        sIMAGESFOLDER = System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "Resources", "Images") & System.IO.Path.DirectorySeparatorChar
        sMATFILESFOLDER = System.AppDomain.CurrentDomain.BaseDirectory + "\Resources\MatFiles\"
        sOFFHIGHLOADFOLDER = System.AppDomain.CurrentDomain.BaseDirectory + "\Resources\OffHighLoads\"
        sHELPFOLDER = System.AppDomain.CurrentDomain.BaseDirectory + "\Resources\Help\"

        'Hide Open Window
        frmOPENWINDOW.Hide()

        'ALL OTHER PROPERTIES
        Dim sTUNITS As String = "°" 'Variable to store the type of temperature units currently selected
        Dim sDEGFLABEL As String
        Dim sDEGCLABEL As String
        Dim i As Integer

        sDEGFLABEL = sTUNITS & "F"
        sDEGCLABEL = sTUNITS & "C"

        ' iUNITS is 0 here, so the unit block below always takes the US Customary branch when the
        ' form loads.
        iUNITS = 0
        'US Length - inches  SI - microns 
        'US temperature - degree Fahrenheit SI - degree Celsius    
        For i = 0 To 5
            ' Marks all six entries, 0 through 5, of i_a with -1 as the starting value.
            i_a(i) = -1
        Next i

        ' The Save, Save As, Close and Tools menus start disabled; this file never enables them
        ' again.
        mnuSave.Enabled = False
        mnuSaveas.Enabled = False
        mnuClose.Enabled = False
        mnuTools.Enabled = False

        'set up units
        If (iUNITS = 1) Then
            'Active Unit System
            sSTRESSUNIT = "kPa"
            sFORCEUNIT = "kN"
            sLENGTHUNIT = "m"
            sLENGTHUNITMM = "mm"
            sSPEEDUNIT = "km/h"
            sTEMPUNIT = sDEGCLABEL
            sSYSUNITS = "SI Units"

            'Temporary Unit System (Initialize to User defined)
            iTFUNIT = 1
            ' The SI branch gives iTLUNIT the same code as iTFUNIT, so force and length start on
            ' matching unit codes.
            iTLUNIT = iTFUNIT
            iTVLUNIT = 6
            iTVTUNIT = 1
        Else
            ' Unit codes used when US Customary units are active; they become the defaults of the
            ' temporary unit system.
            iTFUNIT = 5
            iTLUNIT = 5
            iTVLUNIT = 7
            iTVTUNIT = 1

            sSYSUNITS = "US Customary Units"
            sSTRESSUNIT = "psi"
            sFORCEUNIT = "lb"
            sLENGTHUNIT = "in"
            sLENGTHUNITMM = "in"
            sSPEEDUNIT = "mph"
            sTEMPUNIT = sDEGFLABEL
        End If

        'Enable Controls in MDI Parent 
        iENABLEDISABLE = 2

        pbNewImage.Visible = True
        ' New Size is converted to the Point that Location expects. With (5, 27) the image sits
        ' just below the menu strip in the top-left corner.
        pbNewImage.Location = New Size(5, 27)
        pbNewImage.BringToFront()

        ' Calls the Resize handler directly so that every panel is sized before the first paint.
        ' Load therefore must not run before the menu and status strip exist.
        frm01NEW_Resize(Me, e)

        ' Every tree-view panel, status label and progress bar starts hidden, so at first only
        ' pbNewImage shows.
        tvInput.Visible = False
        tvProject.Visible = False
        tvResults.Visible = False
        tvProInfo.Visible = False
        tvRunAnalysis.Visible = False
        tvAnalysis.Visible = False

        lblAnaStatus.Visible = False
        lblAnaStatus.Visible = False
        lblVerInput.Visible = False
        lblSaveInput.Visible = False
        lblSaveInputxl.Visible = False
        lblGenOutput.Visible = False
        lblGenOutFiles.Visible = False

        pgbGenOutFiles.Visible = False
        pgbVerifyInput.Visible = False
        pgbSaveInput.Visible = False
        pgbSaveInputxl.Visible = False

        dgProInfo.Visible = False

        pgbVerifyInput.Visible = False

        btnRunAnalysis.Visible = False
        btnCancelAnalysis.Visible = False

        tvProject.ImageList = imSignal
        tvInput.ImageList = imSignal
        tvResults.ImageList = imSignal

        ' The worker needs both of these switches. Without WorkerReportsProgress, the
        ' ReportProgress calls in DoWork throw, and without WorkerSupportsCancellation,
        ' CancelAsync throws.
        bgwCheck.WorkerSupportsCancellation = True
        bgwCheck.WorkerReportsProgress = True


        ' Runs last, after every control has its final visibility and size.
        SetFonts()

    End Sub

    ''' <summary>
    ''' Lays the panels out for the window's size; Load runs it first.
    ''' </summary>
    Private Sub frm01NEW_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim idegLoc As Integer
        Dim imenuStartY As Integer
        Dim y1 As Integer
        Dim WorkingAreaHeight As Integer
        Dim WorkingAreaWidth As Integer

        ' A minimized window reports a tiny size, which would drive the scale factors toward zero
        ' and shrink every panel.
        If Me.WindowState = FormWindowState.Minimized Then
            Exit Sub
        End If

        'Store the original height and width of the MDI forrm
        i_meHeight = 741 '' locked in for that resolution
        i_meWidth = 959 '' locked in for that resolution

        'Store the original client area height and width of the MDI form
        i_ScHeight = Me.Height
        i_ScWidth = Me.Width

        'Calculate the screen factor
        d_screenfactorx = (i_ScWidth * 1) / i_meWidth
        d_screenfactory = (i_ScHeight * 1) / i_meHeight
        msMenu.Width = i_ScWidth

        'Set the alignment and location of the form at desired locations
        idegLoc = msMenu.Location.Y
        imenuStartY = msMenu.Height

        idegLoc = msMenu.Location.Y
        imenuStartY = msMenu.Height

        ' The status strip's top edge marks the bottom of the working area. Only its Width (kept
        ' in y1) matters for the horizontal factor; the value held in WorkingAreaWidth is never
        ' used.
        WorkingAreaHeight = stastrip.Location.Y
        WorkingAreaWidth = stastrip.Height
        y1 = stastrip.Width

        'Set the Working AREA Width and Height 
        d_screenfactorx = (y1 - 12) / 931
        ' Vertical factor over a reference height of 648, which is the 165-pixel project panel
        ' plus the 483-pixel input panel stacked beneath it. It uses the space between the bottom
        ' of the menu and the status strip, minus 9.
        d_screenfactory = (WorkingAreaHeight - idegLoc - imenuStartY - 9) / 648

        ''ADJUSTS ACCORDING TO RESOLUTION OF SCREEN

        'PROJECT
        tvProject.Location = New System.Drawing.Size(msMenu.Location.X + 3, idegLoc + imenuStartY + 3)
        i_width = 681 'FIXED WIDTH
        i_height = 165 'FIXED HEIGHT
        ' A Double result is assigned to an Integer property, so VB rounds the width to the
        ' nearest whole pixel.
        tvProject.Width = d_screenfactorx * i_width
        tvProject.Height = d_screenfactory * i_height

        ' The input panel sits under the project panel, and results sit to its right.
        tvInput.Location = New System.Drawing.Size(msMenu.Location.X + 3, idegLoc + imenuStartY + 3 + tvProject.Height + 3)
        i_width = 317 'FIXED WIDTH
        i_height = 483 'FIXED HEIGHT
        tvInput.Width = d_screenfactorx * i_width
        tvInput.Height = d_screenfactory * i_height

        tvResults.Location = New System.Drawing.Size(msMenu.Location.X + 3 + tvInput.Width + 3, idegLoc + imenuStartY + 3 + tvProject.Height + 3)
        i_width = 361 'FIXED WIDTH
        i_height = 483 'FIXED HEIGHT
        tvResults.Width = d_screenfactorx * i_width
        tvResults.Height = d_screenfactory * i_height

        ' The right-hand column stacks analysis, project info and run analysis beside the project
        ' panel. Their base heights are 165, 285 and 196.
        tvAnalysis.Location = New System.Drawing.Size(msMenu.Location.X + 3 + tvProject.Width + 3, tvProject.Location.Y)
        i_width = 253 'FIXED WIDTH
        i_height = 165 'FIXED HEIGHT
        tvAnalysis.Width = d_screenfactorx * i_width
        tvAnalysis.Height = d_screenfactory * i_height

        tvProInfo.Location = New System.Drawing.Size(msMenu.Location.X + 3 + tvProject.Width + 3, tvProject.Location.Y + tvProject.Height + 3)
        i_width = 253 'FIXED WIDTH
        i_height = 285 'FIXED HEIGHT
        tvProInfo.Width = d_screenfactorx * i_width
        tvProInfo.Height = d_screenfactory * i_height

        tvRunAnalysis.Location = New System.Drawing.Size(msMenu.Location.X + 3 + tvProject.Width + 3, tvProject.Location.Y + tvProject.Height + 3 + tvProInfo.Height + 3)
        i_width = 253  'FIXED WIDTH
        i_height = 196 'FIXED HEIGHT
        tvRunAnalysis.Width = d_screenfactorx * i_width
        tvRunAnalysis.Height = d_screenfactory * i_height
    End Sub

    Private Sub tvPROJECT_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvProject.AfterSelect
        ' Node names, not their display text, pick which modeless dialog opens; this form is
        ' passed as its owner.
        If e.Node.Name = "tvncSInfo" Then
            frm03SiteInfo.Show(Me)
        ElseIf e.Node.Name = "tvncAnalysisType" Then
            frm04_1AnalysisType.Show(Me)
        End If

    End Sub

    Private Sub tvINPUT_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvInput.AfterSelect
        Dim i As Integer
        Dim iLayers As Integer
        Dim icalc As Integer
        Dim iPCCLayer As Integer
        Dim iULayer As Integer

        ' For the load case node, the first load dialog whose completion flag is 1 reopens,
        ' checked in the order written. If no flag is set, the load case chooser frm04LoadCases
        ' opens instead.
        If e.Node.Name = "tvncAxleConfigContPressure" Then

            tvInput.SelectedNode.BackColor = Color.FromKnownColor(KnownColor.Highlight)
            If GlobVar_frm05.iFRM05DONE = 1 Then
                frm05PreLoadCase.Show(Me)
            ElseIf GlobVar_frm07.iFRM07DONE = 1 Then
                frm07UserPreLoadCase.Show(Me)
            ElseIf GlobVar_frm07_1.iFRM07_1DONE = 1 Then
                frm07_1Userdataload.Show(Me)
            ElseIf GlobVar_frm07_3.iFRM07_3DONE = 1 Then
                frm07_3UserLoadVech.Show(Me)
            ElseIf GlobVar_frm07_05.iFRM07_05DONE = 1 Then
                frm07_05nonhigh.Show(Me)
            ElseIf GlobVar_frm06.iFRM06DONE = 1 Then
                frm06UserLoadCase.Show(Me)
            Else
                frm04LoadCases.Show(Me)
            End If
        ElseIf e.Node.Name = "tvncVSus" Then

            ' Disables this window while the dialog is open so that no other node can be chosen
            ' meanwhile; this handler does not enable it again.
            Me.Enabled = False
            tvInput.SelectedNode.BackColor = Color.FromKnownColor(KnownColor.Highlight)
            frm08VSpeed.Show(Me)

        ElseIf e.Node.Name = "tvncPavStruct" Then

            Me.Enabled = False
            tvInput.SelectedNode.BackColor = Color.FromKnownColor(KnownColor.Highlight)
            frm09LayerProp.Show(Me)
        ElseIf e.Node.Name = "tvncResPoints" Then
            ' A vehicle speed of exactly 0 selects the static response point dialog. Any other
            ' value, negative ones included, selects the dynamic dialog.
            If GlobVar_frm04_1.dVSPEED = 0 Then
                Me.Enabled = False
                tvInput.SelectedNode.BackColor = Color.FromKnownColor(KnownColor.Highlight)
                frm12ResPointsStatic.Show(Me)
            Else
                Me.Enabled = False
                tvInput.SelectedNode.BackColor = Color.FromKnownColor(KnownColor.Highlight)
                frm13ResPointsDynamic.Show(Me)
            End If

        ElseIf e.Node.Name = "tvnrOutput" Then
            Me.Enabled = False
            tvInput.SelectedNode.BackColor = Color.FromKnownColor(KnownColor.Highlight)
            frm14OUTPUT.Show(Me)
        Else
            ' Any other node is treated as a layer node named "Layer N", where N counts from 1 up
            ' to iNLAYERS. If no layer name matches, nothing opens.
            iLayers = GlobVar_frm09.iNLAYERS
            For i = 1 To iLayers
                ' Assigned on each pass, so after Exit For it holds the selected layer's
                ' zero-based index. When nothing matches, it ends as iLayers - 1.
                jLNOINDICATOR = i - 1

                If e.Node.Name = "Layer " + CStr(i) Then
                    'Check for Asphalt

                    If GlobVar_frm09.sLAYERTYPE(i - 1) = "Asphalt" Then
                        ' Counts the asphalt layers from layer 1 through the selected one to find
                        ' its zero-based index among asphalt materials. For example, with Asphalt,
                        ' Base, Asphalt, choosing Layer 3 gives iASPMATINDEX = 1.
                        iASPMATINDEX = -1
                        For icalc = 1 To i Step 1
                            If GlobVar_frm09.sLAYERTYPE(icalc - 1) = "Asphalt" Then
                                iASPMATINDEX = iASPMATINDEX + 1
                            End If
                        Next icalc

                        Me.Enabled = False
                        tvInput.SelectedNode.BackColor = Color.FromKnownColor(KnownColor.Highlight)
                        frm10AspMat.Show(Me)

                    ElseIf GlobVar_frm09.sLAYERTYPE(i - 1) = "PCC" Then
                        ' Same counting for PCC layers. The result gives the selected layer's
                        ' position among PCC materials only.
                        iPCCMATINDEX = -1
                        For iPCCLayer = 1 To i Step 1
                            If GlobVar_frm09.sLAYERTYPE(iPCCLayer - 1) = "PCC" Then
                                iPCCMATINDEX = iPCCMATINDEX + 1
                            End If
                        Next iPCCLayer

                        Me.Enabled = False
                        tvInput.SelectedNode.BackColor = Color.FromKnownColor(KnownColor.Highlight)

                        ' Thickness, caption and layer label are filled in before Show, so the
                        ' dialog opens showing the chosen layer.
                        frm10_1PCCMat.txtPCCMatLThick.Text = CStr(GlobVar_frm09.dLAYERTHICKNESS(i - 1))
                        frm10_1PCCMat.Text = "Pavement Layer Properties - " + "Layer " + CStr(i)
                        frm10_1PCCMat.lblPCCMatLayer.Text = "Layer " + CStr(i) + " - " + GlobVar_frm09.sLAYERTYPE(i - 1)
                        frm10_1PCCMat.Show(Me)


                    ElseIf (GlobVar_frm09.sLAYERTYPE(i - 1) = "Base") Or (GlobVar_frm09.sLAYERTYPE(i - 1) = "Subbase") Or (GlobVar_frm09.sLAYERTYPE(i - 1) = "Subgrade") Then
                        ' Base, Subbase and Subgrade share one index sequence. With Asphalt, Base,
                        ' Subgrade, choosing Layer 3 gives iUMATINDEX = 1.
                        GlobVar_frm11.iUMATINDEX = -1
                        For iULayer = 1 To i Step 1
                            If (GlobVar_frm09.sLAYERTYPE(iULayer - 1) = "Base") Or (GlobVar_frm09.sLAYERTYPE(iULayer - 1) = "Subbase") Or (GlobVar_frm09.sLAYERTYPE(iULayer - 1) = "Subgrade") Then
                                GlobVar_frm11.iUMATINDEX = GlobVar_frm11.iUMATINDEX + 1
                            End If
                        Next iULayer
                        Me.Enabled = False
                        tvInput.SelectedNode.BackColor = Color.FromKnownColor(KnownColor.Highlight)
                        frm11UBMat.txtUMatLThick.Text = CStr(GlobVar_frm09.dLAYERTHICKNESS(i - 1))
                        frm11UBMat.Text = "Pavement Layer Properties - " + "Layer " + CStr(i)
                        frm11UBMat.lblUMatLName.Text = "Layer " + CStr(i) + " - " + GlobVar_frm09.sLAYERTYPE(i - 1)
                        frm11UBMat.Show(Me)
                    End If
                    ' Layer names are unique, so the search stops at the first match. A matched
                    ' layer of any other type opens no dialog but still ends the search.
                    Exit For
                End If
            Next i
        End If
    End Sub

    Private Sub NewToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click

        'Create a new project
        frm01_1NewProject.Show()

    End Sub

    Private Sub LengthToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuLUnitConv.Click
        frmUConvertLength.Show()
    End Sub

    Private Sub StressToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuStUnitConv.Click
        frmUConvertPressure.Show()
    End Sub

    Private Sub SpeedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuSpUnitConv.Click
        frmUConvertVSpeed.Show()
    End Sub

    Private Sub ForceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuFUnitConv.Click
        frmUConvertForce.Show()
    End Sub


    ''' <summary>
    ''' Runs on a worker thread and reads the global completion flags without any locking. Every
    ''' stage is guarded by iCANCELBG = 1000, which sets iCANCELCHECK and jumps to CheckDone. If all
    ''' stages pass, progress climbs in steps of 5 to 50 and is then set to 100.
    ''' </summary>
    Private Sub bgwcheck_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwCheck.DoWork

        Dim imat As Integer
        Dim imat_1 As Integer
        Dim imat_3 As Integer
        Dim countcheck As Integer

        ' i_checkinput records how far the checks got: 1 after all asphalt materials, 22 after all
        ' unbound materials, 2 after those and all PCC materials, 3 after response points and output
        ' for the analysis type.
        i_checkinput = 0
        countcheck = 0

        ' Only an analysis type marked done (flag 1) starts the checks. Any other value skips
        ' straight to the final progress step with i_checkinput left at 0.
        Select Case iFRM04_1DONE

            Case 1

                If iCANCELBG = 1000 Then
                    iCANCELCHECK = 1
                    GoTo CheckDone
                Else
                    i_checkprogress = 5
                End If

                If iCANCELBG = 1000 Then
                    iCANCELCHECK = 1
                    GoTo CheckDone
                Else
                    bgwCheck.ReportProgress(i_checkprogress)

                End If

                ' At least one of the six load case dialogs must be complete before the layers are
                ' checked.
                If iFRM05DONE = 1 OrElse iFRM06DONE = 1 _
                    OrElse iFRM07DONE = 1 OrElse iFRM07_2DONE = 1 _
                    OrElse iFRM07_4DONE = 1 OrElse iFRM07_06DONE = 1 Then

                    If iCANCELBG = 1000 Then
                        iCANCELCHECK = 1
                        GoTo CheckDone
                    Else
                        i_checkprogress = i_checkprogress + 5
                        bgwCheck.ReportProgress(i_checkprogress)

                    End If


                    If (iFRM09DONE = 1) Then

                        If iCANCELBG = 1000 Then
                            iCANCELCHECK = 1
                            GoTo CheckDone
                        Else
                            i_checkprogress = i_checkprogress + 5
                            bgwCheck.ReportProgress(i_checkprogress)

                        End If

                        If iCANCELBG = 1000 Then
                            iCANCELCHECK = 1
                            GoTo CheckDone
                        End If

                        ' Counts the asphalt materials marked done. With no asphalt materials the
                        ' loop is skipped, and 0 = 0 still reaches stage 1.
                        For imat = 0 To GlobVar_frm10.iNOOFASPMAT - 1
                            If (iFRM10DONE(imat) = 1) Then
                                countcheck = countcheck + 1
                            Else
                                i_checkinput = 0
                            End If

                            If iCANCELBG = 1000 Then
                                iCANCELCHECK = 1
                                GoTo CheckDone
                            End If
                        Next imat

                        If (countcheck = GlobVar_frm10.iNOOFASPMAT) Then
                            i_checkinput = 1
                            countcheck = 0
                        End If

                        i_checkprogress = i_checkprogress + 5
                        bgwCheck.ReportProgress(i_checkprogress)

                        If iCANCELBG = 1000 Then
                            iCANCELCHECK = 1
                            GoTo CheckDone
                        End If

                        If (i_checkinput = 1) Then

                            i_checkprogress = i_checkprogress + 5
                            bgwCheck.ReportProgress(i_checkprogress)

                            If iCANCELBG = 1000 Then
                                iCANCELCHECK = 1
                                GoTo CheckDone
                            End If


                            ' An incomplete unbound material resets countcheck to -1, so the count
                            ' can match iNOOFUMAT only if all materials are done. For example,
                            ' with three materials flagged done, not done, done, the count goes 1,
                            ' -1, 0 and the check fails.
                            For imat_1 = 0 To GlobVar_frm11.iNOOFUMAT - 1
                                If (iFRM11DONE(imat_1) = 1) Then
                                    countcheck = countcheck + 1
                                Else
                                    countcheck = -1

                                End If
                            Next imat_1
                            If countcheck = GlobVar_frm11.iNOOFUMAT Then
                                i_checkinput = 22
                                countcheck = 0
                            End If

                            i_checkprogress = i_checkprogress + 5
                            bgwCheck.ReportProgress(i_checkprogress)

                            If iCANCELBG = 1000 Then
                                iCANCELCHECK = 1
                                GoTo CheckDone
                            End If


                            ' PCC uses the same -1 reset. countcheck starts from 0 here only if
                            ' the unbound check passed; any leftover count is then ruled out by
                            ' the i_checkinput = 22 test.
                            If iNOOFPCCMAT > 0 Then
                                For imat_3 = 0 To iNOOFPCCMAT - 1
                                    If (iFRM10_1DONE(imat_3) = 1) Then
                                        countcheck = countcheck + 1
                                    Else
                                        countcheck = -1
                                    End If
                                Next imat_3
                            End If

                            ' With no PCC materials the loop is skipped and countcheck is compared
                            ' against 0. Stage 2 also needs every unbound material (stage 22).
                            If countcheck = iNOOFPCCMAT And i_checkinput = 22 Then
                                i_checkinput = 2
                                countcheck = 0
                            End If

                            i_checkprogress = i_checkprogress + 5
                            bgwCheck.ReportProgress(i_checkprogress)
                            If iCANCELBG = 1000 Then
                                iCANCELCHECK = 1
                                GoTo CheckDone
                            End If

                        End If

                        If i_checkinput = 2 Then

                            i_checkprogress = i_checkprogress + 5
                            bgwCheck.ReportProgress(i_checkprogress)

                            ' Analysis type 0 needs the static response points (frm12) and the
                            ' output settings. Type 1 needs the dynamic points (frm13) instead.
                            ' Any other type never reaches stage 3.
                            If iANATYPE = 0 Then

                                If iFRM12DONE = 1 And iFRM14DONE = 1 Then

                                    i_checkinput = 3
                                    'Analysis Initialized

                                End If
                            ElseIf iANATYPE = 1 Then
                                If iFRM13DONE = 1 And iFRM14DONE = 1 Then
                                    i_checkinput = 3
                                End If
                            End If

                            i_checkprogress = i_checkprogress + 5
                            bgwCheck.ReportProgress(i_checkprogress)

                        End If
                    End If
                End If
        End Select

        ' This step runs however far the checks got, so an input that fails early still ends at
        ' 100, with i_checkinput showing the stage it reached.
        i_checkprogress = i_checkprogress + 5
        bgwCheck.ReportProgress(i_checkprogress)

        If iCANCELBG = 1000 Then
            iCANCELCHECK = 1
        Else
            i_checkprogress = 100
            bgwCheck.ReportProgress(i_checkprogress)
        End If

' Both the custom cancel flag and the worker's own CancelAsync lead here. e.Result is left unset
' only when CancellationPending is true; otherwise it is True, even after an iCANCELBG stop.
CheckDone:
        If bgwCheck.CancellationPending Then
            Exit Sub

        End If
        e.Result = Not bgwCheck.CancellationPending

    End Sub

    Private Sub bgwcheck_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwCheck.ProgressChanged

        ' Shows the shared field i_checkprogress instead of e.ProgressPercentage, so the bar shows
        ' whatever value the worker has stored when the UI thread handles the event.
        pgbVerifyInput.Value = i_checkprogress

    End Sub
End Class
