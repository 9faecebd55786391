Imports ThreeDMoveAnalysis.My

''' <summary>
''' Response points (static and dynamic) and the graphical results, driven through the main
''' window's trees as the program joins them.
''' </summary>
Public Class PointsTests

    ''' <summary>
    ''' Makes a new project of the given speed (Ui.NewProject) and gives it two layers, 4 and 6
    ''' thick, whose materials are done, so the input tree lets the response points step open.
    ''' </summary>
    Private Shared Sub StartWithLayers(ByVal speed As Double)
        Ui.NewProject("P", speed)
        GlobVar_frm09.iNLAYERS = 2
        GlobVar_frm09.dLAYERTHICKNESS = New Double() {4, 6}
        GlobVar_frm09.sLAYERTYPE = New String() {"Asphalt", "Base"}
        GlobVar_frm10.iNOOFASPMAT = 2
        GlobVar_frm10.iFRM10DONE = New Integer() {1, 1}
        GlobVar_frm10_1.iNOOFPCCMAT = 0
        GlobVar_frm11.iNOOFUMAT = 0
        GlobVar_frm08.iFRM8DONE = 1
        Globvar_frm01.iPROJECTDONE = 1000
        Globvar_frm01.iANALYSIS = 0
    End Sub

    Private Shared Sub OpenResponsePoints()
        Dim tv = MyProject.Forms.frm01NEW.tvInput
        tv.SelectedNode = Nothing
        tv.SelectedNode = tv.Nodes(1)
    End Sub

    Private Shared Sub SetCell(ByVal grid As DataGridView, ByVal col As Integer, ByVal row As Integer, ByVal value As String)
        grid(col, row).Value = value
    End Sub

    ''' <summary>A mouse click on a control's own surface (its Click event, as a user's click raises it).</summary>
    Private Shared Sub ClickOn(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub StaticOkStoresPointsThenGridPointsInOrder()
        Ui.Run(Sub()
                   StartWithLayers(0)
                   OpenResponsePoints()
                   Dim f = MyProject.Forms.frm12ResPointsStatic
                   Assert.True(f.Visible)
                   f.btnResStaAdd.PerformClick()
                   f.btnResStaAdd.PerformClick()
                   Dim pts = {{"1", "2", "3"}, {"4", "5", "6"}}
                   For r = 0 To 1
                       For c = 0 To 2
                           SetCell(f.dgResStaticIndi, c + 1, r, pts(r, c))
                       Next
                   Next
                   ' One grid at X = 2.5: Y 0 to 10 in two segments, a single Z of 1.
                   f.tcResponseStatic.SelectedTab = f.tpRESSTATICARRAY
                   f.btnResDArrayAdd.PerformClick()
                   f.txtResStaticDArrayOriginZmin.Text = "1"
                   f.txtResStaticDArrayOriginZmax.Text = "1"
                   f.txtResStaticDArrayOriginYmin.Text = "0"
                   f.txtResStaticDArrayOriginYmax.Text = "10"
                   f.txtResStaticDArrayGeoM.Text = "2"
                   f.txtResStaticDArrayOffset.Text = "2.5"
                   Assert.True(f.btnOK.Enabled)
                   ' A Z below the layers (4 + 6) turns OK off until it is put back.
                   SetCell(f.dgResStaticIndi, 3, 1, "20")
                   Assert.False(f.btnOK.Enabled)
                   SetCell(f.dgResStaticIndi, 3, 1, "6")
                   f.btnOK.PerformClick()
                   Assert.True(f.IsDisposed)
                   Assert.Equal(5, GlobVar_frm12.iSTATICNOOFPOINTS)
                   Assert.Equal(New Double() {1, 4, 2.5, 2.5, 2.5}, GlobVar_frm12.dRESSTATICX)
                   Assert.Equal(New Double() {2, 5, 0, 5, 10}, GlobVar_frm12.dRESSTATICY)
                   Assert.Equal(New Double() {3, 6, 1, 1, 1}, GlobVar_frm12.dRESSTATICZ)
                   Assert.Equal(1, GlobVar_frm12.iFRM12DONE)
                   Assert.True(MyProject.Forms.frm01NEW.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub DynamicOkGroupsPointsByDepth()
        Ui.Run(Sub()
                   StartWithLayers(10)
                   OpenResponsePoints()
                   Dim f = MyProject.Forms.frm13ResPointsDynamic
                   Assert.True(f.Visible)
                   ' With no points and no arrays, a click on the first page or on the form leaves OK off.
                   ClickOn(f.TabPage1)
                   Assert.False(f.btnOK.Enabled)
                   ClickOn(f)
                   Assert.False(f.btnOK.Enabled)
                   ' Two rows through Add Rows on the fresh form, one through Add.
                   f.cmsmAddRows.PerformClick()
                   MyProject.Forms.frmAddRows.txtAddRows.Text = "2"
                   MyProject.Forms.frmAddRows.btnOK.PerformClick()
                   f.btnResDyAdd.PerformClick()
                   Dim pts = {{"0", "5"}, {"1", "2"}, {"2", "5"}}
                   For r = 0 To 2
                       SetCell(f.dgResDynamicIndi, 1, r, pts(r, 0))
                       SetCell(f.dgResDynamicIndi, 2, r, pts(r, 1))
                   Next
                   Assert.Equal("2", CStr(f.dgResDynamicIndi(3, 0).Value))
                   Assert.True(f.btnOK.Enabled)
                   f.btnOK.PerformClick()
                   Assert.True(f.IsDisposed)
                   Assert.Equal(New Double() {2}, GlobVar_frm13.dRESDYZ(0))
                   Assert.Equal(New Double() {5, 5}, GlobVar_frm13.dRESDYZ(1))
                   Assert.Equal(New Double() {1}, GlobVar_frm13.dRESDYY(0))
                   Assert.Equal(New Double() {0, 2}, GlobVar_frm13.dRESDYY(1))
                   Assert.Equal(New Integer() {2, 3}, GlobVar_frm13.iPOINTNO(1))
                   Assert.Equal(New Integer() {1}, GlobVar_frm13.iLAYERNO(0))
                   Assert.Equal(New Integer() {2, 2}, GlobVar_frm13.iLAYERNO(1))
                   Assert.Equal(New Integer() {1, 2}, GlobVar_frm13.iLAYERLIST)
               End Sub)
    End Sub

    <Fact>
    Public Sub StaticAddRowsOnAFreshFormAndDeletingTheOnlyArray()
        Ui.Run(Sub()
                   StartWithLayers(0)
                   OpenResponsePoints()
                   Dim f = MyProject.Forms.frm12ResPointsStatic
                   f.cmsmAddRows.PerformClick()
                   ' OK with the count box empty adds nothing and leaves the dialog open.
                   Ui.BoxesShownBy(Sub() MyProject.Forms.frmAddRowsSta.btnOK.PerformClick())
                   Assert.Equal(0, f.dgResStaticIndi.Rows.Count)
                   Assert.True(MyProject.Forms.frmAddRowsSta.Visible)
                   MyProject.Forms.frmAddRowsSta.txtAddRows.Text = "2"
                   MyProject.Forms.frmAddRowsSta.btnOK.PerformClick()
                   For r = 0 To 1
                       For c = 1 To 3
                           SetCell(f.dgResStaticIndi, c, r, CStr(r + c))
                       Next
                   Next
                   Assert.True(f.btnOK.Enabled)
                   f.tcResponseStatic.SelectedTab = f.tpRESSTATICARRAY
                   f.btnResDArrayAdd.PerformClick()
                   f.txtResStaticDArrayOriginYmin.Text = "1"
                   Assert.False(f.btnOK.Enabled)
                   ' Y 1 to 5 at a single Z locks N at 0; lowering Zmin makes Z a range and frees N.
                   f.txtResStaticDArrayOriginYmax.Text = "5"
                   f.txtResStaticDArrayOriginZmin.Text = "2"
                   f.txtResStaticDArrayOriginZmax.Text = "2"
                   Assert.True(f.txtResStaticDArrayGeoN.ReadOnly)
                   f.txtResStaticDArrayOriginZmin.Text = "0"
                   Assert.False(f.txtResStaticDArrayGeoN.ReadOnly)
                   f.btnResDArrayDelete.PerformClick()
                   Assert.Equal(0, f.lsbResStaArrayList.Items.Count)
                   Assert.Equal("", f.txtResStaticDArrayOriginYmin.Text)
                   Assert.True(f.btnOK.Enabled)
                   f.btnCancel.PerformClick()
                   Assert.True(f.IsDisposed)
                   Assert.True(MyProject.Forms.frm01NEW.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub DynamicArrayPointsJoinTheDepthGroups()
        Ui.Run(Sub()
                   StartWithLayers(10)
                   OpenResponsePoints()
                   Dim f = MyProject.Forms.frm13ResPointsDynamic
                   f.tcResponseDynamic.SelectedIndex = 1
                   ' A column at Y = 0 from Z = 1 to 3 in two segments; M is forced to a locked 0.
                   f.btnResDArrayAdd.PerformClick()
                   f.Button1.PerformClick()
                   Assert.True(MyProject.Forms.frm13Help.Visible)
                   MyProject.Forms.frm13Help.Close()
                   f.txtResDynamicDArrayOriginYmin.Text = "0"
                   f.txtResDynamicDArrayOriginYmax.Text = "0"
                   f.txtResDynamicDArrayOriginZmin.Text = "1"
                   f.txtResDynamicDArrayOriginZmax.Text = "3"
                   f.txtResDynamicDArrayN.Text = "2"
                   Assert.Equal("0", f.txtResDynamicDArrayM.Text)
                   Assert.True(f.btnOK.Enabled)
                   ' A second, unfinished array holds OK back until it is deleted.
                   f.btnResDArrayAdd.PerformClick()
                   Assert.False(f.btnOK.Enabled)
                   f.btnResDArrayDelete.PerformClick()
                   Assert.Equal("3", f.txtResDynamicDArrayOriginZmax.Text)
                   Assert.True(f.btnOK.Enabled)
                   f.btnOK.PerformClick()
                   Assert.Equal(3, GlobVar_frm13.iRESDYTOTALPOINTS)
                   Assert.Equal({New Double() {1}, New Double() {2}, New Double() {3}}, GlobVar_frm13.dRESDYZ)
                   Assert.Equal(2, GlobVar_frm13.iRESDYDN(0))
                   Assert.Equal(0, GlobVar_frm13.iRESDYDM(0))
               End Sub)
    End Sub

    ''' <summary>
    ''' The results file in the layout ExtractResponse reads: 17 header lines, then per point 18
    ''' lines (point, layer and coordinates at 6, 8 and 10) and one line a time step.
    ''' </summary>
    Private Shared Function ResultFile(ByVal points As Integer, ByVal steps As Integer) As String()
        Dim lines As New Collections.Generic.List(Of String)
        For i = 1 To 17 : lines.Add("header") : Next
        For p = 1 To points
            Dim block(17) As String
            For i = 0 To 17 : block(i) = "" : Next
            block(6) = "Point No   " & p
            block(8) = "Layer No   1"
            block(10) = "(Y, Z) = ( 0.0, 1.0 )"
            lines.AddRange(block)
            For t = 0 To steps - 1
                lines.Add(Sci(t * 0.01) & " " & Sci(p) & " " & Sci(2 * p) & " " & Sci(10 * p + Math.Sin(t)))
            Next
        Next
        Return lines.ToArray()
    End Function

    ''' <summary>A number as the result files write it, e.g. 20.84 as " .20840E+02".</summary>
    Private Shared Function Sci(ByVal v As Double) As String
        If v = 0 Then Return " .00000E+00"
        Dim e As Integer = CInt(Math.Floor(Math.Log10(Math.Abs(v)))) + 1
        Return If(v < 0, "-", " ") & "." & Math.Round(Math.Abs(v) / 10 ^ e * 100000).ToString("00000") & "E" & If(e < 0, "-", "+") & Math.Abs(e).ToString("00")
    End Function

    <Fact>
    Public Sub GraphReadsResultFileDrawsAndRedrawsAfterFormatChart()
        Ui.Run(Sub()
                   StartWithLayers(10)
                   ' Points as the dynamic OK stores them: depth 1 holds points 1 and 2.
                   GlobVar_frm13.dRESDYY = {New Double() {0, 3}}
                   GlobVar_frm13.dRESDYZ = {New Double() {1, 1}}
                   GlobVar_frm13.iPOINTNO = {New Integer() {1, 2}}
                   GlobVar_frm13.iLAYERLIST = {1}
                   GlobVar_frm13.iLAYERLISTNO = 1
                   ' The run's displacement file, where the program reads it.
                   File.WriteAllLines(GlobVar_frm01_1.sPRORUNOUTPUTFOLDER & "\" & GlobVar_frm01_1.sPRONAME & "_Disp.txt", ResultFile(2, 20))
                   Globvar_frm01.iANALYSIS = 1000
                   Dim tv = MyProject.Forms.frm01NEW.tvResults
                   tv.SelectedNode = tv.Nodes.Find("GMode", True)(0)
                   Dim g = MyProject.Forms.frmDrawGraph
                   Assert.True(g.Visible)
                   g.cbbResponse.SelectedIndex = 14
                   g.cbbY.SelectedIndex = 1
                   Assert.Equal("Point No = 2", g.lblPointNo.Text)
                   g.btnDraw.PerformClick()
                   Assert.Equal(20, Genvar.nooftimei)
                   Assert.Equal(2.0E+1, CDbl(Genvar.resvaluee(0)), 3)
                   Assert.Equal("Displacement in Z Direction Vs Time", Genvar.s_GraphTitle)
                   Assert.NotNull(g.pbGraph.Image)
                   ' All values are positive, so the Y axis has no negative side.
                   Assert.Equal(0, Genvar.iNOOFDIVYNEG)
                   ' Format Chart: a 100 px left margin and a line border; the graph is drawn again.
                   Dim first = g.pbGraph.Image
                   g.BeginInvoke(Sub()
                                     MyProject.Forms.frmGeneral.txtLeft.Text = "100"
                                     MyProject.Forms.frmGeneral.rbLineBorder.Checked = True
                                     MyProject.Forms.frmGeneral.cbbBLINETHICK.SelectedIndex = 2
                                     MyProject.Forms.frmGeneral.btnOK.PerformClick()
                                 End Sub)
                   g.btnFormat.PerformClick()
                   Assert.Equal(100, Genvar.iLEFT)
                   Assert.Equal(1, Genvar.iBORDER)
                   Assert.Equal(2, Genvar.iBORDERLINETHICKNESSINDEX)
                   Assert.NotSame(first, g.pbGraph.Image)
                   ' The border's right edge runs at x = 738 - 30 only in the second picture.
                   Assert.Equal(0, CType(first, Drawing.Bitmap).GetPixel(708, 300).A)
                   Assert.Equal(255, CType(g.pbGraph.Image, Drawing.Bitmap).GetPixel(708, 300).A)
                   ' Format Chart again with a 60 px right margin and the title's X offset left empty:
                   ' OK says so and applies nothing; Cancel then closes the dialog.
                   Dim boxes As List(Of String) = Nothing
                   Dim failure As Exception = Nothing
                   g.BeginInvoke(Sub()
                                     Dim fg = MyProject.Forms.frmGeneral
                                     fg.txtRight.Text = "60"
                                     fg.txtMTDeltaX.Text = ""
                                     Try
                                         boxes = Ui.BoxesShownBy(Sub() fg.btnOK.PerformClick())
                                         Assert.True(fg.Visible)
                                     Catch ex As Exception
                                         failure = ex
                                     End Try
                                     fg.btnCANCEL.PerformClick()
                                 End Sub)
                   g.btnFormat.PerformClick()
                   Assert.Null(failure)
                   Assert.Equal(1, boxes.Count)
                   Assert.Equal(30, Genvar.iRIGHT)
                   g.pbGraph.Image.Save("/tmp/graph.png")
                   Dim bm As New Drawing.Bitmap(g.Width, g.Height)
                   g.DrawToBitmap(bm, New Drawing.Rectangle(0, 0, g.Width, g.Height))
                   bm.Save("/tmp/graphform.png")
                   g.Close()
                   Genvar.iLEFT = 80
                   Genvar.iBORDER = 0
                   Genvar.iBORDERLINETHICKNESSINDEX = 0
                   Genvar.iBORDERLINETHICKNESS = 0
                   Globvar_frm01.iANALYSIS = 0
               End Sub)
    End Sub
End Class
