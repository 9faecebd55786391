Partial Class frm07_3UserLoadVech
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm07_3UserLoadVech))
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gbAxle = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pbTrailorAxleConfig = New System.Windows.Forms.PictureBox()
        Me.lblS11U = New System.Windows.Forms.Label()
        Me.txtS11 = New System.Windows.Forms.TextBox()
        Me.lblS11 = New System.Windows.Forms.Label()
        Me.pbDriveAxleConfig = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblL1U = New System.Windows.Forms.Label()
        Me.txtL1 = New System.Windows.Forms.TextBox()
        Me.lblL11 = New System.Windows.Forms.Label()
        Me.txtS1 = New System.Windows.Forms.TextBox()
        Me.txtL11 = New System.Windows.Forms.TextBox()
        Me.lblS1U = New System.Windows.Forms.Label()
        Me.lblL11U = New System.Windows.Forms.Label()
        Me.lblL1 = New System.Windows.Forms.Label()
        Me.lblLoadRadiusU = New System.Windows.Forms.Label()
        Me.txtLoadRadius = New System.Windows.Forms.TextBox()
        Me.lblLoadRadius = New System.Windows.Forms.Label()
        Me.gbBrake = New System.Windows.Forms.GroupBox()
        Me.rbNonBrake = New System.Windows.Forms.RadioButton()
        Me.rbBrake = New System.Windows.Forms.RadioButton()
        Me.lblthetaU = New System.Windows.Forms.Label()
        Me.lblSpeedatBrakeU = New System.Windows.Forms.Label()
        Me.txtSpeedatBrake = New System.Windows.Forms.TextBox()
        Me.lblSpeedatBrake = New System.Windows.Forms.Label()
        Me.lblStopDistU = New System.Windows.Forms.Label()
        Me.txtStopDist = New System.Windows.Forms.TextBox()
        Me.lblStopDist = New System.Windows.Forms.Label()
        Me.dgBrake = New System.Windows.Forms.DataGridView()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Torque = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txttheta = New System.Windows.Forms.TextBox()
        Me.lbltheta = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.gbTractorDim = New System.Windows.Forms.GroupBox()
        Me.lblW2U = New System.Windows.Forms.Label()
        Me.lblW1U = New System.Windows.Forms.Label()
        Me.txtW2 = New System.Windows.Forms.TextBox()
        Me.txtW1 = New System.Windows.Forms.TextBox()
        Me.lblW2 = New System.Windows.Forms.Label()
        Me.lblW1 = New System.Windows.Forms.Label()
        Me.lbld2U = New System.Windows.Forms.Label()
        Me.txtd2 = New System.Windows.Forms.TextBox()
        Me.lbld2 = New System.Windows.Forms.Label()
        Me.txtd3 = New System.Windows.Forms.TextBox()
        Me.lbld3 = New System.Windows.Forms.Label()
        Me.lbld3U = New System.Windows.Forms.Label()
        Me.lbld1U = New System.Windows.Forms.Label()
        Me.txtd1 = New System.Windows.Forms.TextBox()
        Me.lbld1 = New System.Windows.Forms.Label()
        Me.lblh3U = New System.Windows.Forms.Label()
        Me.lblh2U = New System.Windows.Forms.Label()
        Me.lblh1U = New System.Windows.Forms.Label()
        Me.lblAL2U = New System.Windows.Forms.Label()
        Me.lblAL1U = New System.Windows.Forms.Label()
        Me.txth3 = New System.Windows.Forms.TextBox()
        Me.txth2 = New System.Windows.Forms.TextBox()
        Me.txth1 = New System.Windows.Forms.TextBox()
        Me.txtAL2 = New System.Windows.Forms.TextBox()
        Me.txtAL1 = New System.Windows.Forms.TextBox()
        Me.lblh3 = New System.Windows.Forms.Label()
        Me.lblh2 = New System.Windows.Forms.Label()
        Me.lblh1 = New System.Windows.Forms.Label()
        Me.lblAL2 = New System.Windows.Forms.Label()
        Me.lblAL1 = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.btnPrevious = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.gbAxle.SuspendLayout()
        CType(Me.pbTrailorAxleConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbDriveAxleConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbBrake.SuspendLayout()
        CType(Me.dgBrake, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTractorDim.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbAxle
        '
        Me.gbAxle.Controls.Add(Me.Label9)
        Me.gbAxle.Controls.Add(Me.Label8)
        Me.gbAxle.Controls.Add(Me.pbTrailorAxleConfig)
        Me.gbAxle.Controls.Add(Me.lblS11U)
        Me.gbAxle.Controls.Add(Me.txtS11)
        Me.gbAxle.Controls.Add(Me.lblS11)
        Me.gbAxle.Controls.Add(Me.pbDriveAxleConfig)
        Me.gbAxle.Controls.Add(Me.Label3)
        Me.gbAxle.Controls.Add(Me.lblL1U)
        Me.gbAxle.Controls.Add(Me.txtL1)
        Me.gbAxle.Controls.Add(Me.lblL11)
        Me.gbAxle.Controls.Add(Me.txtS1)
        Me.gbAxle.Controls.Add(Me.txtL11)
        Me.gbAxle.Controls.Add(Me.lblS1U)
        Me.gbAxle.Controls.Add(Me.lblL11U)
        Me.gbAxle.Controls.Add(Me.lblL1)
        Me.gbAxle.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbAxle.Location = New System.Drawing.Point(11, 256)
        Me.gbAxle.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.gbAxle.Name = "gbAxle"
        Me.gbAxle.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.gbAxle.Size = New System.Drawing.Size(269, 199)
        Me.gbAxle.TabIndex = 18
        Me.gbAxle.TabStop = False
        Me.gbAxle.Text = "Axle Configuration"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(39, 111)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 15)
        Me.Label9.TabIndex = 59
        Me.Label9.Text = "Trailer Axle"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(163, 111)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 15)
        Me.Label8.TabIndex = 58
        Me.Label8.Text = "Driving Axle"
        '
        'pbTrailorAxleConfig
        '
        Me.pbTrailorAxleConfig.Image = CType(resources.GetObject("pbTrailorAxleConfig.Image"), System.Drawing.Image)
        Me.pbTrailorAxleConfig.Location = New System.Drawing.Point(9, 19)
        Me.pbTrailorAxleConfig.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pbTrailorAxleConfig.Name = "pbTrailorAxleConfig"
        Me.pbTrailorAxleConfig.Size = New System.Drawing.Size(120, 85)
        Me.pbTrailorAxleConfig.TabIndex = 57
        Me.pbTrailorAxleConfig.TabStop = False
        '
        'lblS11U
        '
        Me.lblS11U.AutoSize = True
        Me.lblS11U.Location = New System.Drawing.Point(105, 173)
        Me.lblS11U.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblS11U.Name = "lblS11U"
        Me.lblS11U.Size = New System.Drawing.Size(18, 15)
        Me.lblS11U.TabIndex = 56
        Me.lblS11U.Text = "m"
        '
        'txtS11
        '
        Me.txtS11.Location = New System.Drawing.Point(38, 170)
        Me.txtS11.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtS11.Name = "txtS11"
        Me.txtS11.Size = New System.Drawing.Size(60, 23)
        Me.txtS11.TabIndex = 20
        '
        'lblS11
        '
        Me.lblS11.AutoSize = True
        Me.lblS11.Location = New System.Drawing.Point(9, 173)
        Me.lblS11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblS11.Name = "lblS11"
        Me.lblS11.Size = New System.Drawing.Size(22, 15)
        Me.lblS11.TabIndex = 54
        Me.lblS11.Text = "S1'"
        '
        'pbDriveAxleConfig
        '
        Me.pbDriveAxleConfig.Image = CType(resources.GetObject("pbDriveAxleConfig.Image"), System.Drawing.Image)
        Me.pbDriveAxleConfig.Location = New System.Drawing.Point(134, 19)
        Me.pbDriveAxleConfig.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pbDriveAxleConfig.Name = "pbDriveAxleConfig"
        Me.pbDriveAxleConfig.Size = New System.Drawing.Size(120, 85)
        Me.pbDriveAxleConfig.TabIndex = 4
        Me.pbDriveAxleConfig.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(141, 173)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 15)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "S1"
        '
        'lblL1U
        '
        Me.lblL1U.AutoSize = True
        Me.lblL1U.Location = New System.Drawing.Point(236, 146)
        Me.lblL1U.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblL1U.Name = "lblL1U"
        Me.lblL1U.Size = New System.Drawing.Size(18, 15)
        Me.lblL1U.TabIndex = 31
        Me.lblL1U.Text = "m"
        '
        'txtL1
        '
        Me.txtL1.Location = New System.Drawing.Point(167, 143)
        Me.txtL1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtL1.Name = "txtL1"
        Me.txtL1.Size = New System.Drawing.Size(60, 23)
        Me.txtL1.TabIndex = 21
        '
        'lblL11
        '
        Me.lblL11.AutoSize = True
        Me.lblL11.Location = New System.Drawing.Point(9, 146)
        Me.lblL11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblL11.Name = "lblL11"
        Me.lblL11.Size = New System.Drawing.Size(22, 15)
        Me.lblL11.TabIndex = 20
        Me.lblL11.Text = "L1'"
        '
        'txtS1
        '
        Me.txtS1.Location = New System.Drawing.Point(167, 170)
        Me.txtS1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtS1.Name = "txtS1"
        Me.txtS1.Size = New System.Drawing.Size(60, 23)
        Me.txtS1.TabIndex = 22
        '
        'txtL11
        '
        Me.txtL11.Location = New System.Drawing.Point(38, 143)
        Me.txtL11.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtL11.Name = "txtL11"
        Me.txtL11.Size = New System.Drawing.Size(60, 23)
        Me.txtL11.TabIndex = 19
        '
        'lblS1U
        '
        Me.lblS1U.AutoSize = True
        Me.lblS1U.Location = New System.Drawing.Point(236, 173)
        Me.lblS1U.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblS1U.Name = "lblS1U"
        Me.lblS1U.Size = New System.Drawing.Size(18, 15)
        Me.lblS1U.TabIndex = 49
        Me.lblS1U.Text = "m"
        '
        'lblL11U
        '
        Me.lblL11U.AutoSize = True
        Me.lblL11U.Location = New System.Drawing.Point(105, 146)
        Me.lblL11U.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblL11U.Name = "lblL11U"
        Me.lblL11U.Size = New System.Drawing.Size(18, 15)
        Me.lblL11U.TabIndex = 32
        Me.lblL11U.Text = "m"
        '
        'lblL1
        '
        Me.lblL1.AutoSize = True
        Me.lblL1.Location = New System.Drawing.Point(142, 146)
        Me.lblL1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblL1.Name = "lblL1"
        Me.lblL1.Size = New System.Drawing.Size(19, 15)
        Me.lblL1.TabIndex = 19
        Me.lblL1.Text = "L1"
        '
        'lblLoadRadiusU
        '
        Me.lblLoadRadiusU.AutoSize = True
        Me.lblLoadRadiusU.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoadRadiusU.Location = New System.Drawing.Point(198, 468)
        Me.lblLoadRadiusU.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLoadRadiusU.Name = "lblLoadRadiusU"
        Me.lblLoadRadiusU.Size = New System.Drawing.Size(18, 15)
        Me.lblLoadRadiusU.TabIndex = 52
        Me.lblLoadRadiusU.Text = "m"
        '
        'txtLoadRadius
        '
        Me.txtLoadRadius.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoadRadius.Location = New System.Drawing.Point(131, 466)
        Me.txtLoadRadius.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtLoadRadius.Name = "txtLoadRadius"
        Me.txtLoadRadius.Size = New System.Drawing.Size(60, 23)
        Me.txtLoadRadius.TabIndex = 23
        '
        'lblLoadRadius
        '
        Me.lblLoadRadius.AutoSize = True
        Me.lblLoadRadius.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoadRadius.Location = New System.Drawing.Point(12, 470)
        Me.lblLoadRadius.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLoadRadius.Name = "lblLoadRadius"
        Me.lblLoadRadius.Size = New System.Drawing.Size(107, 15)
        Me.lblLoadRadius.TabIndex = 50
        Me.lblLoadRadius.Text = "Loaded Tire Radius"
        '
        'gbBrake
        '
        Me.gbBrake.Controls.Add(Me.rbNonBrake)
        Me.gbBrake.Controls.Add(Me.rbBrake)
        Me.gbBrake.Controls.Add(Me.lblthetaU)
        Me.gbBrake.Controls.Add(Me.lblSpeedatBrakeU)
        Me.gbBrake.Controls.Add(Me.txtSpeedatBrake)
        Me.gbBrake.Controls.Add(Me.lblSpeedatBrake)
        Me.gbBrake.Controls.Add(Me.lblStopDistU)
        Me.gbBrake.Controls.Add(Me.txtStopDist)
        Me.gbBrake.Controls.Add(Me.lblStopDist)
        Me.gbBrake.Controls.Add(Me.dgBrake)
        Me.gbBrake.Controls.Add(Me.txttheta)
        Me.gbBrake.Controls.Add(Me.lbltheta)
        Me.gbBrake.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbBrake.Location = New System.Drawing.Point(285, 13)
        Me.gbBrake.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.gbBrake.Name = "gbBrake"
        Me.gbBrake.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.gbBrake.Size = New System.Drawing.Size(440, 252)
        Me.gbBrake.TabIndex = 11
        Me.gbBrake.TabStop = False
        Me.gbBrake.Text = "Brake System Properties"
        '
        'rbNonBrake
        '
        Me.rbNonBrake.AutoSize = True
        Me.rbNonBrake.Location = New System.Drawing.Point(182, 19)
        Me.rbNonBrake.Name = "rbNonBrake"
        Me.rbNonBrake.Size = New System.Drawing.Size(93, 19)
        Me.rbNonBrake.TabIndex = 13
        Me.rbNonBrake.TabStop = True
        Me.rbNonBrake.Text = "Non-Braking"
        Me.rbNonBrake.UseVisualStyleBackColor = True
        '
        'rbBrake
        '
        Me.rbBrake.AutoSize = True
        Me.rbBrake.Location = New System.Drawing.Point(9, 19)
        Me.rbBrake.Name = "rbBrake"
        Me.rbBrake.Size = New System.Drawing.Size(65, 19)
        Me.rbBrake.TabIndex = 12
        Me.rbBrake.TabStop = True
        Me.rbBrake.Text = "Braking"
        Me.rbBrake.UseVisualStyleBackColor = True
        '
        'lblthetaU
        '
        Me.lblthetaU.AutoSize = True
        Me.lblthetaU.Location = New System.Drawing.Point(259, 225)
        Me.lblthetaU.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblthetaU.Name = "lblthetaU"
        Me.lblthetaU.Size = New System.Drawing.Size(44, 15)
        Me.lblthetaU.TabIndex = 2922
        Me.lblthetaU.Text = "Degree"
        '
        'lblSpeedatBrakeU
        '
        Me.lblSpeedatBrakeU.AutoSize = True
        Me.lblSpeedatBrakeU.Location = New System.Drawing.Point(259, 178)
        Me.lblSpeedatBrakeU.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSpeedatBrakeU.Name = "lblSpeedatBrakeU"
        Me.lblSpeedatBrakeU.Size = New System.Drawing.Size(36, 15)
        Me.lblSpeedatBrakeU.TabIndex = 1822
        Me.lblSpeedatBrakeU.Text = "km/h"
        '
        'txtSpeedatBrake
        '
        Me.txtSpeedatBrake.Location = New System.Drawing.Point(191, 173)
        Me.txtSpeedatBrake.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtSpeedatBrake.Name = "txtSpeedatBrake"
        Me.txtSpeedatBrake.Size = New System.Drawing.Size(60, 23)
        Me.txtSpeedatBrake.TabIndex = 15
        '
        'lblSpeedatBrake
        '
        Me.lblSpeedatBrake.AutoSize = True
        Me.lblSpeedatBrake.Location = New System.Drawing.Point(6, 179)
        Me.lblSpeedatBrake.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSpeedatBrake.Name = "lblSpeedatBrake"
        Me.lblSpeedatBrake.Size = New System.Drawing.Size(175, 15)
        Me.lblSpeedatBrake.TabIndex = 1622
        Me.lblSpeedatBrake.Text = "Vehicle Speed at Brake Initiation"
        '
        'lblStopDistU
        '
        Me.lblStopDistU.AutoSize = True
        Me.lblStopDistU.Location = New System.Drawing.Point(259, 200)
        Me.lblStopDistU.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStopDistU.Name = "lblStopDistU"
        Me.lblStopDistU.Size = New System.Drawing.Size(18, 15)
        Me.lblStopDistU.TabIndex = 1522
        Me.lblStopDistU.Text = "m"
        '
        'txtStopDist
        '
        Me.txtStopDist.Location = New System.Drawing.Point(191, 197)
        Me.txtStopDist.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtStopDist.Name = "txtStopDist"
        Me.txtStopDist.Size = New System.Drawing.Size(60, 23)
        Me.txtStopDist.TabIndex = 16
        '
        'lblStopDist
        '
        Me.lblStopDist.AutoSize = True
        Me.lblStopDist.Location = New System.Drawing.Point(6, 200)
        Me.lblStopDist.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStopDist.Name = "lblStopDist"
        Me.lblStopDist.Size = New System.Drawing.Size(128, 15)
        Me.lblStopDist.TabIndex = 1322
        Me.lblStopDist.Text = "Stopping Distance (SD)"
        '
        'dgBrake
        '
        Me.dgBrake.AllowUserToAddRows = False
        Me.dgBrake.AllowUserToDeleteRows = False
        Me.dgBrake.AllowUserToResizeColumns = False
        Me.dgBrake.AllowUserToResizeRows = False
        Me.dgBrake.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgBrake.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2, Me.Column1, Me.Torque, Me.Column3})
        Me.dgBrake.Location = New System.Drawing.Point(4, 45)
        Me.dgBrake.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.dgBrake.Name = "dgBrake"
        Me.dgBrake.RowHeadersVisible = False
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgBrake.RowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgBrake.Size = New System.Drawing.Size(431, 110)
        Me.dgBrake.TabIndex = 14
        '
        'Column2
        '
        Me.Column2.HeaderText = "Axle"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column1
        '
        Me.Column1.HeaderText = "Axle Configuration"
        Me.Column1.Name = "Column1"
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.Width = 125
        '
        'Torque
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Torque.DefaultCellStyle = DataGridViewCellStyle11
        Me.Torque.HeaderText = "Torque Gain (m-kN/kPa)"
        Me.Torque.Name = "Torque"
        Me.Torque.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column3
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle12
        Me.Column3.HeaderText = "Pushout Pressure (kPa)"
        Me.Column3.Name = "Column3"
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'txttheta
        '
        Me.txttheta.Location = New System.Drawing.Point(191, 222)
        Me.txttheta.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txttheta.Name = "txttheta"
        Me.txttheta.Size = New System.Drawing.Size(60, 23)
        Me.txttheta.TabIndex = 17
        '
        'lbltheta
        '
        Me.lbltheta.AutoSize = True
        Me.lbltheta.Location = New System.Drawing.Point(6, 225)
        Me.lbltheta.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbltheta.Name = "lbltheta"
        Me.lbltheta.Size = New System.Drawing.Size(92, 15)
        Me.lbltheta.TabIndex = 2222
        Me.lbltheta.Text = "Pavement Slope"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(290, 271)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(435, 217)
        Me.PictureBox1.TabIndex = 16
        Me.PictureBox1.TabStop = False
        '
        'gbTractorDim
        '
        Me.gbTractorDim.Controls.Add(Me.lblW2U)
        Me.gbTractorDim.Controls.Add(Me.lblW1U)
        Me.gbTractorDim.Controls.Add(Me.txtW2)
        Me.gbTractorDim.Controls.Add(Me.txtW1)
        Me.gbTractorDim.Controls.Add(Me.lblW2)
        Me.gbTractorDim.Controls.Add(Me.lblW1)
        Me.gbTractorDim.Controls.Add(Me.lbld2U)
        Me.gbTractorDim.Controls.Add(Me.txtd2)
        Me.gbTractorDim.Controls.Add(Me.lbld2)
        Me.gbTractorDim.Controls.Add(Me.txtd3)
        Me.gbTractorDim.Controls.Add(Me.lbld3)
        Me.gbTractorDim.Controls.Add(Me.lbld3U)
        Me.gbTractorDim.Controls.Add(Me.lbld1U)
        Me.gbTractorDim.Controls.Add(Me.txtd1)
        Me.gbTractorDim.Controls.Add(Me.lbld1)
        Me.gbTractorDim.Controls.Add(Me.lblh3U)
        Me.gbTractorDim.Controls.Add(Me.lblh2U)
        Me.gbTractorDim.Controls.Add(Me.lblh1U)
        Me.gbTractorDim.Controls.Add(Me.lblAL2U)
        Me.gbTractorDim.Controls.Add(Me.lblAL1U)
        Me.gbTractorDim.Controls.Add(Me.txth3)
        Me.gbTractorDim.Controls.Add(Me.txth2)
        Me.gbTractorDim.Controls.Add(Me.txth1)
        Me.gbTractorDim.Controls.Add(Me.txtAL2)
        Me.gbTractorDim.Controls.Add(Me.txtAL1)
        Me.gbTractorDim.Controls.Add(Me.lblh3)
        Me.gbTractorDim.Controls.Add(Me.lblh2)
        Me.gbTractorDim.Controls.Add(Me.lblh1)
        Me.gbTractorDim.Controls.Add(Me.lblAL2)
        Me.gbTractorDim.Controls.Add(Me.lblAL1)
        Me.gbTractorDim.Controls.Add(Me.ShapeContainer1)
        Me.gbTractorDim.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTractorDim.Location = New System.Drawing.Point(11, 12)
        Me.gbTractorDim.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.gbTractorDim.Name = "gbTractorDim"
        Me.gbTractorDim.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.gbTractorDim.Size = New System.Drawing.Size(269, 238)
        Me.gbTractorDim.TabIndex = 0
        Me.gbTractorDim.TabStop = False
        Me.gbTractorDim.Text = "Tractor-Semi Trailer Properties"
        '
        'lblW2U
        '
        Me.lblW2U.AutoSize = True
        Me.lblW2U.Location = New System.Drawing.Point(238, 195)
        Me.lblW2U.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblW2U.Name = "lblW2U"
        Me.lblW2U.Size = New System.Drawing.Size(22, 15)
        Me.lblW2U.TabIndex = 46213
        Me.lblW2U.Text = "kN"
        '
        'lblW1U
        '
        Me.lblW1U.AutoSize = True
        Me.lblW1U.Location = New System.Drawing.Point(238, 157)
        Me.lblW1U.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblW1U.Name = "lblW1U"
        Me.lblW1U.Size = New System.Drawing.Size(22, 15)
        Me.lblW1U.TabIndex = 4522
        Me.lblW1U.Text = "kN"
        '
        'txtW2
        '
        Me.txtW2.Location = New System.Drawing.Point(173, 190)
        Me.txtW2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtW2.Name = "txtW2"
        Me.txtW2.Size = New System.Drawing.Size(60, 23)
        Me.txtW2.TabIndex = 10
        '
        'txtW1
        '
        Me.txtW1.Location = New System.Drawing.Point(173, 154)
        Me.txtW1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtW1.Name = "txtW1"
        Me.txtW1.Size = New System.Drawing.Size(60, 23)
        Me.txtW1.TabIndex = 9
        '
        'lblW2
        '
        Me.lblW2.AutoSize = True
        Me.lblW2.Location = New System.Drawing.Point(5, 193)
        Me.lblW2.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.lblW2.Name = "lblW2"
        Me.lblW2.Size = New System.Drawing.Size(162, 15)
        Me.lblW2.TabIndex = 4223
        Me.lblW2.Text = "Semitrailer Total Weight - W2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblW1
        '
        Me.lblW1.AutoSize = True
        Me.lblW1.Location = New System.Drawing.Point(5, 157)
        Me.lblW1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblW1.Name = "lblW1"
        Me.lblW1.Size = New System.Drawing.Size(144, 15)
        Me.lblW1.TabIndex = 4123
        Me.lblW1.Text = "Tractor Total Weight - W1"
        '
        'lbld2U
        '
        Me.lbld2U.AutoSize = True
        Me.lbld2U.Location = New System.Drawing.Point(234, 77)
        Me.lbld2U.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbld2U.Name = "lbld2U"
        Me.lbld2U.Size = New System.Drawing.Size(18, 15)
        Me.lbld2U.TabIndex = 4022
        Me.lbld2U.Text = "m"
        '
        'txtd2
        '
        Me.txtd2.Location = New System.Drawing.Point(167, 74)
        Me.txtd2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtd2.Name = "txtd2"
        Me.txtd2.Size = New System.Drawing.Size(60, 23)
        Me.txtd2.TabIndex = 6
        '
        'lbld2
        '
        Me.lbld2.AutoSize = True
        Me.lbld2.Location = New System.Drawing.Point(137, 77)
        Me.lbld2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbld2.Name = "lbld2"
        Me.lbld2.Size = New System.Drawing.Size(20, 15)
        Me.lbld2.TabIndex = 3822
        Me.lbld2.Text = "d2"
        '
        'txtd3
        '
        Me.txtd3.Location = New System.Drawing.Point(167, 103)
        Me.txtd3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtd3.Name = "txtd3"
        Me.txtd3.Size = New System.Drawing.Size(60, 23)
        Me.txtd3.TabIndex = 8
        '
        'lbld3
        '
        Me.lbld3.AutoSize = True
        Me.lbld3.Location = New System.Drawing.Point(137, 106)
        Me.lbld3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbld3.Name = "lbld3"
        Me.lbld3.Size = New System.Drawing.Size(20, 15)
        Me.lbld3.TabIndex = 2222
        Me.lbld3.Text = "d3"
        '
        'lbld3U
        '
        Me.lbld3U.AutoSize = True
        Me.lbld3U.Location = New System.Drawing.Point(233, 105)
        Me.lbld3U.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbld3U.Name = "lbld3U"
        Me.lbld3U.Size = New System.Drawing.Size(18, 15)
        Me.lbld3U.TabIndex = 1422
        Me.lbld3U.Text = "m"
        '
        'lbld1U
        '
        Me.lbld1U.AutoSize = True
        Me.lbld1U.Location = New System.Drawing.Point(234, 51)
        Me.lbld1U.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbld1U.Name = "lbld1U"
        Me.lbld1U.Size = New System.Drawing.Size(18, 15)
        Me.lbld1U.TabIndex = 3022
        Me.lbld1U.Text = "m"
        '
        'txtd1
        '
        Me.txtd1.Location = New System.Drawing.Point(167, 48)
        Me.txtd1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtd1.Name = "txtd1"
        Me.txtd1.Size = New System.Drawing.Size(60, 23)
        Me.txtd1.TabIndex = 4
        '
        'lbld1
        '
        Me.lbld1.AutoSize = True
        Me.lbld1.Location = New System.Drawing.Point(137, 51)
        Me.lbld1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbld1.Name = "lbld1"
        Me.lbld1.Size = New System.Drawing.Size(20, 15)
        Me.lbld1.TabIndex = 1822
        Me.lbld1.Text = "d1"
        '
        'lblh3U
        '
        Me.lblh3U.AutoSize = True
        Me.lblh3U.Location = New System.Drawing.Point(105, 105)
        Me.lblh3U.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblh3U.Name = "lblh3U"
        Me.lblh3U.Size = New System.Drawing.Size(18, 15)
        Me.lblh3U.TabIndex = 1722
        Me.lblh3U.Text = "m"
        '
        'lblh2U
        '
        Me.lblh2U.AutoSize = True
        Me.lblh2U.Location = New System.Drawing.Point(105, 77)
        Me.lblh2U.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblh2U.Name = "lblh2U"
        Me.lblh2U.Size = New System.Drawing.Size(18, 15)
        Me.lblh2U.TabIndex = 1622
        Me.lblh2U.Text = "m"
        '
        'lblh1U
        '
        Me.lblh1U.AutoSize = True
        Me.lblh1U.Location = New System.Drawing.Point(105, 51)
        Me.lblh1U.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblh1U.Name = "lblh1U"
        Me.lblh1U.Size = New System.Drawing.Size(18, 15)
        Me.lblh1U.TabIndex = 1522
        Me.lblh1U.Text = "m"
        '
        'lblAL2U
        '
        Me.lblAL2U.AutoSize = True
        Me.lblAL2U.Location = New System.Drawing.Point(234, 25)
        Me.lblAL2U.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAL2U.Name = "lblAL2U"
        Me.lblAL2U.Size = New System.Drawing.Size(18, 15)
        Me.lblAL2U.TabIndex = 1322
        Me.lblAL2U.Text = "m"
        '
        'lblAL1U
        '
        Me.lblAL1U.AutoSize = True
        Me.lblAL1U.Location = New System.Drawing.Point(104, 25)
        Me.lblAL1U.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAL1U.Name = "lblAL1U"
        Me.lblAL1U.Size = New System.Drawing.Size(18, 15)
        Me.lblAL1U.TabIndex = 1222
        Me.lblAL1U.Text = "m"
        '
        'txth3
        '
        Me.txth3.Location = New System.Drawing.Point(38, 102)
        Me.txth3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txth3.Name = "txth3"
        Me.txth3.Size = New System.Drawing.Size(60, 23)
        Me.txth3.TabIndex = 7
        '
        'txth2
        '
        Me.txth2.Location = New System.Drawing.Point(38, 74)
        Me.txth2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txth2.Name = "txth2"
        Me.txth2.Size = New System.Drawing.Size(60, 23)
        Me.txth2.TabIndex = 5
        '
        'txth1
        '
        Me.txth1.Location = New System.Drawing.Point(38, 48)
        Me.txth1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txth1.Name = "txth1"
        Me.txth1.Size = New System.Drawing.Size(60, 23)
        Me.txth1.TabIndex = 3
        '
        'txtAL2
        '
        Me.txtAL2.Location = New System.Drawing.Point(167, 22)
        Me.txtAL2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtAL2.Name = "txtAL2"
        Me.txtAL2.Size = New System.Drawing.Size(60, 23)
        Me.txtAL2.TabIndex = 2
        '
        'txtAL1
        '
        Me.txtAL1.Location = New System.Drawing.Point(38, 22)
        Me.txtAL1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtAL1.Name = "txtAL1"
        Me.txtAL1.Size = New System.Drawing.Size(60, 23)
        Me.txtAL1.TabIndex = 1
        '
        'lblh3
        '
        Me.lblh3.AutoSize = True
        Me.lblh3.Location = New System.Drawing.Point(7, 105)
        Me.lblh3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblh3.Name = "lblh3"
        Me.lblh3.Size = New System.Drawing.Size(20, 15)
        Me.lblh3.TabIndex = 1222
        Me.lblh3.Text = "h3"
        '
        'lblh2
        '
        Me.lblh2.AutoSize = True
        Me.lblh2.Location = New System.Drawing.Point(7, 77)
        Me.lblh2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblh2.Name = "lblh2"
        Me.lblh2.Size = New System.Drawing.Size(20, 15)
        Me.lblh2.TabIndex = 4222
        Me.lblh2.Text = "h2"
        '
        'lblh1
        '
        Me.lblh1.AutoSize = True
        Me.lblh1.Location = New System.Drawing.Point(7, 50)
        Me.lblh1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblh1.Name = "lblh1"
        Me.lblh1.Size = New System.Drawing.Size(20, 15)
        Me.lblh1.TabIndex = 3222
        Me.lblh1.Text = "h1"
        '
        'lblAL2
        '
        Me.lblAL2.AutoSize = True
        Me.lblAL2.Location = New System.Drawing.Point(137, 25)
        Me.lblAL2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAL2.Name = "lblAL2"
        Me.lblAL2.Size = New System.Drawing.Size(27, 15)
        Me.lblAL2.TabIndex = 1222
        Me.lblAL2.Text = "AL2"
        '
        'lblAL1
        '
        Me.lblAL1.AutoSize = True
        Me.lblAL1.Location = New System.Drawing.Point(7, 25)
        Me.lblAL1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAL1.Name = "lblAL1"
        Me.lblAL1.Size = New System.Drawing.Size(27, 15)
        Me.lblAL1.TabIndex = 2322
        Me.lblAL1.Text = "AL1"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(2, 19)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(265, 216)
        Me.ShapeContainer1.TabIndex = 47
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 6
        Me.LineShape1.X2 = 258
        Me.LineShape1.Y1 = 119
        Me.LineShape1.Y2 = 119
        '
        'btnPrevious
        '
        Me.btnPrevious.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrevious.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevious.Image = CType(resources.GetObject("btnPrevious.Image"), System.Drawing.Image)
        Me.btnPrevious.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrevious.Location = New System.Drawing.Point(473, 493)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(75, 30)
        Me.btnPrevious.TabIndex = 25
        Me.btnPrevious.Text = "     Previous"
        Me.btnPrevious.UseVisualStyleBackColor = False
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.SystemColors.Control
        Me.btnNext.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Image = CType(resources.GetObject("btnNext.Image"), System.Drawing.Image)
        Me.btnNext.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNext.Location = New System.Drawing.Point(563, 493)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 30)
        Me.btnNext.TabIndex = 26
        Me.btnNext.Text = "Next"
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(383, 493)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 30)
        Me.btnCancel.TabIndex = 24
        Me.btnCancel.Text = "      Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(653, 493)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 30)
        Me.btnOK.TabIndex = 27
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'frm07_3UserLoadVech
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(729, 528)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbAxle)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.gbBrake)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblLoadRadiusU)
        Me.Controls.Add(Me.gbTractorDim)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtLoadRadius)
        Me.Controls.Add(Me.lblLoadRadius)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm07_3UserLoadVech"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Option D :Semi-Trailer Truck  Including Vehicle Dynamics Analysis"
        Me.gbAxle.ResumeLayout(False)
        Me.gbAxle.PerformLayout()
        CType(Me.pbTrailorAxleConfig, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbDriveAxleConfig, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbBrake.ResumeLayout(False)
        Me.gbBrake.PerformLayout()
        CType(Me.dgBrake, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTractorDim.ResumeLayout(False)
        Me.gbTractorDim.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
