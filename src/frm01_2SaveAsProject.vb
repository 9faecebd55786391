' Lets the user save the open project under a new name and parent folder, as a dialog that keeps
' the main window and its three trees disabled until OK or Cancel. Load fills the two text boxes
' from the global project settings, and their TextChanged handlers copy the values into the form's
' fields. OK reads those fields to rebuild every global project path, refresh the main window's
' title and tree, and write the project file. It then closes and reopens the shared read streams
' on the project file and input files. Existing output files are copied with their name prefix
' swapped only when the target folder is new.
Imports System
Imports System.IO
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Partial Public Class frm01_2SaveAsProject

    ''' <summary>
    ''' s_proname and s_profolder mirror the two text boxes through their TextChanged handlers, so
    ''' btnOK_Click depends on those events having fired; s_prorunfolder is built from them inside
    ''' btnOK_Click, and all are cleared there after a save.
    ''' </summary>
    Dim s_proname As String = ""
    Dim s_profolder As String = ""
    Dim s_prorunfolder As String = ""
    Dim s_3dmovefolder As String = ""
    Dim filenamee As String = ""

    Private Sub frm01_SaveAsProject_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frm01NEW.Enabled = False
        frm01NEW.tvProject.Enabled = False
        frm01NEW.tvInput.Enabled = False
        frm01NEW.tvResults.Enabled = False
        ' Every font comes from the second family of CGetFonts.FntFC, so that collection must hold
        ' at least two families or indexing throws when the form loads.
        Me.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblProName.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblProFolder.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtProName.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtProFolder.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnBrowse.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnOK.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnCancel.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        ' Assigning a value that differs from the current text raises TextChanged, which is how
        ' s_proname, s_profolder and the OK button's enabled state get their starting values.
        txtProName.Text = GlobVar_frm01_1.sPRONAME
        txtProFolder.Text = GlobVar_frm01_1.sPROFOLDER
    End Sub

#Region "Leave Spcaing"
    ''' <summary>
    ''' Scans the project name one character at a time and stops at the first character in the
    ''' listed set (space, tab and common punctuation), turning the text red and returning False.
    ''' For example "my proj" fails at index 2. A name of letters, digits or underscores returns
    ''' True in black. An empty name skips the loop and returns True without touching the colour.
    ''' </summary>
    Public Function LeaveSpacing() As Boolean
        Dim strcheck As String = txtProName.Text
        Dim leavespace As Boolean = True
        For i As Integer = 0 To strcheck.Length - 1
            If strcheck.Substring(i, 1) = " " Or strcheck.Substring(i, 1) = "~" Or strcheck.Substring(i, 1) = "!" Or _
                strcheck.Substring(i, 1) = "@" Or strcheck.Substring(i, 1) = "#" Or strcheck.Substring(i, 1) = "$" Or _
                strcheck.Substring(i, 1) = "%" Or strcheck.Substring(i, 1) = "^" Or strcheck.Substring(i, 1) = "&" Or _
                strcheck.Substring(i, 1) = "*" Or strcheck.Substring(i, 1) = "(" Or strcheck.Substring(i, 1) = ")" Or _
                strcheck.Substring(i, 1) = "-" Or strcheck.Substring(i, 1) = "+" Or strcheck.Substring(i, 1) = "=" Or _
                strcheck.Substring(i, 1) = "[" Or strcheck.Substring(i, 1) = "]" Or strcheck.Substring(i, 1) = "{" Or _
                strcheck.Substring(i, 1) = "}" Or strcheck.Substring(i, 1) = "|" Or strcheck.Substring(i, 1) = "\" Or _
                strcheck.Substring(i, 1) = ";" Or strcheck.Substring(i, 1) = ":" Or strcheck.Substring(i, 1) = "'" Or _
                strcheck.Substring(i, 1) = "," Or strcheck.Substring(i, 1) = "<" Or strcheck.Substring(i, 1) = "." Or _
                strcheck.Substring(i, 1) = ">" Or strcheck.Substring(i, 1) = "?" Or strcheck.Substring(i, 1) = "/" Or _
                strcheck.Substring(i, 1) = vbTab Then
                txtProName.ForeColor = Color.Red
                leavespace = False
                Exit For
            Else
                txtProName.ForeColor = Color.Black
                leavespace = True
            End If
        Next
        Return leavespace
    End Function
#End Region

    ''' <summary>
    ''' Only an OK result changes the folder text, and that change reaches s_profolder through
    ''' txtProFolder_TextChanged; the main tree's selection is cleared whichever button is pressed.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim newdlg As New FolderBrowserDialog
        Dim result As DialogResult
        newdlg.Description = "Select Folder"
        newdlg.ShowNewFolderButton = True
        result = newdlg.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            txtProFolder.Text = newdlg.SelectedPath
        End If
        frm01NEW.tvProject.SelectedNode = Nothing
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
#Region " Project Folder Check & For FileStream Delete From File Specifier Changed"
        Dim fs As System.IO.FileStream
        Dim msgreult As Integer

        ' The old run folder and name are captured before the globals are overwritten below,
        ' because the output-file copy in the new-folder branch needs the previous location and
        ' prefix.
        Dim oldmainfilepath As String = GlobVar_frm01_1.sPRORUNFOLDER
        Dim oldprofilename As String = GlobVar_frm01_1.sPRONAME
        Dim oldproname As Integer = GlobVar_frm01_1.sPRONAME.Length
