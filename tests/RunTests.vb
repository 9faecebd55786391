Imports ThreeDMoveAnalysis.My

''' <summary>
''' Run Analysis (static and dynamic) and Stop Analysis through the main window's buttons, on a small
''' project made through the program's own forms; the result readers on a made engine output.
''' </summary>
Public Class RunTests
    Implements IDisposable
    ''' <summary>Exceptions the forms raise while a message is handled (the program's exception dialog).</summary>
    Private Shared ReadOnly Errors As New List(Of String)
    Private Shared Listening As Boolean

    ''' <summary>
    ''' A new project (Ui.NewProject) with predefined load case 1, Asphalt 6 in (linear, 500000 psi) on
    ''' Subgrade 240 in (20000 psi, or its modulus from a given CBR), two response points under the load,
    ''' static or dynamic at 30 mph.
    ''' </summary>
    Private Shared Function NewProject(ByVal name As String, ByVal dynamic As Boolean, Optional ByVal cbr As String = "") As String
        Dim forms = MyProject.Forms
        If Not Listening Then
            AddHandler System.Windows.Forms.Application.ThreadException, Sub(s, e) Errors.Add(e.Exception.ToString())
            Listening = True
        End If
        Dim pro As String = Ui.NewProjectOnLayers(name, If(dynamic, 30, 0), {"Asphalt", "Subgrade"}, {"6", "240"})

        GlobVar_frm09.jLNOINDICATOR = 0
        GlobVar_frm10.iASPMATINDEX = 0
        Dim am = forms.frm10AspMat
        am.Show()
        am.rbLMat.Checked = True
        am.txtLMatE.Text = "500000"
        am.txtLMatDamp.Text = "5"
        am.txtLMatConstPoiss.Text = "0.35"
        am.txtLMatUW.Text = "0.08"
        am.btnOK.PerformClick()
        GlobVar_frm09.jLNOINDICATOR = 1
        GlobVar_frm11.iUMATINDEX = 0
        Dim u = forms.frm11UBMat
        u.Show()
        If cbr = "" Then
            u.txtUMatE.Text = "20000"
        Else
            u.rbUMatCBR.Checked = True
            u.txtUMatCBR.Text = cbr
        End If
        u.txtUMatPoiss.Text = "0.4"
        u.txtUMatDamp.Text = "2"
        u.txtUMatUW.Text = "0.07"
        u.btnOK.PerformClick()

        Dim x As String = CStr(GlobVar_frm04.dLOADINGAREACENTER)
        If dynamic Then
            Dim d = forms.frm13ResPointsDynamic
            d.Show()
            d.btnResDyAdd.PerformClick()
            d.btnResDyAdd.PerformClick()
            d.dgResDynamicIndi(1, 0).Value = "0" : d.dgResDynamicIndi(2, 0).Value = "0"
            d.dgResDynamicIndi(1, 1).Value = "0" : d.dgResDynamicIndi(2, 1).Value = "10"
            d.btnOK.PerformClick()
        Else
            Dim s = forms.frm12ResPointsStatic
            s.Show()
            s.btnResStaAdd.PerformClick()
            s.btnResStaAdd.PerformClick()
            s.dgResStaticIndi(1, 0).Value = x : s.dgResStaticIndi(2, 0).Value = "0" : s.dgResStaticIndi(3, 0).Value = "0"
            s.dgResStaticIndi(1, 1).Value = x : s.dgResStaticIndi(2, 1).Value = "0" : s.dgResStaticIndi(3, 1).Value = "10"
            s.btnOK.PerformClick()
        End If
        forms.frm14OUTPUT.Show()
        forms.frm14OUTPUT.btnOK.PerformClick()
        Assert.True(forms.frm01NEW.btnRunAnalysis.Enabled AndAlso forms.frm01NEW.btnRunAnalysis.Visible, "Run Analysis not offered " & String.Join(",", New Integer() {GlobVar_frm13.iFRM13DONE, GlobVar_frm14.iFRM14DONE, GlobVar_frm05.iFRM05DONE, GlobVar_frm08.iFRM8DONE, GlobVar_frm10.iFRM10DONE(0), GlobVar_frm11.iFRM11DONE(0), GlobVar_frm09.iFRM09DONE, Globvar_frm01.iPROJECTDONE, GlobVar_frm03.iFRM03DONE}) & MyProject.Forms.frm13ResPointsDynamic.btnOK.Enabled & String.Join(vbLf, Errors))
        Errors.Clear()
        Return pro
    End Function

    ''' <summary>New Run / Modify Inputs: a finished run locks the input dialogs until it is pressed.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
                   Dim f = MyProject.Forms.frm01NEW
                   If f.btnRunAnalysis.Text.Contains("New Run") Then f.btnRunAnalysis.PerformClick()
               End Sub)
    End Sub

    Private Shared Sub RunAndWait()
        Dim f = MyProject.Forms.frm01NEW
        f.btnRunAnalysis.PerformClick()
        Assert.True(Ui.PumpUntil(Function() f.btnRunAnalysis.Text.Contains("New Run") AndAlso Not f.bgwWriteStaticXLsOut.IsBusy AndAlso Not f.bgwWriteDyxlsStress.IsBusy, 120000),
                    "the run did not finish: " & String.Join(vbLf, Errors))
        Assert.Empty(Errors)
        Assert.True(f.tvResults.Enabled)
    End Sub

    <Fact>
    Public Sub StaticRunWritesTheInputsRunsTheEngineAndReadsItsResults()
        Ui.Run(Sub()
                   Dim pro As String = NewProject("RunS", False)
                   RunAndWait()
                   For Each f As String In {"InputFiles/RunS.3dtd", "InputFiles/RunS.ANA", "InputFiles/RunS_InputSummary.xls", "OutputFiles/RunS_Output.txt", "OutputFiles/RunS_Output.xls"}
                       Assert.True(File.Exists(Path.Combine(pro, f)), f)
                   Next
                   ' Two points, the surface one deflecting more under the load than the one 10 in down.
                   Assert.Equal(2, StaticResponseVar.Noofpoints)
                   Assert.InRange(CDbl(StaticResponseVar.sdz(0)), CDbl(StaticResponseVar.sdz(1)) * 1.01, 1)
                   Assert.True(CDbl(StaticResponseVar.sSzz(0)) < 0)
                   ' The summary's layer sheet: the modulus the project gave in the row of its label and unit.
                   Dim summary As New NPOI.HSSF.UserModel.HSSFWorkbook(File.OpenRead(Path.Combine(pro, "InputFiles/RunS_InputSummary.xls")))
                   Assert.Equal({"Young Modulus (E)", "=", "500000", "psi"}, summary.GetSheet("Layer1-Linear Mat").GetRow(9).Cells.Select(Function(c) c.ToString()).Where(Function(t) t <> ""))
                   ' The output workbook (SpreadsheetML): on each of its five sheets, each point's row holds its number and the engine's three values.
                   Dim ss As Xml.Linq.XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
                   Dim sheets = Xml.Linq.XDocument.Load(Path.Combine(pro, "OutputFiles/RunS_Output.xls")).Descendants(ss + "Worksheet").ToArray()
                   Dim want()() As String = {StaticResponseVar.sSxx, StaticResponseVar.sSyy, StaticResponseVar.sSzz, StaticResponseVar.sTxy, StaticResponseVar.sTxz, StaticResponseVar.sTyz,
                                             StaticResponseVar.sexx, StaticResponseVar.seyy, StaticResponseVar.sezz, StaticResponseVar.sgxy, StaticResponseVar.sgxz, StaticResponseVar.sgyz,
                                             StaticResponseVar.sdx, StaticResponseVar.sdy, StaticResponseVar.sdz}
                   For p As Integer = 0 To 1
                       For s As Integer = 0 To 4
                           Dim v = sheets(s).Descendants(ss + "Row").ElementAt(4 + p).Descendants(ss + "Data").Select(Function(d) CDbl(d.Value)).ToArray()
                           Assert.Equal({p + 1, CDbl(want(3 * s)(p)), CDbl(want(3 * s + 1)(p)), CDbl(want(3 * s + 2)(p))}, {v(0), v(4), v(5), v(6)})
                       Next
                   Next
               End Sub)
    End Sub

    ''' <summary>
    ''' The input summary's material sheets show each input in the row of its label: a subgrade by CBR
    ''' (through a run), a Witczak mix with ratios at eight frequencies and conventional binder tests;
    ''' so does the non-highway load sheet's friction.
    ''' </summary>
    <Fact>
    Public Sub InputSummaryMaterialSheetsShowEachInputInItsRow()
        Ui.Run(Sub()
                   Dim pro As String = NewProject("RunM", False, "10")
                   RunAndWait()
                   Dim summary As New NPOI.HSSF.UserModel.HSSFWorkbook(File.OpenRead(Path.Combine(pro, "InputFiles/RunM_InputSummary.xls")))
                   Dim ub = summary.GetSheet("Layer2-UnboundMat")
                   Assert.Equal({"CBR", "=", "10"}, Texts(ub.GetRow(10)))
                   Assert.Equal({"Young's Modulus", "=", CStr(GlobVar_frm11.dUMATE(0)), "psi"}, Texts(ub.GetRow(11)))

                   ' The asphalt material as frm10AspMat's OK stores a Witczak mix and a tested mix.
                   Dim fr() As Double = {0.1, 0.5, 1, 2, 5, 10, 20, 25}
                   Dim nu() As Double = {0.45, 0.44, 0.43, 0.42, 0.41, 0.4, 0.39, 0.38}
                   GlobVar_frm10.iASPWMPOISSTYPE(0) = 2
                   GlobVar_frm10.dASPWMFREQFREQ(0) = fr
                   GlobVar_frm10.dASPWMFREQPOISS(0) = nu
                   GlobVar_frm10.dASPWMCONVBTSPT(0) = 120 : GlobVar_frm10.dASPWMCONVBTSPBP(0) = 13000
                   GlobVar_frm10.dASPWMCONVBTPT(0) = 77 : GlobVar_frm10.dASPWMCONVBTPBP(0) = 60
                   GlobVar_frm10.dASPDTCONVBTSPT(0) = 125 : GlobVar_frm10.dASPDTCONVBTSPBP(0) = 13000
                   GlobVar_frm10.dASPDTCONVBTPT(0) = 77 : GlobVar_frm10.dASPDTCONVBTPBP(0) = 65
                   Dim wm = SummaryBook(pro, Sub(w)
                                                 w.WriteXLNP_VMatWitPropInfo(1, 1)
                                                 w.WriteXLNP_VMatWMCBTInfo(1, 1)
                                             End Sub)
                   Dim wit = wm.GetSheet("Layer1-AspMat-Wit")
                   Dim cs = Function(l As String, v As IEnumerable(Of Double)) {l}.Concat(v.Select(Function(x) CStr(x))).ToArray()
                   Assert.Equal(cs("Frequency (Hz)", fr.Take(6)), Texts(wit.GetRow(20)))
                   Assert.Equal(cs("Poisson's ratio", nu.Take(6)), Texts(wit.GetRow(21)))
                   Assert.Equal(cs("Frequency (Hz)", fr.Skip(6)), Texts(wit.GetRow(23)))
                   Assert.Equal(cs("Poisson's ratio", nu.Skip(6)), Texts(wit.GetRow(24)))
                   Assert.Equal({"Penetration", "77", "60"}, Texts(wm.GetSheet("Layer1-AspMat-AVTS").GetRow(19)))
                   Dim dt = SummaryBook(pro, Sub(w) w.WriteXLNP_VMatDTCBTInfo(1, 1))
                   Assert.Equal({"Penetration", "77", "65"}, Texts(dt.GetSheet("Layer1-AspMat-AVTS").GetRow(19)))
                   ' A conventional AC grade keeps each row's label and colon beside its value.
                   GlobVar_frm10.sCONVBG(0) = "AC-20"
                   Dim acg = SummaryBook(pro, Sub(w) w.WriteXLNP_VMatDTACGInfo(1, 1)).GetSheet("Layer1-AspMat-AVTS")
                   Assert.Equal({"Type of Material ", ":", "Viscoelastic Material - Dynamic Modulus"}, Texts(acg.GetRow(3)))
                   Assert.Equal({"Grade", ":", "AC-20"}, Texts(acg.GetRow(12)))
                   ' A non-highway end dump truck and forklift with rolling friction (type 1, as frm07_06's OK stores it).
                   GlobVar_frm07_06.iFRICTYPE = 1 : GlobVar_frm07_06.dFRIC = 0.3
                   For t As Integer = 0 To 1
                       GlobVar_frm07_05.iVEHICLETYPEINDEX = t
                       Dim nh = SummaryBook(pro, Sub(w) w.WriteXLNP_NonHighLoadcaseInfo()).GetSheet("NonHighLoadInfo")
                       Assert.Equal({"Rolling Friction", "=", "0.3"}, Texts(nh.GetRow(34)))
                       Assert.StartsWith("Rol", Texts(nh.GetRow(44))(0))
                       ' The circle's picture beside its section (column 21, row 37), not over the vehicle's dimensions at row 9.
                       Assert.Contains("21,37", CType(nh.DrawingPatriarch, NPOI.HSSF.UserModel.HSSFPatriarch).Children.Select(Function(p) CType(p.Anchor, NPOI.HSSF.UserModel.HSSFClientAnchor)).Select(Function(a) a.Col1 & "," & a.Row1))
                   Next
               End Sub)
    End Sub

    ''' <summary>
    ''' The static and dynamic data-array sheets with five arrays, the fifth in a second block: each array under its own
    ''' heading, its start point in its own labelled row and its end point under its own heading; each block's diagram in it.
    ''' </summary>
    <Fact>
    Public Sub InputSummaryDataArraySheetsShowEachArrayInItsRows()
        Ui.Run(Sub()
                   Dim pro As String = Ui.NewProject("RunA")
                   GlobVar_frm12.iRESSTATICNOOFARRAY = 5
                   GlobVar_frm12.dRESSTATICDYMIN = {1, 2, 0, 0, 0} : GlobVar_frm12.dRESSTATICDZMIN = {5, 6, 0, 0, 0}
                   GlobVar_frm12.dRESSTATICDYMAX = {3, 4, 0, 0, 0} : GlobVar_frm12.dRESSTATICDZMAX = {7, 8, 0, 0, 0} : GlobVar_frm12.dRESSTATICDXOFF = {9, 10, 0, 0, 0}
                   GlobVar_frm13.iNOOFARRAY = 5
                   GlobVar_frm13.dRESDYDYMIN = {1, 2, 0, 0, 0} : GlobVar_frm13.dRESDYDZMIN = {5, 6, 0, 0, 0}
                   GlobVar_frm13.dRESDYDYMAX = {3, 4, 0, 0, 0} : GlobVar_frm13.dRESDYDZMAX = {7, 8, 0, 0, 0}
                   Dim wb = SummaryBook(pro, Sub(w)
                                                 w.WriteXLNP_ResStaticDArray()
                                                 w.WriteXLNP_ResDYDArray()
                                             End Sub)
                   For Each name As String In {"Response- Static DArray", "Response- Dynamic DArray"}
                       Dim sh = wb.GetSheet(name)
                       For a As Integer = 0 To 1
                           Dim r As Integer = 10 * a
                           Assert.Equal({"Response Data Array No " & (a + 1)}, Texts(sh.GetRow(6 + r)))
                           Assert.Equal({" Location of Data Array"}, Texts(sh.GetRow(7 + r)))
                           Assert.Equal({"Global Coor of the Local Origin O'"}, Texts(sh.GetRow(8 + r)))
                           Assert.Equal({"Ymin", "=", CStr(1 + a), "in", "Zmin", "=", CStr(5 + a), "in"}, Texts(sh.GetRow(9 + r)))
                           Assert.Equal({"Global Coordinate of the End Point of Response Data Array"}, Texts(sh.GetRow(11 + r)))
                           Assert.Equal({"Ymax", "=", CStr(3 + a), "in", "Zmax", "=", CStr(7 + a), "in"}, Texts(sh.GetRow(12 + r)))
                       Next
                       ' The fifth array starts a second block 47 rows down, its diagram with it.
                       Assert.Equal({9, 56}, CType(sh.DrawingPatriarch, NPOI.HSSF.UserModel.HSSFPatriarch).Children.Select(Function(p) CType(p.Anchor, NPOI.HSSF.UserModel.HSSFClientAnchor).Row1))
                   Next
               End Sub)
    End Sub

    ''' <summary>
    ''' The summary styles only the cells it writes: a truck's rectangle labels (right-aligned) and the
    ''' conventional binder table (bold headings, plain test names) leave the workbook's default style,
    ''' which every blank cell shows, as it is.
    ''' </summary>
    <Fact>
    Public Sub InputSummaryStylesOnlyTheCellsItWrites()
        Ui.Run(Sub()
                   Dim pro As String = NewProject("RunY", False)
                   Dim forms = MyProject.Forms
                   forms.frm04LoadCases.Show()
                   forms.frm04LoadCases.rbVehicleDyna.Checked = True
                   forms.frm04LoadCases.btnOK.PerformClick()
                   forms.frm07_3UserLoadVech.btnNext.PerformClick()
                   Dim f4 = forms.frm07_4UserLoadVech
                   f4.txtTirePressure.Text = "100"
                   f4.rbRectangle.Checked = True
                   f4.txtRectAspRatio.Text = "0.6"
                   f4.btnOK.PerformClick()
                   Dim wb = SummaryBook(pro, Sub(w)
                                                 w.WriteXLNP_TruckLoadcaseInfo()
                                                 w.WriteXLNP_VMatDTCBTInfo(1, 1)
                                             End Sub)
                   Dim truck = wb.GetSheet("Vehicle Dynamic Load")
                   Dim avts = wb.GetSheet("Layer1-AspMat-AVTS")
                   Assert.Equal({"a", "=", "11.93", "in"}, Texts(truck.GetRow(40)))
                   Assert.Equal(NPOI.SS.UserModel.HorizontalAlignment.Right, truck.GetRow(40).GetCell(1).CellStyle.Alignment)
                   ' The truck's picture stays at row 5; the rectangle's sits beside its section from row 37.
                   Assert.Equal({"2,5", "21,37"}, CType(truck.DrawingPatriarch, NPOI.HSSF.UserModel.HSSFPatriarch).Children.Select(Function(p) CType(p.Anchor, NPOI.HSSF.UserModel.HSSFClientAnchor)).Select(Function(a) a.Col1 & "," & a.Row1))
                   For Each sh In {truck, avts}
                       Assert.Equal(NPOI.SS.UserModel.HorizontalAlignment.General, sh.GetRow(45).GetCell(40).CellStyle.Alignment)
                   Next
                   Dim weight = Function(r As Integer, c As Integer) CInt(avts.GetRow(r).GetCell(c).CellStyle.GetFont(wb).Boldweight)
                   Assert.Equal({700, 700, 700}, {weight(13, 2), weight(13, 11), weight(13, 20)})
                   Assert.All(Enumerable.Range(15, 7), Sub(r) Assert.InRange(weight(r, 2), 0, 400))
               End Sub)
    End Sub

    ''' <summary>A workbook of the input summary's writer holding the sheets that write makes.</summary>
    Private Shared Function SummaryBook(ByVal pro As String, ByVal write As Action(Of FunWriteXlNPOIInput)) As NPOI.HSSF.UserModel.HSSFWorkbook
        Dim xl As String = Path.Combine(pro, "InputFiles/Sheets.xls")
        Dim w As New FunWriteXlNPOIInput
        w.InitializeWorkbook(xl)
        write(w)
        w.writefile()
        Return New NPOI.HSSF.UserModel.HSSFWorkbook(File.OpenRead(xl))
    End Function

    ''' <summary>The texts a summary row shows, its blank cells left out.</summary>
    Private Shared Function Texts(ByVal r As NPOI.SS.UserModel.IRow) As String()
        Return r.Cells.Select(Function(c) c.ToString()).Where(Function(t) t <> "").ToArray()
    End Function

    <Fact>
    Public Sub DynamicRunWritesTheTimeHistoriesAndTheirWorkbooks()
        Ui.Run(Sub()
                   Dim pro As String = NewProject("RunD", True)
                   RunAndWait()
                   For Each s As String In {"Acc", "Vel", "NStress", "SStress", "NStrain", "SStrain", "Disp"}
                       Assert.True(File.Exists(Path.Combine(pro, "OutputFiles/RunD_" & s & ".txt")), s)
                   Next
                   For Each s As String In {"Stress", "Strain", "AccVel", "Disp"}
                       Assert.True(File.Exists(Path.Combine(pro, "OutputFiles/RunD_" & s & ".xls")), s)
                   Next
                   Assert.Equal(2, DynamicResponseVar.iNoofPoints)
                   ' The deflection under the passing load peaks mid-history.
                   Dim nt As Integer = DynamicResponseVar.iNoofTime
                   Dim dz = Enumerable.Range(0, nt).Select(Function(t) CDbl(DynamicResponseVar.sDz(0, t))).ToArray()
                   Assert.Equal(dz.Max(), dz(nt \ 2), 6)
               End Sub)
    End Sub

    ''' <summary>The results tree opens the summary sheet, the text output and the workbook in the host stand-ins.</summary>
    <Fact>
    Public Sub ViewResultsOpensTheSummarySheetTheTextAndTheWorkbook()
        Ui.Run(Sub()
                   NewProject("RunV", False)
                   RunAndWait()
                   Dim tv = MyProject.Forms.frm01NEW.tvResults
                   For Each node As String In {"tvncProSiteInfoS", "TextMode", "XlMode"}
                       Dim n = tv.Nodes.Find(node, True)(0)
                       Assert.Empty(Ui.BoxesShownBy(Sub() tv.SelectedNode = n))
                   Next
               End Sub)
    End Sub

    ''' <summary>
    ''' A Witczak asphalt with a frequency-dependent Poisson's ratio: the project file that the run's
    ''' project-file step writes, which a run stopped after that step leaves, lists its Poisson and damping files.
    ''' </summary>
    <Fact>
    Public Sub ARunsProjectFileListsAWitczakLayersPoissonAndDampingFiles()
        Ui.Run(Sub()
                   NewProject("RunW", True)
                   GlobVar_frm09.jLNOINDICATOR = 0
                   GlobVar_frm10.iASPMATINDEX = 0
                   Dim am = MyProject.Forms.frm10AspMat
                   am.Show()
                   am.rbVMat.Checked = True
                   am.rbVMatWModel.Checked = True
                   am.txtVMatWMAG34.Text = "5" : am.txtVMatWMAG38.Text = "25" : am.txtVMatWMAG4.Text = "40" : am.txtVMatWMAG200.Text = "6"
                   am.txtVMatWMVPVbeff.Text = "11" : am.txtVMatWMVPVa.Text = "5" : am.txtVMatWMVPUw.Text = "0.08"
                   am.rbVmatWMFreqPoiss.Checked = True
                   For c As Integer = 1 To 3
                       am.dgWMFreqPoiss(c, 0).Value = {"1", "10", "25"}(c - 1)
                       am.dgWMFreqPoiss(c, 1).Value = {"0.35", "0.3", "0.25"}(c - 1)
                   Next
                   am.txtVMatWMDamp.Text = "4"
                   am.txtVMatWMAsGenAnaTemp.Text = "70"
                   am.rbVMatWMAsBPACG.Checked = True
                   am.rbVMatWMAsBPACG20.Checked = True
                   Assert.True(am.btnOK.Enabled, "Witczak material not complete")
                   am.btnOK.PerformClick()
                   Assert.Equal(2, GlobVar_frm10.iASPWMPOISSTYPE(0))
                   Dim f = MyProject.Forms.frm01NEW
                   Dim written() As String = {}
                   Dim keep As System.ComponentModel.DoWorkEventHandler = Sub(s, e) written = File.ReadAllLines(GlobVar_frm01_1.sPROOWNFILENAMEPATH)
                   AddHandler f.bgw3DMoveWin.DoWork, keep
                   Try
                       RunAndWait()
                   Finally
                       RemoveHandler f.bgw3DMoveWin.DoWork, keep
                   End Try
                   Assert.Contains("RunW_AspVMatWFPoiss1.3de", written)
                   Assert.Contains("RunW_AspVMatWCDamp1.3de", written)
               End Sub)
    End Sub

    ''' <summary>Answers the next message box with the button whose text is answer.</summary>
    Private Shared Sub Answer(ByVal answer As String)
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In System.Windows.Forms.Application.OpenForms
                                   For Each b As Button In f.Controls.OfType(Of Button)()
                                       If f.GetType().Name.Contains("MessageBox") AndAlso b.Text.Replace("&", "") = answer Then
                                           t.Stop()
                                           b.PerformClick()
                                           Return
                                       End If
                                   Next
                               Next
                           End Sub
        t.Start()
    End Sub

    <Fact>
    Public Sub StopAnalysisDuringARunLeavesNoResultsAndOffersRunAgain()
        Ui.Run(Sub()
                   Dim pro As String = NewProject("RunC", True)
                   Dim f = MyProject.Forms.frm01NEW
                   f.btnRunAnalysis.PerformClick()
                   Assert.True(Ui.PumpUntil(Function() f.btnCancelAnalysis.Visible), "no Stop Analysis")
                   Answer("Yes")
                   f.btnCancelAnalysis.PerformClick()
                   Assert.True(Ui.PumpUntil(Function() f.btnRunAnalysis.Text = "     Run Analysis" AndAlso Not f.btnCancelAnalysis.Visible AndAlso
                                                       Not (f.bgwCheck.IsBusy OrElse f.bgwLoadMatFile.IsBusy OrElse f.bgw3DMovetxtFile.IsBusy OrElse f.bgw3DMoveWin.IsBusy OrElse
                                                            f.bgwExcelInput.IsBusy OrElse f.bgwRun3DMove.IsBusy OrElse f.bgwWriteDyxlsStress.IsBusy), 60000), "not stopped")
                   Assert.Empty(Errors)
                   Assert.Equal(0, Globvar_frm01.iCANCELBG)
                   Assert.Empty(Directory.GetFiles(Path.Combine(pro, "OutputFiles")))
                   Assert.False(f.tvResults.Enabled)
                   ' Started again, the stopped project runs to the end.
                   RunAndWait()
                   Assert.True(File.Exists(Path.Combine(pro, "OutputFiles/RunC_Disp.txt")))
               End Sub)
    End Sub

    ''' <summary>Lines 0-22 free, then per point its number, dx dy dz, six strains, six stresses.</summary>
    <Fact>
    Public Sub ReadersTakeEachPointsValuesFromAMadeEngineOutput()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "RunRead" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim out As New List(Of String)(Enumerable.Repeat("", 23))
        For p As Integer = 1 To 2
            out.AddRange({"  " & p, " .1000" & p & "E-02 .2000" & p & "E-02 .3000" & p & "E-02",
                          " .1E-03 .2E-03 .3E-03 .4E-03 .5E-03 .6E-0" & p, "-.1E+02 -.2E+02 -.3E+0" & p & " .4E+01 .5E+01 .6E+01", ""})
        Next
        File.WriteAllLines(Path.Combine(dir, "S_Output.txt"), out)
        Dim rs As New FunReadStaticResponse
        rs.SetNoofPoints(2)
        rs.ReDefineVar()
        rs.ReadStaticOutFile(Path.Combine(dir, "S_Output.txt"))
        rs.ExtractStaticResponse()
        rs.SetRespnseVar()
        Assert.Equal({"1", "2"}, StaticResponseVar.sPointNo.Take(2))
        Assert.Equal(0.0030002, CDbl(StaticResponseVar.sdz(1)), 9)
        Assert.Equal(-30.0, CDbl(StaticResponseVar.sSzz(1)), 9)
        Assert.Equal(0.06, CDbl(StaticResponseVar.sgyz(0)), 9)

        ' Dynamic: point k at line 23 + k * (NT + 18), layer at +2, "(y, z)" at +4, rows from +12.
        For Each q As String In {"Acc", "Vel", "NStress", "SStress", "NStrain", "SStrain", "Disp"}
            Dim d As New List(Of String)(Enumerable.Repeat("", 23))
            For p As Integer = 1 To 2
                d.AddRange({"  Point " & p, "", "  Layer " & p, "", "  (Y, Z) ( .00000E+00, .1000" & p & "E+01)", "", "", "", "", "", "", ""})
                d.Add(" .00000E+00 .1000" & p & "E+01 .20000E+01 .30000E+01")
                d.Add(" .10000E+00 .4000" & p & "E+01 .50000E+01 .60000E+01")
                If p = 1 Then d.AddRange(Enumerable.Repeat("", 6))
            Next
            File.WriteAllLines(Path.Combine(dir, "D_" & q & ".txt"), d)
        Next
        FunReadDynamicResponse.ReadResponse_Dynamic(2, dir, "D")
        Assert.Equal(2, DynamicResponseVar.iNoofTime)
        Assert.Equal({"1", "2"}, DynamicResponseVar.sLayerNo)
        Assert.Equal(1.0002, CDbl(DynamicResponseVar.sZ(1)), 9)
        Assert.Equal(4.0002, CDbl(DynamicResponseVar.sDx(1, 1)), 9)
        Assert.Equal(6.0, CDbl(DynamicResponseVar.sAz(0, 1)), 9)
        Assert.Equal(0.1, CDbl(DynamicResponseVar.sTime(1)), 9)
    End Sub

    ''' <summary>The static workbook, written in the output step's order from a made engine output with a plain 0 and one-digit values.</summary>
    <Fact>
    Public Sub StaticWorkbookTakesAPlainZeroAndOneDigitValues()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "RunZero" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim out As New List(Of String)(Enumerable.Repeat("", 23))
        out.AddRange({"  1", " 0 .1E-03 -.5", " .12345E-03 0 -.2 .3E-04 0 0", "-.1E+02 0 -.3E+01 .4E+01 .5 .6E+01"})
        File.WriteAllLines(Path.Combine(dir, "Z_Output.txt"), out)
        Dim rs As New FunReadStaticResponse
        rs.SetNoofPoints(1)
        rs.ReDefineVar()
        rs.SetPointXYZ({5.0}, {0.0}, {0.0})
        rs.ReadStaticOutFile(Path.Combine(dir, "Z_Output.txt"))
        rs.ExtractStaticResponse()
        rs.SetRespnseVar()
        Dim ws As New FunWriteXMLStaticOut
        ws.GetNooPoints(1)
        ws.ReDefineVar()
        ws.GetGenVar(0, dir, "Z")
        ws.GetStressResponse(StaticResponseVar.sSxx, StaticResponseVar.sSyy, StaticResponseVar.sSzz, StaticResponseVar.sTxy, StaticResponseVar.sTxz, StaticResponseVar.sTyz)
        ws.GetStrainResponse(StaticResponseVar.sexx, StaticResponseVar.seyy, StaticResponseVar.sezz, StaticResponseVar.sgxy, StaticResponseVar.sgxz, StaticResponseVar.sgyz)
        ws.GetDispResponse(StaticResponseVar.sdx, StaticResponseVar.sdy, StaticResponseVar.sdz)
        ws.GetPoints(StaticResponseVar.x, StaticResponseVar.y, StaticResponseVar.z)
        ws.GetOtherVar(StaticResponseVar.sPointNo)
        ws.GenerateNstress()
        ws.GenerateSstress()
        ws.GenerateNstrain()
        ws.GenerateSstrain()
        ws.GenerateDisp()
        ws.SaveXlsFile()
        Dim ss As Xml.Linq.XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
        Dim sheets = Xml.Linq.XDocument.Load(Path.Combine(dir, "Z_Output.xls")).Descendants(ss + "Worksheet").ToArray()
        Dim want()() As Double = {New Double() {-10, 0, -3}, New Double() {4, 0.5, 6}, New Double() {0.00012345, 0, -0.2}, New Double() {0.00003, 0, 0}, New Double() {0, 0.0001, -0.5}}
        For s As Integer = 0 To 4
            Dim v = sheets(s).Descendants(ss + "Row").ElementAt(4).Descendants(ss + "Data").Select(Function(d) CDbl(d.Value)).ToArray()
            Assert.Equal(want(s), {v(4), v(5), v(6)})
        Next
        ' The dynamic run's writer takes the engine's numbers in the same form.
        Dim dyn As New FunWriteXMLDynamicOutput
        Assert.Equal({"0.", "-0.5", "0.1E-03"}, {"0", "-.5", ".1E-03"}.Select(Function(t) dyn.ScientificNumber(5, t)))
    End Sub

    ''' <summary>The static workbook written under a culture whose decimal separator is a comma: each Number cell holds its number.</summary>
    <Fact>
    Public Sub StaticWorkbookUnderACommaCultureHoldsNumbers()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "RunComma" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim v = Function() New String() {"-.25E+01"}
        Dim ws As New FunWriteXMLStaticOut
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            ws.GetNooPoints(1)
            ws.ReDefineVar()
            ws.GetGenVar(0, dir, "C")
            ws.GetStressResponse(v(), v(), v(), v(), v(), v())
            ws.GetStrainResponse(v(), v(), v(), v(), v(), v())
            ws.GetDispResponse(v(), v(), v())
            ws.GetPoints({5.5}, {0.0}, {2.5})
            ws.GetOtherVar({"1"})
            ws.GenerateNstress()
            ws.GenerateSstress()
            ws.GenerateNstrain()
            ws.GenerateSstrain()
            ws.GenerateDisp()
            ws.SaveXlsFile()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Dim ss As Xml.Linq.XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
        For Each sheet In Xml.Linq.XDocument.Load(Path.Combine(dir, "C_Output.xls")).Descendants(ss + "Worksheet")
            Dim row = sheet.Descendants(ss + "Row").ElementAt(4).Descendants(ss + "Data").Select(Function(d) Double.Parse(d.Value, Globalization.CultureInfo.InvariantCulture))
            Assert.Equal({1, 5.5, 0, 2.5, -2.5, -2.5, -2.5}, row)
        Next
    End Sub

    ''' <summary>
    ''' The NPOI static workbook of 120 points: on each sheet every point in its own row, 43 to a
    ''' 47-row page under the page's header, with its values as given; the plain cells keep the
    ''' workbook's plain style while the title and the data take their own.
    ''' </summary>
    <Fact>
    Public Sub StaticNpoiWorkbookKeepsEachPointInItsRowAndEachStyleOnItsCell()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "RunNpoi" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Const n As Integer = 120
        Dim v = Function(t As String) Enumerable.Repeat(t, n).ToArray()
        Dim w As New FunWriteXLNPOI_StaticOutput
        w.GetNooPoints(n)
        w.ReDefineVar()
        w.GetGenVar(0, dir, "N")
        w.GetStressResponse(v("-.25000E+01"), v("0"), v(".1E-03"), v("-.25000E+01"), v("0"), v(".1E-03"))
        w.GetStrainResponse(v("-.25000E+01"), v("0"), v(".1E-03"), v("-.25000E+01"), v("0"), v(".1E-03"))
        w.GetDispResponse(v("-.25000E+01"), v("0"), v(".1E-03"))
        w.GetPoints(Enumerable.Repeat(2.5, n).ToArray(), New Double(n - 1) {}, Enumerable.Repeat(0.5, n).ToArray())
        w.GetOtherVar(Enumerable.Range(1, n).Select(Function(p) CStr(p)).ToArray())
        ' The five sheets, written as the run writes them, to <dir>\<name>.xls.
        Dim writeStatic = Sub(name As String)
                              w.InitializeWorkbook(Path.Combine(dir, name & ".xls"))
                              w.SetFont()
                              w.GenerateXLNStress()
                              w.GenerateXLSStress()
                              w.GenerateXLNStrain()
                              w.GenerateXLSStrain()
                              w.GenerateXLDisp()
                              w.SaveFile()
                          End Sub
        writeStatic("N")
        Dim book As New NPOI.HSSF.UserModel.HSSFWorkbook(File.OpenRead(Path.Combine(dir, "N.xls")))
        ' The shear stress sheet writes its first five columns as text.
        Dim num = Function(c As NPOI.SS.UserModel.ICell) If(c.CellType = NPOI.SS.UserModel.CellType.String, Double.Parse(c.StringCellValue, Globalization.CultureInfo.InvariantCulture), c.NumericCellValue)
        For s As Integer = 0 To 4
            Dim sheet = book.GetSheetAt(s)
            For p As Integer = 0 To n - 1
                Assert.Equal("Point No", sheet.GetRow(2 + (p \ 43) * 47).GetCell(0).StringCellValue)
                Dim row = sheet.GetRow(4 + (p \ 43) * 47 + p Mod 43)
                Assert.Equal({p + 1, 2.5, 0, 0.5, -2.5, 0, 0.0001}, Enumerable.Range(0, 7).Select(Function(c) num(row.GetCell(c))))
            Next
        Next
        ' The shear stress sheet's blank cells, made ahead of its rows, hold the default style.
        Dim sheet1 = book.GetSheetAt(1)
        Dim font = Function(r As Integer, c As Integer) sheet1.GetRow(r).GetCell(c).CellStyle.GetFont(book)
        Assert.Equal(NPOI.SS.UserModel.FontUnderlineType.Single, CType(font(0, 0).Underline, NPOI.SS.UserModel.FontUnderlineType))
        Assert.Equal(NPOI.SS.UserModel.FontUnderlineType.None, CType(font(1, 0).Underline, NPOI.SS.UserModel.FontUnderlineType))
        Assert.False(font(1, 0).IsBold)
        Assert.Equal(NPOI.SS.UserModel.HorizontalAlignment.General, sheet1.GetRow(1).GetCell(0).CellStyle.Alignment)
        Assert.Equal(NPOI.SS.UserModel.FillPattern.SolidForeground, sheet1.GetRow(2).GetCell(0).CellStyle.FillPattern)
        Assert.Equal(NPOI.SS.UserModel.HorizontalAlignment.Center, sheet1.GetRow(4).GetCell(4).CellStyle.Alignment)
        ' The time-history writer's AccVel workbook goes to the given folder under the project's name,
        ' each value under its own header (accelerations 1, velocities 2).
        DynamicResponseVar.iNoofPoints = 1 : DynamicResponseVar.iNoofTime = 1
        DynamicResponseVar.sTime = {"0"} : DynamicResponseVar.sPointNo = {"1"} : DynamicResponseVar.sLayerNo = {"1"}
        DynamicResponseVar.sY = {"0"} : DynamicResponseVar.sZ = {"0"}
        DynamicResponseVar.sAx = {{".1E+01"}} : DynamicResponseVar.sAy = {{".1E+01"}} : DynamicResponseVar.sAz = {{".1E+01"}}
        DynamicResponseVar.sVx = {{".2E+01"}} : DynamicResponseVar.sVy = {{".2E+01"}} : DynamicResponseVar.sVz = {{".2E+01"}}
        ' A time-history writer for project <name> that has taken DynamicResponseVar's values.
        Dim newDY = Function(name As String)
                        Dim x As New FunWriteXLNPOI_DYOutput
                        x.GetGenVar(0, dir, name) : x.GetNoofTimePoints() : x.ReDefineVar() : x.GetRespnseVar()
                        Return x
                    End Function
        newDY("N").generateXLAccVel()
        Dim av = New NPOI.HSSF.UserModel.HSSFWorkbook(File.OpenRead(Path.Combine(dir, "N_AccVel.xls"))).GetSheetAt(0)
        For c As Integer = 1 To 6
            Assert.Equal(If(av.GetRow(5).GetCell(c).StringCellValue.StartsWith("Acc"), 1.0, 2.0), av.GetRow(7).GetCell(c).NumericCellValue)
        Next
        ' Under a culture whose decimal separator is a comma both writers keep the engine's values
        ' and the time-history coordinates as given.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            writeStatic("C")
            Dim r = {{"-.25E+01"}}
            DynamicResponseVar.sSxx = r : DynamicResponseVar.sSyy = r : DynamicResponseVar.sSzz = r : DynamicResponseVar.sTxy = r : DynamicResponseVar.sTxz = r : DynamicResponseVar.sTyz = r : DynamicResponseVar.sexx = r : DynamicResponseVar.seyy = r : DynamicResponseVar.sezz = r : DynamicResponseVar.sgxy = r : DynamicResponseVar.sgxz = r
            DynamicResponseVar.sgyz = r : DynamicResponseVar.sAx = r : DynamicResponseVar.sAy = r : DynamicResponseVar.sAz = r : DynamicResponseVar.sVx = r : DynamicResponseVar.sVy = r : DynamicResponseVar.sVz = r : DynamicResponseVar.sDx = r : DynamicResponseVar.sDy = r : DynamicResponseVar.sDz = r
            DynamicResponseVar.sTime = {".5E-01"} : DynamicResponseVar.sY = {"0.05"} : DynamicResponseVar.sZ = {"2.5"}
            Dim d = newDY("C")
            d.generateXLStress() : d.generateXLStrain() : d.generateXLAccVel() : d.generateXLDisp()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        book = New NPOI.HSSF.UserModel.HSSFWorkbook(File.OpenRead(Path.Combine(dir, "C.xls")))
        For s As Integer = 0 To 4
            Dim row = book.GetSheetAt(s).GetRow(4)
            Assert.Equal({-2.5, 0, 0.0001}, Enumerable.Range(4, 3).Select(Function(c) num(row.GetCell(c))))
        Next
        For Each f In {"Stress", "Strain", "AccVel", "Disp"}
            Dim h = New NPOI.HSSF.UserModel.HSSFWorkbook(File.OpenRead(Path.Combine(dir, "C_" & f & ".xls"))).GetSheetAt(0)
            Assert.Equal({0.05, 2.5, 0.05, -2.5}, {h.GetRow(3).GetCell(2).NumericCellValue, h.GetRow(3).GetCell(3).NumericCellValue, h.GetRow(7).GetCell(0).NumericCellValue, h.GetRow(7).GetCell(1).NumericCellValue})
        Next
    End Sub

    ''' <summary>Graphical Mode draws a point's time history from the engine's output; Format Chart's OK draws it again.</summary>
    <Fact>
    Public Sub GraphicalModeDrawsTheTimeHistoryAndFormatChartRedraws()
        Ui.Run(Sub()
                   NewProject("RunG", True)
                   RunAndWait()
                   Dim tv = MyProject.Forms.frm01NEW.tvResults
                   tv.SelectedNode = tv.Nodes.Find("GMode", True)(0)
                   Dim g = MyProject.Forms.frmDrawGraph
                   g.cbbLayer.SelectedIndex = 1
                   g.cbbResponse.SelectedIndex = 14
                   Assert.Empty(BoxesShownBy(Sub() g.btnDraw.PerformClick()))
                   ' Displacement Z of the point 10 in down, the second of the run.
                   Assert.Equal(2, Genvar.i_SelPointno)
                   Assert.Equal(DynamicResponseVar.iNoofTime, Genvar.nooftimei)
                   Assert.Equal(CDbl(DynamicResponseVar.sDz(1, 5)), CDbl(Genvar.resvaluee(5)), 9)
                   ' The curve lies inside the axes: dark pixels within the margins.
                   Dim ink = Function(b As System.Drawing.Bitmap) Enumerable.Range(Genvar.iLEFT + 15, b.Width - Genvar.iLEFT - Genvar.iRIGHT - 30).Sum(
                       Function(x) Enumerable.Range(Genvar.iTOP + 15, b.Height - Genvar.iTOP - Genvar.iBOTTOM - 30).Count(Function(y) b.GetPixel(x, y).A > 128 AndAlso b.GetPixel(x, y).GetBrightness() < 0.5))
                   Dim first As System.Drawing.Image = g.pbGraph.Image
                   Assert.InRange(ink(CType(first, System.Drawing.Bitmap)), 300, 20000)
                   Dim fg = MyProject.Forms.frmGeneral
                   Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
                   AddHandler t.Tick, Sub()
                                          If fg.Visible Then t.Stop() : fg.btnOK.PerformClick()
                                      End Sub
                   t.Start()
                   g.btnFormat.PerformClick()
                   Assert.NotSame(first, g.pbGraph.Image)
                   Assert.InRange(ink(CType(g.pbGraph.Image, System.Drawing.Bitmap)), 300, 20000)
                   Assert.Empty(Errors)
                   g.btnClose.PerformClick()
               End Sub)
    End Sub
End Class
