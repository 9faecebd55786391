Partial Class frm10AspMat
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.gbMatType = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbVMatDTest = New System.Windows.Forms.RadioButton()
        Me.rbVMatUser = New System.Windows.Forms.RadioButton()
        Me.rbVMatWModel = New System.Windows.Forms.RadioButton()
        Me.rbVMat = New System.Windows.Forms.RadioButton()
        Me.rbLMat = New System.Windows.Forms.RadioButton()
        Me.gbMatLaThick = New System.Windows.Forms.GroupBox()
        Me.txtLAYERTHICK = New System.Windows.Forms.TextBox()
        Me.lblMatLaThickU = New System.Windows.Forms.Label()
        Me.lblMatLaThick = New System.Windows.Forms.Label()
        Me.rtxtMatNote = New System.Windows.Forms.RichTextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ListBox5 = New System.Windows.Forms.ListBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ListBox6 = New System.Windows.Forms.ListBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.TextBox35 = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.RadioButton31 = New System.Windows.Forms.RadioButton()
        Me.RadioButton32 = New System.Windows.Forms.RadioButton()
        Me.TextBox36 = New System.Windows.Forms.TextBox()
        Me.TextBox37 = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.TextBox38 = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.TextBox39 = New System.Windows.Forms.TextBox()
        Me.tcESTARPHASE = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.RadioButton13 = New System.Windows.Forms.RadioButton()
        Me.RadioButton14 = New System.Windows.Forms.RadioButton()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView5 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgVMatDTEStar = New MultiEditDataGridViewApplication.MultiEditDataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcXCoord = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcYCoord = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cbbVMatDTEvDNoFreq = New System.Windows.Forms.ComboBox()
        Me.lblVMatDTEvDRefTempU = New System.Windows.Forms.Label()
        Me.txtVMatDTEvDRefTemp = New System.Windows.Forms.TextBox()
        Me.lblVMatDTEvDNoTemp = New System.Windows.Forms.Label()
        Me.lblVMatDTEvDRefTemp = New System.Windows.Forms.Label()
        Me.cbbVMatDTEvDNoTemp = New System.Windows.Forms.ComboBox()
        Me.lblVMatDTEvDNoFreq = New System.Windows.Forms.Label()
        Me.zchtVMatDtL11 = New ZedGraph.ZedGraphControl()
        Me.rtxtVMatDTNote = New System.Windows.Forms.RichTextBox()
        Me.gbVMatDTAsBPPenG = New System.Windows.Forms.GroupBox()
        Me.rbVMatDTAsBPPenG200300 = New System.Windows.Forms.RadioButton()
        Me.rbVMatDTAsBPPenG120150 = New System.Windows.Forms.RadioButton()
        Me.rbVMatDTAsBPPenG85100 = New System.Windows.Forms.RadioButton()
        Me.rbVMatDTAsBPPenG6070 = New System.Windows.Forms.RadioButton()
        Me.rbVMatDTAsBPPenG4050 = New System.Windows.Forms.RadioButton()
        Me.gbVMatDTAsBPSuperG = New System.Windows.Forms.GroupBox()
        Me.lblVMatDTAsBPSuperGLTU = New System.Windows.Forms.Label()
        Me.lblVMatDTAsBPSuperGHTU = New System.Windows.Forms.Label()
        Me.lblVMatDTAsBPSuperG = New System.Windows.Forms.Label()
        Me.cbbVMatDTAsBPSuperGLT = New System.Windows.Forms.ComboBox()
        Me.lblVMatDTAsBPSuperGLT = New System.Windows.Forms.Label()
        Me.lblVMatDTAsBPSuperGHT = New System.Windows.Forms.Label()
        Me.cbbVMatDTAsBPSuperGHT = New System.Windows.Forms.ComboBox()
        Me.lblVMatWMAsBPBNote = New System.Windows.Forms.Label()
        Me.gbVMatDTAsBPCTestD = New System.Windows.Forms.GroupBox()
        Me.dgVMatDTAsBPCTestD = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDTConvTemp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbVMatDTAsBPAVTS = New System.Windows.Forms.GroupBox()
        Me.lblVMatDTAsBPAVTS = New System.Windows.Forms.Label()
        Me.txtVMatDTAsBPVTS = New System.Windows.Forms.TextBox()
        Me.lblVMatDTAsBPVTS = New System.Windows.Forms.Label()
        Me.txtVMatDTAsBPA = New System.Windows.Forms.TextBox()
        Me.lblVMatDTAsBPA = New System.Windows.Forms.Label()
        Me.gbVMatDTAsBPType = New System.Windows.Forms.GroupBox()
        Me.rbVMatDTAsBPSuperBG = New System.Windows.Forms.RadioButton()
        Me.rbVMatDTAsBPConvBT = New System.Windows.Forms.RadioButton()
        Me.rbVMatDTAsBPPenG = New System.Windows.Forms.RadioButton()
        Me.rbVMatDTAsBPACG = New System.Windows.Forms.RadioButton()
        Me.rbVMatDTAsBPSuperBT = New System.Windows.Forms.RadioButton()
        Me.gbVmatDTAsBPILevel = New System.Windows.Forms.GroupBox()
        Me.cbbVMatDTAsBPILevel = New System.Windows.Forms.ComboBox()
        Me.lblVMatDTAsBPILevel = New System.Windows.Forms.Label()
        Me.gbVMatDTAsBPSuperBTD = New System.Windows.Forms.GroupBox()
        Me.cbbVMatDTAsBPSuperBTDNoTemp = New System.Windows.Forms.ComboBox()
        Me.dgVMatDTAsBPSuperBTD = New MultiEditDataGridViewApplication.MultiEditDataGridView()
        Me.dgchVMatdtSbtTemp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgchVMatdtSbtG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgchVMatdtSbtPAngle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnVMatDTAsBPSuperBTDPressUC = New System.Windows.Forms.Button()
        Me.lblVMatDTAsBPSuperBTDNoTemp = New System.Windows.Forms.Label()
        Me.paVMatDtSolver = New System.Windows.Forms.Panel()
        Me.lblVMatDTSolPer = New System.Windows.Forms.Label()
        Me.pgbVMatDTSolPer = New System.Windows.Forms.ProgressBar()
        Me.btnSolve = New System.Windows.Forms.Button()
        Me.zchtMasterCurve = New ZedGraph.ZedGraphControl()
        Me.zchtEStarCurve = New ZedGraph.ZedGraphControl()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.dgEstarShift = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.pbEstarShifteqn = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.dgEstarEqn = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pbEstarEqn = New System.Windows.Forms.PictureBox()
        Me.zchtAna = New ZedGraph.ZedGraphControl()
        Me.gbVMatDTAspGeneral = New System.Windows.Forms.GroupBox()
        Me.lblVMatDTAsGenAnaViscoU = New System.Windows.Forms.Label()
        Me.lblVMatDTAsGenAnaTempU = New System.Windows.Forms.Label()
        Me.txtVMatDTAsGenAnaVisco = New System.Windows.Forms.TextBox()
        Me.lblVMatDTAsGenAnaVisco = New System.Windows.Forms.Label()
        Me.txtVMatDTAsGenAnaTemp = New System.Windows.Forms.TextBox()
        Me.lblVMatDTAsGenAnaTemp = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblLMatUWu = New System.Windows.Forms.Label()
        Me.lblLMatUW = New System.Windows.Forms.Label()
        Me.txtLMatUW = New System.Windows.Forms.TextBox()
        Me.lblLMatEU = New System.Windows.Forms.Label()
        Me.gbLMatPoiss = New System.Windows.Forms.GroupBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.txtLMatModelPoissCalPoiss = New System.Windows.Forms.TextBox()
        Me.lblLMatModelPoissCalPoiss = New System.Windows.Forms.Label()
        Me.btnLMatModelPoissEqn = New System.Windows.Forms.Button()
        Me.txtLMatModelPoissEqnb = New System.Windows.Forms.TextBox()
        Me.lblLMatModelPoissEqnb = New System.Windows.Forms.Label()
        Me.rbLMatModelPoiss = New System.Windows.Forms.RadioButton()
        Me.rbLMatConstPoiss = New System.Windows.Forms.RadioButton()
        Me.txtLMatModelPoissEqna = New System.Windows.Forms.TextBox()
        Me.txtLMatConstPoiss = New System.Windows.Forms.TextBox()
        Me.lblLMatModelPoissEqna = New System.Windows.Forms.Label()
        Me.gbLMatEDamp = New System.Windows.Forms.GroupBox()
        Me.txtLMatDampU = New System.Windows.Forms.Label()
        Me.lblLMatE = New System.Windows.Forms.Label()
        Me.txtLMatDamp = New System.Windows.Forms.TextBox()
        Me.lblLMatDamp = New System.Windows.Forms.Label()
        Me.txtLMatE = New System.Windows.Forms.TextBox()
        Me.tcVMatWModel = New System.Windows.Forms.TabControl()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.gbVMatWMPoiss = New System.Windows.Forms.GroupBox()
        Me.btnWMAdd = New System.Windows.Forms.Button()
        Me.btnWMDelete = New System.Windows.Forms.Button()
        Me.dgWMFreqPoiss = New MultiEditDataGridViewApplication.MultiEditDataGridView()
        Me.rbVmatWMFreqPoiss = New System.Windows.Forms.RadioButton()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.txtVMatWMPoissModelb = New System.Windows.Forms.TextBox()
        Me.btnVMatWMPoissModelEqn = New System.Windows.Forms.Button()
        Me.lblVMatWMPoissModelb = New System.Windows.Forms.Label()
        Me.rbVMatWMPoissModel = New System.Windows.Forms.RadioButton()
        Me.rbVMatWMConstPoiss = New System.Windows.Forms.RadioButton()
        Me.txtVMatWMPoissModela = New System.Windows.Forms.TextBox()
        Me.txtVMatWMConstPoiss = New System.Windows.Forms.TextBox()
        Me.lblVMatWMPoissModela = New System.Windows.Forms.Label()
        Me.gbVMatWMDamp = New System.Windows.Forms.GroupBox()
        Me.lblVMatWMDampU = New System.Windows.Forms.Label()
        Me.lblVMatWMDamp = New System.Windows.Forms.Label()
        Me.txtVMatWMDamp = New System.Windows.Forms.TextBox()
        Me.gbVmatWMEstar = New System.Windows.Forms.GroupBox()
        Me.gbVMatWMVolProp = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblVMatWMVPUwU = New System.Windows.Forms.Label()
        Me.lblVMatWMVPVaU = New System.Windows.Forms.Label()
        Me.lblVMatWMVPVbeffU = New System.Windows.Forms.Label()
        Me.txtVMatWMVPUw = New System.Windows.Forms.TextBox()
        Me.lblVMatWMVPUw = New System.Windows.Forms.Label()
        Me.txtVMatWMVPVa = New System.Windows.Forms.TextBox()
        Me.txtVMatWMVPVbeff = New System.Windows.Forms.TextBox()
        Me.lblVMatWMVPVa = New System.Windows.Forms.Label()
        Me.lblVMatWMVPVbeff = New System.Windows.Forms.Label()
        Me.gbVMatWMAggGrad = New System.Windows.Forms.GroupBox()
        Me.txtVMatWMAG200 = New System.Windows.Forms.TextBox()
        Me.lblVMatWMAG200 = New System.Windows.Forms.Label()
        Me.txtVMatWMAG4 = New System.Windows.Forms.TextBox()
        Me.lblVMatWMAG4 = New System.Windows.Forms.Label()
        Me.txtVMatWMAG38 = New System.Windows.Forms.TextBox()
        Me.lblVMatWMAG38 = New System.Windows.Forms.Label()
        Me.txtVMatWMAG34 = New System.Windows.Forms.TextBox()
        Me.lblVMatWMAG34 = New System.Windows.Forms.Label()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.zchtVMatWML11AVTS = New ZedGraph.ZedGraphControl()
        Me.gbVMatWMAsBPSuperG = New System.Windows.Forms.GroupBox()
        Me.lblVMatWMAsBPSuperGLTU = New System.Windows.Forms.Label()
        Me.lblVMatWMAsBPSuperGHTU = New System.Windows.Forms.Label()
        Me.lblVMatWMAsBPSuperG = New System.Windows.Forms.Label()
        Me.cbbVMatWMAsBPSuperGLT = New System.Windows.Forms.ComboBox()
        Me.lblVMatWMAsBPSuperGLT = New System.Windows.Forms.Label()
        Me.lblVMatWMAsBPSuperGHT = New System.Windows.Forms.Label()
        Me.cbbVMatWMAsBPSuperGHT = New System.Windows.Forms.ComboBox()
        Me.gbVMatWMAsBPACG = New System.Windows.Forms.GroupBox()
        Me.rbVMatWMAsBPACG40 = New System.Windows.Forms.RadioButton()
        Me.rbVMatWMAsBPACG30 = New System.Windows.Forms.RadioButton()
        Me.rbVMatWMAsBPACG20 = New System.Windows.Forms.RadioButton()
        Me.rbVMatWMAsBPACG10 = New System.Windows.Forms.RadioButton()
        Me.rbVMatWMAsBPACG5 = New System.Windows.Forms.RadioButton()
        Me.rbVMatWMAsBPACG2 = New System.Windows.Forms.RadioButton()
        Me.rtxtVMatWMNote = New System.Windows.Forms.RichTextBox()
        Me.gbVMatWMAsBPPenG = New System.Windows.Forms.GroupBox()
        Me.rbVMatWMAsBPPenG200300 = New System.Windows.Forms.RadioButton()
        Me.rbVMatWMAsBPPenG120150 = New System.Windows.Forms.RadioButton()
        Me.rbVMatWMAsBPPenG85100 = New System.Windows.Forms.RadioButton()
        Me.rbVMatWMAsBPPenG6070 = New System.Windows.Forms.RadioButton()
        Me.rbVMatWMAsBPPenG4050 = New System.Windows.Forms.RadioButton()
        Me.gbVMatWMAsBPCTestD = New System.Windows.Forms.GroupBox()
        Me.dgVMatWMAsBPCTestD = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcVMatWMConvTemp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.gbVMatWMAsBPAVTS = New System.Windows.Forms.GroupBox()
        Me.lblVMatWMAsBPAVTS = New System.Windows.Forms.Label()
        Me.txtVMatWMAsBPVTS = New System.Windows.Forms.TextBox()
        Me.lblVMatWMAsBPVTS = New System.Windows.Forms.Label()
        Me.txtVMatWMAsBPA = New System.Windows.Forms.TextBox()
        Me.lblVMatWMAsBPA = New System.Windows.Forms.Label()
        Me.gbVMatWMAsBPType = New System.Windows.Forms.GroupBox()
        Me.rbVMatWMAsBPSuperBT = New System.Windows.Forms.RadioButton()
        Me.rbVMatWMAsBPSuperBG = New System.Windows.Forms.RadioButton()
        Me.rbVMatWMAsBPConvBT = New System.Windows.Forms.RadioButton()
        Me.rbVMatWMAsBPPenG = New System.Windows.Forms.RadioButton()
        Me.rbVMatWMAsBPACG = New System.Windows.Forms.RadioButton()
        Me.gbVmatWMAsBPILevel = New System.Windows.Forms.GroupBox()
        Me.cbbVMatWMAsBPILevel = New System.Windows.Forms.ComboBox()
        Me.lblVMatWMAsBPILevel = New System.Windows.Forms.Label()
        Me.gbVMatWMAsBPSuperBTD = New System.Windows.Forms.GroupBox()
        Me.dgVMatWMAsBPSuperBTD = New MultiEditDataGridViewApplication.MultiEditDataGridView()
        Me.c1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cbbVMatWMAsBPSuperBTDNoTemp = New System.Windows.Forms.ComboBox()
        Me.btnVMatWMAsBPSuperBTDPressUC = New System.Windows.Forms.Button()
        Me.lblVMatWMAsBPSuperBTDNoTemp = New System.Windows.Forms.Label()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.zchtMasterCurvewit = New ZedGraph.ZedGraphControl()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.gbVMatWMAspGeneral = New System.Windows.Forms.GroupBox()
        Me.lblVMatWMAsGenAnaViscoU = New System.Windows.Forms.Label()
        Me.lblVMatWMAsGenAnaTempU = New System.Windows.Forms.Label()
        Me.txtVMatWMAsGenAnaTemp = New System.Windows.Forms.TextBox()
        Me.lblVMatWMAsGenAnaTemp = New System.Windows.Forms.Label()
        Me.txtVMatWMAsGenAnaVisco = New System.Windows.Forms.TextBox()
        Me.lblVMatWMAsGenAnaVisco = New System.Windows.Forms.Label()
        Me.btnVMatUserPressConv = New System.Windows.Forms.Button()
        Me.gbVMatUser = New System.Windows.Forms.GroupBox()
        Me.dgVMatUser = New MultiEditDataGridViewApplication.MultiEditDataGridView()
        Me.dgchVMAT4FREQ1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgchVMAT4ESTAR1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgchVMAT4POISS1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgchVMAT4DAMP1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblUserMatUWu = New System.Windows.Forms.Label()
        Me.btnVMatUserDelete = New System.Windows.Forms.Button()
        Me.lblUserMatUW = New System.Windows.Forms.Label()
        Me.txtUserMatUW = New System.Windows.Forms.TextBox()
        Me.btVMatUserAdd = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewButtonColumn1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn2 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn3 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn4 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn5 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn6 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewButtonColumn7 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tcVMatDTest = New TabControlC.TabControlC()
        Me.tpVMatDTAspMProp = New System.Windows.Forms.TabPage()
        Me.tcVMatDTEvD = New TabControlC.TabControlC()
        Me.tpVMatdDTEStar = New System.Windows.Forms.TabPage()
        Me.gbVMatDTEStar = New System.Windows.Forms.GroupBox()
        Me.gbVMatDTUW = New System.Windows.Forms.GroupBox()
        Me.lblVMatDTUWu = New System.Windows.Forms.Label()
        Me.lblVMatDTUW = New System.Windows.Forms.Label()
        Me.txtVMatDTUW = New System.Windows.Forms.TextBox()
        Me.tpVMatDTDampv = New System.Windows.Forms.TabPage()
        Me.gbVMatDTPoiss = New System.Windows.Forms.GroupBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.dgFreq = New MultiEditDataGridViewApplication.MultiEditDataGridView()
        Me.rbVMatDTFreqPoiss = New System.Windows.Forms.RadioButton()
        Me.btnVMatDTModelPoissEqn = New System.Windows.Forms.Button()
        Me.txtVMatDTModelPoissb = New System.Windows.Forms.TextBox()
        Me.lblVMatDTModelPoissb = New System.Windows.Forms.Label()
        Me.rbVMatDTModelPoiss = New System.Windows.Forms.RadioButton()
        Me.rbVMatDTConstPoiss = New System.Windows.Forms.RadioButton()
        Me.txtVMatDTModelPoissa = New System.Windows.Forms.TextBox()
        Me.txtVMatDTConstPoiss = New System.Windows.Forms.TextBox()
        Me.lblVMatDTModelPoissa = New System.Windows.Forms.Label()
        Me.gbVMatDTDamp = New System.Windows.Forms.GroupBox()
        Me.dgVMatDTPhaseDamp = New MultiEditDataGridViewApplication.MultiEditDataGridView()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtVMatDTCostDamp = New System.Windows.Forms.TextBox()
        Me.rbVMatDTPhaseDamp = New System.Windows.Forms.RadioButton()
        Me.rbVMatDTCostDamp = New System.Windows.Forms.RadioButton()
        Me.tpVMatDTAsBProp = New System.Windows.Forms.TabPage()
        Me.lblVMatDTAsBPNote = New System.Windows.Forms.Label()
        Me.gbVMatDTAsBPACG = New System.Windows.Forms.GroupBox()
        Me.rbVMatDTAsBPACG40 = New System.Windows.Forms.RadioButton()
        Me.rbVMatDTAsBPACG30 = New System.Windows.Forms.RadioButton()
        Me.rbVMatDTAsBPACG20 = New System.Windows.Forms.RadioButton()
        Me.rbVMatDTAsBPACG10 = New System.Windows.Forms.RadioButton()
        Me.rbVMatDTAsBPACG5 = New System.Windows.Forms.RadioButton()
        Me.rbVMatDTAsBPACG2 = New System.Windows.Forms.RadioButton()
        Me.tpVMatDTMCurve = New System.Windows.Forms.TabPage()
        Me.tpVMatDTAspGen = New System.Windows.Forms.TabPage()
        Me.tcLMat = New TabControlC.TabControlC()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.tcVMatUser = New TabControlC.TabControlC()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.bgwVMatdtSolver = New BackgroundWorkerEx.TeamAgile.Threading.BackgroundWorkerEx()
        Me.btnPrevious = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.cbtCANCEL = New System.Windows.Forms.Button()
        Me.gbMatType.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbMatLaThick.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgVMatDTEStar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbVMatDTAsBPPenG.SuspendLayout()
        Me.gbVMatDTAsBPSuperG.SuspendLayout()
        Me.gbVMatDTAsBPCTestD.SuspendLayout()
        CType(Me.dgVMatDTAsBPCTestD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbVMatDTAsBPAVTS.SuspendLayout()
        Me.gbVMatDTAsBPType.SuspendLayout()
        Me.gbVmatDTAsBPILevel.SuspendLayout()
        Me.gbVMatDTAsBPSuperBTD.SuspendLayout()
        CType(Me.dgVMatDTAsBPSuperBTD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.paVMatDtSolver.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.dgEstarShift, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbEstarShifteqn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgEstarEqn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbEstarEqn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbVMatDTAspGeneral.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.gbLMatPoiss.SuspendLayout()
        Me.gbLMatEDamp.SuspendLayout()
        Me.tcVMatWModel.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.gbVMatWMPoiss.SuspendLayout()
        CType(Me.dgWMFreqPoiss, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbVMatWMDamp.SuspendLayout()
        Me.gbVmatWMEstar.SuspendLayout()
        Me.gbVMatWMVolProp.SuspendLayout()
        Me.gbVMatWMAggGrad.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.gbVMatWMAsBPSuperG.SuspendLayout()
        Me.gbVMatWMAsBPACG.SuspendLayout()
        Me.gbVMatWMAsBPPenG.SuspendLayout()
        Me.gbVMatWMAsBPCTestD.SuspendLayout()
        CType(Me.dgVMatWMAsBPCTestD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbVMatWMAsBPAVTS.SuspendLayout()
        Me.gbVMatWMAsBPType.SuspendLayout()
        Me.gbVmatWMAsBPILevel.SuspendLayout()
        Me.gbVMatWMAsBPSuperBTD.SuspendLayout()
        CType(Me.dgVMatWMAsBPSuperBTD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbVMatWMAspGeneral.SuspendLayout()
        Me.gbVMatUser.SuspendLayout()
        CType(Me.dgVMatUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.tcVMatDTest.SuspendLayout()
        Me.tpVMatDTAspMProp.SuspendLayout()
        Me.tcVMatDTEvD.SuspendLayout()
        Me.tpVMatdDTEStar.SuspendLayout()
        Me.gbVMatDTEStar.SuspendLayout()
        Me.gbVMatDTUW.SuspendLayout()
        Me.tpVMatDTDampv.SuspendLayout()
        Me.gbVMatDTPoiss.SuspendLayout()
        CType(Me.dgFreq, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbVMatDTDamp.SuspendLayout()
        CType(Me.dgVMatDTPhaseDamp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpVMatDTAsBProp.SuspendLayout()
        Me.gbVMatDTAsBPACG.SuspendLayout()
        Me.tpVMatDTMCurve.SuspendLayout()
        Me.tpVMatDTAspGen.SuspendLayout()
        Me.tcLMat.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.tcVMatUser.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbMatType
        '
        Me.gbMatType.Controls.Add(Me.GroupBox1)
        Me.gbMatType.Controls.Add(Me.rbVMat)
        Me.gbMatType.Controls.Add(Me.rbLMat)
        Me.gbMatType.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbMatType.Location = New System.Drawing.Point(12, 2)
        Me.gbMatType.Name = "gbMatType"
        Me.gbMatType.Size = New System.Drawing.Size(308, 145)
        Me.gbMatType.TabIndex = 0
        Me.gbMatType.TabStop = False
        Me.gbMatType.Text = "Type of Material"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbVMatDTest)
        Me.GroupBox1.Controls.Add(Me.rbVMatUser)
        Me.GroupBox1.Controls.Add(Me.rbVMatWModel)
        Me.GroupBox1.Location = New System.Drawing.Point(26, 59)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(196, 80)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'rbVMatDTest
        '
        Me.rbVMatDTest.AutoSize = True
        Me.rbVMatDTest.Location = New System.Drawing.Point(12, 11)
        Me.rbVMatDTest.Name = "rbVMatDTest"
        Me.rbVMatDTest.Size = New System.Drawing.Size(149, 19)
        Me.rbVMatDTest.TabIndex = 4
        Me.rbVMatDTest.Text = "Dynamic Modulus Data"
        Me.rbVMatDTest.UseVisualStyleBackColor = True
        '
        'rbVMatUser
        '
        Me.rbVMatUser.AutoSize = True
        Me.rbVMatUser.Location = New System.Drawing.Point(12, 57)
        Me.rbVMatUser.Name = "rbVMatUser"
        Me.rbVMatUser.Size = New System.Drawing.Size(148, 19)
        Me.rbVMatUser.TabIndex = 6
        Me.rbVMatUser.Text = "User Defined Properties"
        Me.rbVMatUser.UseVisualStyleBackColor = True
        '
        'rbVMatWModel
        '
        Me.rbVMatWModel.AutoSize = True
        Me.rbVMatWModel.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbVMatWModel.Enabled = False
        Me.rbVMatWModel.Location = New System.Drawing.Point(12, 34)
        Me.rbVMatWModel.Name = "rbVMatWModel"
        Me.rbVMatWModel.Size = New System.Drawing.Size(106, 19)
        Me.rbVMatWModel.TabIndex = 5
        Me.rbVMatWModel.Text = "Witczak Model "
        Me.rbVMatWModel.UseVisualStyleBackColor = True
        '
        'rbVMat
        '
        Me.rbVMat.AutoSize = True
        Me.rbVMat.Location = New System.Drawing.Point(8, 41)
        Me.rbVMat.Name = "rbVMat"
        Me.rbVMat.Size = New System.Drawing.Size(132, 19)
        Me.rbVMat.TabIndex = 2
        Me.rbVMat.Text = "Viscoelastic Material"
        Me.rbVMat.UseVisualStyleBackColor = True
        '
        'rbLMat
        '
        Me.rbLMat.AutoSize = True
        Me.rbLMat.Location = New System.Drawing.Point(8, 20)
        Me.rbLMat.Name = "rbLMat"
        Me.rbLMat.Size = New System.Drawing.Size(139, 19)
        Me.rbLMat.TabIndex = 1
        Me.rbLMat.Text = "Linear Elastic Material"
        Me.rbLMat.UseVisualStyleBackColor = True
        '
        'gbMatLaThick
        '
        Me.gbMatLaThick.Controls.Add(Me.txtLAYERTHICK)
        Me.gbMatLaThick.Controls.Add(Me.lblMatLaThickU)
        Me.gbMatLaThick.Controls.Add(Me.lblMatLaThick)
        Me.gbMatLaThick.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbMatLaThick.Location = New System.Drawing.Point(326, 12)
        Me.gbMatLaThick.Name = "gbMatLaThick"
        Me.gbMatLaThick.Size = New System.Drawing.Size(212, 50)
        Me.gbMatLaThick.TabIndex = 7
        Me.gbMatLaThick.TabStop = False
        '
        'txtLAYERTHICK
        '
        Me.txtLAYERTHICK.Location = New System.Drawing.Point(104, 21)
        Me.txtLAYERTHICK.Name = "txtLAYERTHICK"
        Me.txtLAYERTHICK.Size = New System.Drawing.Size(72, 23)
        Me.txtLAYERTHICK.TabIndex = 8
        '
        'lblMatLaThickU
        '
        Me.lblMatLaThickU.AutoSize = True
        Me.lblMatLaThickU.Location = New System.Drawing.Point(188, 24)
        Me.lblMatLaThickU.Name = "lblMatLaThickU"
        Me.lblMatLaThickU.Size = New System.Drawing.Size(18, 15)
        Me.lblMatLaThickU.TabIndex = 2
        Me.lblMatLaThickU.Text = "m"
        '
        'lblMatLaThick
        '
        Me.lblMatLaThick.AutoSize = True
        Me.lblMatLaThick.Location = New System.Drawing.Point(6, 23)
        Me.lblMatLaThick.Name = "lblMatLaThick"
        Me.lblMatLaThick.Size = New System.Drawing.Size(90, 15)
        Me.lblMatLaThick.TabIndex = 89
        Me.lblMatLaThick.Text = "Layer Thickness"
        '
        'rtxtMatNote
        '
        Me.rtxtMatNote.BackColor = System.Drawing.SystemColors.Control
        Me.rtxtMatNote.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtMatNote.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtxtMatNote.Location = New System.Drawing.Point(326, 72)
        Me.rtxtMatNote.Name = "rtxtMatNote"
        Me.rtxtMatNote.ReadOnly = True
        Me.rtxtMatNote.Size = New System.Drawing.Size(251, 69)
        Me.rtxtMatNote.TabIndex = 2323
        Me.rtxtMatNote.TabStop = False
        Me.rtxtMatNote.Text = "Note :" & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.GroupBox8)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(543, 298)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "Asphalt Mix Properties"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.DataGridView2)
        Me.GroupBox8.Controls.Add(Me.ListBox4)
        Me.GroupBox8.Controls.Add(Me.Label15)
        Me.GroupBox8.Controls.Add(Me.Label16)
        Me.GroupBox8.Controls.Add(Me.ListBox5)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(517, 286)
        Me.GroupBox8.TabIndex = 1
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Dynamic Modulus (E*) "
        '
        'DataGridView2
        '
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.ColumnHeadersVisible = False
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10})
        Me.DataGridView2.Location = New System.Drawing.Point(6, 48)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.Size = New System.Drawing.Size(505, 212)
        Me.DataGridView2.TabIndex = 5
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = ""
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "25"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "10"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "5"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "1"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "0.5"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "0.1"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        '
        'ListBox4
        '
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.ListBox4.Location = New System.Drawing.Point(320, 25)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(38, 17)
        Me.ListBox4.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(205, 26)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(94, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "No of Frequencies"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 26)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(101, 13)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "No of Temperatures"
        '
        'ListBox5
        '
        Me.ListBox5.FormattingEnabled = True
        Me.ListBox5.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.ListBox5.Location = New System.Drawing.Point(123, 25)
        Me.ListBox5.Name = "ListBox5"
        Me.ListBox5.Size = New System.Drawing.Size(38, 17)
        Me.ListBox5.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.Controls.Add(Me.GroupBox9)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(543, 298)
        Me.TabPage5.TabIndex = 1
        Me.TabPage5.Text = "Asphalt Binder Properties"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label17)
        Me.GroupBox9.Controls.Add(Me.ListBox6)
        Me.GroupBox9.Controls.Add(Me.Label18)
        Me.GroupBox9.Controls.Add(Me.DataGridView3)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 9)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(526, 227)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Binder Properties at Short Term Aging - RTFO"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(13, 38)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(101, 13)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "No of Temperatures"
        '
        'ListBox6
        '
        Me.ListBox6.FormattingEnabled = True
        Me.ListBox6.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.ListBox6.Location = New System.Drawing.Point(130, 37)
        Me.ListBox6.Name = "ListBox6"
        Me.ListBox6.Size = New System.Drawing.Size(38, 17)
        Me.ListBox6.TabIndex = 7
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(142, 13)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Superpave Binder Test Data"
        '
        'DataGridView3
        '
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13})
        Me.DataGridView3.Location = New System.Drawing.Point(11, 68)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.RowHeadersVisible = False
        Me.DataGridView3.Size = New System.Drawing.Size(503, 129)
        Me.DataGridView3.TabIndex = 6
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.Frozen = True
        Me.DataGridViewTextBoxColumn11.HeaderText = "Temperature"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Width = 175
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.Frozen = True
        Me.DataGridViewTextBoxColumn12.HeaderText = "Angular Frequency"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Width = 175
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.Frozen = True
        Me.DataGridViewTextBoxColumn13.HeaderText = "Angular Frequency"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Width = 175
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage6.Controls.Add(Me.GroupBox10)
        Me.TabPage6.Controls.Add(Me.GroupBox11)
        Me.TabPage6.Controls.Add(Me.GroupBox12)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(543, 298)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "Asphalt General"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.TextBox11)
        Me.GroupBox10.Controls.Add(Me.Label19)
        Me.GroupBox10.Controls.Add(Me.TextBox12)
        Me.GroupBox10.Controls.Add(Me.Label20)
        Me.GroupBox10.Controls.Add(Me.TextBox13)
        Me.GroupBox10.Controls.Add(Me.TextBox14)
        Me.GroupBox10.Controls.Add(Me.Label21)
        Me.GroupBox10.Controls.Add(Me.Label22)
        Me.GroupBox10.Location = New System.Drawing.Point(10, 108)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(243, 167)
        Me.GroupBox10.TabIndex = 2
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Volumetric Properties"
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(154, 105)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(52, 20)
        Me.TextBox11.TabIndex = 8
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 108)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(63, 13)
        Me.Label19.TabIndex = 7
        Me.Label19.Text = "Unit Weight"
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(154, 16)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(52, 20)
        Me.TextBox12.TabIndex = 6
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 19)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(123, 13)
        Me.Label20.TabIndex = 5
        Me.Label20.Text = "Optimum Binder content "
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(154, 77)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(52, 20)
        Me.TextBox13.TabIndex = 4
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(154, 43)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(52, 20)
        Me.TextBox14.TabIndex = 3
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(10, 80)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(48, 13)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "Air Voids"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 46)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(124, 13)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = "Effective Binder content "
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.TextBox15)
        Me.GroupBox11.Controls.Add(Me.Label23)
        Me.GroupBox11.Controls.Add(Me.RadioButton8)
        Me.GroupBox11.Controls.Add(Me.RadioButton9)
        Me.GroupBox11.Controls.Add(Me.TextBox16)
        Me.GroupBox11.Controls.Add(Me.TextBox17)
        Me.GroupBox11.Controls.Add(Me.Label24)
        Me.GroupBox11.Location = New System.Drawing.Point(281, 12)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(243, 136)
        Me.GroupBox11.TabIndex = 1
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Poisson's Ratio"
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(154, 108)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(52, 20)
        Me.TextBox15.TabIndex = 8
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(26, 111)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 13)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "Parameter a"
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(6, 50)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(154, 17)
        Me.RadioButton8.TabIndex = 6
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.Text = "Poission's Ratio from Model"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(144, 17)
        Me.RadioButton9.TabIndex = 5
        Me.RadioButton9.TabStop = True
        Me.RadioButton9.Text = "Constant Poission's Ratio"
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(154, 80)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(52, 20)
        Me.TextBox16.TabIndex = 4
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(154, 18)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(52, 20)
        Me.TextBox17.TabIndex = 3
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(26, 83)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(64, 13)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "Parameter a"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.TextBox18)
        Me.GroupBox12.Controls.Add(Me.TextBox19)
        Me.GroupBox12.Controls.Add(Me.Label25)
        Me.GroupBox12.Controls.Add(Me.Label26)
        Me.GroupBox12.Location = New System.Drawing.Point(10, 12)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(243, 81)
        Me.GroupBox12.TabIndex = 0
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "General"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