#End Region
        ' MsgBox returns 1 for OK and 2 for Cancel. DefaultButton2 makes Cancel the Enter choice,
        ' so replacing needs a deliberate click. On Cancel the dialog stays open for another
        ' folder, before the globals and tree text below change.
        If System.IO.Directory.Exists(s_profolder & "\" & s_proname) Then
            msgreult = MsgBox("directory " & s_profolder & "\" & s_proname & " already exists." & vbCrLf & "Click OK To replace all files in folder ,Cancel to select different location", MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2, _
                   "3D-Move Analysis Warning")
            If msgreult = 2 Then Exit Sub
        End If

        ' The root node shows the new project file path, e.g. folder "C:\Work" and name "P1" give
        ' "Project -{C:\Work\P1\P1.3dwp}".
        Dim PNode1 As TreeNode = frm01NEW.tvProject.Nodes.Item(0)
        PNode1.Text = "Project -{" & s_profolder & "\" & s_proname & "\" & s_proname & ".3dwp}"
        frm01NEW.tvProject.SelectedNode = Nothing

        frm01NEW.dgProInfo.Item(1, 0).Value = s_proname
        frm01NEW.Text = s_proname & " - 3D-Move Analysis"

        ' The run folder is <folder>\<name>, holding InputFiles, InputFiles\Inputdata and
        ' OutputFiles; every later path in this method is derived from these globals.
        s_prorunfolder = s_profolder & "\" & s_proname
        GlobVar_frm01_1.sPRONAME = s_proname
        GlobVar_frm01_1.sPROFOLDER = s_profolder
        GlobVar_frm01_1.sPRORUNFOLDER = s_prorunfolder
        GlobVar_frm01_1.sPRORUNINPUTFOLDER = s_prorunfolder & "\" & "InputFiles"
        GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER = s_prorunfolder & "\" & "InputFiles" & "\" & "Inputdata"
        GlobVar_frm01_1.sPRORUNOUTPUTFOLDER = s_prorunfolder & "\" & "OutputFiles"

        ' Resource folders are rebuilt relative to the application base directory on each save,
        ' independent of the chosen project folder.
        GlobVar_frm01_1.s3DMOVEFOLDER = System.AppDomain.CurrentDomain.BaseDirectory & "\" & "Resources\3DMove\"
        GlobVar_frm01_1.sTEMPFOLDER = System.IO.Path.GetTempPath
        GlobVar_frm01_1.sDATALOADFOLDER = System.AppDomain.CurrentDomain.BaseDirectory & "\" & "Resources\DataLoad\"
        GlobVar_frm01_1.s3DMOVEFOLDERANYSHAPE = System.AppDomain.CurrentDomain.BaseDirectory & "Resources\UniformLoad\"
        GlobVar_frm01_1.sFONTSFOLDER = System.AppDomain.CurrentDomain.BaseDirectory & "\" & "Resources\Fonts\"
        GlobVar_frm01_1.sICONFOLDER = System.AppDomain.CurrentDomain.BaseDirectory & "\" & "Resources\Icon\"
        GlobVar_frm01_1.sIMAGESFOLDER = System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "Resources", "Images") & System.IO.Path.DirectorySeparatorChar
        GlobVar_frm01_1.sMATFILESFOLDER = System.AppDomain.CurrentDomain.BaseDirectory & "\" & "Resources\MatFiles\"
        GlobVar_frm01_1.sOFFHIGHLOADFOLDER = System.AppDomain.CurrentDomain.BaseDirectory & "\" & "Resources\OffHighLoads\"
        GlobVar_frm01_1.sHELPFOLDER = System.AppDomain.CurrentDomain.BaseDirectory & "\" & "Resources\Help\"

        ' Both file names reuse the project name, e.g. "P1" gives "<run>\P1.3dwp" and
        ' "<run>\InputFiles\P1.3dtd".
        GlobVar_frm01_1.sPROFILENAME = s_proname & ".3dwp"
        GlobVar_frm01_1.sPRO3DTEXTFILENAME = s_proname & ".3dtd"
        GlobVar_frm01_1.sPROOWNFILENAMEPATH = GlobVar_frm01_1.sPRORUNFOLDER & "\" & GlobVar_frm01_1.sPROFILENAME
        GlobVar_frm01_1.sPRO3DTEXTFILENAMEPATH = GlobVar_frm01_1.sPRORUNINPUTFOLDER & "\" & GlobVar_frm01_1.sPRO3DTEXTFILENAME

