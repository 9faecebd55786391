' Collects a project name and parent folder, creates the project's folder tree, and resets the
' main window to a blank project whose project file is then written. Load disables the main
' window, fills the shared resource-folder globals and seeds the folder box. The two text-change
' handlers copy the boxes into form fields, and btnOK_Click reads those fields. btnOK_Click
' validates the name, asks what to do with an existing folder, and resets the shared globals when
' an earlier project was set up this session. It then creates the folders through CreateDirectory,
' writes the project file, re-enables the main window and closes; Cancel only re-enables the main
' window.
Imports System.IO

Public Class frm01_1NewProject
    ''' <summary>
    ''' s_proname and s_profolder are filled by the two TextChanged handlers rather than read from
    ''' the boxes at OK time, so they hold whatever the boxes last reported.
    ''' </summary>
    Dim s_proname As String = ""          'Stores user entered project name in it  
    Dim s_profolder As String = ""        'Stores user entered project location in it
    Dim s_prorunfolder As String = ""     'Stores folder name which is combination of project foldername and project name
    Dim s_3dmovefolder As String = ""
    Dim filenamee As String = ""          'Stores the project file (3dwp)file name and with path
    ''' <summary>
    ''' Sets all five form-level fields to Nothing; VB concatenation treats Nothing as an empty
    ''' string, so later path building still runs but yields paths without the name or folder until
    ''' the text boxes raise TextChanged again.
    ''' </summary>
    Public Sub DeleteVar()                ' This program is called for clearning variables/ former looad case

        s_proname = Nothing
        s_profolder = Nothing
        s_prorunfolder = Nothing
        s_3dmovefolder = Nothing
        filenamee = Nothing
    End Sub
    Private Sub frm01_1NewProject_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' OK is enabled only by txtProName_TextChanged once the name box has text. Clearing the
        ' box afterwards disables it again.
        btnOK.Enabled = False
        ' The main window and its trees stay disabled while this dialog is open; only btnOK_Click
        ' or btnCancel_Click turn them back on.
        frm01NEW.Enabled = False                           'Disable frmNew as default db path is created
        frm01NEW.tvProject.Enabled = False
        frm01NEW.tvInput.Enabled = False
        frm01NEW.tvResults.Enabled = False
        frm01NEW.tvProject.SelectedNode = Nothing
        ' The default parent folder is "3D-Move Analysis" under the user's Documents folder,
        ' created on first use so the folder box always starts with an existing path.
        GlobVar_frm01_1.sPROJECTFOLDER = Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\3D-Move Analysis"
        If Not System.IO.Directory.Exists(GlobVar_frm01_1.sPROJECTFOLDER) Then
            System.IO.Directory.CreateDirectory(GlobVar_frm01_1.sPROJECTFOLDER)        'main progam shows location of 3d-move
        End If
        ' Resource folders are derived from the application's base directory; btnOK_Click assigns
        ' the same values again after its global resets.
        GlobVar_frm01_1.s3DMOVEFOLDER = System.AppDomain.CurrentDomain.BaseDirectory + "\Resources\3DMove\"                                        'project created there

        GlobVar_frm01_1.sTEMPFOLDER = System.IO.Path.GetTempPath

        GlobVar_frm01_1.sDATALOADFOLDER = System.AppDomain.CurrentDomain.BaseDirectory + "\Resources\DataLoad\"
        GlobVar_frm01_1.s3DMOVEFOLDERANYSHAPE = System.AppDomain.CurrentDomain.BaseDirectory + "Resources\UniformLoad\"              'folder having resources without building
        GlobVar_frm01_1.sFONTSFOLDER = System.AppDomain.CurrentDomain.BaseDirectory + "\Resources\Fonts\"                             'folder for fonts
        GlobVar_frm01_1.sICONFOLDER = System.AppDomain.CurrentDomain.BaseDirectory + "\Resources\Icon\"
        GlobVar_frm01_1.sIMAGESFOLDER = System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "Resources", "Images") & System.IO.Path.DirectorySeparatorChar
        GlobVar_frm01_1.sMATFILESFOLDER = System.AppDomain.CurrentDomain.BaseDirectory + "\Resources\MatFiles\"
        GlobVar_frm01_1.sOFFHIGHLOADFOLDER = System.AppDomain.CurrentDomain.BaseDirectory + "\Resources\OffHighLoads\"
        GlobVar_frm01_1.sHELPFOLDER = System.AppDomain.CurrentDomain.BaseDirectory + "\Resources\Help\"
        ' Setting this text raises txtProFolder_TextChanged, which copies it into s_profolder;
        ' that is how the default folder reaches btnOK_Click when Browse is never used.
        txtProFolder.Text = GlobVar_frm01_1.sPROJECTFOLDER

        ' Every font here uses the second family (index 1) of the shared private font collection,
        ' so that collection must hold at least two families before this form loads.
        Me.Font = New Font(CGetFonts.FntFC.Families(1), 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblProName.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblProFolder.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtProName.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtProFolder.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnBrowse.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnOK.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnCancel.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

    End Sub
    ''' <summary>
    ''' Lets the user pick a parent folder; the path reaches s_profolder only through
    ''' txtProFolder_TextChanged.
    ''' </summary>
    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim fdb As New FolderBrowserDialog
        Dim result As DialogResult                               ' result will collect result from dialog box
        fdb.Description = "Select Folder"
        fdb.ShowNewFolderButton = True
        result = fdb.ShowDialog()                                ' Show the dialog.
        ' On any result other than OK the box keeps its previous path, so s_profolder is
        ' unchanged.
        If (result = Windows.Forms.DialogResult.OK) Then
            txtProFolder.Text = fdb.SelectedPath
        End If
        frm01NEW.tvProject.SelectedNode = Nothing
        fdb = Nothing
        result = Nothing
    End Sub
    ''' <summary>
    ''' Works in a fixed order: validate the name, settle an existing folder, reset the main
    ''' window's menus, trees and grid, reset shared globals, set path globals, create folders,
    ''' write the project file, then close.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim bnamegood As Boolean                                                   ' Filename good or bad
        ' Validation runs on the box text, while the paths below are built from s_proname, which
        ' TextChanged keeps equal to that text whenever it is non-empty.
        bnamegood = checkfilename(txtProName.Text)

        If bnamegood = True Then
            Dim Myresult As Integer = 0
            ' Myresult stays 0 when the run folder does not exist; otherwise it holds the
            ' MsgBoxResult value, where 2 is Cancel and 6 is Yes, and that value later picks how
            ' the folder is handled.
            If System.IO.Directory.Exists(s_profolder + "\" + s_proname) Then
                Myresult = MsgBox("directory " & s_profolder & "\" & s_proname & " already exists." & vbCrLf & "Click Yes To delete all files in folder , No to overwrite the filse,Cancel to select different location", MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "3D-Move Analysis Warning")
                ' Cancel leaves before anything in the main window changes and keeps this dialog
                ' open for another location.
                If Myresult = 2 Then
                    Exit Sub
                End If
            End If
            frm01NEW.mnuOpen.Enabled = True         ' Enable file menu options after project is created
            frm01NEW.mnuSave.Enabled = True
            frm01NEW.mnuSaveas.Enabled = True
            frm01NEW.mnuClose.Enabled = True
            frm01NEW.mnuTools.Enabled = True
            frm01NEW.mnuUnits.Enabled = True
            frm01NEW.mnuOption.Enabled = True
            frm01NEW.ReInitializeProject()                                  'Reinitialise the global  now variables
            ' The new-project picture and its guide lines are moved to 2040,2040, sent back and
            ' hidden so the project trees and grid can be shown in front of them.
            frm01NEW.pbNewImage.Location = New Size(2040, 2040)

            frm01NEW.pbNewImage.SendToBack()
            frm01NEW.pbNewImage.Visible = False
            frm01NEW.pbNewImage.Enabled = False
            frm01NEW.pbVerLine.Visible = False
            frm01NEW.pbVerLine.SendToBack()
            frm01NEW.pbHorLine.Visible = False
            frm01NEW.pbHorLine.SendToBack()
            ' The root node shows the full path of the project file, e.g. folder C:\Work and name
            ' Road1 give "Project -{C:\Work\Road1\Road1.3dwp }".
            frm01NEW.tvProject.Nodes(0).Text = "Project -{" + s_profolder & "\" & s_proname & "\" & s_proname & ".3dwp }" & "  " 'Display root node 
            frm01NEW.tvProject.SelectedNode = Nothing
            frm01NEW.Text = s_proname & " - 3D-Move Analysis"         'The 3d-move analysis text is appended at the begining to tile bar

            ' The info grid is rebuilt from empty: any old rows are cleared, then 15 rows are
            ' added at height 30. Only rows 0 to 4 of column 0 get labels here; row 0 of column 1
            ' gets the project name after the folders are created.
            Dim nrows As Integer = frm01NEW.dgProInfo.Rows.Count
            If nrows > 0 Then
                frm01NEW.dgProInfo.Rows.Clear()
            End If
            frm01NEW.dgProInfo.Rows.Add(15)
            frm01NEW.dgProInfoResize()                                               'Resize dggv column made for project information
            For i As Integer = 0 To 14
                frm01NEW.dgProInfo.Rows(i).Height = 30
            Next
            frm01NEW.dgProInfo(0, 0).Value = "Project"                             'DGV left col is filled with basic details
            frm01NEW.dgProInfo(0, 1).Value = "Units"
            frm01NEW.dgProInfo(0, 2).Value = "Analysis Type"
            frm01NEW.dgProInfo(0, 3).Value = "Load Case"
            frm01NEW.dgProInfo(0, 4).Value = "No of Layers"
            ' A units code of 0 shows US Customary Units; any other value shows SI Units.
            If GlobVar_frm02.iUNITS = 0 Then
                frm01NEW.dgProInfo(1, 1).Value = "US Customary Units"
            Else
                frm01NEW.dgProInfo(1, 1).Value = "SI Units"
            End If
            'frmNew tree view is visible, disabled & expanded When connected to db
            frm01NEW.tvProject.Visible = True
            frm01NEW.tvProject.BringToFront()
            frm01NEW.tvProject.Enabled = False
            frm01NEW.tvProject.ExpandAll()
            frm01NEW.tvInput.Visible = True
            frm01NEW.tvInput.BringToFront()
            frm01NEW.tvInput.Enabled = False
            frm01NEW.tvInput.ExpandAll()
            frm01NEW.tvResults.Visible = True
            frm01NEW.tvResults.BringToFront()
            frm01NEW.tvResults.Enabled = False
            frm01NEW.tvResults.ExpandAll()
            frm01NEW.tvProInfo.Visible = True
            frm01NEW.tvProInfo.BringToFront()
            frm01NEW.tvProInfo.Enabled = False
            frm01NEW.tvRunAnalysis.Visible = True
            frm01NEW.tvRunAnalysis.Enabled = False
            frm01NEW.tvAnalysis.Visible = True
            frm01NEW.tvAnalysis.Enabled = False
            frm01NEW.lblAnaStatus.Visible = True
            frm01NEW.lblAnaComplete.Visible = True
            frm01NEW.lblAnaStatus.Visible = True
            frm01NEW.lblProUnits.Visible = True
            frm01NEW.pgbVerifyInput.Visible = True
            frm01NEW.btnRunAnalysis.Visible = True
            frm01NEW.btnRunAnalysis.Enabled = True
            frm01NEW.btnRunAnalysis.Text = "     Run Analysis"
            frm01NEW.lblAnaStatus.Visible = True
            frm01NEW.lblVerInput.Visible = True
            frm01NEW.lblSaveInput.Visible = True
            frm01NEW.lblSaveInputxl.Visible = True
            frm01NEW.lblGenOutput.Visible = True
            frm01NEW.lblGenOutFiles.Visible = True
            frm01NEW.pgbGenOutFiles.Visible = True
            frm01NEW.pgbVerifyInput.Visible = True
            frm01NEW.pgbSaveInput.Visible = True
            frm01NEW.pgbSaveInputxl.Visible = True
            frm01NEW.lblOutStart.Visible = True
            ' Progress bars go back to 0 and the start label is emptied so a new project shows no
            ' progress left from an earlier run.
            frm01NEW.pgbGenOutFiles.Value = 0
            frm01NEW.pgbVerifyInput.Value = 0
            frm01NEW.pgbSaveInput.Value = 0
            frm01NEW.pgbSaveInputxl.Value = 0
            frm01NEW.lblOutStart.Text = ""
            frm01NEW.dgProInfo.Visible = True
            ' iFRM01NOOFLOAD is incremented at the end of this handler, so the first project of a
            ' session skips these resets and each later one runs them. They run before the path
            ' globals are assigned below, so GlobVar_frm01_1.Reinitialize cannot clear the new
            ' paths.
            If Globvar_frm01.iFRM01NOOFLOAD > 0 Then 'if new project is created after project is open( means  having forst load case) , internal variables should be really set to zero
                Globvar_frm01.ReInitialize()                                    'Reinitialise the gobal  now variables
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
                GlobVarFileAccess.Reinitilize()
                StaticResponseVar.Reinitialize()
            End If
            ' Fixed nodes of all three trees are set to image index 0 for both normal and selected
            ' state, putting every step back to its not-done look.
            frm01NEW.tvProject.Nodes(0).SelectedImageIndex = 0                                  ' Initailly change the color of tree view nodes to black
            frm01NEW.tvProject.Nodes(0).ImageIndex = 0
            frm01NEW.tvProject.Nodes(0).Nodes(0).SelectedImageIndex = 0
            frm01NEW.tvProject.Nodes(0).Nodes(0).ImageIndex = 0
            frm01NEW.tvProject.Nodes(0).Nodes(1).SelectedImageIndex = 0
            frm01NEW.tvProject.Nodes(0).Nodes(1).ImageIndex = 0
            frm01NEW.tvInput.Nodes(0).SelectedImageIndex = 0
            frm01NEW.tvInput.Nodes(0).ImageIndex = 0
            frm01NEW.tvInput.Nodes(0).Nodes(0).SelectedImageIndex = 0
            frm01NEW.tvInput.Nodes(0).Nodes(0).ImageIndex = 0
            frm01NEW.tvInput.Nodes(0).Nodes(1).SelectedImageIndex = 0
            frm01NEW.tvInput.Nodes(0).Nodes(1).ImageIndex = 0
            frm01NEW.tvInput.Nodes(0).Nodes(2).SelectedImageIndex = 0
            frm01NEW.tvInput.Nodes(0).Nodes(2).ImageIndex = 0
            frm01NEW.tvInput.Nodes(0).Nodes(3).SelectedImageIndex = 0
            frm01NEW.tvInput.Nodes(0).Nodes(3).ImageIndex = 0
            frm01NEW.tvInput.Nodes(1).SelectedImageIndex = 0
            frm01NEW.tvInput.Nodes(1).ImageIndex = 0
            frm01NEW.tvInput.Nodes(2).SelectedImageIndex = 0
            frm01NEW.tvInput.Nodes(2).ImageIndex = 0                                               'In result tree there are child nodes added dynamically whose colr is same so - with loop they are made black
            ' Children of the fourth input group are removed by repeatedly taking index 0, e.g. 3
            ' children need three RemoveAt(0) calls, so the group is empty afterwards.
            Dim nnodes As Integer = 0
            nnodes = frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes.Count
            If nnodes > 0 Then
                For icount As Integer = 0 To nnodes - 1
                    frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes.RemoveAt(0)
                Next
            End If

            frm01NEW.tvResults.Nodes(0).SelectedImageIndex = 0
            frm01NEW.tvResults.Nodes(0).ImageIndex = 0
            frm01NEW.tvResults.Nodes(0).Nodes(0).SelectedImageIndex = 0
            frm01NEW.tvResults.Nodes(0).Nodes(0).ImageIndex = 0
            frm01NEW.tvResults.Nodes(0).Nodes(0).Nodes(0).SelectedImageIndex = 0
            frm01NEW.tvResults.Nodes(0).Nodes(0).Nodes(0).ImageIndex = 0
            frm01NEW.tvResults.Nodes(0).Nodes(0).Nodes(1).SelectedImageIndex = 0
            frm01NEW.tvResults.Nodes(0).Nodes(0).Nodes(1).ImageIndex = 0
            frm01NEW.tvResults.Nodes(0).Nodes(0).Nodes(2).SelectedImageIndex = 0
            frm01NEW.tvResults.Nodes(0).Nodes(0).Nodes(2).ImageIndex = 0
            frm01NEW.tvResults.Nodes(0).Nodes(0).Nodes(3).SelectedImageIndex = 0
            frm01NEW.tvResults.Nodes(0).Nodes(0).Nodes(3).ImageIndex = 0
            frm01NEW.tvResults.Nodes(0).Nodes(0).Nodes(4).SelectedImageIndex = 0
            frm01NEW.tvResults.Nodes(0).Nodes(0).Nodes(4).ImageIndex = 0
            frm01NEW.tvResults.Nodes(0).Nodes(0).Nodes(5).SelectedImageIndex = 0
            frm01NEW.tvResults.Nodes(0).Nodes(0).Nodes(5).ImageIndex = 0
            frm01NEW.tvResults.Nodes(0).Nodes(1).SelectedImageIndex = 0
            frm01NEW.tvResults.Nodes(0).Nodes(1).ImageIndex = 0
            frm01NEW.tvResults.Nodes(0).Nodes(1).Nodes(0).SelectedImageIndex = 0
            frm01NEW.tvResults.Nodes(0).Nodes(1).Nodes(0).ImageIndex = 0
            frm01NEW.tvResults.Nodes(0).Nodes(1).Nodes(1).SelectedImageIndex = 0
            frm01NEW.tvResults.Nodes(0).Nodes(1).Nodes(1).ImageIndex = 0
            Dim N2nodes As Integer = 0
            N2nodes = frm01NEW.tvResults.Nodes(0).Nodes(1).Nodes.Count
            ' Only a third child of the second results group is reset and removed; a fourth child,
            ' if present, moves up to index 2 and stays.
            If N2nodes > 2 Then
                frm01NEW.tvResults.Nodes(0).Nodes(1).Nodes(2).SelectedImageIndex = 0
                frm01NEW.tvResults.Nodes(0).Nodes(1).Nodes(2).ImageIndex = 0
            End If
            If N2nodes > 2 Then
                frm01NEW.tvResults.Nodes(0).Nodes(1).Nodes.RemoveAt(2)
            End If

            ' Example: folder C:\Work and name Road1 give run folder C:\Work\Road1, input folder
            ' C:\Work\Road1\InputFiles, its subfolder C:\Work\Road1\InputFiles\Inputdata and
            ' output folder C:\Work\Road1\OutputFiles.
            s_prorunfolder = s_profolder + "\" + s_proname          'Choosen project folder  + projectname are set 
            GlobVar_frm01_1.sPRONAME = s_proname                    'Create global variables c:\users\perso~1\appdata\local~1\3d-move analysis\project name
            GlobVar_frm01_1.sPROFOLDER = s_profolder
            GlobVar_frm01_1.sPRORUNFOLDER = s_prorunfolder
            GlobVar_frm01_1.sPRORUNINPUTFOLDER = s_prorunfolder & "\InputFiles"
            GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER = s_prorunfolder & "\InputFiles\Inputdata"
            GlobVar_frm01_1.sPRORUNOUTPUTFOLDER = s_prorunfolder & "\OutputFiles"
            ' Resource folders are assigned again here, after the resets above, so they hold the
            ' same values as at load whatever those resets did.
            GlobVar_frm01_1.s3DMOVEFOLDER = System.AppDomain.CurrentDomain.BaseDirectory + "\Resources\3DMove\"
            GlobVar_frm01_1.sTEMPFOLDER = System.IO.Path.GetTempPath                                              '    workin dictionary
            GlobVar_frm01_1.sDATALOADFOLDER = System.AppDomain.CurrentDomain.BaseDirectory + "\Resources\DataLoad\"
            GlobVar_frm01_1.s3DMOVEFOLDERANYSHAPE = System.AppDomain.CurrentDomain.BaseDirectory + "Resources\UniformLoad\"
            GlobVar_frm01_1.sICONFOLDER = System.AppDomain.CurrentDomain.BaseDirectory + "\Resources\Icon\"
            GlobVar_frm01_1.sIMAGESFOLDER = System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "Resources", "Images") & System.IO.Path.DirectorySeparatorChar
            GlobVar_frm01_1.sMATFILESFOLDER = System.AppDomain.CurrentDomain.BaseDirectory + "\Resources\MatFiles\"
            GlobVar_frm01_1.sOFFHIGHLOADFOLDER = System.AppDomain.CurrentDomain.BaseDirectory + "\Resources\OffHighLoads\"
            GlobVar_frm01_1.sHELPFOLDER = System.AppDomain.CurrentDomain.BaseDirectory + "\Resources\Help\"
            ' With name Road1 the project file is Road1.3dwp in the run folder and the text file
            ' Road1.3dtd goes in the InputFiles folder.
            GlobVar_frm01_1.sPROFILENAME = s_proname + ".3dwp"                                                  ' c:\users\perso~1\appdata\local\appdata\local~/3d-move analysis  \ pro name\3dwp
            GlobVar_frm01_1.sPRO3DTEXTFILENAME = s_proname + ".3dtd"

            GlobVar_frm01_1.sPROOWNFILENAMEPATH = GlobVar_frm01_1.sPRORUNFOLDER + "\" + GlobVar_frm01_1.sPROFILENAME
            GlobVar_frm01_1.sPRO3DTEXTFILENAMEPATH = GlobVar_frm01_1.sPRORUNINPUTFOLDER + "\" + GlobVar_frm01_1.sPRO3DTEXTFILENAME
            ' When the run folder exists, a Yes answer deletes the whole tree and recreates it
            ' empty; other answers such as No (7) create nothing and keep the existing folders and
            ' their files. Parent folders are made before their children because CreateDirectory
            ' wipes any folder that already exists, so a later parent call would erase its
            ' children.
            If System.IO.Directory.Exists(GlobVar_frm01_1.sPRORUNFOLDER) Then
                If Myresult = 6 Then
                    System.IO.Directory.Delete(GlobVar_frm01_1.sPRORUNFOLDER, True)
                    CreateDirectory(GlobVar_frm01_1.sPRORUNFOLDER)
                    CreateDirectory(GlobVar_frm01_1.sPRORUNINPUTFOLDER)
                    CreateDirectory(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
                    CreateDirectory(GlobVar_frm01_1.sPRORUNOUTPUTFOLDER)
                ElseIf Myresult = 2 Then
                    Exit Sub
                End If
            ElseIf Not System.IO.Directory.Exists(s_prorunfolder) Then
                CreateDirectory(GlobVar_frm01_1.sPRORUNFOLDER)
                CreateDirectory(GlobVar_frm01_1.sPRORUNINPUTFOLDER)
                CreateDirectory(GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER)
                CreateDirectory(GlobVar_frm01_1.sPRORUNOUTPUTFOLDER)
            End If
            ' The grid shows the stored project name, and the analysis state is set for a project
            ' that has no analysis run yet.
            frm01NEW.dgProInfo(1, 0).Value = GlobVar_frm01_1.sPRONAME
            Globvar_frm01.iANALYSIS = 0
            Globvar_frm01.iDATAINFORM = 1
            Dim mFontCollection As System.Drawing.Text.PrivateFontCollection
            mFontCollection = CGetFonts.FntFC
            ' The project file is written only after its folders exist and every path global above
            ' is set.
            FunWriteOwnFile.Write3DMoveWinFile()

            ' The main window becomes usable again, including tvProInfo, which Cancel does not
            ' touch.
            frm01NEW.Enabled = True
            frm01NEW.tvProject.Enabled = True
            frm01NEW.tvInput.Enabled = True
            frm01NEW.tvResults.Enabled = True
            frm01NEW.tvProInfo.Enabled = True
            frm01NEW.dgProInfo.ClearSelection()
            ' Fields are cleared so a reopened dialog starts from what the text boxes report.
            s_profolder = Nothing
            s_3dmovefolder = Nothing
            s_prorunfolder = Nothing
            s_proname = Nothing

            frm01NEW.tvProject.SelectedNode = Nothing
            GlobVar_frm01_1.iFRM01_1DONE = 1
            ' Counting set-up projects makes the next new project in the session run the global
            ' resets above.
            Globvar_frm01.iFRM01NOOFLOAD = Globvar_frm01.iFRM01NOOFLOAD + 1          'In save process this value is again reset to zero 
            Me.Dispose()
            Me.Close()

        Else
            ' Shown when checkfilename rejects the name; the dialog stays open for another name.
            MsgBox("Don't use following charcters <, >, :, ;, /, \, |, ?, *  for project name", MsgBoxStyle.Critical, "Error")
        End If

    End Sub
    ''' <summary>
    ''' OK is enabled only while the box has text; clearing it disables OK but leaves s_proname
    ''' holding the last non-empty name.
    ''' </summary>
    Private Sub txtProName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProName.TextChanged
        Dim retvalue As Boolean = True
        If txtProName.Text <> "" Then
            s_proname = txtProName.Text
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
        frm01NEW.tvProject.SelectedNode = Nothing
    End Sub
    ''' <summary>
    ''' Raised both by typing and by the text set in Load or Browse, so s_profolder always follows
    ''' the box.
    ''' </summary>
    Private Sub txtProFolder_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProFolder.TextChanged
        s_profolder = txtProFolder.Text

    End Sub
    ''' <summary>
    ''' Scans the text box character by character and returns False at the first space, tab or
    ''' listed punctuation mark, turning the text red; if none is found the text is black and the
    ''' result True.
    ''' </summary>
    Public Function LeaveSpacing(ByVal _txtProname As System.Windows.Forms.TextBox) As Boolean
        Dim txtstring As String = _txtProname.Text
        Dim retvalue As Boolean = True
        ' Empty text skips the loop, returns True and leaves the colour unchanged. Example: "ab c"
        ' passes "a" and "b" and stops at the space with red text and False.
        For iCount As Integer = 0 To txtstring.Length - 1
            If txtstring.Substring(iCount, 1) = " " Or txtstring.Substring(iCount, 1) = "~" Or txtstring.Substring(iCount, 1) = "!" Or txtstring.Substring(iCount, 1) = "@" Or txtstring.Substring(iCount, 1) = "#" Or txtstring.Substring(iCount, 1) = "$" Or txtstring.Substring(iCount, 1) = "%" Or txtstring.Substring(iCount, 1) = "^" Or txtstring.Substring(iCount, 1) = "&" Or txtstring.Substring(iCount, 1) = "*" Or txtstring.Substring(iCount, 1) = "(" Or txtstring.Substring(iCount, 1) = ")" Or txtstring.Substring(iCount, 1) = "-" Or txtstring.Substring(iCount, 1) = "+" Or txtstring.Substring(iCount, 1) = "=" Or txtstring.Substring(iCount, 1) = "[" Or txtstring.Substring(iCount, 1) = "]" Or txtstring.Substring(iCount, 1) = "{" Or txtstring.Substring(iCount, 1) = "}" Or txtstring.Substring(iCount, 1) = "|" Or txtstring.Substring(iCount, 1) = "\" Or txtstring.Substring(iCount, 1) = ";" Or txtstring.Substring(iCount, 1) = ":" Or txtstring.Substring(iCount, 1) = "'" Or txtstring.Substring(iCount, 1) = "," Or txtstring.Substring(iCount, 1) = "<" Or txtstring.Substring(iCount, 1) = "." Or txtstring.Substring(iCount, 1) = ">" Or txtstring.Substring(iCount, 1) = "?" Or txtstring.Substring(iCount, 1) = "/" Or txtstring.Substring(iCount, 1) = vbTab Then
                _txtProname.ForeColor = Color.Red
                retvalue = False
                Exit For
            Else
                _txtProname.ForeColor = Color.Black
                retvalue = True
            End If

        Next
        Return retvalue
    End Function

    ''' <summary>
    ''' Re-enables the main window and its three trees and clears the input tree selection, then
    ''' closes without creating anything.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvResults.Enabled = True
        frm01NEW.tvInput.SelectedNode = Nothing
        Me.Dispose()
        Me.Close()

        frm01NEW.tvProject.SelectedNode = Nothing
    End Sub
    ''' <summary>
    ''' Copies Src into Dest recursively, overwriting files of the same name, and returns True when
    ''' it finishes; a missing Src throws before anything is created.
    ''' </summary>
    Public Function CopyDirectory(ByVal Src As String, ByVal Dest As String, Optional ByVal bQuiet As Boolean = False) As Boolean
        'Copies the directory, including subdirectories in subfolders

        If Not Directory.Exists(Src) Then
            Throw New DirectoryNotFoundException("The directory " + Src + " does not exists")
        End If

        ' Dest must not be empty, since its last character is read here; a separator is appended
        ' so names can be joined directly.
        If Not Dest.Substring(Dest.Length - 1, 1) = Path.DirectorySeparatorChar Then
            Dest += Path.DirectorySeparatorChar
        End If

        If Not Directory.Exists(Dest) Then
            Directory.CreateDirectory(Dest)
        End If

        ' Example: Src C:\a holding file x and folder sub with Dest D:\b copies x to D:\b\x and
        ' recurses with C:\a\sub and D:\b\sub.
        For Each s As String In Directory.GetFileSystemEntries(Src)
            If Directory.Exists(s) Then
                CopyDirectory(s, Dest + Path.GetFileName(s), True)
            Else
                File.Copy(s, Dest + Path.GetFileName(s), True)
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Always leaves an empty folder at the given path: an existing one is deleted with all its
    ''' contents and recreated. It returns True, and any IO failure is thrown to the caller.
    ''' </summary>
    Public Function CreateDirectory(ByVal folder As String, Optional ByVal bQuiet As Boolean = False) As Boolean

        If System.IO.Directory.Exists(folder) Then
            Dim df As New System.IO.DirectoryInfo(folder)     'become directory 
            df.Delete(True)
            System.IO.Directory.CreateDirectory(folder)
            df = Nothing
        ElseIf Not System.IO.Directory.Exists(folder) Then
            System.IO.Directory.CreateDirectory(folder)

        End If

        Return True
    End Function

    ''' <summary>
    ''' Leaves a file at the path, deleting an existing file of that name first, and returns True.
    ''' </summary>
    Private Function Createfile(ByVal filenamepath As String, Optional ByVal bQuiet As Boolean = False) As Boolean

        If System.IO.File.Exists(filenamepath) Then
            System.IO.File.Delete(filenamepath)
            System.IO.File.Create(filenamepath)
        ElseIf Not System.IO.File.Exists(filenamepath) Then
            System.IO.File.Create(filenamepath)
        End If
        Return True

    End Function

    ''' <summary>
    ''' Returns False for names with characters the platform forbids in file names, for names made
    ''' only of spaces and dots, and for names holding any of &lt; &gt; : ; ' / \ | * ?.
    ''' </summary>
    Public Function checkfilename(ByVal proname As String) As Boolean
        Dim newstring As String = ""
        Dim mylength As Integer = 0
        mylength = proname.Length
        ' Uses the platform's invalid file-name characters, which on Windows include < > : " / \ |
        ' ? * and control characters.
        If proname.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Then
            Return False
        End If
        ' A name such as "..." or "  " trims to nothing and is rejected, while an empty name
        ' passes this check.
        If mylength > 0 AndAlso proname.Trim(" "c, "."c).Length = 0 Then
            Return False
        End If
        ' Removing the listed characters and comparing lengths rejects the name if any was
        ' present; ";" and "'" are caught only here, since they are allowed in Windows file names.
        newstring = proname.Replace("<", "")
        newstring = newstring.Replace(">", "")       'replace command will extract unwanted character
        newstring = newstring.Replace(">", "")
        newstring = newstring.Replace(":", "")
        newstring = newstring.Replace(";", "")
        newstring = newstring.Replace("'", "")
        newstring = newstring.Replace("/", "")
        newstring = newstring.Replace("\", "")
        newstring = newstring.Replace("|", "")
        newstring = newstring.Replace("*", "")
        newstring = newstring.Replace("?", "")
        ' Example: "a;b" has length 3 but "ab" after removal has length 2, so False; "Road1" keeps
        ' length 5, so True; an empty name gives 0 against 0 and returns True.
        If newstring.Length = mylength Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
