Imports ThreeDMoveAnalysis.GlobVar_frm09
Imports ThreeDMoveAnalysis.GlobVar_frm10
Imports ThreeDMoveAnalysis.GlobVar_frm11

Public Class MaterialsTests
    ''' <summary>The UI thread's default forms (My.Forms is one set a thread).</summary>
    Private Shared ReadOnly Property Forms As ThreeDMoveAnalysis.My.MyProject.MyForms
        Get
            Return ThreeDMoveAnalysis.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>A new static US project with its loads done, then a structure Asphalt 4 / Base 8 / Subgrade 240
    ''' confirmed in frm09, opened from the input tree.</summary>
    Private Shared Sub NewStructure(Optional ByVal top As String = "Asphalt")
        NewStructure({top, "Base", "Subgrade"}, {"4", "8", "240"})
    End Sub

    ''' <summary>A new project whose pavement structure holds the given layers, confirmed with OK.</summary>
    Private Shared Sub NewStructure(ByVal types() As String, ByVal thick() As String)
        Ui.NewProject("Mat")
        ' The load step is taken as done: the structure step opens only after it.
        ThreeDMoveAnalysis.GlobVar_frm04.iFRMLOADFINISH = 1
        Forms.frm01NEW.tvInput.SelectedNode = Nothing
        Forms.frm01NEW.tvInput.SelectedNode = Forms.frm01NEW.tvInput.Nodes.Find("tvncPavStruct", True)(0)
        Dim f = Forms.frm09LayerProp
        Assert.True(f.Visible)
        For i As Integer = 0 To types.Length - 1
            f.btPAVADD.PerformClick()
            f.dgPavement.Item(1, i).Value = types(i)
            f.dgPavement.Item(3, i).Value = thick(i)
        Next
        Assert.True(f.cbtOK.Enabled)
        f.cbtOK.PerformClick()
    End Sub

    ''' <summary>NewStructure, then the top asphalt layer's material form shown.</summary>
    Private Shared Function NewStructureWithAsphaltFormOpen() As ThreeDMoveAnalysis.frm10AspMat
        NewStructure()
        jLNOINDICATOR = 0
        iASPMATINDEX = 0
        Forms.frm10AspMat.Show()
        Return Forms.frm10AspMat
    End Function

    <Fact>
    Public Sub PavementStructureOkSizesMaterialArraysAndReopenKeepsEachLayersMaterial()
        Ui.Run(Sub()
                   NewStructure()
                   Assert.Equal(3, iNLAYERS)
                   Assert.Equal(1, iNOOFASPMAT)
                   Assert.Equal(2, iNOOFUMAT)
                   Assert.Equal(1, dASPLMATE.Length)
                   Assert.Equal(2, dUMATE.Length)
                   Assert.Equal("Subgrade (240in)", Forms.frm01NEW.dgProInfo.Item(1, 7).Value)
                   ' Reopened, the asphalt layer is deleted: the two unbound layers keep their moduli.
                   dUMATE(0) = 111 : dUMATE(1) = 222
                   iFRM11NOOFLOAD(0) = 1 : iFRM11NOOFLOAD(1) = 1
                   Dim f = Forms.frm09LayerProp
                   f.Show()
                   Assert.Equal("Base", f.dgPavement.Item(1, 1).Value)
                   f.dgPavement.CurrentCell = f.dgPavement.Item(0, 0)
                   f.btPAVDELETE.PerformClick()
                   f.cbtOK.PerformClick()
                   Assert.Equal(2, iNLAYERS)
                   Assert.Equal(0, iNOOFASPMAT)
                   Assert.Equal(New Double() {111, 222}, dUMATE)
               End Sub)
    End Sub

    <Fact>
    Public Sub TenUnboundLayersReopenedKeepTheTenthLayersMaterial()
        Ui.Run(Sub()
                   NewStructure(Enumerable.Repeat("Base", 9).Concat({"Subgrade"}).ToArray(), Enumerable.Repeat("6", 10).ToArray())
                   Assert.Equal(10, iNOOFUMAT)
                   For i As Integer = 0 To 9
                       dUMATE(i) = 100 + i
                       iFRM11NOOFLOAD(i) = 1
                   Next
                   ' Reopened and confirmed as it is: the tenth unbound layer keeps its own modulus.
                   Dim f = Forms.frm09LayerProp
                   f.Show()
                   f.cbtOK.PerformClick()
                   Assert.Equal(109.0, dUMATE(9))
                   Assert.Equal(100.0, dUMATE(0))
               End Sub)
    End Sub

    <Fact>
    Public Sub DeletingTheTopAsphaltLayerKeepsTheSecondAsphaltsBinderData()
        Ui.Run(Sub()
                   NewStructure({"Asphalt", "Asphalt", "Base", "Subgrade"}, {"6", "6", "6", "6"})
                   Assert.Equal(2, iNOOFASPMAT)
                   ' The top asphalt has a 3-temperature Superpave binder test, the second a 5-temperature one.
                   iASPDTSUPERTNOTEMP(0) = 3
                   iASPDTSUPERTNOTEMP(1) = 5
                   For o As Integer = 0 To 4
                       dASPDTSUPERTTEMP(1, o) = 40 + 10 * o
                   Next
                   ' Its Witczak binder is a penetration grade.
                   sWMPENG(1) = "60-70"
                   ' And it has a two-row user table, sized as the asphalt form's OK sizes it.
                   iASPUMNO(1) = 2
                   dASPUMFREQ(1) = New Double() {1, 10, 0}
                   dASPUMESTAR(1) = New Double() {500000, 600000, 0}
                   dASPUMPOISS(1) = New Double() {0.35, 0.3, 0}
                   dASPUMDAMP(1) = New Double() {5, 4, 0}
                   ' Reopened, the top asphalt layer is deleted.
                   Dim f = Forms.frm09LayerProp
                   f.Show()
                   f.dgPavement.CurrentCell = f.dgPavement.Item(0, 0)
                   f.btPAVDELETE.PerformClick()
                   f.cbtOK.PerformClick()
                   Assert.Equal(1, iNOOFASPMAT)
                   Assert.Equal(5, iASPDTSUPERTNOTEMP(0))
                   Assert.Equal(80.0, dASPDTSUPERTTEMP(0, 4))
                   Assert.Equal("60-70", sWMPENG(0))
                   Assert.Equal(10.0, dASPUMFREQ(0)(1))
                   Assert.Equal(600000.0, dASPUMESTAR(0)(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub UnboundModulusFromCbrAndFromR()
        Ui.Run(Sub()
                   NewStructure()
                   jLNOINDICATOR = 2
                   iUMATINDEX = 1
                   Dim u = Forms.frm11UBMat
                   u.Show()
                   u.rbUMatCBR.Checked = True
                   u.txtUMatCBR.Text = "10"
                   u.txtUMatPoiss.Text = "0.4"
                   u.txtUMatDamp.Text = "2"
                   u.btnOK.PerformClick()
                   Assert.Equal(2, iMATEIDENTIFIER(1))
                   Assert.Equal(2555 * 10 ^ 0.64, dUMATE(1), 0)
                   ' SI units: the whole R relationship is turned into kPa.
                   ThreeDMoveAnalysis.GlobVar_frm02.iUNITS = 1
                   u = Forms.frm11UBMat
                   u.Show()
                   u.rbUMatR.Checked = True
                   u.txtUMatR.Text = "20"
                   u.btnOK.PerformClick()
                   Assert.Equal(3, iMATEIDENTIFIER(1))
                   Assert.Equal((1155 + 555 * 20) * 6.89475728, dUMATE(1), 0)
               End Sub)
    End Sub

    <Fact>
    Public Sub WitczakEstarInUsAndSiUnits()
        ' 6 % passing No. 200, 40 % retained on No. 4, 5 % on 3/4", 25 % on 3/8", Vbeff 11 %,
        ' Va 5 %, 10 Hz, PG 64-22 binder (A 10.98, VTS -3.68), 70 °F.
        Dim us = FunWriteMatfiles.CalcWitzackEStar(0, 6, 40, 5, 25, 11, 5, 10, 10.98, -3.68, 70)
        Assert.Equal(974029.36, us, 0)
        Dim si = FunWriteMatfiles.CalcWitzackEStar(1, 6, 40, 5, 25, 11, 5, 10, 10.98, -3.68, (70 - 32) / 1.8)
        Assert.Equal(us * 6.894757, si, 0)
    End Sub

    <Fact>
    Public Sub MasterCurveFitFromTheProgramsZeroStartFollowsItsData()
        ' E* test data 40/70/100 °F × 0.1/1/10 Hz, reference 70 °F, binder PG 76-22 (A 9.715,
        ' VTS -3.208), passed on as frm10AspMat's Solve passes them.
        Dim temps() As Double = {40, 70, 100}
        Dim freqs() As Double = {0.1, 1, 10}
        Dim estar()() As Double = {New Double() {1200000.0, 1800000.0, 2400000.0}, New Double() {300000.0, 600000.0, 1000000.0}, New Double() {60000.0, 140000.0, 300000.0}}
        Dim fit As New FunCalcEstar(0, 30, 0)
        fit.SetVarE(temps, freqs, estar, 70)
        fit.SetAVTS3(76, -22, 9.715, -3.208)
        fit.CalcViscosity()
        fit.RunSolverEStar()
        fit.CalcRefEstar()
        ' log(E*/1000) = p0 + p1 / (1 + exp(p2 + p3 (log(1/f) + p4 S))), S the log-viscosity
        ' difference to the reference temperature.
        Dim p = fit.GetEStartFitPara()
        Dim logvis = Function(t As Double) 10 ^ (9.715 - 3.208 * Math.Log10(459.67 + t))
        Dim squares As Double = 0
        For i As Integer = 0 To 2
            For j As Integer = 0 To 2
                Dim x = Math.Log10(1 / freqs(j)) + p(4) * (logvis(70) - logvis(temps(i)))
                squares += (p(0) + p(1) / (1 + Math.Exp(p(2) + p(3) * x)) - Math.Log10(estar(i)(j) / 1000)) ^ 2
            Next
        Next
        Assert.InRange(squares, 0, 0.01)
        ' The master curve rises across the data's span (1e-4 to 1e4 Hz), not flat at their mean.
        Dim ref = fit.GetRefEStar()
        Assert.True(ref(14) > 10 * ref(6))
    End Sub

    ''' <summary>Phase-angle damping lays its grid out on the E* table's frequencies and temperatures.</summary>
    <Fact>
    Public Sub PhaseAngleDampingKeepsTheTestDataCounts()
        Ui.Run(Sub()
                   Dim a = NewStructureWithAsphaltFormOpen()
                   a.rbVMat.Checked = True
                   a.rbVMatDTest.Checked = True
                   a.cbbVMatDTEvDNoFreq.SelectedItem = "4"
                   a.cbbVMatDTEvDNoTemp.SelectedItem = "3"
                   a.rbVMatDTPhaseDamp.Checked = True
                   Assert.Equal("4", a.cbbVMatDTEvDNoFreq.SelectedItem)
                   Assert.Equal("3", a.cbbVMatDTEvDNoTemp.SelectedItem)
                   ' Fewer temperatures remove the last rows and keep the first ones.
                   a.cbbVMatDTEvDNoTemp.SelectedItem = "4"
                   For r = 2 To 5
                       a.dgVMatDTEStar.Item(0, r).Value = CStr(10 * r)
                   Next
                   a.cbbVMatDTEvDNoTemp.SelectedItem = "3"
                   Assert.Equal(5, a.dgVMatDTEStar.RowCount)
                   Assert.StartsWith("40", CStr(a.dgVMatDTEStar.Item(0, 4).Value))
                   ' A negative frequency stays as typed and is marked invalid.
                   a.dgVMatDTEStar.Item(1, 1).Value = "-5"
                   Assert.Equal("-5", a.dgVMatDTEStar.Item(1, 1).Value)
                   Assert.Equal(Drawing.Color.Red, a.dgVMatDTEStar.Item(1, 1).Style.ForeColor)
                   a.cbtCANCEL.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub EStarTableWithABlankFrequencyIsNotCompleteAfterTheFrequencyCountChanges()
        Ui.Run(Sub()
                   Dim a = NewStructureWithAsphaltFormOpen()
                   a.rbVMat.Checked = True
                   a.rbVMatDTest.Checked = True
                   ' Four frequencies (the new fourth one shows 5 Hz); the first is left blank.
                   a.cbbVMatDTEvDNoFreq.SelectedItem = "4"
                   a.dgVMatDTEStar.Item(2, 1).Value = "1"
                   a.dgVMatDTEStar.Item(3, 1).Value = "2"
                   For r = 2 To 4
                       a.dgVMatDTEStar.Item(0, r).Value = CStr(20 * r)
                       For c = 1 To 4
                           a.dgVMatDTEStar.Item(c, r).Value = CStr(100000 * (7 - r) + 10000 * c)
                       Next
                   Next
                   ' The E* data plot is drawn only for a complete table.
                   Assert.Equal(0, a.zchtEStarCurve.GraphPane.CurveList.Count)
                   a.dgVMatDTEStar.Item(1, 1).Value = "0.5"
                   Assert.Equal(3, a.zchtEStarCurve.GraphPane.CurveList.Count)
                   ' The rest is entered, but the Poisson's ratio by frequency table is left empty.
                   a.txtVMatDTEvDRefTemp.Text = "70"
                   a.rbVMatDTFreqPoiss.Checked = True
                   a.txtVMatDTCostDamp.Text = "5"
                   a.rbVMatDTAsBPSuperBG.Checked = True
                   a.txtVMatDTAsGenAnaTemp.Text = "70"
                   Assert.False(a.btnOK.Enabled)
                   ' Another option, then the dynamic test again: OK still waits for the table.
                   a.rbVMatWModel.Checked = True
                   a.rbVMatDTest.Checked = True
                   Assert.False(a.btnOK.Enabled)
                   ' The same for a Witczak material whose Superpave binder test is typed in last.
                   a.rbVMatWModel.Checked = True
                   For Each t In {a.txtVMatWMAG34, a.txtVMatWMAG38, a.txtVMatWMAG4, a.txtVMatWMAG200, a.txtVMatWMVPVbeff, a.txtVMatWMVPVa, a.txtVMatWMDamp, a.txtVMatWMAsGenAnaTemp}
                       t.Text = "5"
                   Next
                   a.rbVmatWMFreqPoiss.Checked = True
                   a.rbVMatWMAsBPSuperBT.Checked = True
                   Dim g = a.dgVMatWMAsBPSuperBTD
                   For r = 0 To 2
                       g.Item(0, r).Value = CStr(58 + 6 * r)
                       g.Item(1, r).Value = CStr(5000 / (r + 1))
                       If r < 2 Then g.Item(2, r).Value = "85"
                   Next
                   g.CurrentCell = g.Item(2, 2)
                   g.BeginEdit(True)
                   g.EditingControl.Text = "86"
                   Assert.False(a.btnOK.Enabled)
                   g.CancelEdit()
                   a.cbtCANCEL.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub AsphaltLinearElasticOkStoresAndReopenShowsIt()
        Ui.Run(Sub()
                   Dim a = NewStructureWithAsphaltFormOpen()
                   a.rbLMat.Checked = True
                   a.txtLMatE.Text = "500000"
                   a.txtLMatDamp.Text = "5"
                   a.txtLMatConstPoiss.Text = "0.35"
                   Assert.True(a.btnOK.Enabled)
                   ' Viscoelastic and back: the restored linear values still allow OK.
                   a.rbVMat.Checked = True
                   a.rbLMat.Checked = True
                   Assert.True(a.btnOK.Enabled)
                   a.btnOK.PerformClick()
                   Assert.Equal(500000.0, dASPLMATE(0))
                   Assert.Equal(1, iFRM10NOOFLOAD(0))
                   a = Forms.frm10AspMat
                   a.Show()
                   Assert.True(a.rbLMat.Checked)
                   Assert.Equal("500000", a.txtLMatE.Text)
                   Assert.Equal("0.35", a.txtLMatConstPoiss.Text)
                   a.cbtCANCEL.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub WitczakConventionalBinderTestReopenedShowsItsStoredValues()
        Ui.Run(Sub()
                   NewStructure()
                   jLNOINDICATOR = 0
                   iASPMATINDEX = 0
                   ' A Witczak material stored with conventional binder test data, as its OK stores it.
                   iFRM10NOOFLOAD(0) = 1
                   iASPMATTYPE(0) = 2
                   iASPWMBINDERDATATYPE(0) = 2
                   dASPWMECONSTPOISS(0) = 0.35
                   dASPWMCONVBTSPT(0) = 120 : dASPWMCONVBTSPBP(0) = 13000
                   dASPWMCONVBTAVT(0) = 140 : dASPWMCONVBTAVBP(0) = 2000
                   Dim a = Forms.frm10AspMat
                   a.Show()
                   Assert.True(a.rbVMatWMAsBPConvBT.Checked)
                   Assert.Equal("120", CStr(a.dgVMatWMAsBPCTestD.Item(1, 0).Value))
                   Assert.Equal("2000", CStr(a.dgVMatWMAsBPCTestD.Item(2, 1).Value))
                   a.cbtCANCEL.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub AsphaltUserTableReopenedKeepsItsRowsAfterADeleteAndReselect()
        Ui.Run(Sub()
                   Dim a = NewStructureWithAsphaltFormOpen()
                   a.rbVMat.Checked = True
                   a.rbVMatUser.Checked = True
                   For i As Integer = 0 To 1
                       a.btVMatUserAdd.PerformClick()
                       a.dgVMatUser.Item(0, i).Value = CStr(10 ^ i)
                       a.dgVMatUser.Item(1, i).Value = "500000"
                       a.dgVMatUser.Item(2, i).Value = "0.35"
                       a.dgVMatUser.Item(3, i).Value = "5"
                   Next
                   a.btnOK.PerformClick()
                   ' Reopened, a saved row is deleted, then another option and the user table again.
                   a = Forms.frm10AspMat
                   a.Show()
                   a.dgVMatUser.CurrentCell = a.dgVMatUser.Item(0, 1)
                   a.btnVMatUserDelete.PerformClick()
                   a.rbVMatDTest.Checked = True
                   a.rbVMatUser.Checked = True
                   Assert.Equal(2, a.dgVMatUser.Rows.Count)
                   Assert.Equal("10", a.dgVMatUser.Item(0, 1).Value)
                   a.cbtCANCEL.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub AsphaltUserTableSavedForTheTopLayerKeepsTheSecondLayersTable()
        Ui.Run(Sub()
                   NewStructure({"Asphalt", "Asphalt", "Base", "Subgrade"}, {"6", "6", "6", "6"})
                   ' The second asphalt layer's two-row user table is saved first, then the top layer's.
                   For Each m As Integer In {1, 0}
                       jLNOINDICATOR = m
                       iASPMATINDEX = m
                       Dim a = Forms.frm10AspMat
                       a.Show()
                       a.rbVMat.Checked = True
                       a.rbVMatUser.Checked = True
                       For i As Integer = 0 To 1
                           a.btVMatUserAdd.PerformClick()
                           a.dgVMatUser.Item(0, i).Value = CStr(10 ^ i)
                           a.dgVMatUser.Item(1, i).Value = CStr(500000 + 100000 * m)
                           a.dgVMatUser.Item(2, i).Value = "0.35"
                           a.dgVMatUser.Item(3, i).Value = "5"
                       Next
                       a.btnOK.PerformClick()
                   Next
                   Assert.Equal(2, dASPUMFREQ.Length)
                   Assert.Equal(10.0, dASPUMFREQ(1)(1))
                   Assert.Equal(600000.0, dASPUMESTAR(1)(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub PccLayerOkStoresItsValuesAndReopenShowsThem()
        Ui.Run(Sub()
                   NewStructure("PCC")
                   Dim tv = Forms.frm01NEW.tvInput
                   tv.SelectedNode = tv.Nodes.Find("Layer 1", True)(0)
                   Dim p = Forms.frm10_1PCCMat
                   Assert.True(p.Visible)
                   Assert.Equal("4", p.txtPCCMatLThick.Text)
                   p.txtPCCMatE.Text = "4000000"
                   p.txtPCCMatPoiss.Text = "0.15"
                   p.txtPCCMatUW.Text = "0.087"
                   p.btnOK.PerformClick()
                   Assert.Equal(4000000.0, ThreeDMoveAnalysis.GlobVar_frm10_1.dPCCE(0))
                   Assert.Equal(1, ThreeDMoveAnalysis.GlobVar_frm10_1.iFRM10_1NOOFLOAD(0))
                   tv.SelectedNode = tv.Nodes.Find("Layer 1", True)(0)
                   p = Forms.frm10_1PCCMat
                   Assert.Equal("4000000", p.txtPCCMatE.Text)
                   Assert.Equal("0.15", p.txtPCCMatPoiss.Text)
                   p.btnCancel.PerformClick()
               End Sub)
    End Sub

    ''' <summary>
    ''' The E* sheet's frequency heading, a merged region, is bold and centred alone: the workbook's
    ''' default style, which the template's plain cells show, stays as it was.
    ''' </summary>
    <Fact>
    Public Sub EStarSheetStylesItsFrequencyHeadingAlone()
        Dim xl As String = Path.Combine(Path.GetTempPath(), "EStar" & Guid.NewGuid().ToString("N") & ".xls")
        Dim template As New NPOI.HSSF.UserModel.HSSFWorkbook()
        Dim sheet = template.CreateSheet("Input-EStar")
        For r As Integer = 0 To 46
            Dim row = sheet.CreateRow(r)
            For c As Integer = 0 To 32 : row.CreateCell(c) : Next
        Next
        Using fs As New FileStream(xl, FileMode.Create) : template.Write(fs) : End Using
        Dim w As New FunWriteEstarXLSheet(xl, 0)
        w.InitializeWorkbook()
        w.SetVarE({40.0, 70.0}, {1.0, 10.0}, {New Double() {900000, 1200000}, New Double() {400000, 600000}}, 70.0)
        w.WriteXLNP_EStarInput()
        w.writefile()
        Dim wb As NPOI.HSSF.UserModel.HSSFWorkbook
        Using fs As New FileStream(xl, FileMode.Open, FileAccess.Read) : wb = New NPOI.HSSF.UserModel.HSSFWorkbook(fs) : End Using
        File.Delete(xl)
        Dim ws = wb.GetSheet("Input-EStar")
        Dim heading = ws.GetRow(5).GetCell(2)
        Assert.Equal("Frequency (Hz)", heading.StringCellValue)
        Assert.True(heading.CellStyle.GetFont(wb).IsBold)
        Assert.Equal(NPOI.SS.UserModel.HorizontalAlignment.Center, heading.CellStyle.Alignment)
        Dim plain = ws.GetRow(20).GetCell(20)
        Assert.False(plain.CellStyle.GetFont(wb).IsBold)
        Assert.Equal(NPOI.SS.UserModel.HorizontalAlignment.General, plain.CellStyle.Alignment)
    End Sub
End Class
