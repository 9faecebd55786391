Imports ThreeDMoveAnalysis.My

''' <summary>
''' The load cases, vehicle speed and unit converters, opened from the main window's input tree as
''' the program joins them. Load files come from the program's own writers.
''' </summary>
Public Class LoadsTests
    Implements IDisposable
    Private Shared ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "LoadsTests")

    ''' <summary>Back to the units the main window starts with, for the tests that follow.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub() Start(0))
    End Sub

    ''' <summary>Main window, unit system and a project folder for the load file.</summary>
    Private Shared Sub Start(ByVal units As Integer)
        If CGetFonts.FntFC.Families.Length = 0 Then
            GlobVar_frm01_1.sFONTSFOLDER = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Resources", "Fonts") & "/"
            CGetFonts.addFont()
        End If
        If Not MyProject.Forms.frm01NEW.Visible Then MyProject.Forms.frm01NEW.Show()
        If MyProject.Forms.frm01NEW.dgProInfo.RowCount < 15 Then MyProject.Forms.frm01NEW.dgProInfo.Rows.Add(15)
        GlobVar_frm02.iUNITS = units
        GlobVar_frm02.sFORCEUNIT = If(units = 1, "kN", "lb")
        GlobVar_frm02.sLENGTHUNIT = If(units = 1, "m", "in")
        GlobVar_frm02.sSTRESSUNIT = If(units = 1, "kPa", "psi")
        GlobVar_frm02.sSPEEDUNIT = If(units = 1, "km/h", "mph")
        ' The test host's base folder has no trailing separator, unlike the program's.
        GlobVar_frm01_1.s3DMOVEFOLDERANYSHAPE = AppDomain.CurrentDomain.BaseDirectory & "\Resources\UniformLoad\"
        Directory.CreateDirectory(Dir)
        GlobVar_frm01_1.sPROJECTFOLDER = Dir
        GlobVar_frm01_1.sPRORUNINPUTFOLDER = Dir
        GlobVar_frm01_1.sPRONAME = "t"
        Globvar_frm01.iANALYSIS = 0
        Globvar_frm01.iPROJECTDONE = 1000
        GlobVar_frm04_1.iANATYPE = 0
        GlobVar_frm04_1.dVSPEED = 0
    End Sub

    Private Shared Sub OpenNode(ByVal name As String)
        Dim tv = MyProject.Forms.frm01NEW.tvInput
        tv.SelectedNode = Nothing
        tv.SelectedNode = tv.Nodes.Find(name, True)(0)
    End Sub

    ''' <summary>Opens the load node and takes a case on frm04LoadCases.</summary>
    Private Shared Sub ChooseCase(ByVal pick As Func(Of frm04LoadCases, RadioButton))
        GlobVar_frm05.iFRM05DONE = 0 : GlobVar_frm07.iFRM07DONE = 0 : GlobVar_frm07_1.iFRM07_1DONE = 0
        GlobVar_frm07_3.iFRM07_3DONE = 0 : GlobVar_frm07_05.iFRM07_05DONE = 0 : GlobVar_frm06.iFRM06DONE = 0
        OpenNode("tvncAxleConfigContPressure")
        Dim f = MyProject.Forms.frm04LoadCases
        Assert.True(f.Visible)
        pick(f).Checked = True
        f.btnOK.PerformClick()
    End Sub

    ''' <summary>Total vertical force of a load file: the sum of Szz times the cell area.</summary>
    Private Shared Function TotalLoad(ByVal file As String) As Double
        Dim lines = IO.File.ReadAllLines(file)
        Dim sys = Array.FindIndex(lines, Function(l) l.ToUpper().Contains("SYSTEM") AndAlso Not l.ToUpper().Contains("UNIT"))
        Dim v = lines(sys + 1).Split({" "c, ","c, vbTab(0)}, StringSplitOptions.RemoveEmptyEntries)
        Dim sum As Double = 0
        For Each l In lines.Skip(Array.FindIndex(lines, Function(x) x.ToUpper().Contains("POINTS DATA BLOCK")) + 1)
            Dim p = l.Split({" "c, ","c, vbTab(0)}, StringSplitOptions.RemoveEmptyEntries)
            If p.Length >= 3 Then sum += CDbl(p(2))
        Next
        Return sum * CDbl(v(2)) * CDbl(v(3))
    End Function

    Private Shared Function LoadFile() As String
        Return Path.Combine(Dir, "Userload.3DUL")
    End Function

    <Fact>
    Public Sub PredefinedCaseOkStoresItAndReopensIt()
        Ui.Run(Sub()
                   Start(1)
                   ChooseCase(Function(f) f.rbPreLoadCase)
                   Dim f5 = MyProject.Forms.frm05PreLoadCase
                   Assert.True(f5.Visible)
                   f5.btnPreLoadCase3.PerformClick()
                   f5.btnOK.PerformClick()
                   Assert.Equal(3, GlobVar_frm05.iPRELOADCASE)
                   Assert.Equal(1, GlobVar_frm04.iLCASENO)
                   Assert.True(MyProject.Forms.frm01NEW.Enabled)
                   OpenNode("tvncAxleConfigContPressure")
                   Assert.Contains("3", MyProject.Forms.frm05PreLoadCase.lblSelLoadCase.Text)
                   MyProject.Forms.frm05PreLoadCase.btnCancel.PerformClick()
                   Assert.True(MyProject.Forms.frm01NEW.tvProInfo.Enabled)
                   Dim center = GlobVar_frm04.dLOADINGAREACENTER
                   OpenNode("tvncAxleConfigContPressure")
                   MyProject.Forms.frm05PreLoadCase.btnOK.PerformClick()
                   Assert.Equal(center, GlobVar_frm04.dLOADINGAREACENTER)
               End Sub)
    End Sub

    <Fact>
    Public Sub UniformPressureOkGivesLoadFileOfTheTireLoad()
        Ui.Run(Sub()
                   Start(1)
                   ChooseCase(Function(f) f.rbUserPreLoadCase)
                   Dim f7 = MyProject.Forms.frm07UserPreLoadCase
                   f7.txtTireLoad.Text = "40"
                   f7.txtTirePressure.Text = "700"
                   f7.txtL1.Text = "0" : f7.txtL2.Text = "0" : f7.txtS1.Text = "0"
                   f7.rbEllipse.Checked = True
                   f7.btnOK.PerformClick()
                   Assert.Equal(2, GlobVar_frm04.iLCASENO)
                   Assert.Equal("Ellipse", GlobVar_frm07.sSELUSERPRELOADGEO)
                   FunWriteLoadFile.GeneratePreUserLoad_LoadFile()
                   Assert.Equal(40, TotalLoad(LoadFile()), 0)
               End Sub)
    End Sub

    ''' <summary>The mouse resting on a text box shows its tooltip and the program goes on.</summary>
    <Fact>
    Public Sub UniformPressureTakesAHoveringMouse()
        Ui.Run(Sub()
                   Start(1)
                   ChooseCase(Function(f) f.rbUserPreLoadCase)
                   Dim f7 = MyProject.Forms.frm07UserPreLoadCase
                   Cursor.Position = f7.txtTireLoad.PointToScreen(New Drawing.Point(5, 5))
                   Ui.PumpUntil(Function() False, 300)
                   f7.btnCancel.PerformClick()
               End Sub)
    End Sub

    ''' <summary>A listed tire load reads one data file; a typed load between two listed ones
    ''' reads the two files around it.</summary>
    <Fact>
    Public Sub TireDatabaseNextAndOkReadTheDataFiles()
        Ui.Run(Sub()
                   Start(1)
                   ChooseCase(Function(f) f.rbUserLoadCaseData)
                   Dim f1 = MyProject.Forms.frm07_1Userdataload
                   f1.lbTireType.SelectedIndex = 1
                   f1.lbTireConfig.SelectedIndex = 0 : f1.lbTirePressure.SelectedIndex = 0
                   f1.lbTireConfig.SelectedIndex = -1 : f1.lbTirePressure.SelectedIndex = 1 : f1.lbSpeed.SelectedIndex = 0
                   f1.lbTireConfig.SelectedIndex = 0
                   f1.lbTirePressure.SelectedItem = f1.lbTirePressure.Items.Cast(Of String).First(Function(s) s.Contains("690"))
                   f1.lbSpeed.SelectedIndex = 0
                   f1.lbTireLoad.SelectedItem = f1.lbTireLoad.Items.Cast(Of String).First(Function(s) s.Trim().StartsWith("36"))
                   f1.btnNext.PerformClick()
                   Dim f2 = MyProject.Forms.frm07_2Userdataload
                   Assert.True(f2.Visible)
                   f2.txtL1.Text = "1" : f2.txtL2.Text = "1"
                   ' After a run (iANALYSIS 1000) no edit turns OK on.
                   Globvar_frm01.iANALYSIS = 1000
                   f2.txtS1.Text = "0" : f2.txtL1.Text = "2"
                   Assert.False(f2.btnOK.Enabled)
                   f2.txtAXLENAME.Text = "A1"
                   Assert.False(f2.btnOK.Enabled)
                   Globvar_frm01.iANALYSIS = 0
                   f2.txtL1.Text = "0" : f2.txtL2.Text = "0" : f2.txtS1.Text = "0"
                   f2.btnOK.PerformClick()
                   Assert.False(f2.Visible)
                   Assert.EndsWith("2S_P08L08S1_US.txt", GlobVar_frm07_1.sINTERFILENAMEPATH1)
                   FunWriteLoadFile.GenerateUserDataLoad_LoadFile()
                   Assert.Equal(36, TotalLoad(LoadFile()), 0)

                   OpenNode("tvncAxleConfigContPressure")
                   f1 = MyProject.Forms.frm07_1Userdataload
                   f1.chbInterLoad.Checked = True
                   f1.txtInterLoad.Text = "33"
                   f1.btnNext.PerformClick()
                   f2 = MyProject.Forms.frm07_2Userdataload
                   f2.txtL1.Text = "0" : f2.txtL2.Text = "0" : f2.txtS1.Text = "0"
                   f2.btnOK.PerformClick()
                   Assert.EndsWith("2S_P08L07S1_US.txt", GlobVar_frm07_1.sINTERFILENAMEPATH1)
                   Assert.EndsWith("2S_P08L08S1_US.txt", GlobVar_frm07_1.sINTERFILENAMEPATH2)
                   FunWriteLoadFile.GenerateUserDataLoad_LoadFile()
                   Assert.Equal(33, TotalLoad(LoadFile()), 0)

                   OpenNode("tvncAxleConfigContPressure")
                   f1 = MyProject.Forms.frm07_1Userdataload
                   f1.chbInterLoad.Checked = True
                   f1.txtInterLoad.Text = "46"
                   f1.btnNext.PerformClick()
                   f2 = MyProject.Forms.frm07_2Userdataload
                   f2.txtL1.Text = "0" : f2.txtL2.Text = "0" : f2.txtS1.Text = "0"
                   f2.btnOK.PerformClick()
                   Assert.EndsWith("2S_P08L12S1_US.txt", GlobVar_frm07_1.sINTERFILENAMEPATH2)
               End Sub)
    End Sub

    ''' <summary>The truck's steering-axle tire load comes from the braking friction calculation;
    ''' a database tire then reads the data files around it.</summary>
    <Fact>
    Public Sub TruckNextAndOkGiveTheSteeringTireLoad()
        Ui.Run(Sub()
                   Start(1)
                   GlobVar_frm07_3.Reinitialze()
                   ChooseCase(Function(f) f.rbVehicleDyna)
                   MyProject.Forms.frm07_3UserLoadVech.btnNext.PerformClick()
                   Dim f4 = MyProject.Forms.frm07_4UserLoadVech
                   Assert.True(f4.Visible)
                   Assert.InRange(GlobVar_frm07_3.dSTEERTIRELOADc, 1, 200)
                   Assert.InRange(GlobVar_frm07_3.dSTEERFBCc, 0.01, 1)
                   f4.txtTirePressure.Text = "700"
                   f4.rbCircle.Checked = True
                   f4.btnOK.PerformClick()
                   Assert.Equal(1, GlobVar_frm07_4.iFRM07_4DONE)
                   Assert.Equal(5.7, GlobVar_frm07_3.dAL1)
                   FunWriteLoadFile.GenerateTruckLoad_LoadFile()
                   Assert.Equal(GlobVar_frm07_4.dTIRELOAD, TotalLoad(LoadFile()), 0)

                   OpenNode("tvncAxleConfigContPressure")
                   MyProject.Forms.frm07_3UserLoadVech.btnNext.PerformClick()
                   f4 = MyProject.Forms.frm07_4UserLoadVech
                   f4.rbTireData.Checked = True
                   f4.lbTireType.SelectedIndex = 0
                   f4.lbTireConfig.SelectedIndex = 0
                   f4.lbTirePressure.SelectedIndex = 0
                   f4.lbSpeed.SelectedIndex = 0
                   f4.btnOK.PerformClick()
                   Assert.StartsWith("2S_P", GlobVar_frm07_4.sINTERFILENAME1)
                   FunWriteLoadFile.GenerateTruckLoad_LoadFile()
                   Assert.Equal(GlobVar_frm07_4.dTIRELOAD, TotalLoad(LoadFile()), 0)
               End Sub)
    End Sub

    ''' <summary>OK on frm07_06 writes the load file; rolling friction gives shear against the
    ''' travel, and reopening shows the vehicle again.</summary>
    <Fact>
    Public Sub NonHighwayNextAndOkWriteTheLoadFile()
        Ui.Run(Sub()
                   Start(1)
                   GlobVar_frm07_05.Reinitialze()
                   ChooseCase(Function(f) f.rbNonHighVehiLoad)
                   Dim f5 = MyProject.Forms.frm07_05nonhigh
                   f5.lbTypeVehicle.SelectedIndex = 0
                   f5.lbManufact.SelectedIndex = 0
                   f5.lbProductID.SelectedIndex = 1
                   f5.txtPayLoad.Text = "1000"
                   Assert.True(f5.btnNext.Enabled)
                   f5.btnNext.PerformClick()
                   Dim f6 = MyProject.Forms.frm07_06
                   f6.chbRollFric.Checked = True
                   f6.txtRollFric.Text = "0.3"
                   f6.btnOK.PerformClick()
                   Assert.Equal(1, GlobVar_frm07_06.iFRICTYPE)
                   Dim pts = IO.File.ReadAllLines(LoadFile()).Where(Function(l) l.Split(vbTab(0)).Length = 5).Select(Function(l) l.Split(vbTab(0)))
                   Assert.All(pts, Sub(p) Assert.Equal(-0.3 * CDbl(p(2)), CDbl(p(3)), 1))
                   Assert.InRange(TotalLoad(LoadFile()) / CDbl(f6.txtTireLoad.Text), 0.99, 1.01)

                   OpenNode("tvncAxleConfigContPressure")
                   f5 = MyProject.Forms.frm07_05nonhigh
                   Assert.Equal(1, f5.lbProductID.SelectedIndex)
                   Assert.Equal("1000", f5.txtPayLoad.Text)
                   f5.btnCancel.PerformClick()
                   OpenNode("tvncAxleConfigContPressure")
                   MyProject.Forms.frm07_05nonhigh.btnNext.PerformClick()
                   Assert.True(MyProject.Forms.frm07_06.chbRollFric.Checked)
                   MyProject.Forms.frm07_06.btnCancel.PerformClick()
                   OpenNode("tvncAxleConfigContPressure")
                   f5 = MyProject.Forms.frm07_05nonhigh
                   f5.lbTypeVehicle.SelectedIndex = 1 : f5.lbManufact.SelectedIndex = 0 : f5.lbProductID.SelectedIndex = 0
                   f5.txtLoadCenter.Text = "0.6" : f5.txtPayLoad.Text = "1"
                   f5.txtL1.Text = "0"
                   Assert.False(f5.btnNext.Enabled)
                   f5.btnCancel.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub UserPointsOkGivesTheirLoadAndHelpOpens()
        Ui.Run(Sub()
                   Start(1)
                   ChooseCase(Function(f) f.rbUserLoadCase)
                   Dim f6 = MyProject.Forms.frm06UserLoadCase
                   f6.btnHelp.PerformClick()
                   Assert.True(MyProject.Forms.UserLoadHelp.Visible)
                   MyProject.Forms.UserLoadHelp.Close()
                   f6.rbUserLoadDirect.Checked = True
                   f6.txtEleSizeDX.Text = "0.01" : f6.txtEleSizeDY.Text = "0.01"
                   f6.btnAdd.PerformClick()
                   f6.btnDelete.PerformClick()
                   Assert.False(f6.btnOK.Enabled)
                   f6.btnAdd.PerformClick()
                   f6.btnAdd.PerformClick()
                   Dim rows = {{"3", "1", "500", "0", "0"}, {"1", "2", "300", "0", "0"}}
                   For r = 0 To 1
                       For c = 0 To 4
                           f6.dgUserContactPressDist(c + 1, r).Value = rows(r, c)
                       Next
                   Next
                   f6.btnOK.PerformClick()
                   Assert.Equal(New Integer() {3, 1}, GlobVar_frm06.iPOINTX)
                   Assert.Equal(New Integer() {1, 2}, GlobVar_frm06.iPOINTY)
                   FunWriteLoadFile.GenerateUserLoad_LoadFile()
                   Assert.Equal(0.08, TotalLoad(LoadFile()), 3)
                   ' Reopened, the saved points take an edit: OK turns on, and Cancel keeps them.
                   OpenNode("tvncAxleConfigContPressure")
                   f6 = MyProject.Forms.frm06UserLoadCase
                   f6.dgUserContactPressDist(3, 0).Value = "900"
                   Assert.True(f6.btnOK.Enabled)
                   f6.btnCancel.PerformClick()
                   Assert.Equal(500.0, GlobVar_frm06.dSZZ(0))

                   ' The same points saved as a load from a file, as Open reads it back: reopened,
                   ' direct input gives an empty grid to fill.
                   Dim pts As String = Path.Combine(Dir, "points.txt")
                   IO.File.WriteAllLines(pts, {"3,1,500,0,0", "1,2,300,0,0"})
                   GlobVar_frm06.iLOADTXTTYPE = 1 : GlobVar_frm06.sLOADTXTFILE = pts
                   OpenNode("tvncAxleConfigContPressure")
                   f6 = MyProject.Forms.frm06UserLoadCase
                   Assert.True(f6.rbUserLoadBrowse.Checked)
                   IO.File.WriteAllLines(pts, {"1,3,1,500,0,0"})
                   Assert.Equal({"Error"}, Ui.BoxesShownBy(Sub() f6.btnOK.PerformClick()))
                   Assert.Equal(New Integer() {3, 1}, GlobVar_frm06.iPOINTX)
                   ' An empty file is refused the same way.
                   IO.File.WriteAllText(pts, "")
                   Assert.Equal({"Error"}, Ui.BoxesShownBy(Sub() f6.btnOK.PerformClick()))
                   Assert.Equal(New Integer() {3, 1}, GlobVar_frm06.iPOINTX)
                   f6.rbUserLoadDirect.Checked = True
                   Assert.Equal(0, f6.dgUserContactPressDist.RowCount)
                   Assert.False(f6.btnOK.Enabled)
                   f6.btnAdd.PerformClick()
                   For c = 0 To 4
                       f6.dgUserContactPressDist(c + 1, 0).Value = {"2", "2", "400", "0", "0"}(c)
                   Next
                   f6.btnOK.PerformClick()
                   Assert.Equal(0, GlobVar_frm06.iLOADTXTTYPE)
                   Assert.Equal(New Integer() {2}, GlobVar_frm06.iPOINTX)
                   ' Reopened, a path typed into the file box is the file OK reads.
                   OpenNode("tvncAxleConfigContPressure")
                   f6 = MyProject.Forms.frm06UserLoadCase
                   f6.rbUserLoadBrowse.Checked = True
                   ' Browse opens its dialog (under Mono the system folder is empty).
                   Assert.Equal({"Open Loading File "}, Ui.BoxesShownBy(Sub() f6.btnBrowse.PerformClick()))
                   pts = Path.Combine(Dir, "typed.txt")
                   IO.File.WriteAllLines(pts, {"4,1,500,0,0"})
                   f6.txtUserLoadFile.Text = pts
                   Assert.Empty(Ui.BoxesShownBy(Sub() f6.btnOK.PerformClick()))
                   Assert.Equal(New Integer() {4}, GlobVar_frm06.iPOINTX)
               End Sub)
    End Sub

    <Fact>
    Public Sub VehicleSpeedOkStoresSuspensionAndReopensIt()
        Ui.Run(Sub()
                   Start(1)
                   GlobVar_frm04_1.dVSPEED = 60
                   GlobVar_frm04_1.iANATYPE = 1
                   GlobVar_frm04.iFRMLOADFINISH = 1
                   OpenNode("tvncVSus")
                   Dim f8 = MyProject.Forms.frm08VSpeed
                   f8.cbbVSUSPENSION.SelectedIndex = 1
                   f8.cbbROADROUGH.SelectedIndex = 0
                   f8.cbbSourceData.SelectedIndex = 0
                   f8.btnOK.PerformClick()
                   Assert.Equal(1, GlobVar_frm08.iFRM8DONE)
                   Assert.Equal(1, GlobVar_frm08.iVSUSPENSIONINDEX)
                   Assert.True(GlobVar_frm08.dDLC > 0)
                   OpenNode("tvncVSus")
                   Assert.Equal(1, MyProject.Forms.frm08VSpeed.cbbVSUSPENSION.SelectedIndex)
                   MyProject.Forms.frm08VSpeed.cbtCANCEL.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub ForceConverterFromToolsMenuConvertsKilonewtons()
        Ui.Run(Sub()
                   Start(1)
                   MyProject.Forms.frm01NEW.mnuFUnitConv.PerformClick()
                   Dim fc = MyProject.Forms.frmUConvertForce
                   Assert.Equal("224.809", fc.dgUNITFORCE(3, 0).Value)
                   Assert.Equal("101.972", fc.dgUNITFORCE(4, 0).Value)
                   fc.btOK.PerformClick()
               End Sub)
    End Sub

    ''' <summary>US units: the same tire load in lb and pressure in psi gives a file in lb.</summary>
    <Fact>
    Public Sub UniformPressureInUsUnitsWritesPoundsAndInches()
        Ui.Run(Sub()
                   Start(0)
                   ChooseCase(Function(f) f.rbUserPreLoadCase)
                   Dim f7 = MyProject.Forms.frm07UserPreLoadCase
                   f7.txtTireLoad.Text = "9000"
                   f7.txtTirePressure.Text = "100"
                   f7.txtL1.Text = "0" : f7.txtL2.Text = "0" : f7.txtS1.Text = "0"
                   f7.rbRectangle.Checked = True
                   f7.txtRectAspRatio.Text = "0.6"
                   f7.btnOK.PerformClick()
                   FunWriteLoadFile.GeneratePreUserLoad_LoadFile()
                   Assert.Contains("5" & vbTab & "5", IO.File.ReadAllText(LoadFile()))
                   Assert.Equal(9000, TotalLoad(LoadFile()), 0)
               End Sub)
    End Sub
End Class
