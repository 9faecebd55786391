Imports ThreeDMoveAnalysis

''' <summary>
''' The main window's jobs: New, the project dialogs, Save, Close and Open, through the menus and
''' trees of frm01NEW as a user reaches them.
''' </summary>
Public Class MainTests
    Implements IDisposable

    ''' <summary>The program's default forms; My.Forms holds one set a thread, so it is read on the UI thread.</summary>
    Private Shared ReadOnly Property F As ThreeDMoveAnalysis.My.MyProject.MyForms
        Get
            Return ThreeDMoveAnalysis.My.MyProject.Forms
        End Get
    End Property

    Private Shared Watching As Boolean = False
    Private Shared ReadOnly Unexpected As New List(Of Exception)

    ''' <summary>Shows the main window from the start and makes a new project in a fresh folder.</summary>
    Private Shared Function NewProject(ByVal name As String) As String
        If Not Watching Then
            ' An error in an event the message loop raises would show a dialog that waits for a click.
            AddHandler Application.ThreadException, Sub(s, e) Unexpected.Add(e.Exception)
            Watching = True
        End If
        Unexpected.Clear()
        If Not F.frm01NEW.Visible Then
            F.frmOpenWindow.Show()
            Assert.True(Ui.PumpUntil(Function() F.frm01NEW.Visible), "main window not shown")
        End If
        Return Ui.NewProjectFile(name)
    End Function

    ''' <summary>Site information, SI units and a dynamic analysis at 60, through the project tree and Tools.</summary>
    Private Shared Sub DescribeProject()
        F.frm01NEW.tvProject.SelectedNode = F.frm01NEW.tvProject.Nodes(0).Nodes("tvncSInfo")
        F.frm03SiteInfo.txtProLocation.Text = "Reno"
        F.frm03SiteInfo.txtProID.Text = "P7"
        F.frm03SiteInfo.btOK.PerformClick()
        F.frm01NEW.mnuUnits.PerformClick()
        F.frm02GIandUnits.rbSI.Checked = True
        F.frm02GIandUnits.btnOK.PerformClick()
        F.frm01NEW.tvProject.SelectedNode = F.frm01NEW.tvProject.Nodes(0).Nodes("tvncAnalysisType")
        F.frm04_1AnalysisType.rbDynamic.Checked = True
        F.frm04_1AnalysisType.txtVSpeed.Text = "60"
        F.frm04_1AnalysisType.btnOK.PerformClick()
    End Sub

    <Fact>
    Public Sub NewWritesTheFoldersAndTheProjectFile()
        Ui.Run(Sub()
                   Dim run As String = NewProject("Road1")
                   Assert.True(Directory.Exists(Path.Combine(run, "InputFiles", "Inputdata")))
                   Assert.True(Directory.Exists(Path.Combine(run, "OutputFiles")))
                   Assert.Equal("This file is associated with 3D-Move Analysis.", File.ReadAllLines(Path.Combine(run, "Road1.3dwp"))(0))
                   Assert.Equal("Road1", F.frm01NEW.dgProInfo(1, 0).Value)
                   Assert.True(F.frm01NEW.tvProject.Visible)
                   Assert.True(F.frm01NEW.Enabled)
                   ' Cancel in the prompt for an existing folder leaves the open project as it was.
                   F.frm01NEW.mnuNew.PerformClick()
                   Directory.CreateDirectory(Path.Combine(Path.GetDirectoryName(run), "Road9"))
                   F.frm01_1NewProject.txtProName.Text = "Road9"
                   F.frm01_1NewProject.txtProFolder.Text = Path.GetDirectoryName(run)
                   Assert.Equal({"3D-Move Analysis Warning"}, Ui.BoxesShownBy(Sub() F.frm01_1NewProject.btnOK.PerformClick()))
                   F.frm01_1NewProject.txtProName.Text = ""
                   Assert.False(F.frm01_1NewProject.btnOK.Enabled)
                   F.frm01_1NewProject.btnCancel.PerformClick()
                   Assert.Equal("Road1", F.frm01NEW.dgProInfo(1, 0).Value)
                   Assert.True(File.Exists(Path.Combine(run, "Road1.3dwp")))
               End Sub)
    End Sub

    <Fact>
    Public Sub ProjectDialogsStoreTheirValuesAndUnlockTheInputs()
        Ui.Run(Sub()
                   NewProject("Road2")
                   F.frm01NEW.tvProject.SelectedNode = F.frm01NEW.tvProject.Nodes(0).Nodes("tvncSInfo")
                   F.frm03SiteInfo.btOK.PerformClick()
                   ' The site alone leaves the inputs locked.
                   Assert.NotEqual(1000, Globvar_frm01.iPROJECTDONE)
                   DescribeProject()
                   Assert.Equal(1000, Globvar_frm01.iPROJECTDONE)
                   Assert.Equal("Reno", GlobVar_frm03.sPROLOCATION)
                   Assert.Equal(1, GlobVar_frm02.iUNITS)
                   Assert.Equal("kPa", GlobVar_frm02.sSTRESSUNIT)
                   Assert.Equal("SI Units", F.frm01NEW.dgProInfo(1, 1).Value)
                   Assert.Equal(1, GlobVar_frm04_1.iANATYPE)
                   Assert.Equal(60.0, GlobVar_frm04_1.dVSPEED)
                   Assert.Equal("Dynamic Analysis - (60km/h)", F.frm01NEW.dgProInfo(1, 2).Value)
                   Assert.Equal(3, F.frm01NEW.tvResults.Nodes(0).Nodes(1).Nodes.Count)
                   Assert.True(F.frm01NEW.tvInput.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub AnalysisTypeRefusesADynamicRunWithoutSpeedAndStaticSkipsTheSuspension()
        Ui.Run(Sub()
                   NewProject("Road3")
                   F.frm01NEW.tvProject.SelectedNode = F.frm01NEW.tvProject.Nodes(0).Nodes("tvncAnalysisType")
                   F.frm04_1AnalysisType.rbDynamic.Checked = True
                   F.frm04_1AnalysisType.txtVSpeed.Text = "0"
                   ' The refusal is a message box, answered by the timer below.
                   AnswerMessageBox()
                   F.frm04_1AnalysisType.btnOK.PerformClick()
                   Assert.Equal(0, GlobVar_frm04_1.iFRM04_1DONE)
                   F.frm04_1AnalysisType.rbStatic.Checked = True
                   F.frm04_1AnalysisType.btnOK.PerformClick()
                   Assert.Equal(0, GlobVar_frm04_1.iANATYPE)
                   Assert.Equal(1, GlobVar_frm08.iFRM8DONE)
                   Assert.Equal("Static Analysis", F.frm01NEW.dgProInfo(1, 2).Value)
                   Assert.Equal(2, F.frm01NEW.tvResults.Nodes(0).Nodes(1).Nodes.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub OutputChoiceIsStoredFromTheInputTree()
        Ui.Run(Sub()
                   NewProject("Road4")
                   DescribeProject()
                   GlobVar_frm13.iFRM13DONE = 1
                   GlobVar_frm08.iFRM8DONE = 1
                   F.frm01NEW.tvInput.SelectedNode = F.frm01NEW.tvInput.Nodes("tvnrOutput")
                   F.frm14OUTPUT.chkPStrain.Checked = True
                   F.frm14OUTPUT.btnOK.PerformClick()
                   Assert.Equal(1, GlobVar_frm14.iFRM14DONE)
                   Assert.Equal(1, GlobVar_frm14.iPSTRAIN)
                   Assert.Equal(0, GlobVar_frm14.iPSTRESS)
                   Assert.True(F.frm01NEW.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveCloseAndOpenBringTheValuesBack()
        Ui.Run(Sub()
                   Dim run As String = NewProject("Road5")
                   DescribeProject()
                   F.frm01NEW.mnuSave.PerformClick()
                   Assert.True(File.Exists(Path.Combine(run, "InputFiles", "Inputdata", "Road5_Site.3de")))

                   F.frm01NEW.mnuClose.PerformClick()
                   Assert.Null(GlobVar_frm03.sPROLOCATION)
                   Assert.Equal(0, GlobVar_frm02.iUNITS)
                   Assert.Equal(0, GlobVar_frm04_1.iANATYPE)
                   Assert.False(F.frm01NEW.tvProject.Visible)
                   Assert.False(F.frm01NEW.mnuSave.Enabled)

                   OpenThroughTheDialog(Path.Combine(run, "Road5.3dwp"))
                   Assert.Equal("Reno", GlobVar_frm03.sPROLOCATION)
                   Assert.Equal("P7", GlobVar_frm03.sPROID)
                   Assert.Equal(1, GlobVar_frm02.iUNITS)
                   Assert.Equal(1, GlobVar_frm04_1.iANATYPE)
                   Assert.Equal(60.0, GlobVar_frm04_1.dVSPEED)
                   Assert.Equal(1000, Globvar_frm01.iPROJECTDONE)
                   Assert.Equal("SI Units", F.frm01NEW.dgProInfo(1, 1).Value)
                   Assert.Equal("Dynamic Analysis - (60km/h)", F.frm01NEW.dgProInfo(1, 2).Value)
                   Assert.Equal(1, F.frm01NEW.tvProject.Nodes(0).Nodes(0).ImageIndex)
                   ' Open holds the project file again, so it cannot be written over.
                   Assert.Throws(Of IOException)(Sub() File.WriteAllText(Path.Combine(run, "Road5.3dwp"), ""))
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveAsWritesTheProjectUnderTheNewName()
        Ui.Run(Sub()
                   Dim run As String = NewProject("Road7")
                   DescribeProject()
                   Dim folder As String = Path.Combine(Path.GetTempPath(), "main" & Guid.NewGuid().ToString("N"))
                   File.WriteAllText(Path.Combine(run, "OutputFiles", "Road7_Out.txt"), "1")
                   F.frm01NEW.mnuSaveas.PerformClick()
                   Assert.Equal("Road7", F.frm01_2SaveAsProject.txtProName.Text)
                   F.frm01_2SaveAsProject.txtProName.Text = "Road7b"
                   F.frm01_2SaveAsProject.txtProFolder.Text = folder
                   F.frm01_2SaveAsProject.btnOK.PerformClick()
                   Dim lines() As String = File.ReadAllLines(Path.Combine(folder, "Road7b", "Road7b.3dwp"))
                   Assert.Contains("Road7b_Site.3de", lines)
                   Assert.True(File.Exists(Path.Combine(folder, "Road7b", "InputFiles", "Inputdata", "Road7b_Site.3de")))
                   Assert.True(File.Exists(Path.Combine(folder, "Road7b", "OutputFiles", "Road7b_Out.txt")))
                   Assert.Equal("Road7b", F.frm01NEW.dgProInfo(1, 0).Value)
                   Assert.True(F.frm01NEW.Enabled)
                   ' Replacing an existing folder that has no InputFiles\Inputdata, answered OK.
                   Directory.CreateDirectory(Path.Combine(folder, "Road7c"))
                   F.frm01NEW.mnuSaveas.PerformClick()
                   F.frm01_2SaveAsProject.txtProName.Text = "Road7c"
                   Dim ok As New Timer With {.Interval = 200}
                   AddHandler ok.Tick, Sub()
                                           For Each b As Button In Application.OpenForms.Cast(Of Form)().Where(Function(fm) fm.GetType().Name = "MessageBoxForm").SelectMany(Function(fm) fm.Controls.OfType(Of Button)()).ToArray()
                                               If b.Text.Replace("&", "") = "OK" Then ok.Stop() : b.PerformClick()
                                           Next
                                       End Sub
                   ok.Start()
                   F.frm01_2SaveAsProject.btnOK.PerformClick()
                   Assert.True(File.Exists(Path.Combine(folder, "Road7c", "InputFiles", "Inputdata", "Road7c_Site.3de")))
                   Assert.True(F.frm01NEW.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub OptionSetsTheShareOfWaves()
        Ui.Run(Sub()
                   NewProject("Road8")
                   F.frm01NEW.mnuOption.PerformClick()
                   F.frmOption.ComboBox1.SelectedIndex = 1
                   F.frmOption.btnOK.PerformClick()
                   Assert.Equal(75, Globvar_frm01.i3DMOVEOPT)
                   Assert.True(F.frm01NEW.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub ClosingTheMainWindowEndsTheProgramAndFreesTheFiles()
        Ui.Run(Sub()
                   Dim run As String = NewProject("Road9")
                   F.frm01NEW.mnuSave.PerformClick()
                   F.frm01NEW.Close()
                   Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(fm) fm.Name = "frmOpenWindow" OrElse fm.Name = "frm01NEW")
                   File.WriteAllText(Path.Combine(run, "Road9.3dwp"), "")
               End Sub)
    End Sub

    <Fact>
    Public Sub AProjectFileIsRefusedWhenItsHeaderOrAListedFileIsWrong()
        Ui.Run(Sub()
                   Dim run As String = NewProject("Road6")
                   Dim pf As String = Path.Combine(run, "Road6.3dwp")
                   F.frm01NEW.mnuClose.PerformClick()
                   Assert.True(F.frm01NEW.read3dwpfile(pf.Replace("/", "\")))
                   File.AppendAllText(pf, vbCrLf & "Site,0,0,0,0" & vbCrLf & "Road6_Site.3de")
                   Assert.False(F.frm01NEW.read3dwpfile(pf.Replace("/", "\")))
                   File.WriteAllText(pf, "another file")
                   Assert.False(F.frm01NEW.read3dwpfile(pf.Replace("/", "\")))
               End Sub)
    End Sub

    ''' <summary>Help opens the help page in Notepad; About names the program; the forum's About opens its window.</summary>
    <Fact>
    Public Sub HelpAndAboutMenus()
        Ui.Run(Sub()
                   NewProject("Road10")
                   Assert.Empty(Ui.BoxesShownBy(Sub() F.frm01NEW.mnuHelpT.PerformClick()))
                   Assert.Equal({"About"}, Ui.BoxesShownBy(Sub() F.frm01NEW.AboutToolStripMenuItem1.PerformClick()))
                   F.frm01NEW.AboutToolStripMenuItem2.PerformClick()
                   Assert.True(F.frmForumAbout.Visible)
                   F.frmForumAbout.Close()
               End Sub)
    End Sub

    ''' <summary>File > Open, the file dialog answered by a timer as a user types the name; waits for the read.</summary>
    Private Shared Sub OpenThroughTheDialog(ByVal projectFile As String)
        Dim t As New Timer With {.Interval = 1000}
        AddHandler t.Tick, Sub()
                               For Each dlg As Form In Application.OpenForms
                                   If dlg.Text.StartsWith("Open 3D-Move") Then
                                       t.Stop()
                                       For Each c As Control In AllControls(dlg)
                                           If TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = projectFile
                                       Next
                                       For Each c As Control In AllControls(dlg)
                                           If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = "Open" Then CType(c, Button).PerformClick()
                                       Next
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        F.frm01NEW.mnuOpen.PerformClick()
        Assert.True(Ui.PumpUntil(Function() Not F.frm01NEW.bgwOpen.IsBusy AndAlso F.frm01NEW.Enabled, 60000), "open did not finish")
    End Sub

    ''' <summary>
    ''' A complete dynamic project (load case 1, Witczak asphalt with the Poisson model on a subgrade,
    ''' two dynamic points, principal strains) saved, closed and opened: the values and screens come back.
    ''' </summary>
    <Fact>
    Public Sub SaveCloseAndOpenBringACompleteDynamicProjectBack()
        Ui.Run(Sub()
                   NewProject("Idle")
                   Dim run As String = Ui.NewProjectOnLayers("Road10", 30, {"Asphalt", "Subgrade"}, {"6", "240"})
                   GlobVar_frm09.jLNOINDICATOR = 0 : GlobVar_frm10.iASPMATINDEX = 0
                   Dim am = F.frm10AspMat
                   am.Show()
                   am.rbVMat.Checked = True
                   am.rbVMatWModel.Checked = True
                   am.txtVMatWMAG34.Text = "5" : am.txtVMatWMAG38.Text = "25" : am.txtVMatWMAG4.Text = "40" : am.txtVMatWMAG200.Text = "6"
                   am.txtVMatWMVPVbeff.Text = "11" : am.txtVMatWMVPVa.Text = "5" : am.txtVMatWMVPUw.Text = "0.08"
                   am.rbVMatWMPoissModel.Checked = True
                   am.txtVMatWMPoissModela.Text = "1.6" : am.txtVMatWMPoissModelb.Text = "-0.4"
                   am.txtVMatWMDamp.Text = "4"
                   am.txtVMatWMAsGenAnaTemp.Text = "70"
                   am.rbVMatWMAsBPACG.Checked = True
                   am.rbVMatWMAsBPACG20.Checked = True
                   am.btnOK.PerformClick()
                   GlobVar_frm09.jLNOINDICATOR = 1 : GlobVar_frm11.iUMATINDEX = 0
                   F.frm11UBMat.Show()
                   F.frm11UBMat.txtUMatE.Text = "20000" : F.frm11UBMat.txtUMatPoiss.Text = "0.4" : F.frm11UBMat.txtUMatDamp.Text = "2" : F.frm11UBMat.txtUMatUW.Text = "0.07"
                   F.frm11UBMat.btnOK.PerformClick()
                   Dim d = F.frm13ResPointsDynamic
                   d.Show()
                   d.btnResDyAdd.PerformClick()
                   d.btnResDyAdd.PerformClick()
                   d.dgResDynamicIndi(1, 0).Value = "0" : d.dgResDynamicIndi(2, 0).Value = "0"
                   d.dgResDynamicIndi(1, 1).Value = "0" : d.dgResDynamicIndi(2, 1).Value = "10.5"
                   d.btnOK.PerformClick()
                   F.frm14OUTPUT.Show()
                   F.frm14OUTPUT.chkPStrain.Checked = True
                   F.frm14OUTPUT.btnOK.PerformClick()
                   Assert.True(F.frm01NEW.btnRunAnalysis.Enabled, "project not complete")
                   F.frm01NEW.mnuSave.PerformClick()
                   F.frm01NEW.mnuClose.PerformClick()
                   Assert.Equal(0, GlobVar_frm14.iFRM14DONE)

                   ' A read error shows a message box; it is answered, and the checks below tell what was lost.
                   Dim answer As Timer = AnswerMessageBox()
                   OpenThroughTheDialog(Path.Combine(run, "Road10.3dwp"))
                   answer.Stop()
                   Assert.True(F.frm01NEW.btnRunAnalysis.Enabled, "reopened project not complete")
                   Assert.Equal(2, GlobVar_frm10.iASPMATTYPE(0))
                   Assert.Equal(-0.4, GlobVar_frm10.dASPWMMODELPOISSb(0))
                   Assert.Equal(4.0, GlobVar_frm10.dASPWMCONSTDAMP(0))
                   Assert.Equal(20000.0, GlobVar_frm11.dUMATE(0))
                   Assert.Equal(New Double() {0, 10.5}, GlobVar_frm13.dRESDYIZ)
                   Assert.Equal(1, GlobVar_frm14.iPSTRAIN)
                   F.frm01NEW.tvInput.SelectedNode = Nothing
                   F.frm01NEW.tvInput.SelectedNode = F.frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(0)
                   Assert.True(F.frm10AspMat.rbVMatWMPoissModel.Checked)
                   Assert.Equal("1.6", F.frm10AspMat.txtVMatWMPoissModela.Text)
                   Assert.Equal("-0.4", F.frm10AspMat.txtVMatWMPoissModelb.Text)
                   Assert.True(F.frm10AspMat.btnOK.Enabled)
                   F.frm10AspMat.cbtCANCEL.PerformClick()

                   ' Saved and opened again where the decimal separator is a comma, lines of joined numbers keep their fields, as does a user load row.
                   Dim keep = Threading.Thread.CurrentThread.CurrentCulture
                   Dim saved As Double() = {1.6, -0.4, 0.08, GlobVar_frm10.dVTS(0), GlobVar_frm10.dMESTARE(0)(20)}
                   Try
                       Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
                       Globalization.CultureInfo.DefaultThreadCurrentCulture = Threading.Thread.CurrentThread.CurrentCulture
                       F.frm01NEW.mnuSave.PerformClick()
                       F.frm01NEW.mnuClose.PerformClick()
                       answer = AnswerMessageBox()
                       OpenThroughTheDialog(Path.Combine(run, "Road10.3dwp"))
                       answer.Stop()
                       Assert.Equal(saved, {GlobVar_frm10.dASPWMMODELPOISSa(0), GlobVar_frm10.dASPWMMODELPOISSb(0), GlobVar_frm09.dMATUNITWEIGHT(0), GlobVar_frm10.dVTS(0), GlobVar_frm10.dMESTARE(0)(20)})
                       Assert.Equal(New Double() {0, 10.5}, GlobVar_frm13.dRESDYIZ)
                       Assert.True(FunReadOwnTxtFile.ExtractNumbersLoadtext(String.Join(vbTab, {"1", "2", CStr(0.5), "0", "0"}), New String(4) {}))
                   Finally
                       Threading.Thread.CurrentThread.CurrentCulture = keep
                       Globalization.CultureInfo.DefaultThreadCurrentCulture = Nothing
                   End Try
               End Sub)
    End Sub

    ''' <summary>
    ''' Run Analysis verifies the inputs again: a project of asphalt on a base and a subgrade whose
    ''' base material is not finished while the button is offered is sent back to the inputs.
    ''' </summary>
    <Fact>
    Public Sub RunAnalysisRefusesAnUnfinishedUnboundMaterial()
        Ui.Run(Sub()
                   NewProject("Idle")
                   Ui.NewProjectOnLayers("Road11", 30, {"Asphalt", "Base", "Subgrade"}, {"6", "10", "240"})
                   GlobVar_frm09.jLNOINDICATOR = 0 : GlobVar_frm10.iASPMATINDEX = 0
                   F.frm10AspMat.Show()
                   F.frm10AspMat.rbLMat.Checked = True
                   F.frm10AspMat.txtLMatE.Text = "500000" : F.frm10AspMat.txtLMatDamp.Text = "5"
                   F.frm10AspMat.txtLMatConstPoiss.Text = "0.35" : F.frm10AspMat.txtLMatUW.Text = "0.08"
                   F.frm10AspMat.btnOK.PerformClick()
                   For u As Integer = 0 To 1
                       GlobVar_frm09.jLNOINDICATOR = u + 1 : GlobVar_frm11.iUMATINDEX = u
                       F.frm11UBMat.Show()
                       F.frm11UBMat.txtUMatE.Text = "20000" : F.frm11UBMat.txtUMatPoiss.Text = "0.4" : F.frm11UBMat.txtUMatDamp.Text = "2" : F.frm11UBMat.txtUMatUW.Text = "0.07"
                       F.frm11UBMat.btnOK.PerformClick()
                   Next
                   Dim d = F.frm13ResPointsDynamic
                   d.Show()
                   d.btnResDyAdd.PerformClick()
                   d.dgResDynamicIndi(1, 0).Value = "0" : d.dgResDynamicIndi(2, 0).Value = "0"
                   d.btnOK.PerformClick()
                   F.frm14OUTPUT.Show()
                   F.frm14OUTPUT.btnOK.PerformClick()
                   Assert.True(F.frm01NEW.btnRunAnalysis.Enabled, "project not complete")
                   GlobVar_frm11.iFRM11DONE(0) = 0
                   Dim shown = Ui.BoxesShownBy(Sub()
                                                   F.frm01NEW.btnRunAnalysis.PerformClick()
                                                   Ui.PumpUntil(Function() Not F.frm01NEW.bgwCheck.IsBusy)
                                               End Sub)
                   Assert.Equal(1, shown.Count)
                   Assert.False(F.frm01NEW.bgwLoadMatFile.IsBusy)
                   Assert.Equal("     Run Analysis", F.frm01NEW.btnRunAnalysis.Text)
               End Sub)
    End Sub

    ''' <summary>Closes the next message box, as a user clicks its button; returns the watching timer.</summary>
    Private Shared Function AnswerMessageBox() As Timer
        Dim t As New Timer With {.Interval = 500}
        AddHandler t.Tick, Sub()
                               For Each box As Form In Application.OpenForms
                                   If box.GetType().Name = "MessageBoxForm" Then
                                       t.Stop()
                                       box.Close()
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>Leaves the window as File > New does (US units, an empty project) for the tests after.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dim thrown As String = String.Join("; ", Unexpected.Select(Function(ex) ex.Message))
        Ui.Run(Sub() NewProject("Idle"))
        Assert.True(thrown = "", "raised in the message loop: " & thrown)
    End Sub

    Private Shared Iterator Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        For Each c As Control In parent.Controls
            Yield c
            For Each d As Control In AllControls(c)
                Yield d
            Next
        Next
    End Function
End Class