#Region "Project Folder Check"
        Dim bdelete As Boolean = True
        ' This path matches the one checked before the prompt, so reaching this branch means the
        ' user already chose OK to replace the folder's files.
        If System.IO.Directory.Exists(GlobVar_frm01_1.sPRORUNFOLDER) Then
            If msgreult = 1 Then

                ' The flag records whether the shared project-file stream is open; it is closed
                ' and reset before the file is rewritten, so the stream is not closed twice.
                If GlobVarFileAccess.i3WDPFILESTREAM = 1 Then
                    GlobVarFileAccess.str3WDPFILESTREAM.Close()
                    GlobVarFileAccess.i3WDPFILESTREAM = 0
                End If
                Dim noofinputfiles As Integer
                Dim file2 As Integer = 0
                ' The count is taken in the new input subfolder, which an existing folder may
                ' lack, so it is made first. Streams recorded in FileAccess are closed only when
                ' that folder has files.
                System.IO.Directory.CreateDirectory(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
                noofinputfiles = GetFileCount(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
                If noofinputfiles > 0 And Globvar_frm01.FileAccess Is Nothing = False Then
                    If Globvar_frm01.FileAccess.GetUpperBound(0) >= 0 Then
                        For file2 = 0 To Globvar_frm01.FileAccess.GetUpperBound(0)
                            If Globvar_frm01.FileAccess(file2).i3DEFILESTREAM = 1 Then
                                Globvar_frm01.FileAccess(file2).str3DEFILESTREAM.Close()
                                Globvar_frm01.FileAccess(file2).i3DEFILESTREAM = 0
                            End If
                        Next
                    End If
                End If

' Retry point: each file is first opened with FileShare.None to prove no other process holds it,
' then deleted. Any failure shows a warning whose OK (result 1) jumps back here and lists the
' folder again from the start.
DeleteFolder:
                If System.IO.Directory.Exists(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER) Then
                    Dim olddirfiles() = System.IO.Directory.GetFiles(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
                    For Each oldfile In olddirfiles
                        If System.IO.File.Exists(oldfile) = True Then
                            Try
                                fs = System.IO.File.Open(oldfile, FileMode.Open, FileAccess.Read, FileShare.None)
                                bdelete = False
                                fs.Close()
                                System.IO.File.Delete(oldfile)
                            Catch ex As Exception
                                msgreult = MsgBox("Close the files in " & GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & " folder", MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2, _
                "3D-Move Analysis Warning")
                                If msgreult = 1 Then
                                    GoTo DeleteFolder
                                End If
                            End Try
                        End If
                    Next
                End If

                ' The project file must exist once this call returns, because the next step opens
                ' it with FileMode.Open, which throws if it is absent.
                FunWriteOwnFile.Write3DMoveWinFile()

                ' The project file is reopened read-only and flagged 1, so the next save or
                ' save-as knows to close it first.
                GlobVarFileAccess.i3WDPFILESTREAM = 1
                GlobVarFileAccess.str3WDPFILESTREAM = New System.IO.FileStream(GlobVar_frm01_1.sPROOWNFILENAMEPATH, _
                                                     System.IO.FileMode.Open, System.IO.FileAccess.Read)

                ' Rebuilds the per-file arrays from scratch. With 3 input files both arrays are
                ' redimensioned to upper bound 2, each slot gets a new GlobVarFileAccess, paths
                ' are filled in GetFiles order starting from count -1 + 1 = 0, and a read stream
                ' is opened on each. This assumes the folder does not change between the count and
                ' the listing. With no files the arrays keep their previous contents.
                noofinputfiles = GetFileCount(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
                If noofinputfiles > 0 Then
                    Dim def As New System.IO.DirectoryInfo(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
                    Dim edef As System.IO.FileInfo()
                    edef = def.GetFiles()
                    Dim finfo As System.IO.FileInfo
                    Dim count As Int32 = -1
                    ReDim Globvar_frm01.FileAccess(noofinputfiles - 1)
                    Dim ifile As Int32
                    Dim accessitem As GlobVarFileAccess
                    For ifile = 0 To noofinputfiles - 1
                        accessitem = New GlobVarFileAccess
                        Globvar_frm01.FileAccess(ifile) = accessitem
                    Next
                    ReDim Globvar_frm01.s3DEFILES(noofinputfiles - 1)
                    For Each finfo In edef
                        count += 1
                        Globvar_frm01.s3DEFILES(count) = finfo.FullName
                    Next
                    For ifile = 0 To noofinputfiles - 1
                        Globvar_frm01.FileAccess(ifile).str3DEFILESTREAM = New System.IO.FileStream(Globvar_frm01.s3DEFILES(ifile), _
                                                         System.IO.FileMode.Open, System.IO.FileAccess.Read)
                        Globvar_frm01.FileAccess(ifile).i3DEFILESTREAM = 1
                    Next ifile
                End If
                ' Set only after the project and input streams have been reopened, in both
                ' branches.
                GlobVarFileAccess.iFILEACTIVE = 1
            ElseIf msgreult = 2 Then
                Exit Sub
            End If
        Else
            ' New-location branch: the four folders are created through this form's
            ' CreateDirectory, which would first empty any folder that already existed at those
            ' paths.
            If Not (System.IO.Directory.Exists(s_prorunfolder)) Then
                Dim oldprofilename1 As String = ""
                Dim newfilepath As String = ""

                CreateDirectory(GlobVar_frm01_1.sPRORUNFOLDER)
                CreateDirectory(GlobVar_frm01_1.sPRORUNINPUTFOLDER)
                CreateDirectory(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
                CreateDirectory(GlobVar_frm01_1.sPRORUNOUTPUTFOLDER)

                If GlobVarFileAccess.i3WDPFILESTREAM = 1 Then
                    GlobVarFileAccess.str3WDPFILESTREAM.Close()
                    GlobVarFileAccess.i3WDPFILESTREAM = 0
                End If
                Dim noofinputfiles As Integer
                Dim file2 As Integer = 0
                noofinputfiles = GetFileCount(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
                If noofinputfiles > 0 And Globvar_frm01.FileAccess Is Nothing = False Then
                    If Globvar_frm01.FileAccess.GetUpperBound(0) >= 0 Then
                        For file2 = 0 To Globvar_frm01.FileAccess.GetUpperBound(0)
                            If Globvar_frm01.FileAccess(file2).i3DEFILESTREAM = 1 Then
                                Globvar_frm01.FileAccess(file2).str3DEFILESTREAM.Close()
                                Globvar_frm01.FileAccess(file2).i3DEFILESTREAM = 0
                            End If
                        Next
                    End If
                End If

                FunWriteOwnFile.Write3DMoveWinFile()

                ' Output files from the previous run folder are copied under new names. With old
                ' name "P1" and new name "P2", "P1_res.txt" becomes "P2_res.txt". A name without
                ' the prefix keeps its name, and one no longer than "P1" returns "" and is
                ' skipped. File.Copy does not overwrite, so it relies on the freshly created
                ' OutputFiles folder.
                If System.IO.Directory.Exists(oldmainfilepath & "\" & "OutputFiles") = True Then
                    Dim olddirfiles() = System.IO.Directory.GetFiles(oldmainfilepath & "\" & "OutputFiles")
                    For Each oldfile In olddirfiles
                        If System.IO.File.Exists(oldfile) = True Then
                            ' filesaveasname splits at "\"; under Mono the folder listing joins the name with "/".
                            oldprofilename1 = filesaveasname(oldfile.Replace("/", "\"), oldprofilename, GlobVar_frm01_1.sPRONAME)
                            If oldprofilename1 <> "" Then
                                newfilepath = GlobVar_frm01_1.sPRORUNOUTPUTFOLDER & "\" & oldprofilename1
                                System.IO.File.Copy(oldfile, newfilepath)
                            End If

                        End If
                    Next
                End If

                GlobVarFileAccess.i3WDPFILESTREAM = 1
                GlobVarFileAccess.str3WDPFILESTREAM = New System.IO.FileStream(GlobVar_frm01_1.sPROOWNFILENAMEPATH, _
                                                     System.IO.FileMode.Open, System.IO.FileAccess.Read)

                noofinputfiles = GetFileCount(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
                If noofinputfiles > 0 Then
                    Dim def As New System.IO.DirectoryInfo(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
                    Dim edef As System.IO.FileInfo()
                    edef = def.GetFiles()
                    Dim finfo As System.IO.FileInfo
                    Dim count As Int32 = -1
                    ReDim Globvar_frm01.FileAccess(noofinputfiles - 1)
                    Dim ifile As Int32
                    Dim accessitem As GlobVarFileAccess
                    For ifile = 0 To noofinputfiles - 1
                        accessitem = New GlobVarFileAccess
                        Globvar_frm01.FileAccess(ifile) = accessitem
                    Next
                    ReDim Globvar_frm01.s3DEFILES(noofinputfiles - 1)
                    For Each finfo In edef
                        count += 1
                        Globvar_frm01.s3DEFILES(count) = finfo.FullName
                    Next
                    For ifile = 0 To noofinputfiles - 1
                        Globvar_frm01.FileAccess(ifile).str3DEFILESTREAM = New System.IO.FileStream(Globvar_frm01.s3DEFILES(ifile), _
                                                         System.IO.FileMode.Open, System.IO.FileAccess.Read)
                        Globvar_frm01.FileAccess(ifile).i3DEFILESTREAM = 1
                    Next ifile
                End If
                GlobVarFileAccess.iFILEACTIVE = 1
            End If
        End If
#End Region

        ' The main window is re-enabled only after all file work succeeds; an exception above
        ' leaves it disabled.
        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvResults.Enabled = True

        s_profolder = Nothing
        s_3dmovefolder = Nothing
        s_prorunfolder = Nothing
        s_proname = Nothing
        oldmainfilepath = Nothing

        frm01NEW.tvProject.SelectedNode = Nothing
        ' Set only on a completed save; btnCancel_Click leaves both values untouched.
        GlobVar_frm01_2.iFRM01_2DONE = 1
        GlobVar_frm01_2.iFRM01_2NOOFLOAD += 1
        Dispose()
        Close()

    End Sub

    ''' <summary>
    ''' Clearing the box disables OK; s_proname keeps the last non-empty text.
    ''' </summary>
    Private Sub txtProName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProName.TextChanged
        If txtProName.Text <> "" Then
            s_proname = txtProName.Text
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The text is taken as typed and later joined with "\", e.g. "C:\Work\" and "P1" give
    ''' "C:\Work\\P1".
    ''' </summary>
    Private Sub txtProFolder_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProFolder.TextChanged
        s_profolder = txtProFolder.Text

    End Sub

    ''' <summary>
    ''' Cancel restores the main window and leaves every global and open stream as it was.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvResults.Enabled = True
        frm01NEW.tvInput.SelectedNode = Nothing
        Dispose()
        Close()
        ' Close does not end this method, so the tree selection is still cleared after the form is
        ' disposed.
        frm01NEW.tvProject.SelectedNode = Nothing
    End Sub

#Region "Copy Directory"
    ''' <summary>
    ''' Recursively copies the files and subfolders of Src into Dest, overwriting files of the same
    ''' name. It either throws or returns True. Dest must be non-empty, since the trailing-separator
    ''' check reads its last character.
    ''' </summary>
    Function CopyDirectory(ByVal Src As String, ByVal Dest As String, Optional ByVal bQuiet As Boolean = False) As Boolean
        ' Make sure the source and destination directories are valid
        If System.IO.Directory.Exists(Src) = False Then
            Throw New IO.DirectoryNotFoundException("The directory " & Src & " does not exists")
        End If

        ' Check for the trailing \ character in the destination topdir...
        If Dest.Substring(Dest.Length - 1, 1) <> System.IO.Path.DirectorySeparatorChar Then _
            Dest = Dest & System.IO.Path.DirectorySeparatorChar

        ' Check if the destination directory already exists, and if not
        ' then create one...
        If Not System.IO.Directory.Exists(Dest) Then _
            System.IO.Directory.CreateDirectory(Dest)

        ' Now copy all files from this directory...
        Dim SourceDirectoryEntries() As String = _
            System.IO.Directory.GetFileSystemEntries(Src)

        For Each item As String In SourceDirectoryEntries
            If System.IO.Directory.Exists(item) Then
                ' Each subfolder is copied by a recursive call into a same-named folder under
                ' Dest, e.g. Src\S lands in Dest\S.
                CopyDirectory(item, Dest & System.IO.Path.GetFileName(item), True)
            Else
                System.IO.File.Copy(item, Dest & System.IO.Path.GetFileName(item), True)
            End If
        Next

        Return True
    End Function

#End Region

#Region "Create Directory"
    ''' <summary>
    ''' Destructive on existing folders: everything inside is deleted, then the empty folder is
    ''' recreated. A missing folder is simply created. The result is always True.
    ''' </summary>
    Public Function CreateDirectory(ByVal folder As String, Optional ByVal bQuiet As Boolean = False) As Boolean

        If System.IO.Directory.Exists(folder) = True Then
            Dim di As New System.IO.DirectoryInfo(folder)
            ' Delete the old directory contents and
            di.Delete(True) ' let the OS do the work of deleting the dir and files
            ' Create the directory anew.
            System.IO.Directory.CreateDirectory(folder)
            di = Nothing
        ElseIf System.IO.Directory.Exists(folder) = False Then
            System.IO.Directory.CreateDirectory(folder)
        End If
        Return True
    End Function
#End Region
#Region "Create File"
    ''' <summary>
    ''' Either way the method ends with a newly created empty file at the path, deleting any
    ''' existing file first; it returns True.
    ''' </summary>
    Public Function Createfile(ByVal filenamepath As String, Optional ByVal bQuiet As Boolean = False) As Boolean
        If System.IO.File.Exists(filenamepath) = True Then
            System.IO.File.Delete(filenamepath)
            System.IO.File.Create(filenamepath)
        ElseIf System.IO.File.Exists(filenamepath) = False Then
            System.IO.File.Create(filenamepath)
        End If
        Return True
    End Function
#End Region

#Region "File SaveAs Name"
    ''' <summary>
    ''' Splits off the part after the last backslash and replaces a leading old project name with
    ''' the new one. For "C:\Out\P1_res.txt", "P1" and "P2" the last "\" is at index 6, the name is
    ''' "P1_res.txt" and the result is "P2_res.txt". With no backslash, folderstartlen stays 0 and
    ''' the name is taken from index 1.
    ''' </summary>
    Function filesaveasname(ByVal oldfilenamepath As String, ByVal oldproname As String, ByVal newproname As String) As String
        Dim blenght As Boolean
        Dim newnewfilename As String = ""
        Dim filenameonly As String = ""
        Dim filenamenew As String = ""
        Dim filestartname As String = ""
        Dim folderstartlen As Integer = 0
        For i As Integer = 0 To oldfilenamepath.Length - 1
            If oldfilenamepath.Substring(i, 1) = "\" Then
                folderstartlen = i
            End If
        Next
        filenameonly = oldfilenamepath.Substring(folderstartlen + 1, (oldfilenamepath.Length() - folderstartlen - 1))

        ' Only names strictly longer than the old project name are considered; others return "",
        ' which the caller treats as a file to skip.
        blenght = filenameonly.Length > oldproname.Length
        If blenght Then
            filestartname = filenameonly.Substring(0, oldproname.Length)
            filenamenew = filenameonly.Substring(oldproname.Length, filenameonly.Length - oldproname.Length)
            If filestartname = oldproname Then
                newnewfilename = newproname & filenamenew
            Else
                newnewfilename = filenameonly
            End If
        End If
        Return newnewfilename
    End Function
#End Region

    ''' <summary>
    ''' Counts only files directly in the folder, not subfolders. Directory.GetFiles throws
    ''' DirectoryNotFoundException when the folder is missing, which is why the replace branch
    ''' creates the input subfolder before counting.
    ''' </summary>
    Public Shared Function GetFileCount(ByVal strPath As String) As Integer
        Return System.IO.Directory.GetFiles(strPath).Length
    End Function

    Private Sub lblProFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblProFolder.Click

    End Sub

    Private Sub lblProName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblProName.Click

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
