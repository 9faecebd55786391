Partial Class frm01NEW
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Site / Project Identification")
        Dim TreeNode32 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Static / Dynamic Analysis")
        Dim TreeNode31 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Project 1 {C:\3D Move\Project 1\Project 1.3dw}                                                                                                                                                   P", New System.Windows.Forms.TreeNode() {TreeNode13, TreeNode32})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm01NEW))
        Dim TreeNode34 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Project and Site Information")
        Dim TreeNode35 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Axle Configuration and Contact Pressure Distribution")
        Dim TreeNode36 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Vehicle Suspension and Road Roughness")
        Dim TreeNode37 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Pavement Structure")
        Dim TreeNode38 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Pavement Layer Properties")
        Dim TreeNode39 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Response Data Points")
        Dim TreeNode33 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Input Summary", New System.Windows.Forms.TreeNode() {TreeNode34, TreeNode35, TreeNode36, TreeNode37, TreeNode38, TreeNode39})
        Dim TreeNode40 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Text Mode -(Notepad)")
        Dim TreeNode41 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tabular Mode -(Excel Files)")
        Dim TreeNode42 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Graphical Mode")
        Dim TreeNode43 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Output Summary", New System.Windows.Forms.TreeNode() {TreeNode40, TreeNode41, TreeNode42})
        Dim TreeNode44 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Results", New System.Windows.Forms.TreeNode() {TreeNode33, TreeNode43})
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Axle Configuration and Contact Pressure Distribution")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Vehicle  Suspension and Road Roughness")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Pavement Structure")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Pavement Layer Properties")
        Dim TreeNode45 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Inputs", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4})
        Dim TreeNode46 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Response  Points")
        Dim TreeNode47 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Output")
        Me.lblVerInput = New System.Windows.Forms.Label
        Me.tvProInfo = New System.Windows.Forms.Panel
        Me.dgProInfo = New System.Windows.Forms.DataGridView
        Me.dgcParameter = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcValue = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblProUnits = New System.Windows.Forms.Label
        Me.lblOutStart = New System.Windows.Forms.Label
        Me.lblSaveInputxl = New System.Windows.Forms.Label
        Me.lblSaveInput = New System.Windows.Forms.Label
        Me.tvAnalysis = New System.Windows.Forms.Panel
        Me.pgbGenOutFiles = New H4xCode.GaugeThisBar
        Me.pgbSaveInputxl = New H4xCode.GaugeThisBar
        Me.pgbSaveInput = New H4xCode.GaugeThisBar
        Me.pgbVerifyInput = New H4xCode.GaugeThisBar
        Me.lblAnaStatus = New System.Windows.Forms.Label
        Me.lblGenOutput = New System.Windows.Forms.Label
        Me.lblGenOutFiles = New System.Windows.Forms.Label
        Me.tvProject = New System.Windows.Forms.TreeView
        Me.imSignal = New System.Windows.Forms.ImageList(Me.components)
        Me.tvRunAnalysis = New System.Windows.Forms.Panel
        Me.btnRunAnalysis = New System.Windows.Forms.Button
        Me.btnCancelAnalysis = New System.Windows.Forms.Button
        Me.staMain = New System.Windows.Forms.ToolStripStatusLabel
        Me.stastrip = New System.Windows.Forms.StatusStrip
        Me.tvResults = New System.Windows.Forms.TreeView
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tvInput = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ClesrToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lblAnaComplete = New System.Windows.Forms.Label
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.msMenu = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSaveas = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuClose = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUnits = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOption = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUnitConv = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLUnitConv = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuStUnitConv = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSpUnitConv = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFUnitConv = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpT = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.UserForumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AccessToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.bgwCheck = New BackgroundWorkerEx.TeamAgile.Threading.BackgroundWorkerEx
        Me.bgwExcelInput = New BackgroundWorkerEx.TeamAgile.Threading.BackgroundWorkerEx
        Me.bgwFileOpenUpdate = New BackgroundWorkerEx.TeamAgile.Threading.BackgroundWorkerEx
        Me.bgwLoadMatFile = New BackgroundWorkerEx.TeamAgile.Threading.BackgroundWorkerEx
        Me.bgwOpen = New BackgroundWorkerEx.TeamAgile.Threading.BackgroundWorkerEx
        Me.bgwRun3DMove = New BackgroundWorkerEx.TeamAgile.Threading.BackgroundWorkerEx
        Me.bgwWriteDyxlsStress = New BackgroundWorkerEx.TeamAgile.Threading.BackgroundWorkerEx
        Me.bgwWriteStaticXLsOut = New BackgroundWorkerEx.TeamAgile.Threading.BackgroundWorkerEx
        Me.bgw3DMovetxtFile = New BackgroundWorkerEx.TeamAgile.Threading.BackgroundWorkerEx
        Me.bgw3DMoveWin = New BackgroundWorkerEx.TeamAgile.Threading.BackgroundWorkerEx
        Me.pbHorLine = New System.Windows.Forms.PictureBox
        Me.pbVerLine = New System.Windows.Forms.PictureBox
        Me.pbNewImage = New System.Windows.Forms.PictureBox
        Me.tvProInfo.SuspendLayout()
        CType(Me.dgProInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tvAnalysis.SuspendLayout()
        Me.tvRunAnalysis.SuspendLayout()
        Me.stastrip.SuspendLayout()
        Me.msMenu.SuspendLayout()
        CType(Me.pbHorLine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbVerLine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbNewImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblVerInput
        '
        Me.lblVerInput.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblVerInput.AutoSize = True
        Me.lblVerInput.BackColor = System.Drawing.SystemColors.Info
        Me.lblVerInput.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVerInput.Location = New System.Drawing.Point(4, 36)
        Me.lblVerInput.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lblVerInput.Name = "lblVerInput"
        Me.lblVerInput.Size = New System.Drawing.Size(92, 17)
        Me.lblVerInput.TabIndex = 52
        Me.lblVerInput.Text = "Verifying Input"
        Me.lblVerInput.Visible = False
        '
        'tvProInfo
        '
        Me.tvProInfo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tvProInfo.BackColor = System.Drawing.SystemColors.Info
        Me.tvProInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tvProInfo.Controls.Add(Me.dgProInfo)
        Me.tvProInfo.Controls.Add(Me.lblProUnits)
        Me.tvProInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvProInfo.Location = New System.Drawing.Point(687, 195)
        Me.tvProInfo.Name = "tvProInfo"
        Me.tvProInfo.Size = New System.Drawing.Size(253, 285)
        Me.tvProInfo.TabIndex = 59
        '
        'dgProInfo
        '
        Me.dgProInfo.AllowUserToAddRows = False
        Me.dgProInfo.AllowUserToDeleteRows = False
        Me.dgProInfo.AllowUserToResizeColumns = False
        Me.dgProInfo.AllowUserToResizeRows = False
        Me.dgProInfo.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgProInfo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgProInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgProInfo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcParameter, Me.dgcValue})
        Me.dgProInfo.Location = New System.Drawing.Point(5, 23)
        Me.dgProInfo.Name = "dgProInfo"
        Me.dgProInfo.ReadOnly = True
        Me.dgProInfo.RowHeadersVisible = False
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgProInfo.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgProInfo.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgProInfo.Size = New System.Drawing.Size(233, 245)
        Me.dgProInfo.TabIndex = 2344
        Me.dgProInfo.TabStop = False
        '
        'dgcParameter
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcParameter.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgcParameter.HeaderText = "Parameter"
        Me.dgcParameter.Name = "dgcParameter"
        Me.dgcParameter.ReadOnly = True
        Me.dgcParameter.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcParameter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcParameter.Width = 92
        '
        'dgcValue
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcValue.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgcValue.HeaderText = "Value"
        Me.dgcValue.Name = "dgcValue"
        Me.dgcValue.ReadOnly = True
        Me.dgcValue.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcValue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcValue.Width = 135
        '
        'lblProUnits
        '
        Me.lblProUnits.AutoSize = True
        Me.lblProUnits.BackColor = System.Drawing.SystemColors.Info
        Me.lblProUnits.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProUnits.Location = New System.Drawing.Point(3, 3)
        Me.lblProUnits.Name = "lblProUnits"
        Me.lblProUnits.Size = New System.Drawing.Size(126, 17)
        Me.lblProUnits.TabIndex = 13
        Me.lblProUnits.Text = "Project Information"
        '
        'lblOutStart
        '
        Me.lblOutStart.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblOutStart.AutoSize = True
        Me.lblOutStart.BackColor = System.Drawing.SystemColors.Info
        Me.lblOutStart.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutStart.Location = New System.Drawing.Point(121, 115)
        Me.lblOutStart.Name = "lblOutStart"
        Me.lblOutStart.Size = New System.Drawing.Size(0, 17)
        Me.lblOutStart.TabIndex = 60
        Me.lblOutStart.Visible = False
        '
        'lblSaveInputxl
        '
        Me.lblSaveInputxl.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblSaveInputxl.AutoSize = True
        Me.lblSaveInputxl.BackColor = System.Drawing.SystemColors.Info
        Me.lblSaveInputxl.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaveInputxl.Location = New System.Drawing.Point(4, 89)
        Me.lblSaveInputxl.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSaveInputxl.Name = "lblSaveInputxl"
        Me.lblSaveInputxl.Size = New System.Drawing.Size(119, 17)
        Me.lblSaveInputxl.TabIndex = 54
        Me.lblSaveInputxl.Text = "Creating Excel Files"
        Me.lblSaveInputxl.Visible = False
        '
        'lblSaveInput
        '
        Me.lblSaveInput.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblSaveInput.AutoSize = True
        Me.lblSaveInput.BackColor = System.Drawing.SystemColors.Info
        Me.lblSaveInput.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaveInput.Location = New System.Drawing.Point(4, 63)
        Me.lblSaveInput.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lblSaveInput.Name = "lblSaveInput"
        Me.lblSaveInput.Size = New System.Drawing.Size(119, 17)
        Me.lblSaveInput.TabIndex = 53
        Me.lblSaveInput.Text = "Creating Input Files"
        Me.lblSaveInput.Visible = False
        '
        'tvAnalysis
        '
        Me.tvAnalysis.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tvAnalysis.BackColor = System.Drawing.SystemColors.Info
        Me.tvAnalysis.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tvAnalysis.Controls.Add(Me.pgbGenOutFiles)
        Me.tvAnalysis.Controls.Add(Me.pgbSaveInputxl)
        Me.tvAnalysis.Controls.Add(Me.pgbSaveInput)
        Me.tvAnalysis.Controls.Add(Me.pgbVerifyInput)
        Me.tvAnalysis.Controls.Add(Me.lblAnaStatus)
        Me.tvAnalysis.Controls.Add(Me.lblVerInput)
        Me.tvAnalysis.Controls.Add(Me.lblSaveInput)
        Me.tvAnalysis.Controls.Add(Me.lblOutStart)
        Me.tvAnalysis.Controls.Add(Me.lblSaveInputxl)
        Me.tvAnalysis.Controls.Add(Me.lblGenOutput)
        Me.tvAnalysis.Controls.Add(Me.lblGenOutFiles)
        Me.tvAnalysis.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvAnalysis.Location = New System.Drawing.Point(687, 27)
        Me.tvAnalysis.Name = "tvAnalysis"
        Me.tvAnalysis.Size = New System.Drawing.Size(253, 165)
        Me.tvAnalysis.TabIndex = 58
        '
        'pgbGenOutFiles
        '
        Me.pgbGenOutFiles.BackColor = System.Drawing.Color.Black
        Me.pgbGenOutFiles.BackgroundImage = Nothing
        Me.pgbGenOutFiles.BackgroundImageLayout = Nothing
        Me.pgbGenOutFiles.BorderSides = System.Windows.Forms.Border3DSide.All
        Me.pgbGenOutFiles.BorderStyle = System.Windows.Forms.Border3DStyle.Flat
        Me.pgbGenOutFiles.ContextMenuStrip = Nothing
        Me.pgbGenOutFiles.GradientColor1 = System.Drawing.Color.MintCream
        Me.pgbGenOutFiles.GradientColor2 = System.Drawing.Color.LimeGreen
        Me.pgbGenOutFiles.GradientMode = H4xCode.GaugeThisBar.GradientModeEnum.Vertical
        Me.pgbGenOutFiles.GradientPreset = H4xCode.GaugeThisBar.GradientPresetEnum.Bar
        Me.pgbGenOutFiles.Location = New System.Drawing.Point(142, 137)
        Me.pgbGenOutFiles.MaxValue = 100
        Me.pgbGenOutFiles.Name = "pgbGenOutFiles"
        Me.pgbGenOutFiles.OverlayStyle = H4xCode.GaugeThisBar.OverlayStyleEnum.Percentage
        Me.pgbGenOutFiles.OverLayText = Nothing
        Me.pgbGenOutFiles.RoundCorners = True
        Me.pgbGenOutFiles.Segmented = False
        Me.pgbGenOutFiles.SegmentGap = 1
        Me.pgbGenOutFiles.SegmentSize = 1
        Me.pgbGenOutFiles.Size = New System.Drawing.Size(96, 15)
        Me.pgbGenOutFiles.TabIndex = 67
        Me.pgbGenOutFiles.TabStop = False
        Me.pgbGenOutFiles.TextAlign = H4xCode.GaugeThisBar.TextAlignEnum.MiddleCenter
        Me.pgbGenOutFiles.Value = 0
        Me.pgbGenOutFiles.Visible = False
        '
        'pgbSaveInputxl
        '
        Me.pgbSaveInputxl.BackColor = System.Drawing.Color.Black
        Me.pgbSaveInputxl.BackgroundImage = Nothing
        Me.pgbSaveInputxl.BackgroundImageLayout = Nothing
        Me.pgbSaveInputxl.BorderSides = System.Windows.Forms.Border3DSide.All
        Me.pgbSaveInputxl.BorderStyle = System.Windows.Forms.Border3DStyle.Flat
        Me.pgbSaveInputxl.ContextMenuStrip = Nothing
        Me.pgbSaveInputxl.GradientColor1 = System.Drawing.Color.MintCream
        Me.pgbSaveInputxl.GradientColor2 = System.Drawing.Color.LimeGreen
        Me.pgbSaveInputxl.GradientMode = H4xCode.GaugeThisBar.GradientModeEnum.Vertical
        Me.pgbSaveInputxl.GradientPreset = H4xCode.GaugeThisBar.GradientPresetEnum.Bar
        Me.pgbSaveInputxl.Location = New System.Drawing.Point(142, 87)
        Me.pgbSaveInputxl.MaxValue = 100
        Me.pgbSaveInputxl.Name = "pgbSaveInputxl"
        Me.pgbSaveInputxl.OverlayStyle = H4xCode.GaugeThisBar.OverlayStyleEnum.Percentage
        Me.pgbSaveInputxl.OverLayText = Nothing
        Me.pgbSaveInputxl.RoundCorners = True
        Me.pgbSaveInputxl.Segmented = False
        Me.pgbSaveInputxl.SegmentGap = 1
        Me.pgbSaveInputxl.SegmentSize = 1
        Me.pgbSaveInputxl.Size = New System.Drawing.Size(96, 15)
        Me.pgbSaveInputxl.TabIndex = 66
        Me.pgbSaveInputxl.TabStop = False
        Me.pgbSaveInputxl.TextAlign = H4xCode.GaugeThisBar.TextAlignEnum.MiddleCenter
        Me.pgbSaveInputxl.Value = 0
        Me.pgbSaveInputxl.Visible = False
        '
        'pgbSaveInput
        '
        Me.pgbSaveInput.BackColor = System.Drawing.Color.Black
        Me.pgbSaveInput.BackgroundImage = Nothing
        Me.pgbSaveInput.BackgroundImageLayout = Nothing
        Me.pgbSaveInput.BorderSides = System.Windows.Forms.Border3DSide.All
        Me.pgbSaveInput.BorderStyle = System.Windows.Forms.Border3DStyle.Flat
        Me.pgbSaveInput.ContextMenuStrip = Nothing
        Me.pgbSaveInput.GradientColor1 = System.Drawing.Color.MintCream
        Me.pgbSaveInput.GradientColor2 = System.Drawing.Color.LimeGreen
        Me.pgbSaveInput.GradientMode = H4xCode.GaugeThisBar.GradientModeEnum.Vertical
        Me.pgbSaveInput.GradientPreset = H4xCode.GaugeThisBar.GradientPresetEnum.Bar
        Me.pgbSaveInput.Location = New System.Drawing.Point(142, 61)
        Me.pgbSaveInput.MaxValue = 100
        Me.pgbSaveInput.Name = "pgbSaveInput"
        Me.pgbSaveInput.OverlayStyle = H4xCode.GaugeThisBar.OverlayStyleEnum.Percentage
        Me.pgbSaveInput.OverLayText = Nothing
        Me.pgbSaveInput.RoundCorners = True
        Me.pgbSaveInput.Segmented = False
        Me.pgbSaveInput.SegmentGap = 1
        Me.pgbSaveInput.SegmentSize = 1
        Me.pgbSaveInput.Size = New System.Drawing.Size(96, 15)
        Me.pgbSaveInput.TabIndex = 65
        Me.pgbSaveInput.TabStop = False
        Me.pgbSaveInput.TextAlign = H4xCode.GaugeThisBar.TextAlignEnum.MiddleCenter
        Me.pgbSaveInput.Value = 0
        Me.pgbSaveInput.Visible = False
        '
        'pgbVerifyInput
        '
        Me.pgbVerifyInput.BackColor = System.Drawing.Color.Black
        Me.pgbVerifyInput.BackgroundImage = Nothing
        Me.pgbVerifyInput.BackgroundImageLayout = Nothing
        Me.pgbVerifyInput.BorderSides = System.Windows.Forms.Border3DSide.All
        Me.pgbVerifyInput.BorderStyle = System.Windows.Forms.Border3DStyle.Flat
        Me.pgbVerifyInput.ContextMenuStrip = Nothing
        Me.pgbVerifyInput.GradientColor1 = System.Drawing.Color.MintCream
        Me.pgbVerifyInput.GradientColor2 = System.Drawing.Color.LimeGreen
        Me.pgbVerifyInput.GradientMode = H4xCode.GaugeThisBar.GradientModeEnum.Vertical
        Me.pgbVerifyInput.GradientPreset = H4xCode.GaugeThisBar.GradientPresetEnum.Bar
        Me.pgbVerifyInput.Location = New System.Drawing.Point(142, 36)
        Me.pgbVerifyInput.MaxValue = 100
        Me.pgbVerifyInput.Name = "pgbVerifyInput"
        Me.pgbVerifyInput.OverlayStyle = H4xCode.GaugeThisBar.OverlayStyleEnum.Percentage
        Me.pgbVerifyInput.OverLayText = Nothing
        Me.pgbVerifyInput.RoundCorners = True
        Me.pgbVerifyInput.Segmented = False
        Me.pgbVerifyInput.SegmentGap = 1
        Me.pgbVerifyInput.SegmentSize = 1
        Me.pgbVerifyInput.Size = New System.Drawing.Size(96, 15)
        Me.pgbVerifyInput.TabIndex = 64
        Me.pgbVerifyInput.TabStop = False
        Me.pgbVerifyInput.TextAlign = H4xCode.GaugeThisBar.TextAlignEnum.MiddleCenter
        Me.pgbVerifyInput.Value = 0
        Me.pgbVerifyInput.Visible = False
        '
        'lblAnaStatus
        '
        Me.lblAnaStatus.AutoSize = True
        Me.lblAnaStatus.BackColor = System.Drawing.SystemColors.Info
        Me.lblAnaStatus.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnaStatus.Location = New System.Drawing.Point(1, 1)
        Me.lblAnaStatus.Name = "lblAnaStatus"
        Me.lblAnaStatus.Size = New System.Drawing.Size(99, 17)
        Me.lblAnaStatus.TabIndex = 7
        Me.lblAnaStatus.Text = "Analysis Status"
        '
        'lblGenOutput
        '
        Me.lblGenOutput.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblGenOutput.AutoSize = True
        Me.lblGenOutput.BackColor = System.Drawing.SystemColors.Info
        Me.lblGenOutput.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGenOutput.Location = New System.Drawing.Point(4, 115)
        Me.lblGenOutput.Margin = New System.Windows.Forms.Padding(0)
        Me.lblGenOutput.Name = "lblGenOutput"
        Me.lblGenOutput.Size = New System.Drawing.Size(101, 17)
        Me.lblGenOutput.TabIndex = 55
        Me.lblGenOutput.Text = "Creating Output"
        Me.lblGenOutput.Visible = False
        '
        'lblGenOutFiles
        '
        Me.lblGenOutFiles.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblGenOutFiles.AutoSize = True
        Me.lblGenOutFiles.BackColor = System.Drawing.SystemColors.Info
        Me.lblGenOutFiles.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGenOutFiles.Location = New System.Drawing.Point(3, 139)
        Me.lblGenOutFiles.Margin = New System.Windows.Forms.Padding(0)
        Me.lblGenOutFiles.Name = "lblGenOutFiles"
        Me.lblGenOutFiles.Size = New System.Drawing.Size(130, 17)
        Me.lblGenOutFiles.TabIndex = 56
        Me.lblGenOutFiles.Text = "Creating Output Files"
        Me.lblGenOutFiles.Visible = False
        '
        'tvProject
        '
        Me.tvProject.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tvProject.BackColor = System.Drawing.SystemColors.Info
        Me.tvProject.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvProject.ImageIndex = 0
        Me.tvProject.ImageList = Me.imSignal
        Me.tvProject.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.tvProject.ItemHeight = 25
        Me.tvProject.Location = New System.Drawing.Point(3, 27)
        Me.tvProject.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.tvProject.Name = "tvProject"
        TreeNode13.BackColor = System.Drawing.SystemColors.Info
        TreeNode13.Name = "tvncSInfo"
        TreeNode13.Text = "Site / Project Identification"
        TreeNode32.BackColor = System.Drawing.SystemColors.Info
        TreeNode32.Name = "tvncAnalysisType"
        TreeNode32.Text = "Static / Dynamic Analysis"
        TreeNode31.BackColor = System.Drawing.SystemColors.Info
        TreeNode31.Name = "tvnrProject"
        TreeNode31.NodeFont = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode31.Text = "Project 1 {C:\3D Move\Project 1\Project 1.3dw}                                                                                                                                                   P"
        TreeNode31.ToolTipText = "Project Information"
        Me.tvProject.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode31})
        Me.tvProject.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tvProject.SelectedImageIndex = 0
        Me.tvProject.Size = New System.Drawing.Size(681, 165)
        Me.tvProject.TabIndex = 54
        '
        'imSignal
        '
        Me.imSignal.ImageStream = CType(resources.GetObject("imSignal.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imSignal.TransparentColor = System.Drawing.Color.Transparent
        Me.imSignal.Images.SetKeyName(0, "red.jpg")
        Me.imSignal.Images.SetKeyName(1, "green.jpg")
        '
        'tvRunAnalysis
        '
        Me.tvRunAnalysis.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tvRunAnalysis.BackColor = System.Drawing.SystemColors.Info
        Me.tvRunAnalysis.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tvRunAnalysis.Controls.Add(Me.btnRunAnalysis)
        Me.tvRunAnalysis.Controls.Add(Me.btnCancelAnalysis)
        Me.tvRunAnalysis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvRunAnalysis.Location = New System.Drawing.Point(687, 483)
        Me.tvRunAnalysis.Name = "tvRunAnalysis"
        Me.tvRunAnalysis.Size = New System.Drawing.Size(253, 196)
        Me.tvRunAnalysis.TabIndex = 60
        '
        'btnRunAnalysis
        '
        Me.btnRunAnalysis.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnRunAnalysis.AutoSize = True
        Me.btnRunAnalysis.BackColor = System.Drawing.SystemColors.Control
        Me.btnRunAnalysis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRunAnalysis.Font = New System.Drawing.Font("Maiandra GD", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRunAnalysis.ForeColor = System.Drawing.Color.Black
        Me.btnRunAnalysis.Image = CType(resources.GetObject("btnRunAnalysis.Image"), System.Drawing.Image)
        Me.btnRunAnalysis.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRunAnalysis.Location = New System.Drawing.Point(30, 12)
        Me.btnRunAnalysis.Name = "btnRunAnalysis"
        Me.btnRunAnalysis.Size = New System.Drawing.Size(197, 76)
        Me.btnRunAnalysis.TabIndex = 12
        Me.btnRunAnalysis.Text = "     Run Analysis"
        Me.btnRunAnalysis.UseVisualStyleBackColor = True
        '
        'btnCancelAnalysis
        '
        Me.btnCancelAnalysis.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnCancelAnalysis.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancelAnalysis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelAnalysis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancelAnalysis.Font = New System.Drawing.Font("Maiandra GD", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelAnalysis.ForeColor = System.Drawing.Color.Black
        Me.btnCancelAnalysis.Image = CType(resources.GetObject("btnCancelAnalysis.Image"), System.Drawing.Image)
        Me.btnCancelAnalysis.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelAnalysis.Location = New System.Drawing.Point(30, 102)
        Me.btnCancelAnalysis.Name = "btnCancelAnalysis"
        Me.btnCancelAnalysis.Size = New System.Drawing.Size(197, 76)
        Me.btnCancelAnalysis.TabIndex = 18
        Me.btnCancelAnalysis.Text = "      Stop Analysis"
        Me.btnCancelAnalysis.UseVisualStyleBackColor = False
        '
        'staMain
        '
        Me.staMain.Name = "staMain"
        Me.staMain.Size = New System.Drawing.Size(10, 17)
        Me.staMain.Text = " "
        '
        'stastrip
        '
        Me.stastrip.BackColor = System.Drawing.SystemColors.Info
        Me.stastrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.stastrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.staMain})
        Me.stastrip.Location = New System.Drawing.Point(0, 681)
        Me.stastrip.Name = "stastrip"
        Me.stastrip.Size = New System.Drawing.Size(943, 22)
        Me.stastrip.TabIndex = 62
        Me.stastrip.Text = "StatusStrip1"
        '
        'tvResults
        '
        Me.tvResults.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tvResults.BackColor = System.Drawing.SystemColors.Info
        Me.tvResults.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvResults.ImageIndex = 0
        Me.tvResults.ImageList = Me.imSignal
        Me.tvResults.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.tvResults.ItemHeight = 25
        Me.tvResults.Location = New System.Drawing.Point(323, 195)
        Me.tvResults.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.tvResults.Name = "tvResults"
        TreeNode34.Name = "tvncProSiteInfoS"
        TreeNode34.Text = "Project and Site Information"
        TreeNode35.Name = "tvncAxleConfigS"
        TreeNode35.Text = "Axle Configuration and Contact Pressure Distribution"
        TreeNode36.Name = "Node1"
        TreeNode36.Text = "Vehicle Suspension and Road Roughness"
        TreeNode37.Name = "tvncPavStructS"
        TreeNode37.Text = "Pavement Structure"
        TreeNode38.Name = "tvncPavLayerS"
        TreeNode38.Text = "Pavement Layer Properties"
        TreeNode39.Name = "tvncResPointsS"
        TreeNode39.Text = "Response Data Points"
        TreeNode33.Name = "tvnrInputsum"
        TreeNode33.Text = "Input Summary"
        TreeNode40.Name = "TextMode"
        TreeNode40.Text = "Text Mode -(Notepad)"
        TreeNode41.Name = "XlMode"
        TreeNode41.Text = "Tabular Mode -(Excel Files)"
        TreeNode42.Name = "GMode"
        TreeNode42.Text = "Graphical Mode"
        TreeNode43.Name = "tvnrOutputSum"
        TreeNode43.Text = "Output Summary"
        TreeNode44.Name = "tvnpResults"
        TreeNode44.Text = "Results"
        Me.tvResults.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode44})
        Me.tvResults.SelectedImageIndex = 0
        Me.tvResults.Size = New System.Drawing.Size(361, 483)
        Me.tvResults.TabIndex = 56
        '
        'IndexToolStripMenuItem
        '
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        Me.IndexToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.IndexToolStripMenuItem.Text = "Index"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.ContentsToolStripMenuItem.Text = "Contents"
        '
        'tvInput
        '
        Me.tvInput.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tvInput.BackColor = System.Drawing.SystemColors.Info
        Me.tvInput.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvInput.ImageIndex = 0
        Me.tvInput.ImageList = Me.imSignal
        Me.tvInput.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.tvInput.ItemHeight = 25
        Me.tvInput.Location = New System.Drawing.Point(3, 195)
        Me.tvInput.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.tvInput.Name = "tvInput"
        TreeNode1.ImageIndex = -2
        TreeNode1.Name = "tvncAxleConfigContPressure"
        TreeNode1.Text = "Axle Configuration and Contact Pressure Distribution"
        TreeNode2.Name = "tvncVSus"
        TreeNode2.Text = "Vehicle  Suspension and Road Roughness"
        TreeNode3.Name = "tvncPavStruct"
        TreeNode3.Text = "Pavement Structure"
        TreeNode4.Name = "tvncPavLayerProp"
        TreeNode4.Text = "Pavement Layer Properties"
        TreeNode45.ForeColor = System.Drawing.SystemColors.WindowText
        TreeNode45.Name = "tvnrInput"
        TreeNode45.Text = "Inputs"
        TreeNode46.Name = "tvncResPoints"
        TreeNode46.Text = "Response  Points"
        TreeNode47.Name = "tvnrOutput"
        TreeNode47.Text = "Output"
        Me.tvInput.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode45, TreeNode46, TreeNode47})
        Me.tvInput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tvInput.SelectedImageIndex = 0
        Me.tvInput.Size = New System.Drawing.Size(317, 483)
        Me.tvInput.TabIndex = 55
        Me.tvInput.TabStop = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "green.jpg")
        '
        'ClesrToolStripMenuItem
        '
        Me.ClesrToolStripMenuItem.Name = "ClesrToolStripMenuItem"
        Me.ClesrToolStripMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.ClesrToolStripMenuItem.Text = "Clesr"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.CutToolStripMenuItem.Text = "Cut"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.CopyToolStripMenuItem.Text = "&Copy"
        '
        'lblAnaComplete
        '
        Me.lblAnaComplete.AutoSize = True
        Me.lblAnaComplete.Location = New System.Drawing.Point(195, 133)
        Me.lblAnaComplete.Name = "lblAnaComplete"
        Me.lblAnaComplete.Size = New System.Drawing.Size(0, 17)
        Me.lblAnaComplete.TabIndex = 57
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'msMenu
        '
        Me.msMenu.AutoSize = False
        Me.msMenu.BackColor = System.Drawing.SystemColors.Control
        Me.msMenu.Dock = System.Windows.Forms.DockStyle.None
        Me.msMenu.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuTools, Me.mnuUnitConv, Me.mnuHelp, Me.AboutToolStripMenuItem1, Me.UserForumToolStripMenuItem})
        Me.msMenu.Location = New System.Drawing.Point(0, 0)
        Me.msMenu.Name = "msMenu"
        Me.msMenu.ShowItemToolTips = True
        Me.msMenu.Size = New System.Drawing.Size(940, 24)
        Me.msMenu.TabIndex = 63
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNew, Me.mnuOpen, Me.mnuSave, Me.mnuSaveas, Me.mnuClose, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(39, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuNew
        '
        Me.mnuNew.Name = "mnuNew"
        Me.mnuNew.Size = New System.Drawing.Size(121, 22)
        Me.mnuNew.Text = "&New"
        '
        'mnuOpen
        '
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.Size = New System.Drawing.Size(121, 22)
        Me.mnuOpen.Text = "&Open"
        '
        'mnuSave
        '
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.Size = New System.Drawing.Size(121, 22)
        Me.mnuSave.Text = "&Save"
        '
        'mnuSaveas
        '
        Me.mnuSaveas.Name = "mnuSaveas"
        Me.mnuSaveas.Size = New System.Drawing.Size(121, 22)
        Me.mnuSaveas.Text = "Save &As"
        '
        'mnuClose
        '
        Me.mnuClose.Name = "mnuClose"
        Me.mnuClose.Size = New System.Drawing.Size(121, 22)
        Me.mnuClose.Text = "&Close"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(121, 22)
        Me.mnuExit.Text = "E&xit"
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUnits, Me.mnuOption})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(52, 20)
        Me.mnuTools.Text = "&Tools"
        '
        'mnuUnits
        '
        Me.mnuUnits.Name = "mnuUnits"
        Me.mnuUnits.Size = New System.Drawing.Size(116, 22)
        Me.mnuUnits.Text = "Units"
        '
        'mnuOption
        '
        Me.mnuOption.Name = "mnuOption"
        Me.mnuOption.Size = New System.Drawing.Size(116, 22)
        Me.mnuOption.Text = "Option"
        '
        'mnuUnitConv
        '
        Me.mnuUnitConv.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLUnitConv, Me.mnuStUnitConv, Me.mnuSpUnitConv, Me.mnuFUnitConv})
        Me.mnuUnitConv.Name = "mnuUnitConv"
        Me.mnuUnitConv.Size = New System.Drawing.Size(100, 20)
        Me.mnuUnitConv.Text = "&UnitConverter"
        '
        'mnuLUnitConv
        '
        Me.mnuLUnitConv.Name = "mnuLUnitConv"
        Me.mnuLUnitConv.Size = New System.Drawing.Size(115, 22)
        Me.mnuLUnitConv.Text = "Length"
        '
        'mnuStUnitConv
        '
        Me.mnuStUnitConv.Name = "mnuStUnitConv"
        Me.mnuStUnitConv.Size = New System.Drawing.Size(115, 22)
        Me.mnuStUnitConv.Text = "Stress"
        '
        'mnuSpUnitConv
        '
        Me.mnuSpUnitConv.Name = "mnuSpUnitConv"
        Me.mnuSpUnitConv.Size = New System.Drawing.Size(115, 22)
        Me.mnuSpUnitConv.Text = "Speed"
        '
        'mnuFUnitConv
        '
        Me.mnuFUnitConv.Name = "mnuFUnitConv"
        Me.mnuFUnitConv.Size = New System.Drawing.Size(115, 22)
        Me.mnuFUnitConv.Text = "Force"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpT})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(47, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpT
        '
        Me.mnuHelpT.Name = "mnuHelpT"
        Me.mnuHelpT.Size = New System.Drawing.Size(145, 22)
        Me.mnuHelpT.Text = "Help Topics"
        '
        'AboutToolStripMenuItem1
        '
        Me.AboutToolStripMenuItem1.Name = "AboutToolStripMenuItem1"
        Me.AboutToolStripMenuItem1.Size = New System.Drawing.Size(55, 20)
        Me.AboutToolStripMenuItem1.Text = "&About"
        '
        'UserForumToolStripMenuItem
        '
        Me.UserForumToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AccessToolStripMenuItem, Me.AboutToolStripMenuItem2})
        Me.UserForumToolStripMenuItem.Name = "UserForumToolStripMenuItem"
        Me.UserForumToolStripMenuItem.Size = New System.Drawing.Size(88, 20)
        Me.UserForumToolStripMenuItem.Text = "&User Forum"
        '
        'AccessToolStripMenuItem
        '
        Me.AccessToolStripMenuItem.Name = "AccessToolStripMenuItem"
        Me.AccessToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.AccessToolStripMenuItem.Text = "Access "
        '
        'AboutToolStripMenuItem2
        '
        Me.AboutToolStripMenuItem2.Name = "AboutToolStripMenuItem2"
        Me.AboutToolStripMenuItem2.Size = New System.Drawing.Size(119, 22)
        Me.AboutToolStripMenuItem2.Text = "About"
        '
        'bgwCheck
        '
        Me.bgwCheck.DelayAfterReportProgressMillisec = 10
        '
        'bgwExcelInput
        '
        Me.bgwExcelInput.DelayAfterReportProgressMillisec = 10
        '
        'bgwFileOpenUpdate
        '
        Me.bgwFileOpenUpdate.DelayAfterReportProgressMillisec = 10
        '
        'bgwLoadMatFile
        '
        Me.bgwLoadMatFile.DelayAfterReportProgressMillisec = 10
        '
        'bgwOpen
        '
        Me.bgwOpen.DelayAfterReportProgressMillisec = 10
        '
        'bgwRun3DMove
        '
        Me.bgwRun3DMove.DelayAfterReportProgressMillisec = 10
        '
        'bgwWriteDyxlsStress
        '
        Me.bgwWriteDyxlsStress.DelayAfterReportProgressMillisec = 10
        '
        'bgwWriteStaticXLsOut
        '
        Me.bgwWriteStaticXLsOut.DelayAfterReportProgressMillisec = 10
        '
        'bgw3DMovetxtFile
        '
        Me.bgw3DMovetxtFile.DelayAfterReportProgressMillisec = 10
        '
        'bgw3DMoveWin
        '
        Me.bgw3DMoveWin.DelayAfterReportProgressMillisec = 10
        '
        'pbHorLine
        '
        Me.pbHorLine.BackColor = System.Drawing.Color.Transparent
        Me.pbHorLine.BackgroundImage = CType(resources.GetObject("pbHorLine.BackgroundImage"), System.Drawing.Image)
        Me.pbHorLine.Location = New System.Drawing.Point(1123, 23)
        Me.pbHorLine.Name = "pbHorLine"
        Me.pbHorLine.Size = New System.Drawing.Size(73, 85)
        Me.pbHorLine.TabIndex = 65
        Me.pbHorLine.TabStop = False
        '
        'pbVerLine
        '
        Me.pbVerLine.BackColor = System.Drawing.Color.Transparent
        Me.pbVerLine.BackgroundImage = CType(resources.GetObject("pbVerLine.BackgroundImage"), System.Drawing.Image)
        Me.pbVerLine.Location = New System.Drawing.Point(1400, 11)
        Me.pbVerLine.Name = "pbVerLine"
        Me.pbVerLine.Size = New System.Drawing.Size(60, 61)
        Me.pbVerLine.TabIndex = 64
        Me.pbVerLine.TabStop = False
        '
        'pbNewImage
        '
        Me.pbNewImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbNewImage.Image = CType(resources.GetObject("pbNewImage.Image"), System.Drawing.Image)
        Me.pbNewImage.Location = New System.Drawing.Point(947, 20)
        Me.pbNewImage.Name = "pbNewImage"
        Me.pbNewImage.Size = New System.Drawing.Size(800, 600)
        Me.pbNewImage.TabIndex = 61
        Me.pbNewImage.TabStop = False
        '
        'frm01NEW
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(943, 703)
        Me.Controls.Add(Me.pbHorLine)
        Me.Controls.Add(Me.pbVerLine)
        Me.Controls.Add(Me.msMenu)
        Me.Controls.Add(Me.tvProInfo)
        Me.Controls.Add(Me.tvAnalysis)
        Me.Controls.Add(Me.tvProject)
        Me.Controls.Add(Me.tvRunAnalysis)
        Me.Controls.Add(Me.stastrip)
        Me.Controls.Add(Me.pbNewImage)
        Me.Controls.Add(Me.tvResults)
        Me.Controls.Add(Me.tvInput)
        Me.Controls.Add(Me.lblAnaComplete)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frm01NEW"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Project - 3D-Move Analysis"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tvProInfo.ResumeLayout(False)
        Me.tvProInfo.PerformLayout()
        CType(Me.dgProInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tvAnalysis.ResumeLayout(False)
        Me.tvAnalysis.PerformLayout()
        Me.tvRunAnalysis.ResumeLayout(False)
        Me.tvRunAnalysis.PerformLayout()
        Me.stastrip.ResumeLayout(False)
        Me.stastrip.PerformLayout()
        Me.msMenu.ResumeLayout(False)
        Me.msMenu.PerformLayout()
        CType(Me.pbHorLine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbVerLine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbNewImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
