' Opens a saved .3dwp project chosen from a file dialog and rebuilds the main window around it.
' Any stream from the project already open is closed first, while the global folder names still
' point at that project. The file is then checked with read3dwpfile. On success the tree views are
' reset, ReInitializeProject clears all global settings, and the project and resource paths are
' rebuilt in GlobVar_frm01_1. Last, the analysis controls are shown, bgwOpen starts on a worker
' thread, and frmReadFile opens as an owned window. The Save As and Exit menu handlers and the
' shared reset routine sit alongside.
Imports TabControlC.TabControlC
Partial Public Class frm01NEW
    Inherits System.Windows.Forms.Form

#Region "Initialization"

    ''' <summary>
    ''' The result comes from the chosen path. The file name and folder are cut at the last
    ''' backslash, and the project name drops the five-character ".3dwp" suffix. Nothing happens if
    ''' the dialog is cancelled. A wrong extension or a failed read only shows a message and leaves
    ''' the current project's globals untouched.
    ''' </summary>
    Private Sub OpenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click

        ' Holds the result of read3dwpfile; only True lets the project state be replaced.
        Dim b_Ok As Boolean
        Dim s_fileExtension As String = ""
        ' Index just past the last backslash in the chosen path; it stays 0 if the path has none.
        Dim i_lastslash As Integer = 0
        Dim i As Integer

        Dim s_projectfilename As String = ""
        Dim s_projectpathname As String = ""

        Dim s_path1 As String = ""
        Dim s_path2 As String = ""

        'This is for checking if endings are same for every txt file
        ReDim a(7)

        Dim OpenFileDialog1 As New OpenFileDialog

        ' Only the drive of the system folder matters here; it seeds the dialog's starting folder
        ' below.
        s_path1 = System.Environment.SystemDirectory

        ' The dialog starts at the root of the drive that holds the system folder, e.g.
        ' "C:\Windows\System32" gives "C:\".
        ' Mono gives an empty system folder; the separator makes its root the file system's root.
        s_path2 = System.IO.Directory.GetDirectoryRoot(s_path1 & System.IO.Path.DirectorySeparatorChar)

        OpenFileDialog1.Title = "Open 3D-Move Analysis File "
        OpenFileDialog1.InitialDirectory = s_path2
        OpenFileDialog1.Filter = "3D-Move Analysis files (*.3dwp)|*.3dwp"
        OpenFileDialog1.FilterIndex = 1
        ' RestoreDirectory puts the process's current directory back after the dialog closes, so
        ' later relative paths are not moved to the browsed folder.
        OpenFileDialog1.RestoreDirectory = True

        ' Every step that changes project state lies inside this branch; Cancel leaves the window
        ' as it was.
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' Paths here are built and split with "\"; a dialog under Mono gives "/".
            s_openfilename = OpenFileDialog1.FileName.Replace("/", "\")

            'If previous file is opened (stream) close it before opening another file

            If GlobVarFileAccess.iFILEACTIVE = 1 Then
                ' The flag is reset after Close so a later open does not close the same stream a
                ' second time.
                If GlobVarFileAccess.i3WDPFILESTREAM = 1 Then
                    GlobVarFileAccess.str3WDPFILESTREAM.Close()
                    GlobVarFileAccess.i3WDPFILESTREAM = 0
                End If

                ' This still counts files in the previous project's Inputdata folder, because
                ' sPRORUNINPUTSUBFOLDER is only reassigned further down after a successful read.
                Dim i_NumFiles As Integer = frm01_2SaveAsProject.GetFileCount(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
                Dim i_Index As Integer = 0


                ' Both tests are needed: with no files or no FileAccess array there are no
                ' per-file streams to close.
                If (i_NumFiles > 0) And (Not Globvar_frm01.FileAccess Is Nothing) Then
                    ' GetUpperBound returns -1 for an empty array, so a zero-length FileAccess
                    ' skips the loop.
                    If Globvar_frm01.FileAccess.GetUpperBound(0) >= 0 Then
                        For i_Index = 0 To Globvar_frm01.FileAccess.GetUpperBound(0)
                            ' Only entries whose flag is 1 hold an open stream; each is closed and
                            ' its flag cleared.
                            If (Globvar_frm01.FileAccess(i_Index).i3DEFILESTREAM = 1) Then
                                Globvar_frm01.FileAccess(i_Index).str3DEFILESTREAM.Close()
                                Globvar_frm01.FileAccess(i_Index).i3DEFILESTREAM = 0
                            End If


                        Next
                    End If
                End If

            End If
            '===============

            'find from end of string, first occurence of '\'

            For i = 0 To s_openfilename.Length - 1
                ' Example: "C:\Proj\Road.3dwp" has its last backslash at index 7, so i_lastslash
                ' ends as 8, the first character of the file name.
                If s_openfilename.Substring(i, 1) = "\" Then
                    i_lastslash = i + 1
                End If
            Next


            ' Takes the last four characters, e.g. "3dwp" from "Road.3dwp". The comparison below
            ' ignores case, so "ROAD.3DWP" is accepted too.
            s_fileExtension = s_openfilename.Substring(s_openfilename.Length - 4, 4)


            'Read 3wdp and fill grid
            If String.Equals(s_fileExtension, "3dwp", System.StringComparison.OrdinalIgnoreCase) Then
                ' A False result leads to the "File is corrupted" message, with no globals or
                ' controls changed.
                b_Ok = Me.read3dwpfile(s_openfilename)

                If b_Ok Then 'read3dwpfile()
                    ' Example: for "C:\Proj\Road.3dwp" (length 17, i_lastslash 8) the length is 17
                    ' - 8 - 5 = 4, giving "Road"; the 5 removes ".3dwp".
                    s_projectfilename = s_openfilename.Substring(i_lastslash, s_openfilename.Length - i_lastslash - 5)
                    ' Stops before the last backslash, giving "C:\Proj" with no trailing
                    ' separator; the paths built below add "\" themselves.
                    s_projectpathname = s_openfilename.Substring(0, i_lastslash - 1)

                    'set input pictures invisible
                    pbNewImage.Visible = False
                    ' Moving the picture boxes to x = 2000 and sending them back keeps them out of
                    ' the visible area as well as hidden.
                    pbNewImage.Location = New System.Drawing.Size(2000, 27)
                    pbNewImage.SendToBack()

                    pbVerLine.Visible = False
                    pbVerLine.Location = New System.Drawing.Size(2000, 27)
                    pbVerLine.SendToBack()

                    pbHorLine.Visible = False
                    pbHorLine.Location = New System.Drawing.Size(2000, 27)
                    pbHorLine.SendToBack()

                    'reinitialize menu
                    mnuOpen.Enabled = True
                    ' With a project loaded, the file and tool menus are enabled and the units
                    ' menu is locked.
                    mnuSave.Enabled = True
                    mnuSaveas.Enabled = True
                    mnuClose.Enabled = True
                    mnuTools.Enabled = True
                    mnuUnits.Enabled = False


                    ' Every fixed node in the project, input and results trees is set back to
                    ' image 0 of its image list. The indices used assume the trees hold at least
                    ' these child nodes.
                    tvProject.Nodes.Item(0).SelectedImageIndex = 0
                    tvProject.Nodes.Item(0).ImageIndex = 0

                    tvProject.Nodes.Item(0).Nodes.Item(0).SelectedImageIndex = 0
                    tvProject.Nodes.Item(0).Nodes.Item(0).ImageIndex = 0

                    tvProject.Nodes.Item(0).Nodes.Item(1).SelectedImageIndex = 0
                    tvProject.Nodes.Item(0).Nodes.Item(1).ImageIndex = 0

                    tvInput.Nodes.Item(0).SelectedImageIndex = 0
                    tvInput.Nodes.Item(0).ImageIndex = 0

                    tvInput.Nodes.Item(0).Nodes.Item(0).SelectedImageIndex = 0
                    tvInput.Nodes.Item(0).Nodes.Item(0).ImageIndex = 0

                    tvInput.Nodes.Item(0).Nodes.Item(1).SelectedImageIndex = 0
                    tvInput.Nodes.Item(0).Nodes.Item(1).ImageIndex = 0

                    tvInput.Nodes.Item(0).Nodes.Item(2).SelectedImageIndex = 0
                    tvInput.Nodes.Item(0).Nodes.Item(2).ImageIndex = 0

                    tvInput.Nodes.Item(0).Nodes.Item(3).SelectedImageIndex = 0
                    tvInput.Nodes.Item(0).Nodes.Item(3).ImageIndex = 0

                    tvInput.Nodes.Item(1).SelectedImageIndex = 0
                    tvInput.Nodes.Item(1).ImageIndex = 0

                    tvInput.Nodes.Item(2).SelectedImageIndex = 0
                    tvInput.Nodes.Item(2).ImageIndex = 0

                    'clear tvInput previously imported files
                    Dim i_NumImportedFiles As Integer = 0
                    Dim i_IFIndx As Integer


                    ' The count is read once before the loop and RemoveAt(0) is repeated that many
                    ' times. The collection shrinks after each removal, so removing by the loop
                    ' index would skip nodes or run past the end.
                    i_NumImportedFiles = tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Count

                    If i_NumImportedFiles > 0 Then

                        For i_IFIndx = 0 To i_NumImportedFiles - 1

                            tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.RemoveAt(0)

                        Next i_IFIndx

                    End If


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

                    ' The third child under the second results group is optional. It is only
                    ' touched when present and is then removed, leaving two children.
                    If tvResults.Nodes.Item(0).Nodes.Item(1).Nodes.Count = 3 Then
                        tvResults.Nodes.Item(0).Nodes.Item(1).Nodes.Item(2).SelectedImageIndex = 0
                        tvResults.Nodes.Item(0).Nodes.Item(1).Nodes.Item(2).ImageIndex = 0
                    End If

                    If tvResults.Nodes.Item(0).Nodes.Item(1).Nodes.Count = 3 Then

                        tvResults.Nodes.Item(0).Nodes.Item(1).Nodes.RemoveAt(2)

                    End If


                    'Change form to original forecolor
                    tvProject.Nodes(0).Nodes(0).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlText)

                    ' Example: the root node reads "Project {C:\Proj\Road.3dwp}".
                    tvProject.Nodes(0).Text = "Project {" & s_projectpathname & "\" & s_projectfilename & ".3dwp}"

                    ' Example: the window caption becomes "Road - 3D-Move Analysis".
                    Me.Text = s_projectfilename & " - 3D-Move Analysis"

                    'Clear Variables
                    ReInitializeProject()

                    tvProject.Nodes.Item(0).SelectedImageIndex = 0
                    tvProject.Nodes.Item(0).ImageIndex = 0

                    tvProject.Nodes.Item(0).Nodes.Item(0).SelectedImageIndex = 0
                    tvProject.Nodes.Item(0).Nodes.Item(0).ImageIndex = 0

                    tvProject.Nodes.Item(0).Nodes.Item(1).SelectedImageIndex = 0
                    tvProject.Nodes.Item(0).Nodes.Item(1).ImageIndex = 0

                    tvInput.Nodes.Item(0).SelectedImageIndex = 0
                    tvInput.Nodes.Item(0).ImageIndex = 0

                    tvInput.Nodes.Item(0).Nodes.Item(0).SelectedImageIndex = 0
                    tvInput.Nodes.Item(0).Nodes.Item(0).ImageIndex = 0

                    tvInput.Nodes.Item(0).Nodes.Item(1).SelectedImageIndex = 0
                    tvInput.Nodes.Item(0).Nodes.Item(1).ImageIndex = 0

                    tvInput.Nodes.Item(0).Nodes.Item(2).SelectedImageIndex = 0
                    tvInput.Nodes.Item(0).Nodes.Item(2).ImageIndex = 0

                    tvInput.Nodes.Item(0).Nodes.Item(3).SelectedImageIndex = 0
                    tvInput.Nodes.Item(0).Nodes.Item(3).ImageIndex = 0

                    'clear tvInput previously imported files
                    Dim i_IPNumImportedFiles As Integer = 0
                    Dim i_IPIFIndx As Integer

                    i_IPNumImportedFiles = tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.Count

                    If i_IPNumImportedFiles > 0 Then

                        For i_IPIFIndx = 0 To i_IPNumImportedFiles - 1

                            tvInput.Nodes.Item(0).Nodes.Item(3).Nodes.RemoveAt(0)

                        Next i_IPIFIndx

                    End If


                    tvInput.Nodes.Item(1).SelectedImageIndex = 0
                    tvInput.Nodes.Item(1).ImageIndex = 0

                    tvInput.Nodes.Item(2).SelectedImageIndex = 0
                    tvInput.Nodes.Item(2).ImageIndex = 0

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

                    If tvResults.Nodes.Item(0).Nodes.Item(1).Nodes.Count = 3 Then

                        tvResults.Nodes.Item(0).Nodes.Item(1).Nodes.Item(2).SelectedImageIndex = 0
                        tvResults.Nodes.Item(0).Nodes.Item(1).Nodes.Item(2).ImageIndex = 0

                    End If

                    If tvResults.Nodes.Item(0).Nodes.Item(1).Nodes.Count = 3 Then
                        tvResults.Nodes.Item(0).Nodes.Item(1).Nodes.RemoveAt(2)
                    End If

                    'Change form to original forecolor
                    tvProject.Nodes(0).Nodes(0).ForeColor = Drawing.Color.FromKnownColor(System.Drawing.KnownColor.ControlText)

                    'General Project Folder Names-Save in GlobVar_frm01_1
                    GlobVar_frm01_1.sPRORUNFOLDER = s_openfilename.Substring(0, i_lastslash - 1)
                    GlobVar_frm01_1.sPRONAME = s_projectfilename
                    GlobVar_frm01_1.sPROFOLDER = s_projectpathname

                    ' Example: "C:\Proj\InputFiles"; the Inputdata subfolder below becomes
                    ' "C:\Proj\InputFiles\Inputdata", and outputs go to "C:\Proj\OutputFiles".
                    GlobVar_frm01_1.sPRORUNINPUTFOLDER = GlobVar_frm01_1.sPRORUNFOLDER & "\" & "InputFiles"

                    GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER = GlobVar_frm01_1.sPRORUNFOLDER & "\" & "InputFiles" & "\" & "Inputdata"

                    GlobVar_frm01_1.sPRORUNOUTPUTFOLDER = GlobVar_frm01_1.sPRORUNFOLDER & "\" & "OutputFiles"

                    'Initialized Resource Folder Full Path Names - Save in GlobVar_frm01_1
                    GlobVar_frm01_1.s3DMOVEFOLDER = System.AppDomain.CurrentDomain.BaseDirectory & "\" & "Resources" & "\" & "3DMove" & "\"
                    ' Uses the current user's temporary folder as returned by the framework, which
                    ' already ends with a separator.
                    GlobVar_frm01_1.sTEMPFOLDER = System.IO.Path.GetTempPath()
                    GlobVar_frm01_1.sDATALOADFOLDER = System.AppDomain.CurrentDomain.BaseDirectory & "\" & "Resources" & "\" & "DataLoad" & "\"
                    GlobVar_frm01_1.s3DMOVEFOLDERANYSHAPE = System.AppDomain.CurrentDomain.BaseDirectory & "Resources" & "\" & "UniformLoad" & "\"
                    GlobVar_frm01_1.sFONTSFOLDER = System.AppDomain.CurrentDomain.BaseDirectory & "\" & "Resources" & "\" & "Fonts" & "\"
                    GlobVar_frm01_1.sICONFOLDER = System.AppDomain.CurrentDomain.BaseDirectory & "\" & "Resources" & "\" & "Icon" & "\"
                    ' Built with Path.Combine and the platform separator, unlike the neighbouring
                    ' resource paths, which are joined with "\".
                    GlobVar_frm01_1.sIMAGESFOLDER = System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "Resources", "Images") & System.IO.Path.DirectorySeparatorChar
                    GlobVar_frm01_1.sMATFILESFOLDER = System.AppDomain.CurrentDomain.BaseDirectory & "\" & "Resources" & "\" & "MatFiles" & "\"
                    GlobVar_frm01_1.sOFFHIGHLOADFOLDER = System.AppDomain.CurrentDomain.BaseDirectory & "\" & "Resources" & "\" & "OffHighLoads" & "\"
                    GlobVar_frm01_1.sHELPFOLDER = System.AppDomain.CurrentDomain.BaseDirectory & "\" & "Resources" & "\" & "Help" & "\"

                    ' Example: "Road.3dwp" and "Road.3dtd". The full project path becomes
                    ' "C:\Proj\Road.3dwp", and the text file is placed in the input folder as
                    ' "C:\Proj\InputFiles\Road.3dtd".
                    GlobVar_frm01_1.sPROFILENAME = s_projectfilename & ".3dwp"
                    GlobVar_frm01_1.sPRO3DTEXTFILENAME = s_projectfilename & ".3dtd"

                    GlobVar_frm01_1.sPROOWNFILENAMEPATH = GlobVar_frm01_1.sPRORUNFOLDER & "\" & GlobVar_frm01_1.sPROFILENAME

                    GlobVar_frm01_1.sPRO3DTEXTFILENAMEPATH = GlobVar_frm01_1.sPRORUNINPUTFOLDER & "\" & GlobVar_frm01_1.sPRO3DTEXTFILENAME


                    'End of Name Row

                    tvProject.Visible = True
                    ' The trees are shown, expanded and brought forward but kept disabled at this
                    ' point, while the background load is started.
                    tvProject.BringToFront()
                    tvProject.Enabled = False
                    tvProject.ExpandAll()

                    tvInput.Visible = True
                    tvInput.BringToFront()
                    tvInput.Enabled = False
                    tvInput.ExpandAll()

                    tvResults.Visible = True
                    tvResults.BringToFront()
                    tvResults.Enabled = False
                    tvResults.ExpandAll()

                    tvProInfo.Visible = True
                    tvProInfo.BringToFront()
                    tvProInfo.Enabled = False

                    tvRunAnalysis.Visible = True
                    tvRunAnalysis.Enabled = False

                    tvAnalysis.Visible = True
                    tvAnalysis.Enabled = False

                    lblAnaStatus.Visible = True
                    lblAnaComplete.Visible = True

                    lblAnaStatus.Visible = True
                    lblProUnits.Visible = True

                    pgbVerifyInput.Visible = True


                    btnRunAnalysis.Visible = True
                    btnRunAnalysis.Enabled = True

                    lblAnaStatus.Visible = True

                    lblVerInput.Visible = True
                    lblSaveInput.Visible = True
                    lblSaveInputxl.Visible = True
                    lblGenOutput.Visible = True
                    lblGenOutFiles.Visible = True

                    pgbGenOutFiles.Visible = True
                    pgbVerifyInput.Visible = True
                    pgbSaveInput.Visible = True
                    pgbSaveInputxl.Visible = True

                    lblOutStart.Visible = True
                    dgProInfo.Visible = True

                    ' All four progress bars restart at 0 and the output start label is emptied,
                    ' so nothing from the previous project's run stays visible.
                    pgbVerifyInput.Value = 0
                    pgbSaveInput.Value = 0
                    pgbSaveInputxl.Value = 0
                    pgbGenOutFiles.Value = 0

                    lblOutStart.Text = ""

                    btnRunAnalysis.Text = "     Run Analysis"

                    ' OpenControls runs before the worker starts, on the UI thread.
                    OpenControls()

                    ' RunWorkerAsync throws InvalidOperationException if bgwOpen is still busy
                    ' from an earlier call.
                    bgwOpen.RunWorkerAsync()

                    ' Shown modeless with this form as owner, so the handler returns while the
                    ' worker continues.
                    frmReadFile.Show(Me)


                Else
                    ' Reached only when read3dwpfile returns False. The old project's streams have
                    ' already been closed, but its globals and trees are kept.
                    MsgBox("File is corrupted.", MsgBoxStyle.Critical, "Error")
                End If
            Else
                ' Reached for any chosen name whose last four characters are not "3dwp" in any
                ' letter case.
                MsgBox("Wrong file type is selected" + ControlChars.NewLine + "Select .3dwp file.", MsgBoxStyle.Critical, "Error")
            End If


        End If

    End Sub 'changed in 2.0.1.0

    ''' <summary>
    ''' Clears every project setting; New runs it for the new project, Open before reading a file and
    ''' Close to empty the window.
    ''' </summary>
    Friend Sub ReInitializeProject()
        ' Calls the reset of each global-variable module in turn and saves no state. Anything that
        ' must survive, such as the project paths set by the open handler, has to be assigned
        ' after this call.
        Globvar_frm01.ReInitialize()

        GlobVar_frm01_1.Reinitialize()
        GlobVar_frm01_2.Reinitialize()
        GlobVar_frm02.ReInitializeVar()
        GlobVar_frm03.ReInitializeVar()
        GlobVar_frm04_1.ReInitializeVar()
        GlobVar_frm04.ReInitialize()
        GlobVar_frm05.Reinitialze()
        GlobVar_frm06.Reinitialze()
        GlobVar_frm07.Reinitialze()
        GlobVar_frm07_1.Reinitialze()
        GlobVar_frm07_2.Reinitialze()
        GlobVar_frm07_3.Reinitialze()
        GlobVar_frm07_4.Reinitialze()
        GlobVar_frm07_05.Reinitialze()
        GlobVar_frm07_06.Reinitialze()
        GlobVar_frm08.Reinitialze()
        GlobVar_frm09.Reinitialze()

        GlobVar_frm10.Reinitialze()
        GlobVar_frm10_Copy.Reinitialze()

        GlobVar_frm10_1.Reinitialze()
        GlobVar_frm10_1_Copy.Reinitialze()

        GlobVar_frm11.Reinitialze()
        GlobVar_frm11_Copy.Reinitialze()

        GlobVar_frm12.Reinitialze()

        GlobVar_frm13.ReInitialize()
        GlobVar_frm14.ReInitialize()

        GlobVarFileAccess.Reinitilize()  'changed in 2.0 27-06-2011
        StaticResponseVar.Reinitialize()
    End Sub

    Private Sub mnuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveas.Click
        ' Opened modeless with no owner, so this window stays usable while the Save As form is up.
        frm01_2SaveAsProject.Show()
    End Sub

    Private Sub ExitToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        ' frmOpenWindow is closed before this form.
        Call frmOpenWindow.Close()
        Me.Close()
    End Sub

    Private Sub bgwLoadMatFile_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwLoadMatFile.ProgressChanged

    End Sub

#End Region

End Class
