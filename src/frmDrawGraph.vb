''' <summary>
''' Graphical results of a dynamic run: the time history of one response component at one point,
''' chosen by layer, Y and Z, read from OutputFiles\&lt;project&gt;_&lt;component&gt;.txt and drawn
''' with GraphFunVar in the Genvar chart settings. Format Chart (frmGeneral) changes the settings
''' and reads the response again; the graph is then drawn again.
''' </summary>
Public Class frmDrawGraph

    Private Sub frmDrawGraph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NoofLayer = iNLAYERS
        LayerThick = dLAYERTHICKNESS
        LayerName = sLAYERTYPE
        s_StressUnit = sSTRESSUNIT
        s_DispUnit = sLENGTHUNIT
        ' Only layers that hold response points are offered.
        cbbLayer.Items.Clear()
        For i As Integer = 0 To GlobVar_frm13.iLAYERLISTNO - 1
            cbbLayer.Items.Add("Layer " & GlobVar_frm13.iLAYERLIST(i) & " - " & LayerName(GlobVar_frm13.iLAYERLIST(i) - 1))
        Next
        cbbResponse.SelectedIndex = i_SelResponse - 1
        If cbbLayer.Items.Count > 0 Then cbbLayer.SelectedIndex = 0
    End Sub

    Private Sub cbbLayer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbLayer.SelectedIndexChanged
        Layer_Index = cbbLayer.SelectedIndex
        i_SelLayerno = GlobVar_frm13.iLAYERLIST(Layer_Index)
        Z_MaX_Min = ZMaxMin(i_SelLayerno, LayerThick)
        LayerPointsFinalSpliter(GlobVar_frm13.dRESDYY, GlobVar_frm13.dRESDYZ, Z_MaX_Min(0), Z_MaX_Min(1))
        cbbY.Items.Clear()
        For i As Integer = 0 To Y_YList.GetUpperBound(0)
            cbbY.Items.Add(Y_YList(i))
        Next
        cbbY.SelectedIndex = 0
    End Sub

    Private Sub cbbY_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbY.SelectedIndexChanged
        i_SelYIndex = cbbY.SelectedIndex
        d_SelY = Y_YList(i_SelYIndex)
        i_SelYtoZDim = ZZListToY(i_SelYIndex).GetUpperBound(0)
        cbbZ.Items.Clear()
        For i As Integer = 0 To i_SelYtoZDim
            cbbZ.Items.Add(ZZListToY(i_SelYIndex)(i))
        Next
        cbbZ.SelectedIndex = 0
    End Sub

    Private Sub cbbZ_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbZ.SelectedIndexChanged
        d_SelZ = ZZListToY(i_SelYIndex)(cbbZ.SelectedIndex)
        i_SelPointno = ResponsePoint.PointNo(GlobVar_frm13.dRESDYY, GlobVar_frm13.dRESDYZ, d_SelY, d_SelZ, GlobVar_frm13.iPOINTNO)
        lblPointNo.Text = "Point No = " & i_SelPointno
    End Sub

    Private Sub cbbResponse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbResponse.SelectedIndexChanged
        i_SelResponse = cbbResponse.SelectedIndex + 1
    End Sub

    Private Sub btnDraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDraw.Click
        out.findResFileName(sPRONAME, sPRORUNOUTPUTFOLDER, i_SelResponse)
        If Not System.IO.File.Exists(out.getResFileName) Then
            MsgBox("File does not exist!")
            Exit Sub
        End If
        out.findResComp(i_SelResponse)
        out.findRescompno(i_SelResponse)
        out.DefFileLineString()
        out.NoofTime()
        out.TransferPoints(i_SelPointno)
        nooftimei = out.getNoofTime
        resvalueetime = out.getResSelectedCompTimeValue
        resvaluee = out.getResSelectedCompValue
        GraphTitle()
        YAxisTitle()
        DrawResponse()
        btnFormat.Enabled = True
    End Sub

    ''' <summary>
    ''' frmGeneral's OK reads the response again through Genvar.out, so Format Chart is enabled only
    ''' after Draw has run.
    ''' </summary>
    Private Sub btnFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFormat.Click
        frmGeneral.ShowDialog(Me)
        DrawResponse()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Public Sub DrawResponse()
        Dim graph As New GraphFunVar
        If iFILLOPTION = 1 Then pbGraph.BackColor = Color.FromName(sFILLCOLOR) Else pbGraph.BackColor = Color.White
        graph.SetPicture(pbGraph)
        graph.SetMargin(iLEFT, iRIGHT, iTOP, iBOTTOM)
        graph.SetAxisMargin("5", "5")
        graph.Setparameter(resvalueetime, resvaluee)
        graph.Calcfactor()
        graph.GetParameter(iNOOFDIVYNEG, dVERTICALGAP, iGRAPHWIDTH, iGRAPHHEIGHT, dXFACTOR, dYFACTOR)
        graph.SetXAxisPen(1, "Black", "Solid")
        graph.DrawXAxis()
        graph.SetYAxisPen(1, "Black", "Solid")
        graph.DrawYAxis()
        graph.SetMajorXTick(2, 6)
        graph.SetMajorXTickPen(1, "Black")
        graph.DrawTickMajorX()
        graph.SetMajorYTick(2, 6)
        graph.SetMajorYTickPen(1, "Black")
        graph.DrawTickMajorY()
        graph.setXLabelFont("Arial", "8", "Regular", "Black")
        graph.DrawXLabel()
        graph.setYLabelFont("Arial", "8", "Regular", "Black")
        graph.DrawYLabel()
        If iBORDER = 1 Then
            graph.SetBorderPen(iBORDERLINETHICKNESS, sBORDERLINECOLOR, sBORDERLINESTYLE)
            graph.DrawBorder()
        End If
        graph.SetMainTitle(s_GraphTitle)
        graph.SetMainTitleFont(sMTITLEFONT, dMTITLEFONTSIZE, sMTITLEFONTSTYLE, sMTITLEFONTCOLOR)
        graph.SetMainTitleLocation(dMTITLEDELTAX, dMTITLEDELTAY)
        graph.DrawMainTitle()
        graph.SetXAxisTitle("Time (sec)")
        graph.SetXAxisTitleFont("Arial", "9", "Regular", "Black")
        graph.DrawAxisXTitle()
        graph.SetYAxisTitle(s_YaxisTitle)
        graph.SetYAxisTitleFont("Arial", "9", "Regular", "Black")
        graph.DrawAxisYTitle()
        graph.SetGraphPen(iGRAPHLINETHICK, sGRAPHLINECOLOR, sGRAPHLINESTYLE)
        graph.DrawGraph(resvalueetime, resvaluee)
        graph.DrawGraphMax(resvalueetime, resvaluee)
        graph.DrawGraphMin(resvalueetime, resvaluee)
        SAVEBMAP = graph.GetPicture()
        pbGraph.Image = SAVEBMAP
    End Sub
End Class
