Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle6 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle7 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle8 = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        DataGridViewCellStyle47 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle9 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle10 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle5 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle12 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle13 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle14 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle15 = New System.Windows.Forms.DataGridViewCellStyle
        Me.tcVMatAMPTTest = New TabControlC.TabControlC
        Me.tpVMatDTAspMProp = New System.Windows.Forms.TabPage
        Me.tcVMatAMPTEstar = New TabControlC.TabControlC
        Me.tpVMatAMPTEStar = New System.Windows.Forms.TabPage
        Me.gbVMatAMPTEStar = New System.Windows.Forms.GroupBox
        Me.gbVMatAMPTVolProp = New System.Windows.Forms.GroupBox
        Me.lblVMatAMPT_VFAu = New System.Windows.Forms.Label
        Me.lblVMatAMPT_VMAu = New System.Windows.Forms.Label
        Me.txtVMatAMPT_VFA = New System.Windows.Forms.TextBox
        Me.txtVMatAMPT_VMA = New System.Windows.Forms.TextBox
        Me.lblVMatAMPT_VFA = New System.Windows.Forms.Label
        Me.lblVMatAMPT_VMA = New System.Windows.Forms.Label
        Me.gbVMatAMPTUW = New System.Windows.Forms.GroupBox
        Me.lblVMatAMPTUWu = New System.Windows.Forms.Label
        Me.lblVMatAMPTUW = New System.Windows.Forms.Label
        Me.txtVMatAMPTUW = New System.Windows.Forms.TextBox
        Me.lblVMatAMPTEstarRefTempU = New System.Windows.Forms.Label
        Me.dgVMatAMPTEStar = New MultiEditDataGridViewApplication.MultiEditDataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcXCoord = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcYCoord = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtVMatAMPTEstarRefTemp = New System.Windows.Forms.TextBox
        Me.lblVMatAMPTEstarNoTemp = New System.Windows.Forms.Label
        Me.lblVMatAMPTEstarRefTemp = New System.Windows.Forms.Label
        Me.cbbVMatAMPTEstarNoFreq = New System.Windows.Forms.ComboBox
        Me.lblVMatAMPTEstarNoFreq = New System.Windows.Forms.Label
        Me.cbbVMatAMPTEstarNoTemp = New System.Windows.Forms.ComboBox
        Me.tpVMatAMPTDampv = New System.Windows.Forms.TabPage
        Me.gbVMatAMPTPoiss = New System.Windows.Forms.GroupBox
        Me.btnVMatAMPTFreqPoissAdd = New System.Windows.Forms.Button
        Me.btnVMatAMPTFreqPoissDelete = New System.Windows.Forms.Button
        Me.dgVMatAMPTFreqPoiss = New MultiEditDataGridViewApplication.MultiEditDataGridView
        Me.rbVMatAMPTFreqPoiss = New System.Windows.Forms.RadioButton
        Me.btnVMatAMPTModelPoissEqn = New System.Windows.Forms.Button
        Me.txtVMatAMPTModelPoissb = New System.Windows.Forms.TextBox
        Me.lblVMatAMPTModelPoissb = New System.Windows.Forms.Label
        Me.rbVMatAMPTModelPoiss = New System.Windows.Forms.RadioButton
        Me.rbVMatAMPTConstPoiss = New System.Windows.Forms.RadioButton
        Me.txtVMatAMPTModelPoissa = New System.Windows.Forms.TextBox
        Me.txtVMatAMPTConstPoiss = New System.Windows.Forms.TextBox
        Me.lblVMatAMPTModelPoissa = New System.Windows.Forms.Label
        Me.gbVMatAMPTDamp = New System.Windows.Forms.GroupBox
        Me.dgVMatAMPTPhaseDamp = New MultiEditDataGridViewApplication.MultiEditDataGridView
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblVMatAMPTConstDamp = New System.Windows.Forms.Label
        Me.txtVMatAMPTConstDamp = New System.Windows.Forms.TextBox
        Me.rbVMatAMPTPhaseDamp = New System.Windows.Forms.RadioButton
        Me.rbVMatAMPTConstDamp = New System.Windows.Forms.RadioButton
        Me.tpVMatDTMCurve = New System.Windows.Forms.TabPage
        Me.btnVMatAMPTSolve = New System.Windows.Forms.Button
        Me.zchtAMPTEStarCurve = New ZedGraph.ZedGraphControl
        Me.paVMatAMPTSolver = New System.Windows.Forms.Panel
        Me.lblVMatAMPTSolPer = New System.Windows.Forms.Label
        Me.pgbVMatAMPTSolPer = New System.Windows.Forms.ProgressBar
        Me.zchtAMPTMasterCurve = New ZedGraph.ZedGraphControl
        Me.tpVMatDTAspGen = New System.Windows.Forms.TabPage
        Me.zchtAna = New ZedGraph.ZedGraphControl
        Me.gbVMATAMPTMCurveEqn = New System.Windows.Forms.GroupBox
        Me.lblVMATAMPTFitPara = New System.Windows.Forms.Label
        Me.dgVMATAMPTFitPara = New System.Windows.Forms.DataGridView
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblVMATAMPTMCurveEqn = New System.Windows.Forms.Label
        Me.pbVMATAMPTMCurveEqn = New System.Windows.Forms.PictureBox
        Me.gbVMatAMPTAspGeneral = New System.Windows.Forms.GroupBox
        Me.lblVMatAMPTAsGenAnaViscoU = New System.Windows.Forms.Label
        Me.lblVMatAMPTAsGenAnaTempU = New System.Windows.Forms.Label
        Me.txtVMatAMPTAsGenAnaVisco = New System.Windows.Forms.TextBox
        Me.lblVMatAMPTAsGenAnaVisco = New System.Windows.Forms.Label
        Me.txtVMatAMPTAsGenAnaTemp = New System.Windows.Forms.TextBox
        Me.lblVMatAMPTAsGenAnaTemp = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.bgwVMatAmptSolver = New BackgroundWorkerEx.TeamAgile.Threading.BackgroundWorkerEx
        Me.btnPrevious = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.rtxtMatNote = New System.Windows.Forms.RichTextBox
        Me.rbVMatAMPTTest = New System.Windows.Forms.RadioButton
        Me.tcVMatAMPTTest.SuspendLayout()
        Me.tpVMatDTAspMProp.SuspendLayout()
        Me.tcVMatAMPTEstar.SuspendLayout()
        Me.tpVMatAMPTEStar.SuspendLayout()
        Me.gbVMatAMPTEStar.SuspendLayout()
        Me.gbVMatAMPTVolProp.SuspendLayout()
        Me.gbVMatAMPTUW.SuspendLayout()
        CType(Me.dgVMatAMPTEStar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpVMatAMPTDampv.SuspendLayout()
        Me.gbVMatAMPTPoiss.SuspendLayout()
        CType(Me.dgVMatAMPTFreqPoiss, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbVMatAMPTDamp.SuspendLayout()
        CType(Me.dgVMatAMPTPhaseDamp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpVMatDTMCurve.SuspendLayout()
        Me.paVMatAMPTSolver.SuspendLayout()
        Me.tpVMatDTAspGen.SuspendLayout()
        Me.gbVMATAMPTMCurveEqn.SuspendLayout()
        CType(Me.dgVMATAMPTFitPara, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbVMATAMPTMCurveEqn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbVMatAMPTAspGeneral.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcVMatAMPTTest
        '
        Me.tcVMatAMPTTest.Controls.Add(Me.tpVMatDTAspMProp)
        Me.tcVMatAMPTTest.Controls.Add(Me.tpVMatDTMCurve)
        Me.tcVMatAMPTTest.Controls.Add(Me.tpVMatDTAspGen)
        Me.tcVMatAMPTTest.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcVMatAMPTTest.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.tcVMatAMPTTest.Location = New System.Drawing.Point(12, 65)
        Me.tcVMatAMPTTest.Name = "tcVMatAMPTTest"
        Me.tcVMatAMPTTest.SelectedIndex = 0
        Me.tcVMatAMPTTest.Size = New System.Drawing.Size(790, 490)
        Me.tcVMatAMPTTest.TabIndex = 10
        '
        'tpVMatDTAspMProp
        '
        Me.tpVMatDTAspMProp.Controls.Add(Me.tcVMatAMPTEstar)
        Me.tpVMatDTAspMProp.Location = New System.Drawing.Point(4, 24)
        Me.tpVMatDTAspMProp.Name = "tpVMatDTAspMProp"
        Me.tpVMatDTAspMProp.Padding = New System.Windows.Forms.Padding(3)
        Me.tpVMatDTAspMProp.Size = New System.Drawing.Size(782, 462)
        Me.tpVMatDTAspMProp.TabIndex = 0
        Me.tpVMatDTAspMProp.Text = "Asphalt Mixture Properties"
        Me.tpVMatDTAspMProp.UseVisualStyleBackColor = True
        '
        'tcVMatAMPTEstar
        '
        Me.tcVMatAMPTEstar.Controls.Add(Me.tpVMatAMPTEStar)
        Me.tcVMatAMPTEstar.Controls.Add(Me.tpVMatAMPTDampv)
        Me.tcVMatAMPTEstar.Location = New System.Drawing.Point(3, 3)
        Me.tcVMatAMPTEstar.Name = "tcVMatAMPTEstar"
        Me.tcVMatAMPTEstar.SelectedIndex = 0
        Me.tcVMatAMPTEstar.Size = New System.Drawing.Size(748, 455)
        Me.tcVMatAMPTEstar.TabIndex = 10
        '
        'tpVMatAMPTEStar
        '
        Me.tpVMatAMPTEStar.Controls.Add(Me.gbVMatAMPTEStar)
        Me.tpVMatAMPTEStar.Location = New System.Drawing.Point(4, 24)
        Me.tpVMatAMPTEStar.Name = "tpVMatAMPTEStar"
        Me.tpVMatAMPTEStar.Padding = New System.Windows.Forms.Padding(3)
        Me.tpVMatAMPTEStar.Size = New System.Drawing.Size(740, 427)
        Me.tpVMatAMPTEStar.TabIndex = 0
        Me.tpVMatAMPTEStar.Text = "Dynamic Modulus, |E*|"
        Me.tpVMatAMPTEStar.UseVisualStyleBackColor = True
        '
        'gbVMatAMPTEStar
        '
        Me.gbVMatAMPTEStar.Controls.Add(Me.gbVMatAMPTVolProp)
        Me.gbVMatAMPTEStar.Controls.Add(Me.gbVMatAMPTUW)
        Me.gbVMatAMPTEStar.Controls.Add(Me.lblVMatAMPTEstarRefTempU)
        Me.gbVMatAMPTEStar.Controls.Add(Me.dgVMatAMPTEStar)
        Me.gbVMatAMPTEStar.Controls.Add(Me.txtVMatAMPTEstarRefTemp)
        Me.gbVMatAMPTEStar.Controls.Add(Me.lblVMatAMPTEstarNoTemp)
        Me.gbVMatAMPTEStar.Controls.Add(Me.lblVMatAMPTEstarRefTemp)
        Me.gbVMatAMPTEStar.Controls.Add(Me.cbbVMatAMPTEstarNoFreq)
        Me.gbVMatAMPTEStar.Controls.Add(Me.lblVMatAMPTEstarNoFreq)
        Me.gbVMatAMPTEStar.Controls.Add(Me.cbbVMatAMPTEstarNoTemp)
        Me.gbVMatAMPTEStar.Location = New System.Drawing.Point(5, 0)
        Me.gbVMatAMPTEStar.Name = "gbVMatAMPTEStar"
        Me.gbVMatAMPTEStar.Size = New System.Drawing.Size(730, 399)
        Me.gbVMatAMPTEStar.TabIndex = 0
        Me.gbVMatAMPTEStar.TabStop = False
        '
        'gbVMatAMPTVolProp
        '
        Me.gbVMatAMPTVolProp.Controls.Add(Me.lblVMatAMPT_VFAu)
        Me.gbVMatAMPTVolProp.Controls.Add(Me.lblVMatAMPT_VMAu)
        Me.gbVMatAMPTVolProp.Controls.Add(Me.txtVMatAMPT_VFA)
        Me.gbVMatAMPTVolProp.Controls.Add(Me.txtVMatAMPT_VMA)
        Me.gbVMatAMPTVolProp.Controls.Add(Me.lblVMatAMPT_VFA)
        Me.gbVMatAMPTVolProp.Controls.Add(Me.lblVMatAMPT_VMA)
        Me.gbVMatAMPTVolProp.Location = New System.Drawing.Point(9, 301)
        Me.gbVMatAMPTVolProp.Name = "gbVMatAMPTVolProp"
        Me.gbVMatAMPTVolProp.Size = New System.Drawing.Size(296, 82)
        Me.gbVMatAMPTVolProp.TabIndex = 61112
        Me.gbVMatAMPTVolProp.TabStop = False
        '
        'lblVMatAMPT_VFAu
        '
        Me.lblVMatAMPT_VFAu.AutoSize = True
        Me.lblVMatAMPT_VFAu.Location = New System.Drawing.Point(269, 53)
        Me.lblVMatAMPT_VFAu.Name = "lblVMatAMPT_VFAu"
        Me.lblVMatAMPT_VFAu.Size = New System.Drawing.Size(17, 15)
        Me.lblVMatAMPT_VFAu.TabIndex = 5
        Me.lblVMatAMPT_VFAu.Text = "%"
        '
        'lblVMatAMPT_VMAu
        '
        Me.lblVMatAMPT_VMAu.AutoSize = True
        Me.lblVMatAMPT_VMAu.Location = New System.Drawing.Point(269, 20)
        Me.lblVMatAMPT_VMAu.Name = "lblVMatAMPT_VMAu"
        Me.lblVMatAMPT_VMAu.Size = New System.Drawing.Size(17, 15)
        Me.lblVMatAMPT_VMAu.TabIndex = 4
        Me.lblVMatAMPT_VMAu.Text = "%"
        '
        'txtVMatAMPT_VFA
        '
        Me.txtVMatAMPT_VFA.Location = New System.Drawing.Point(199, 50)
        Me.txtVMatAMPT_VFA.Name = "txtVMatAMPT_VFA"
        Me.txtVMatAMPT_VFA.Size = New System.Drawing.Size(51, 23)
        Me.txtVMatAMPT_VFA.TabIndex = 3
        '
        'txtVMatAMPT_VMA
        '
        Me.txtVMatAMPT_VMA.Location = New System.Drawing.Point(199, 16)
        Me.txtVMatAMPT_VMA.Name = "txtVMatAMPT_VMA"
        Me.txtVMatAMPT_VMA.Size = New System.Drawing.Size(51, 23)
        Me.txtVMatAMPT_VMA.TabIndex = 2
        '
        'lblVMatAMPT_VFA
        '
        Me.lblVMatAMPT_VFA.AutoSize = True
        Me.lblVMatAMPT_VFA.Location = New System.Drawing.Point(6, 53)
        Me.lblVMatAMPT_VFA.Name = "lblVMatAMPT_VFA"
        Me.lblVMatAMPT_VFA.Size = New System.Drawing.Size(155, 15)
        Me.lblVMatAMPT_VFA.TabIndex = 1
        Me.lblVMatAMPT_VFA.Text = "Voids Filled in Asphalt (VFA)"
        '
        'lblVMatAMPT_VMA
        '
        Me.lblVMatAMPT_VMA.AutoSize = True
        Me.lblVMatAMPT_VMA.Location = New System.Drawing.Point(6, 19)
        Me.lblVMatAMPT_VMA.Name = "lblVMatAMPT_VMA"
        Me.lblVMatAMPT_VMA.Size = New System.Drawing.Size(187, 15)
        Me.lblVMatAMPT_VMA.TabIndex = 0
        Me.lblVMatAMPT_VMA.Text = "Voids in Mineral Aggregate (VMA)"
        '
        'gbVMatAMPTUW
        '
        Me.gbVMatAMPTUW.Controls.Add(Me.lblVMatAMPTUWu)
        Me.gbVMatAMPTUW.Controls.Add(Me.lblVMatAMPTUW)
        Me.gbVMatAMPTUW.Controls.Add(Me.txtVMatAMPTUW)
        Me.gbVMatAMPTUW.Location = New System.Drawing.Point(384, 301)
        Me.gbVMatAMPTUW.Name = "gbVMatAMPTUW"
        Me.gbVMatAMPTUW.Size = New System.Drawing.Size(222, 82)
        Me.gbVMatAMPTUW.TabIndex = 15
        Me.gbVMatAMPTUW.TabStop = False
        '
        'lblVMatAMPTUWu
        '
        Me.lblVMatAMPTUWu.AutoSize = True
        Me.lblVMatAMPTUWu.Location = New System.Drawing.Point(188, 33)
        Me.lblVMatAMPTUWu.Name = "lblVMatAMPTUWu"
        Me.lblVMatAMPTUWu.Size = New System.Drawing.Size(17, 15)
        Me.lblVMatAMPTUWu.TabIndex = 5
        Me.lblVMatAMPTUWu.Text = "%"
        '
        'lblVMatAMPTUW
        '
        Me.lblVMatAMPTUW.AutoSize = True
        Me.lblVMatAMPTUW.Location = New System.Drawing.Point(9, 34)
        Me.lblVMatAMPTUW.Name = "lblVMatAMPTUW"
        Me.lblVMatAMPTUW.Size = New System.Drawing.Size(70, 15)
        Me.lblVMatAMPTUW.TabIndex = 0
        Me.lblVMatAMPTUW.Text = "Unit Weight"
        '
        'txtVMatAMPTUW
        '
        Me.txtVMatAMPTUW.Location = New System.Drawing.Point(82, 31)
        Me.txtVMatAMPTUW.Name = "txtVMatAMPTUW"
        Me.txtVMatAMPTUW.Size = New System.Drawing.Size(94, 23)
        Me.txtVMatAMPTUW.TabIndex = 16
        '
        'lblVMatAMPTEstarRefTempU
        '
        Me.lblVMatAMPTEstarRefTempU.AutoSize = True
        Me.lblVMatAMPTEstarRefTempU.Location = New System.Drawing.Point(592, 21)
        Me.lblVMatAMPTEstarRefTempU.Name = "lblVMatAMPTEstarRefTempU"
        Me.lblVMatAMPTEstarRefTempU.Size = New System.Drawing.Size(47, 15)
        Me.lblVMatAMPTEstarRefTempU.TabIndex = 61111
        Me.lblVMatAMPTEstarRefTempU.Text = "Label76"
        '
        'dgVMatAMPTEStar
        '
        Me.dgVMatAMPTEStar.AllowDrop = True
        Me.dgVMatAMPTEStar.AllowUserToAddRows = False
        Me.dgVMatAMPTEStar.AllowUserToDeleteRows = False
        Me.dgVMatAMPTEStar.AllowUserToResizeColumns = False
        Me.dgVMatAMPTEStar.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgVMatAMPTEStar.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgVMatAMPTEStar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgVMatAMPTEStar.ColumnHeadersVisible = False
        Me.dgVMatAMPTEStar.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.dgcXCoord, Me.dgcYCoord, Me.Column1})
        Me.dgVMatAMPTEStar.Cursor = System.Windows.Forms.Cursors.IBeam
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgVMatAMPTEStar.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgVMatAMPTEStar.Location = New System.Drawing.Point(9, 47)
        Me.dgVMatAMPTEStar.Name = "dgVMatAMPTEStar"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.NullValue = Nothing
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgVMatAMPTEStar.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgVMatAMPTEStar.RowHeadersVisible = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgVMatAMPTEStar.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgVMatAMPTEStar.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgVMatAMPTEStar.Size = New System.Drawing.Size(597, 248)
        Me.dgVMatAMPTEStar.StandardTab = True
        Me.dgVMatAMPTEStar.TabIndex = 14
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn1.HeaderText = "Point No"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 60
        '
        'dgcXCoord
        '
        Me.dgcXCoord.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcXCoord.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcXCoord.HeaderText = "X - Coord"
        Me.dgcXCoord.Name = "dgcXCoord"
        Me.dgcXCoord.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcXCoord.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcXCoord.Width = 90
        '
        'dgcYCoord
        '
        Me.dgcYCoord.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcYCoord.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgcYCoord.HeaderText = "Y - Coord"
        Me.dgcYCoord.Name = "dgcYCoord"
        Me.dgcYCoord.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcYCoord.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcYCoord.Width = 90
        '
        'Column1
        '
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'txtVMatAMPTEstarRefTemp
        '
        Me.txtVMatAMPTEstarRefTemp.Location = New System.Drawing.Point(536, 17)
        Me.txtVMatAMPTEstarRefTemp.Name = "txtVMatAMPTEstarRefTemp"
        Me.txtVMatAMPTEstarRefTemp.Size = New System.Drawing.Size(52, 23)
        Me.txtVMatAMPTEstarRefTemp.TabIndex = 13
        '
        'lblVMatAMPTEstarNoTemp
        '
        Me.lblVMatAMPTEstarNoTemp.AutoSize = True
        Me.lblVMatAMPTEstarNoTemp.Location = New System.Drawing.Point(9, 21)
        Me.lblVMatAMPTEstarNoTemp.Name = "lblVMatAMPTEstarNoTemp"
        Me.lblVMatAMPTEstarNoTemp.Size = New System.Drawing.Size(113, 15)
        Me.lblVMatAMPTEstarNoTemp.TabIndex = 1111
        Me.lblVMatAMPTEstarNoTemp.Text = "No of Temperatures"
        '
        'lblVMatAMPTEstarRefTemp
        '
        Me.lblVMatAMPTEstarRefTemp.AutoSize = True
        Me.lblVMatAMPTEstarRefTemp.Location = New System.Drawing.Point(403, 21)
        Me.lblVMatAMPTEstarRefTemp.Name = "lblVMatAMPTEstarRefTemp"
        Me.lblVMatAMPTEstarRefTemp.Size = New System.Drawing.Size(130, 15)
        Me.lblVMatAMPTEstarRefTemp.TabIndex = 21111
        Me.lblVMatAMPTEstarRefTemp.Text = "Reference Temperature"
        '
        'cbbVMatAMPTEstarNoFreq
        '
        Me.cbbVMatAMPTEstarNoFreq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbVMatAMPTEstarNoFreq.FormattingEnabled = True
        Me.cbbVMatAMPTEstarNoFreq.Items.AddRange(New Object() {"3", "4", "5", "6"})
        Me.cbbVMatAMPTEstarNoFreq.Location = New System.Drawing.Point(335, 17)
        Me.cbbVMatAMPTEstarNoFreq.Name = "cbbVMatAMPTEstarNoFreq"
        Me.cbbVMatAMPTEstarNoFreq.Size = New System.Drawing.Size(36, 23)
        Me.cbbVMatAMPTEstarNoFreq.TabIndex = 12
        '
        'lblVMatAMPTEstarNoFreq
        '
        Me.lblVMatAMPTEstarNoFreq.AutoSize = True
        Me.lblVMatAMPTEstarNoFreq.Location = New System.Drawing.Point(228, 21)
        Me.lblVMatAMPTEstarNoFreq.Name = "lblVMatAMPTEstarNoFreq"
        Me.lblVMatAMPTEstarNoFreq.Size = New System.Drawing.Size(103, 15)
        Me.lblVMatAMPTEstarNoFreq.TabIndex = 2111
        Me.lblVMatAMPTEstarNoFreq.Text = "No of Frequencies"
        '
        'cbbVMatAMPTEstarNoTemp
        '
        Me.cbbVMatAMPTEstarNoTemp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbVMatAMPTEstarNoTemp.FormattingEnabled = True
        Me.cbbVMatAMPTEstarNoTemp.Items.AddRange(New Object() {"3", "4", "5", "6"})
        Me.cbbVMatAMPTEstarNoTemp.Location = New System.Drawing.Point(125, 17)
        Me.cbbVMatAMPTEstarNoTemp.Name = "cbbVMatAMPTEstarNoTemp"
        Me.cbbVMatAMPTEstarNoTemp.Size = New System.Drawing.Size(36, 23)
        Me.cbbVMatAMPTEstarNoTemp.TabIndex = 11
        '
        'tpVMatAMPTDampv
        '
        Me.tpVMatAMPTDampv.Controls.Add(Me.gbVMatAMPTPoiss)
        Me.tpVMatAMPTDampv.Controls.Add(Me.gbVMatAMPTDamp)
        Me.tpVMatAMPTDampv.Location = New System.Drawing.Point(4, 24)
        Me.tpVMatAMPTDampv.Name = "tpVMatAMPTDampv"
        Me.tpVMatAMPTDampv.Padding = New System.Windows.Forms.Padding(3)
        Me.tpVMatAMPTDampv.Size = New System.Drawing.Size(740, 427)
        Me.tpVMatAMPTDampv.TabIndex = 1
        Me.tpVMatAMPTDampv.Text = "Damping Ratio and Poisson's Ratio"
        Me.tpVMatAMPTDampv.UseVisualStyleBackColor = True
        '
        'gbVMatAMPTPoiss
        '
        Me.gbVMatAMPTPoiss.Controls.Add(Me.btnVMatAMPTFreqPoissAdd)
        Me.gbVMatAMPTPoiss.Controls.Add(Me.btnVMatAMPTFreqPoissDelete)
        Me.gbVMatAMPTPoiss.Controls.Add(Me.dgVMatAMPTFreqPoiss)
        Me.gbVMatAMPTPoiss.Controls.Add(Me.rbVMatAMPTFreqPoiss)
        Me.gbVMatAMPTPoiss.Controls.Add(Me.btnVMatAMPTModelPoissEqn)
        Me.gbVMatAMPTPoiss.Controls.Add(Me.txtVMatAMPTModelPoissb)
        Me.gbVMatAMPTPoiss.Controls.Add(Me.lblVMatAMPTModelPoissb)
        Me.gbVMatAMPTPoiss.Controls.Add(Me.rbVMatAMPTModelPoiss)
        Me.gbVMatAMPTPoiss.Controls.Add(Me.rbVMatAMPTConstPoiss)
        Me.gbVMatAMPTPoiss.Controls.Add(Me.txtVMatAMPTModelPoissa)
        Me.gbVMatAMPTPoiss.Controls.Add(Me.txtVMatAMPTConstPoiss)
        Me.gbVMatAMPTPoiss.Controls.Add(Me.lblVMatAMPTModelPoissa)
        Me.gbVMatAMPTPoiss.Location = New System.Drawing.Point(10, 282)
        Me.gbVMatAMPTPoiss.Name = "gbVMatAMPTPoiss"
        Me.gbVMatAMPTPoiss.Size = New System.Drawing.Size(723, 141)
        Me.gbVMatAMPTPoiss.TabIndex = 23
        Me.gbVMatAMPTPoiss.TabStop = False
        Me.gbVMatAMPTPoiss.Text = "Poisson's Ratio"
        '
        'btnVMatAMPTFreqPoissAdd
        '
        Me.btnVMatAMPTFreqPoissAdd.BackColor = System.Drawing.SystemColors.Control
        Me.btnVMatAMPTFreqPoissAdd.Image = CType(resources.GetObject("btnVMatAMPTFreqPoissAdd.Image"), System.Drawing.Image)
        Me.btnVMatAMPTFreqPoissAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVMatAMPTFreqPoissAdd.Location = New System.Drawing.Point(2, 68)
        Me.btnVMatAMPTFreqPoissAdd.Name = "btnVMatAMPTFreqPoissAdd"
        Me.btnVMatAMPTFreqPoissAdd.Size = New System.Drawing.Size(75, 30)
        Me.btnVMatAMPTFreqPoissAdd.TabIndex = 31
        Me.btnVMatAMPTFreqPoissAdd.Text = "Add"
        Me.btnVMatAMPTFreqPoissAdd.UseCompatibleTextRendering = True
        Me.btnVMatAMPTFreqPoissAdd.UseVisualStyleBackColor = False
        '
        'btnVMatAMPTFreqPoissDelete
        '
        Me.btnVMatAMPTFreqPoissDelete.BackColor = System.Drawing.SystemColors.Control
        Me.btnVMatAMPTFreqPoissDelete.Image = CType(resources.GetObject("btnVMatAMPTFreqPoissDelete.Image"), System.Drawing.Image)
        Me.btnVMatAMPTFreqPoissDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVMatAMPTFreqPoissDelete.Location = New System.Drawing.Point(3, 103)
        Me.btnVMatAMPTFreqPoissDelete.Name = "btnVMatAMPTFreqPoissDelete"
        Me.btnVMatAMPTFreqPoissDelete.Size = New System.Drawing.Size(75, 30)
        Me.btnVMatAMPTFreqPoissDelete.TabIndex = 32
        Me.btnVMatAMPTFreqPoissDelete.Text = "  Delete"
        Me.btnVMatAMPTFreqPoissDelete.UseCompatibleTextRendering = True
        Me.btnVMatAMPTFreqPoissDelete.UseVisualStyleBackColor = False
        '
        'dgVMatAMPTFreqPoiss
        '
        Me.dgVMatAMPTFreqPoiss.AllowDrop = True
        Me.dgVMatAMPTFreqPoiss.AllowUserToAddRows = False
        Me.dgVMatAMPTFreqPoiss.AllowUserToDeleteRows = False
        Me.dgVMatAMPTFreqPoiss.AllowUserToResizeColumns = False
        Me.dgVMatAMPTFreqPoiss.AllowUserToResizeRows = False
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle47.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgVMatAMPTFreqPoiss.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle47
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgVMatAMPTFreqPoiss.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgVMatAMPTFreqPoiss.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgVMatAMPTFreqPoiss.ColumnHeadersVisible = False
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgVMatAMPTFreqPoiss.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgVMatAMPTFreqPoiss.Location = New System.Drawing.Point(87, 68)
        Me.dgVMatAMPTFreqPoiss.Name = "dgVMatAMPTFreqPoiss"
        Me.dgVMatAMPTFreqPoiss.RowHeadersVisible = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgVMatAMPTFreqPoiss.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgVMatAMPTFreqPoiss.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgVMatAMPTFreqPoiss.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgVMatAMPTFreqPoiss.Size = New System.Drawing.Size(611, 65)
        Me.dgVMatAMPTFreqPoiss.TabIndex = 33
        '
        'rbVMatAMPTFreqPoiss
        '
        Me.rbVMatAMPTFreqPoiss.AutoSize = True
        Me.rbVMatAMPTFreqPoiss.Location = New System.Drawing.Point(5, 45)
        Me.rbVMatAMPTFreqPoiss.Name = "rbVMatAMPTFreqPoiss"
        Me.rbVMatAMPTFreqPoiss.Size = New System.Drawing.Size(177, 19)
        Me.rbVMatAMPTFreqPoiss.TabIndex = 30
        Me.rbVMatAMPTFreqPoiss.TabStop = True
        Me.rbVMatAMPTFreqPoiss.Text = "Poisson's Ratio Vs Frequency"
        Me.rbVMatAMPTFreqPoiss.UseVisualStyleBackColor = True
        '
        'btnVMatAMPTModelPoissEqn
        '
        Me.btnVMatAMPTModelPoissEqn.Location = New System.Drawing.Point(466, 14)
        Me.btnVMatAMPTModelPoissEqn.Name = "btnVMatAMPTModelPoissEqn"
        Me.btnVMatAMPTModelPoissEqn.Size = New System.Drawing.Size(214, 22)
        Me.btnVMatAMPTModelPoissEqn.TabIndex = 27
        Me.btnVMatAMPTModelPoissEqn.Text = "Click it to see the Poisson's Ratio Model"
        Me.btnVMatAMPTModelPoissEqn.UseVisualStyleBackColor = True
        '
        'txtVMatAMPTModelPoissb
        '
        Me.txtVMatAMPTModelPoissb.Location = New System.Drawing.Point(574, 40)
        Me.txtVMatAMPTModelPoissb.Name = "txtVMatAMPTModelPoissb"
        Me.txtVMatAMPTModelPoissb.Size = New System.Drawing.Size(52, 23)
        Me.txtVMatAMPTModelPoissb.TabIndex = 29
        '
        'lblVMatAMPTModelPoissb
        '
        Me.lblVMatAMPTModelPoissb.AutoSize = True
        Me.lblVMatAMPTModelPoissb.Location = New System.Drawing.Point(495, 43)
        Me.lblVMatAMPTModelPoissb.Name = "lblVMatAMPTModelPoissb"
        Me.lblVMatAMPTModelPoissb.Size = New System.Drawing.Size(71, 15)
        Me.lblVMatAMPTModelPoissb.TabIndex = 723232
        Me.lblVMatAMPTModelPoissb.Text = "Parameter b"
        '
        'rbVMatAMPTModelPoiss
        '
        Me.rbVMatAMPTModelPoiss.AutoSize = True
        Me.rbVMatAMPTModelPoiss.Location = New System.Drawing.Point(292, 18)
        Me.rbVMatAMPTModelPoiss.Name = "rbVMatAMPTModelPoiss"
        Me.rbVMatAMPTModelPoiss.Size = New System.Drawing.Size(170, 19)
        Me.rbVMatAMPTModelPoiss.TabIndex = 26
        Me.rbVMatAMPTModelPoiss.TabStop = True
        Me.rbVMatAMPTModelPoiss.Text = "Poisson's Ratio from Model"
        Me.rbVMatAMPTModelPoiss.UseVisualStyleBackColor = True
        '
        'rbVMatAMPTConstPoiss
        '
        Me.rbVMatAMPTConstPoiss.AutoSize = True
        Me.rbVMatAMPTConstPoiss.Location = New System.Drawing.Point(6, 19)
        Me.rbVMatAMPTConstPoiss.Name = "rbVMatAMPTConstPoiss"
        Me.rbVMatAMPTConstPoiss.Size = New System.Drawing.Size(155, 19)
        Me.rbVMatAMPTConstPoiss.TabIndex = 24
        Me.rbVMatAMPTConstPoiss.TabStop = True
        Me.rbVMatAMPTConstPoiss.Text = "Constant Poisson's Ratio"
        Me.rbVMatAMPTConstPoiss.UseVisualStyleBackColor = True
        '
        'txtVMatAMPTModelPoissa
        '
        Me.txtVMatAMPTModelPoissa.Location = New System.Drawing.Point(385, 40)
        Me.txtVMatAMPTModelPoissa.Name = "txtVMatAMPTModelPoissa"
        Me.txtVMatAMPTModelPoissa.Size = New System.Drawing.Size(52, 23)
        Me.txtVMatAMPTModelPoissa.TabIndex = 28
        '
        'txtVMatAMPTConstPoiss
        '
        Me.txtVMatAMPTConstPoiss.Location = New System.Drawing.Point(161, 18)
        Me.txtVMatAMPTConstPoiss.Name = "txtVMatAMPTConstPoiss"
        Me.txtVMatAMPTConstPoiss.Size = New System.Drawing.Size(52, 23)
        Me.txtVMatAMPTConstPoiss.TabIndex = 25
        '
        'lblVMatAMPTModelPoissa
        '
        Me.lblVMatAMPTModelPoissa.AutoSize = True
        Me.lblVMatAMPTModelPoissa.Location = New System.Drawing.Point(308, 43)
        Me.lblVMatAMPTModelPoissa.Name = "lblVMatAMPTModelPoissa"
        Me.lblVMatAMPTModelPoissa.Size = New System.Drawing.Size(70, 15)
        Me.lblVMatAMPTModelPoissa.TabIndex = 223232
        Me.lblVMatAMPTModelPoissa.Text = "Parameter a"
        '
        'gbVMatAMPTDamp
        '
        Me.gbVMatAMPTDamp.Controls.Add(Me.dgVMatAMPTPhaseDamp)
        Me.gbVMatAMPTDamp.Controls.Add(Me.lblVMatAMPTConstDamp)
        Me.gbVMatAMPTDamp.Controls.Add(Me.txtVMatAMPTConstDamp)
        Me.gbVMatAMPTDamp.Controls.Add(Me.rbVMatAMPTPhaseDamp)
        Me.gbVMatAMPTDamp.Controls.Add(Me.rbVMatAMPTConstDamp)
        Me.gbVMatAMPTDamp.Location = New System.Drawing.Point(10, 5)
        Me.gbVMatAMPTDamp.Name = "gbVMatAMPTDamp"
        Me.gbVMatAMPTDamp.Size = New System.Drawing.Size(722, 271)
        Me.gbVMatAMPTDamp.TabIndex = 18
        Me.gbVMatAMPTDamp.TabStop = False
        Me.gbVMatAMPTDamp.Text = "Damping Ratio"
        '
        'dgVMatAMPTPhaseDamp
        '
        Me.dgVMatAMPTPhaseDamp.AllowDrop = True
        Me.dgVMatAMPTPhaseDamp.AllowUserToAddRows = False
        Me.dgVMatAMPTPhaseDamp.AllowUserToDeleteRows = False
        Me.dgVMatAMPTPhaseDamp.AllowUserToResizeColumns = False
        Me.dgVMatAMPTPhaseDamp.AllowUserToResizeRows = False
        Me.dgVMatAMPTPhaseDamp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgVMatAMPTPhaseDamp.ColumnHeadersVisible = False
        Me.dgVMatAMPTPhaseDamp.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgVMatAMPTPhaseDamp.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgVMatAMPTPhaseDamp.Location = New System.Drawing.Point(6, 74)
        Me.dgVMatAMPTPhaseDamp.Name = "dgVMatAMPTPhaseDamp"
        Me.dgVMatAMPTPhaseDamp.RowHeadersVisible = False
        Me.dgVMatAMPTPhaseDamp.Size = New System.Drawing.Size(710, 185)
        Me.dgVMatAMPTPhaseDamp.TabIndex = 22
        '
        'Column2
        '
        Me.Column2.HeaderText = "Column2"
        Me.Column2.Name = "Column2"
        '
        'Column3
        '
        Me.Column3.HeaderText = "Column3"
        Me.Column3.Name = "Column3"
        '
        'Column4
        '
        Me.Column4.HeaderText = "Column4"
        Me.Column4.Name = "Column4"
        '
        'Column5
        '
        Me.Column5.HeaderText = "Column5"
        Me.Column5.Name = "Column5"
        '
        'lblVMatAMPTConstDamp
        '
        Me.lblVMatAMPTConstDamp.AutoSize = True
        Me.lblVMatAMPTConstDamp.Location = New System.Drawing.Point(238, 21)
        Me.lblVMatAMPTConstDamp.Name = "lblVMatAMPTConstDamp"
        Me.lblVMatAMPTConstDamp.Size = New System.Drawing.Size(17, 15)
        Me.lblVMatAMPTConstDamp.TabIndex = 10121212
        Me.lblVMatAMPTConstDamp.Text = "%"
        '
        'txtVMatAMPTConstDamp
        '
        Me.txtVMatAMPTConstDamp.Location = New System.Drawing.Point(182, 18)
        Me.txtVMatAMPTConstDamp.Name = "txtVMatAMPTConstDamp"
        Me.txtVMatAMPTConstDamp.Size = New System.Drawing.Size(52, 23)
        Me.txtVMatAMPTConstDamp.TabIndex = 20
        '
        'rbVMatAMPTPhaseDamp
        '
        Me.rbVMatAMPTPhaseDamp.AutoSize = True
        Me.rbVMatAMPTPhaseDamp.Location = New System.Drawing.Point(6, 50)
        Me.rbVMatAMPTPhaseDamp.Name = "rbVMatAMPTPhaseDamp"
        Me.rbVMatAMPTPhaseDamp.Size = New System.Drawing.Size(263, 19)
        Me.rbVMatAMPTPhaseDamp.TabIndex = 21
        Me.rbVMatAMPTPhaseDamp.TabStop = True
        Me.rbVMatAMPTPhaseDamp.Text = "Damping  Ratio from Dynamic Modulus Data"
        Me.rbVMatAMPTPhaseDamp.UseVisualStyleBackColor = True
        '
        'rbVMatAMPTConstDamp
        '
        Me.rbVMatAMPTConstDamp.AutoSize = True
        Me.rbVMatAMPTConstDamp.Location = New System.Drawing.Point(6, 19)
        Me.rbVMatAMPTConstDamp.Name = "rbVMatAMPTConstDamp"
        Me.rbVMatAMPTConstDamp.Size = New System.Drawing.Size(155, 19)
        Me.rbVMatAMPTConstDamp.TabIndex = 19
        Me.rbVMatAMPTConstDamp.TabStop = True
        Me.rbVMatAMPTConstDamp.Text = "Constant Damping Ratio"
        Me.rbVMatAMPTConstDamp.UseVisualStyleBackColor = True
        '
        'tpVMatDTMCurve
        '
        Me.tpVMatDTMCurve.Controls.Add(Me.btnVMatAMPTSolve)
        Me.tpVMatDTMCurve.Controls.Add(Me.zchtAMPTEStarCurve)
        Me.tpVMatDTMCurve.Controls.Add(Me.paVMatAMPTSolver)
        Me.tpVMatDTMCurve.Controls.Add(Me.zchtAMPTMasterCurve)
        Me.tpVMatDTMCurve.Location = New System.Drawing.Point(4, 24)
        Me.tpVMatDTMCurve.Name = "tpVMatDTMCurve"
        Me.tpVMatDTMCurve.Size = New System.Drawing.Size(782, 462)
        Me.tpVMatDTMCurve.TabIndex = 2
        Me.tpVMatDTMCurve.Text = "|E*| Master Curve"
        Me.tpVMatDTMCurve.UseVisualStyleBackColor = True
        '
        'btnVMatAMPTSolve
        '
        Me.btnVMatAMPTSolve.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVMatAMPTSolve.Location = New System.Drawing.Point(551, 399)
        Me.btnVMatAMPTSolve.Name = "btnVMatAMPTSolve"
        Me.btnVMatAMPTSolve.Size = New System.Drawing.Size(98, 41)
        Me.btnVMatAMPTSolve.TabIndex = 64
        Me.btnVMatAMPTSolve.Text = "Update Graph"
        Me.btnVMatAMPTSolve.UseVisualStyleBackColor = True
        '
        'zchtAMPTEStarCurve
        '
        Me.zchtAMPTEStarCurve.Location = New System.Drawing.Point(8, 41)
        Me.zchtAMPTEStarCurve.Name = "zchtAMPTEStarCurve"
        Me.zchtAMPTEStarCurve.ScrollGrace = 0R
        Me.zchtAMPTEStarCurve.ScrollMaxX = 0R
        Me.zchtAMPTEStarCurve.ScrollMaxY = 0R
        Me.zchtAMPTEStarCurve.ScrollMaxY2 = 0R
        Me.zchtAMPTEStarCurve.ScrollMinX = 0R
        Me.zchtAMPTEStarCurve.ScrollMinY = 0R
        Me.zchtAMPTEStarCurve.ScrollMinY2 = 0R
        Me.zchtAMPTEStarCurve.Size = New System.Drawing.Size(373, 352)
        Me.zchtAMPTEStarCurve.TabIndex = 1123
        Me.zchtAMPTEStarCurve.TabStop = False
        '
        'paVMatAMPTSolver
        '
        Me.paVMatAMPTSolver.Controls.Add(Me.lblVMatAMPTSolPer)
        Me.paVMatAMPTSolver.Controls.Add(Me.pgbVMatAMPTSolPer)
        Me.paVMatAMPTSolver.Location = New System.Drawing.Point(481, 192)
        Me.paVMatAMPTSolver.Name = "paVMatAMPTSolver"
        Me.paVMatAMPTSolver.Size = New System.Drawing.Size(227, 87)
        Me.paVMatAMPTSolver.TabIndex = 1142
        '
        'lblVMatAMPTSolPer
        '
        Me.lblVMatAMPTSolPer.AutoSize = True
        Me.lblVMatAMPTSolPer.Location = New System.Drawing.Point(29, 11)
        Me.lblVMatAMPTSolPer.Name = "lblVMatAMPTSolPer"
        Me.lblVMatAMPTSolPer.Size = New System.Drawing.Size(41, 15)
        Me.lblVMatAMPTSolPer.TabIndex = 1243
        Me.lblVMatAMPTSolPer.Text = "Label4"
        '
        'pgbVMatAMPTSolPer
        '
        Me.pgbVMatAMPTSolPer.Location = New System.Drawing.Point(21, 31)
        Me.pgbVMatAMPTSolPer.Name = "pgbVMatAMPTSolPer"
        Me.pgbVMatAMPTSolPer.Size = New System.Drawing.Size(193, 27)
        Me.pgbVMatAMPTSolPer.Step = 1
        Me.pgbVMatAMPTSolPer.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pgbVMatAMPTSolPer.TabIndex = 222
        '
        'zchtAMPTMasterCurve
        '
        Me.zchtAMPTMasterCurve.Location = New System.Drawing.Point(398, 41)
        Me.zchtAMPTMasterCurve.Name = "zchtAMPTMasterCurve"
        Me.zchtAMPTMasterCurve.ScrollGrace = 0R
        Me.zchtAMPTMasterCurve.ScrollMaxX = 0R
        Me.zchtAMPTMasterCurve.ScrollMaxY = 0R
        Me.zchtAMPTMasterCurve.ScrollMaxY2 = 0R
        Me.zchtAMPTMasterCurve.ScrollMinX = 0R
        Me.zchtAMPTMasterCurve.ScrollMinY = 0R
        Me.zchtAMPTMasterCurve.ScrollMinY2 = 0R
        Me.zchtAMPTMasterCurve.Size = New System.Drawing.Size(374, 352)
        Me.zchtAMPTMasterCurve.TabIndex = 1133
        Me.zchtAMPTMasterCurve.TabStop = False
        '
        'tpVMatDTAspGen
        '
        Me.tpVMatDTAspGen.Controls.Add(Me.zchtAna)
        Me.tpVMatDTAspGen.Controls.Add(Me.gbVMATAMPTMCurveEqn)
        Me.tpVMatDTAspGen.Controls.Add(Me.gbVMatAMPTAspGeneral)
        Me.tpVMatDTAspGen.Location = New System.Drawing.Point(4, 24)
        Me.tpVMatDTAspGen.Name = "tpVMatDTAspGen"
        Me.tpVMatDTAspGen.Size = New System.Drawing.Size(782, 462)
        Me.tpVMatDTAspGen.TabIndex = 3
        Me.tpVMatDTAspGen.Text = "Asphalt General"
        Me.tpVMatDTAspGen.UseVisualStyleBackColor = True
        '
        'zchtAna
        '
        Me.zchtAna.Location = New System.Drawing.Point(387, 18)
        Me.zchtAna.Name = "zchtAna"
        Me.zchtAna.ScrollGrace = 0R
        Me.zchtAna.ScrollMaxX = 0R
        Me.zchtAna.ScrollMaxY = 0R
        Me.zchtAna.ScrollMaxY2 = 0R
        Me.zchtAna.ScrollMinX = 0R
        Me.zchtAna.ScrollMinY = 0R
        Me.zchtAna.ScrollMinY2 = 0R
        Me.zchtAna.Size = New System.Drawing.Size(374, 383)
        Me.zchtAna.TabIndex = 1143
        Me.zchtAna.TabStop = False
        '
        'gbVMATAMPTMCurveEqn
        '
        Me.gbVMATAMPTMCurveEqn.Controls.Add(Me.lblVMATAMPTFitPara)
        Me.gbVMATAMPTMCurveEqn.Controls.Add(Me.dgVMATAMPTFitPara)
        Me.gbVMATAMPTMCurveEqn.Controls.Add(Me.lblVMATAMPTMCurveEqn)
        Me.gbVMATAMPTMCurveEqn.Controls.Add(Me.pbVMATAMPTMCurveEqn)
        Me.gbVMATAMPTMCurveEqn.Location = New System.Drawing.Point(6, 116)
        Me.gbVMATAMPTMCurveEqn.Name = "gbVMATAMPTMCurveEqn"
        Me.gbVMATAMPTMCurveEqn.Size = New System.Drawing.Size(375, 330)
        Me.gbVMATAMPTMCurveEqn.TabIndex = 1153
        Me.gbVMATAMPTMCurveEqn.TabStop = False
        '
        'lblVMATAMPTFitPara
        '
        Me.lblVMATAMPTFitPara.AutoSize = True
        Me.lblVMATAMPTFitPara.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVMATAMPTFitPara.Location = New System.Drawing.Point(7, 128)
        Me.lblVMATAMPTFitPara.Name = "lblVMATAMPTFitPara"
        Me.lblVMATAMPTFitPara.Size = New System.Drawing.Size(103, 15)
        Me.lblVMATAMPTFitPara.TabIndex = 6333
        Me.lblVMATAMPTFitPara.Text = "Fitting Parameters"
        '
        'dgVMATAMPTFitPara
        '
        Me.dgVMATAMPTFitPara.AllowUserToAddRows = False
        Me.dgVMATAMPTFitPara.AllowUserToDeleteRows = False
        Me.dgVMATAMPTFitPara.AllowUserToResizeColumns = False
        Me.dgVMATAMPTFitPara.AllowUserToResizeRows = False
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgVMATAMPTFitPara.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgVMATAMPTFitPara.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgVMATAMPTFitPara.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6, Me.Column7})
        Me.dgVMATAMPTFitPara.Location = New System.Drawing.Point(5, 169)
        Me.dgVMATAMPTFitPara.Name = "dgVMATAMPTFitPara"
        Me.dgVMATAMPTFitPara.ReadOnly = True
        Me.dgVMATAMPTFitPara.RowHeadersVisible = False
        Me.dgVMATAMPTFitPara.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgVMATAMPTFitPara.Size = New System.Drawing.Size(179, 151)
        Me.dgVMATAMPTFitPara.TabIndex = 2343
        Me.dgVMATAMPTFitPara.TabStop = False
        '
        'Column6
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column6.HeaderText = "Parameter"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 75
        '
        'Column7
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle15
        Me.Column7.HeaderText = "Value"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'lblVMATAMPTMCurveEqn
        '
        Me.lblVMATAMPTMCurveEqn.AutoSize = True
        Me.lblVMATAMPTMCurveEqn.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVMATAMPTMCurveEqn.Location = New System.Drawing.Point(7, 14)
        Me.lblVMATAMPTMCurveEqn.Name = "lblVMATAMPTMCurveEqn"
        Me.lblVMATAMPTMCurveEqn.Size = New System.Drawing.Size(127, 15)
        Me.lblVMATAMPTMCurveEqn.TabIndex = 134234
        Me.lblVMATAMPTMCurveEqn.Text = "Master Curve equation"
        '
        'pbVMATAMPTMCurveEqn
        '
        Me.pbVMATAMPTMCurveEqn.Image = My.Resources.Resources.Estareqn
        Me.pbVMATAMPTMCurveEqn.Location = New System.Drawing.Point(5, 32)
        Me.pbVMATAMPTMCurveEqn.Name = "pbVMATAMPTMCurveEqn"
        Me.pbVMATAMPTMCurveEqn.Size = New System.Drawing.Size(346, 45)
        Me.pbVMATAMPTMCurveEqn.TabIndex = 0
        Me.pbVMATAMPTMCurveEqn.TabStop = False
        '
        'gbVMatAMPTAspGeneral
        '
        Me.gbVMatAMPTAspGeneral.Controls.Add(Me.lblVMatAMPTAsGenAnaViscoU)
        Me.gbVMatAMPTAspGeneral.Controls.Add(Me.lblVMatAMPTAsGenAnaTempU)
        Me.gbVMatAMPTAspGeneral.Controls.Add(Me.txtVMatAMPTAsGenAnaVisco)
        Me.gbVMatAMPTAspGeneral.Controls.Add(Me.lblVMatAMPTAsGenAnaVisco)
        Me.gbVMatAMPTAspGeneral.Controls.Add(Me.txtVMatAMPTAsGenAnaTemp)
        Me.gbVMatAMPTAspGeneral.Controls.Add(Me.lblVMatAMPTAsGenAnaTemp)
        Me.gbVMatAMPTAspGeneral.Location = New System.Drawing.Point(6, 8)
        Me.gbVMatAMPTAspGeneral.Name = "gbVMatAMPTAspGeneral"
        Me.gbVMatAMPTAspGeneral.Size = New System.Drawing.Size(375, 102)
        Me.gbVMatAMPTAspGeneral.TabIndex = 65
        Me.gbVMatAMPTAspGeneral.TabStop = False
        '
        'lblVMatAMPTAsGenAnaViscoU
        '
        Me.lblVMatAMPTAsGenAnaViscoU.AutoSize = True
        Me.lblVMatAMPTAsGenAnaViscoU.Location = New System.Drawing.Point(324, 92)
        Me.lblVMatAMPTAsGenAnaViscoU.Name = "lblVMatAMPTAsGenAnaViscoU"
        Me.lblVMatAMPTAsGenAnaViscoU.Size = New System.Drawing.Size(20, 15)
        Me.lblVMatAMPTAsGenAnaViscoU.TabIndex = 53434
        Me.lblVMatAMPTAsGenAnaViscoU.Text = "cP"
        Me.lblVMatAMPTAsGenAnaViscoU.Visible = False
        '
        'lblVMatAMPTAsGenAnaTempU
        '
        Me.lblVMatAMPTAsGenAnaTempU.AutoSize = True
        Me.lblVMatAMPTAsGenAnaTempU.Location = New System.Drawing.Point(319, 47)
        Me.lblVMatAMPTAsGenAnaTempU.Name = "lblVMatAMPTAsGenAnaTempU"
        Me.lblVMatAMPTAsGenAnaTempU.Size = New System.Drawing.Size(20, 15)
        Me.lblVMatAMPTAsGenAnaTempU.TabIndex = 4342
        Me.lblVMatAMPTAsGenAnaTempU.Text = "Te"
        '
        'txtVMatAMPTAsGenAnaVisco
        '
        Me.txtVMatAMPTAsGenAnaVisco.Location = New System.Drawing.Point(249, 88)
        Me.txtVMatAMPTAsGenAnaVisco.Name = "txtVMatAMPTAsGenAnaVisco"
        Me.txtVMatAMPTAsGenAnaVisco.Size = New System.Drawing.Size(69, 23)
        Me.txtVMatAMPTAsGenAnaVisco.TabIndex = 67
        Me.txtVMatAMPTAsGenAnaVisco.Visible = False
        '
        'lblVMatAMPTAsGenAnaVisco
        '
        Me.lblVMatAMPTAsGenAnaVisco.AutoSize = True
        Me.lblVMatAMPTAsGenAnaVisco.Location = New System.Drawing.Point(72, 84)
        Me.lblVMatAMPTAsGenAnaVisco.Name = "lblVMatAMPTAsGenAnaVisco"
        Me.lblVMatAMPTAsGenAnaVisco.Size = New System.Drawing.Size(152, 30)
        Me.lblVMatAMPTAsGenAnaVisco.TabIndex = 2343
        Me.lblVMatAMPTAsGenAnaVisco.Text = "Analysis Binder Viscosity at " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Analysis Temperature"
        Me.lblVMatAMPTAsGenAnaVisco.Visible = False
        '
        'txtVMatAMPTAsGenAnaTemp
        '
        Me.txtVMatAMPTAsGenAnaTemp.Location = New System.Drawing.Point(249, 42)
        Me.txtVMatAMPTAsGenAnaTemp.Name = "txtVMatAMPTAsGenAnaTemp"
        Me.txtVMatAMPTAsGenAnaTemp.Size = New System.Drawing.Size(69, 23)
        Me.txtVMatAMPTAsGenAnaTemp.TabIndex = 66
        '
        'lblVMatAMPTAsGenAnaTemp
        '
        Me.lblVMatAMPTAsGenAnaTemp.AutoSize = True
        Me.lblVMatAMPTAsGenAnaTemp.Location = New System.Drawing.Point(75, 49)
        Me.lblVMatAMPTAsGenAnaTemp.Name = "lblVMatAMPTAsGenAnaTemp"
        Me.lblVMatAMPTAsGenAnaTemp.Size = New System.Drawing.Size(121, 15)
        Me.lblVMatAMPTAsGenAnaTemp.TabIndex = 3433
        Me.lblVMatAMPTAsGenAnaTemp.Text = "Analysis Temperature"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(99, 695)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(130, 51)
        Me.btnOK.TabIndex = 11
        Me.btnOK.Text = "Button1"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'bgwVMatAmptSolver
        '
        Me.bgwVMatAmptSolver.DelayAfterReportProgressMillisec = 0
        '
        'btnPrevious
        '
        Me.btnPrevious.Location = New System.Drawing.Point(279, 695)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(130, 51)
        Me.btnPrevious.TabIndex = 12
        Me.btnPrevious.Text = "Button1"
        Me.btnPrevious.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(430, 695)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(130, 51)
        Me.btnNext.TabIndex = 13
        Me.btnNext.Text = "Button1"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'rtxtMatNote
        '
        Me.rtxtMatNote.BackColor = System.Drawing.SystemColors.Control
        Me.rtxtMatNote.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtMatNote.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtxtMatNote.Location = New System.Drawing.Point(822, 333)
        Me.rtxtMatNote.Name = "rtxtMatNote"
        Me.rtxtMatNote.ReadOnly = True
        Me.rtxtMatNote.Size = New System.Drawing.Size(251, 69)
        Me.rtxtMatNote.TabIndex = 2325
        Me.rtxtMatNote.TabStop = False
        Me.rtxtMatNote.Text = "Note :" & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'rbVMatAMPTTest
        '
        Me.rbVMatAMPTTest.AutoSize = True
        Me.rbVMatAMPTTest.Location = New System.Drawing.Point(64, 19)
        Me.rbVMatAMPTTest.Name = "rbVMatAMPTTest"
        Me.rbVMatAMPTTest.Size = New System.Drawing.Size(90, 17)
        Me.rbVMatAMPTTest.TabIndex = 2326
        Me.rbVMatAMPTTest.TabStop = True
        Me.rbVMatAMPTTest.Text = "RadioButton1"
        Me.rbVMatAMPTTest.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(985, 769)
        Me.Controls.Add(Me.rbVMatAMPTTest)
        Me.Controls.Add(Me.rtxtMatNote)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.tcVMatAMPTTest)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.tcVMatAMPTTest.ResumeLayout(False)
        Me.tpVMatDTAspMProp.ResumeLayout(False)
        Me.tcVMatAMPTEstar.ResumeLayout(False)
        Me.tpVMatAMPTEStar.ResumeLayout(False)
        Me.gbVMatAMPTEStar.ResumeLayout(False)
        Me.gbVMatAMPTEStar.PerformLayout()
        Me.gbVMatAMPTVolProp.ResumeLayout(False)
        Me.gbVMatAMPTVolProp.PerformLayout()
        Me.gbVMatAMPTUW.ResumeLayout(False)
        Me.gbVMatAMPTUW.PerformLayout()
        CType(Me.dgVMatAMPTEStar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpVMatAMPTDampv.ResumeLayout(False)
        Me.gbVMatAMPTPoiss.ResumeLayout(False)
        Me.gbVMatAMPTPoiss.PerformLayout()
        CType(Me.dgVMatAMPTFreqPoiss, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbVMatAMPTDamp.ResumeLayout(False)
        Me.gbVMatAMPTDamp.PerformLayout()
        CType(Me.dgVMatAMPTPhaseDamp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpVMatDTMCurve.ResumeLayout(False)
        Me.paVMatAMPTSolver.ResumeLayout(False)
        Me.paVMatAMPTSolver.PerformLayout()
        Me.tpVMatDTAspGen.ResumeLayout(False)
        Me.gbVMATAMPTMCurveEqn.ResumeLayout(False)
        Me.gbVMATAMPTMCurveEqn.PerformLayout()
        CType(Me.dgVMATAMPTFitPara, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbVMATAMPTMCurveEqn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbVMatAMPTAspGeneral.ResumeLayout(False)
        Me.gbVMatAMPTAspGeneral.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
