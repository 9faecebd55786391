Partial Class frm07_4UserLoadVech
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm07_4UserLoadVech))
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lbSpeed = New System.Windows.Forms.ListBox()
        Me.gbDatabaseTire = New System.Windows.Forms.GroupBox()
        Me.gbFricDLoad = New System.Windows.Forms.GroupBox()
        Me.txtRollFricDLoadV = New System.Windows.Forms.TextBox()
        Me.chbRollFricDLoad = New System.Windows.Forms.CheckBox()
        Me.txtBrakeFricDLoadV = New System.Windows.Forms.TextBox()
        Me.chbRollFricDLoadD = New System.Windows.Forms.CheckBox()
        Me.chbBrakeFricDLoad = New System.Windows.Forms.CheckBox()
        Me.chbRollFricDLoadV = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbTireType = New System.Windows.Forms.ListBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbTireConfig = New System.Windows.Forms.ListBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbTirePressure = New System.Windows.Forms.ListBox()
        Me.lblTireLoad1 = New System.Windows.Forms.Label()
        Me.lblTireLoadU = New System.Windows.Forms.Label()
        Me.gbTireSel = New System.Windows.Forms.GroupBox()
        Me.rbPreDefinedTire = New System.Windows.Forms.RadioButton()
        Me.rbTireData = New System.Windows.Forms.RadioButton()
        Me.gbPreDefinedTire = New System.Windows.Forms.GroupBox()
        Me.gbFriction = New System.Windows.Forms.GroupBox()
        Me.txtRollFriULoad = New System.Windows.Forms.TextBox()
        Me.chbRollFriULoad = New System.Windows.Forms.CheckBox()
        Me.txtBrakeFriULoad = New System.Windows.Forms.TextBox()
        Me.chbBrackFriULoad = New System.Windows.Forms.CheckBox()
        Me.txtTirePressure = New System.Windows.Forms.TextBox()
        Me.lblTirePressureU = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.gbGeoLoadArea = New System.Windows.Forms.GroupBox()
        Me.pbCircleEqn = New System.Windows.Forms.PictureBox()
        Me.pbEllipseEqn = New System.Windows.Forms.PictureBox()
        Me.lblEllipseCalL = New System.Windows.Forms.Label()
        Me.lblCircleCalRU = New System.Windows.Forms.Label()
        Me.lblEllipseCalLU = New System.Windows.Forms.Label()
        Me.txtCircleCalR = New System.Windows.Forms.TextBox()
        Me.txtEllipseCalL = New System.Windows.Forms.TextBox()
        Me.txtRectAspRatio = New System.Windows.Forms.TextBox()
        Me.lblRectAspRatio = New System.Windows.Forms.Label()
        Me.gbRectCalValueab = New System.Windows.Forms.GroupBox()
        Me.txtRectCala = New System.Windows.Forms.TextBox()
        Me.lblRectCala = New System.Windows.Forms.Label()
        Me.lblRectCalb = New System.Windows.Forms.Label()
        Me.lblRectCalbUnits = New System.Windows.Forms.Label()
        Me.txtRectCalb = New System.Windows.Forms.TextBox()
        Me.lblRectCalaUnits = New System.Windows.Forms.Label()
        Me.lblCircleCalR = New System.Windows.Forms.Label()
        Me.pbGeometry = New System.Windows.Forms.PictureBox()
        Me.rbCircle = New System.Windows.Forms.RadioButton()
        Me.rbRectangle = New System.Windows.Forms.RadioButton()
        Me.rbEllipse = New System.Windows.Forms.RadioButton()
        Me.txtTireLoad1 = New System.Windows.Forms.TextBox()
        Me.cbbSelAxle = New System.Windows.Forms.ComboBox()
        Me.btnPrevious = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.gbAxleSel = New System.Windows.Forms.GroupBox()
        Me.gbDatabaseTire.SuspendLayout()
        Me.gbFricDLoad.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.gbTireSel.SuspendLayout()
        Me.gbPreDefinedTire.SuspendLayout()
        Me.gbFriction.SuspendLayout()
        Me.gbGeoLoadArea.SuspendLayout()
        CType(Me.pbCircleEqn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbEllipseEqn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbRectCalValueab.SuspendLayout()
        CType(Me.pbGeometry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAxleSel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(6, 16)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(110, 15)
        Me.Label29.TabIndex = 1231231
        Me.Label29.Text = "Axle to be Analyzed"
        '
        'lbSpeed
        '
        Me.lbSpeed.FormattingEnabled = True
        Me.lbSpeed.ItemHeight = 15
        Me.lbSpeed.Items.AddRange(New Object() {"0.7 mph", "2   mph", "20 mph", "30 mph", "40 mph"})
        Me.lbSpeed.Location = New System.Drawing.Point(139, 37)
        Me.lbSpeed.Name = "lbSpeed"
        Me.lbSpeed.Size = New System.Drawing.Size(100, 79)
        Me.lbSpeed.TabIndex = 10
        '
        'gbDatabaseTire
        '
        Me.gbDatabaseTire.Controls.Add(Me.gbFricDLoad)
        Me.gbDatabaseTire.Controls.Add(Me.Label7)
        Me.gbDatabaseTire.Controls.Add(Me.GroupBox4)
        Me.gbDatabaseTire.Controls.Add(Me.RichTextBox1)
        Me.gbDatabaseTire.Controls.Add(Me.GroupBox3)
        Me.gbDatabaseTire.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDatabaseTire.Location = New System.Drawing.Point(571, 116)
        Me.gbDatabaseTire.Name = "gbDatabaseTire"
        Me.gbDatabaseTire.Size = New System.Drawing.Size(529, 325)
        Me.gbDatabaseTire.TabIndex = 4
        Me.gbDatabaseTire.TabStop = False
        Me.gbDatabaseTire.Text = "Contact Pressure Distribution from Database"
        '
        'gbFricDLoad
        '
        Me.gbFricDLoad.Controls.Add(Me.txtRollFricDLoadV)
        Me.gbFricDLoad.Controls.Add(Me.chbRollFricDLoad)
        Me.gbFricDLoad.Controls.Add(Me.txtBrakeFricDLoadV)
        Me.gbFricDLoad.Controls.Add(Me.chbRollFricDLoadD)
        Me.gbFricDLoad.Controls.Add(Me.chbBrakeFricDLoad)
        Me.gbFricDLoad.Controls.Add(Me.chbRollFricDLoadV)
        Me.gbFricDLoad.Location = New System.Drawing.Point(271, 125)
        Me.gbFricDLoad.Name = "gbFricDLoad"
        Me.gbFricDLoad.Size = New System.Drawing.Size(255, 117)
        Me.gbFricDLoad.TabIndex = 11
        Me.gbFricDLoad.TabStop = False
        Me.gbFricDLoad.Text = "Friction Coefficient"
        '
        'txtRollFricDLoadV
        '
        Me.txtRollFricDLoadV.Location = New System.Drawing.Point(189, 60)
        Me.txtRollFricDLoadV.Name = "txtRollFricDLoadV"
        Me.txtRollFricDLoadV.Size = New System.Drawing.Size(40, 23)
        Me.txtRollFricDLoadV.TabIndex = 15
        '
        'chbRollFricDLoad
        '
        Me.chbRollFricDLoad.AutoSize = True
        Me.chbRollFricDLoad.Location = New System.Drawing.Point(6, 19)
        Me.chbRollFricDLoad.Name = "chbRollFricDLoad"
        Me.chbRollFricDLoad.Size = New System.Drawing.Size(167, 19)
        Me.chbRollFricDLoad.TabIndex = 12
        Me.chbRollFricDLoad.Text = "Rolling Friction Coefficient"
        Me.chbRollFricDLoad.UseVisualStyleBackColor = True
        '
        'txtBrakeFricDLoadV
        '
        Me.txtBrakeFricDLoadV.Location = New System.Drawing.Point(189, 86)
        Me.txtBrakeFricDLoadV.Name = "txtBrakeFricDLoadV"
        Me.txtBrakeFricDLoadV.ReadOnly = True
        Me.txtBrakeFricDLoadV.Size = New System.Drawing.Size(40, 23)
        Me.txtBrakeFricDLoadV.TabIndex = 17
        '
        'chbRollFricDLoadD
        '
        Me.chbRollFricDLoadD.AutoSize = True
        Me.chbRollFricDLoadD.Location = New System.Drawing.Point(27, 42)
        Me.chbRollFricDLoadD.Name = "chbRollFricDLoadD"
        Me.chbRollFricDLoadD.Size = New System.Drawing.Size(170, 19)
        Me.chbRollFricDLoadD.TabIndex = 13
        Me.chbRollFricDLoadD.Text = "Use Existing Measured Data"
        Me.chbRollFricDLoadD.UseVisualStyleBackColor = True
        '
        'chbBrakeFricDLoad
        '
        Me.chbBrakeFricDLoad.AutoSize = True
        Me.chbBrakeFricDLoad.Location = New System.Drawing.Point(6, 90)
        Me.chbBrakeFricDLoad.Name = "chbBrakeFricDLoad"
        Me.chbBrakeFricDLoad.Size = New System.Drawing.Size(176, 19)
        Me.chbBrakeFricDLoad.TabIndex = 16
        Me.chbBrakeFricDLoad.Text = "Bracking Friction Coefficient"
        Me.chbBrakeFricDLoad.UseVisualStyleBackColor = True
        '
        'chbRollFricDLoadV
        '
        Me.chbRollFricDLoadV.AutoSize = True
        Me.chbRollFricDLoadV.Location = New System.Drawing.Point(27, 65)
        Me.chbRollFricDLoadV.Name = "chbRollFricDLoadV"
        Me.chbRollFricDLoadV.Size = New System.Drawing.Size(105, 19)
        Me.chbRollFricDLoadV.TabIndex = 14
        Me.chbRollFricDLoadV.Text = "Specify a Value"
        Me.chbRollFricDLoadV.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 255)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 15)
        Me.Label7.TabIndex = 232323
        Me.Label7.Text = "Note :"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.lbTireType)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.lbTireConfig)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(520, 95)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Available Tires"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(274, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 15)
        Me.Label4.TabIndex = 21
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(295, 15)
        Me.Label2.TabIndex = 2022
        Me.Label2.Text = "Select from the List of available Tire Types given below"
        '
        'lbTireType
        '
        Me.lbTireType.FormattingEnabled = True
        Me.lbTireType.ItemHeight = 15
        Me.lbTireType.Items.AddRange(New Object() {"GoodYear G159 A,11R22.5 Tire", "GoodYear 385/65R22.5 G178 Tire", "GoodYear 295/75R22.5 Tire", "GoodYear 425/65R22.5 Wide Base Tire "})
        Me.lbTireType.Location = New System.Drawing.Point(8, 34)
        Me.lbTireType.Name = "lbTireType"
        Me.lbTireType.Size = New System.Drawing.Size(266, 49)
        Me.lbTireType.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(329, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(118, 15)
        Me.Label5.TabIndex = 1844
        Me.Label5.Text = "Measurement Device"
        '
        'lbTireConfig
        '
        Me.lbTireConfig.FormattingEnabled = True
        Me.lbTireConfig.ItemHeight = 15
        Me.lbTireConfig.Items.AddRange(New Object() {"Single", "Dual", "Super Single"})
        Me.lbTireConfig.Location = New System.Drawing.Point(332, 33)
        Me.lbTireConfig.Name = "lbTireConfig"
        Me.lbTireConfig.Size = New System.Drawing.Size(177, 49)
        Me.lbTireConfig.TabIndex = 7
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Location = New System.Drawing.Point(6, 271)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(494, 48)
        Me.RichTextBox1.TabIndex = 30
        Me.RichTextBox1.TabStop = False
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.lbSpeed)
        Me.GroupBox3.Controls.Add(Me.lbTirePressure)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 120)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(251, 125)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Available Tire Pressures  for Selected Tire"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(136, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 15)
        Me.Label9.TabIndex = 2222
        Me.Label9.Text = "Average Speed"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 15)
        Me.Label1.TabIndex = 2122
        Me.Label1.Text = "Tire Pressures"
        '
        'lbTirePressure
        '
        Me.lbTirePressure.FormattingEnabled = True
        Me.lbTirePressure.ItemHeight = 15
        Me.lbTirePressure.Items.AddRange(New Object() {"12"})
        Me.lbTirePressure.Location = New System.Drawing.Point(6, 37)
        Me.lbTirePressure.Name = "lbTirePressure"
        Me.lbTirePressure.Size = New System.Drawing.Size(115, 79)
        Me.lbTirePressure.TabIndex = 9
        '
        'lblTireLoad1
        '
        Me.lblTireLoad1.AutoSize = True
        Me.lblTireLoad1.Location = New System.Drawing.Point(6, 50)
        Me.lblTireLoad1.Name = "lblTireLoad1"
        Me.lblTireLoad1.Size = New System.Drawing.Size(115, 15)
        Me.lblTireLoad1.TabIndex = 213123
        Me.lblTireLoad1.Text = "Calculated Tire Load"
        '
        'lblTireLoadU
        '
        Me.lblTireLoadU.AutoSize = True
        Me.lblTireLoadU.Location = New System.Drawing.Point(185, 50)
        Me.lblTireLoadU.Name = "lblTireLoadU"
        Me.lblTireLoadU.Size = New System.Drawing.Size(22, 15)
        Me.lblTireLoadU.TabIndex = 231123
        Me.lblTireLoadU.Text = "kN"
        '
        'gbTireSel
        '
        Me.gbTireSel.Controls.Add(Me.rbPreDefinedTire)
        Me.gbTireSel.Controls.Add(Me.rbTireData)
        Me.gbTireSel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTireSel.Location = New System.Drawing.Point(8, 97)
        Me.gbTireSel.Name = "gbTireSel"
        Me.gbTireSel.Size = New System.Drawing.Size(529, 75)
        Me.gbTireSel.TabIndex = 1
        Me.gbTireSel.TabStop = False
        Me.gbTireSel.Text = "Selection of Contact Pressure Distribution of Tire"
        '
        'rbPreDefinedTire
        '
        Me.rbPreDefinedTire.AutoSize = True
        Me.rbPreDefinedTire.Location = New System.Drawing.Point(7, 19)
        Me.rbPreDefinedTire.Name = "rbPreDefinedTire"
        Me.rbPreDefinedTire.Size = New System.Drawing.Size(226, 19)
        Me.rbPreDefinedTire.TabIndex = 2
        Me.rbPreDefinedTire.TabStop = True
        Me.rbPreDefinedTire.Text = "Uniform Contact Pressure Distribution"
        Me.rbPreDefinedTire.UseVisualStyleBackColor = True
        '
        'rbTireData
        '
        Me.rbTireData.AutoSize = True
        Me.rbTireData.Location = New System.Drawing.Point(7, 42)
        Me.rbTireData.Name = "rbTireData"
        Me.rbTireData.Size = New System.Drawing.Size(259, 19)
        Me.rbTireData.TabIndex = 3
        Me.rbTireData.TabStop = True
        Me.rbTireData.Text = "Contact Pressure Distribution from Database"
        Me.rbTireData.UseVisualStyleBackColor = True
        '
        'gbPreDefinedTire
        '
        Me.gbPreDefinedTire.Controls.Add(Me.gbFriction)
        Me.gbPreDefinedTire.Controls.Add(Me.txtTirePressure)
        Me.gbPreDefinedTire.Controls.Add(Me.lblTirePressureU)
        Me.gbPreDefinedTire.Controls.Add(Me.Label8)
        Me.gbPreDefinedTire.Controls.Add(Me.gbGeoLoadArea)
        Me.gbPreDefinedTire.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbPreDefinedTire.Location = New System.Drawing.Point(8, 178)
        Me.gbPreDefinedTire.Name = "gbPreDefinedTire"
        Me.gbPreDefinedTire.Size = New System.Drawing.Size(529, 325)
        Me.gbPreDefinedTire.TabIndex = 4
        Me.gbPreDefinedTire.TabStop = False
        Me.gbPreDefinedTire.Text = "Uniform Contact Pressure"
        '
        'gbFriction
        '
        Me.gbFriction.Controls.Add(Me.txtRollFriULoad)
        Me.gbFriction.Controls.Add(Me.chbRollFriULoad)
        Me.gbFriction.Controls.Add(Me.txtBrakeFriULoad)
        Me.gbFriction.Controls.Add(Me.chbBrackFriULoad)
        Me.gbFriction.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFriction.Location = New System.Drawing.Point(7, 239)
        Me.gbFriction.Name = "gbFriction"
        Me.gbFriction.Size = New System.Drawing.Size(516, 80)
        Me.gbFriction.TabIndex = 16
        Me.gbFriction.TabStop = False
        Me.gbFriction.Text = "Friction Coefficient"
        '
        'txtRollFriULoad
        '
        Me.txtRollFriULoad.Location = New System.Drawing.Point(195, 17)
        Me.txtRollFriULoad.Name = "txtRollFriULoad"
        Me.txtRollFriULoad.Size = New System.Drawing.Size(40, 23)
        Me.txtRollFriULoad.TabIndex = 18
        '
        'chbRollFriULoad
        '
        Me.chbRollFriULoad.AutoSize = True
        Me.chbRollFriULoad.Location = New System.Drawing.Point(6, 19)
        Me.chbRollFriULoad.Name = "chbRollFriULoad"
        Me.chbRollFriULoad.Size = New System.Drawing.Size(167, 19)
        Me.chbRollFriULoad.TabIndex = 17
        Me.chbRollFriULoad.Text = "Rolling Friction Coefficient"
        Me.chbRollFriULoad.UseVisualStyleBackColor = True
        '
        'txtBrakeFriULoad
        '
        Me.txtBrakeFriULoad.Location = New System.Drawing.Point(195, 51)
        Me.txtBrakeFriULoad.Name = "txtBrakeFriULoad"
        Me.txtBrakeFriULoad.ReadOnly = True
        Me.txtBrakeFriULoad.Size = New System.Drawing.Size(40, 23)
        Me.txtBrakeFriULoad.TabIndex = 20
        '
        'chbBrackFriULoad
        '
        Me.chbBrackFriULoad.AutoSize = True
        Me.chbBrackFriULoad.Location = New System.Drawing.Point(6, 53)
        Me.chbBrackFriULoad.Name = "chbBrackFriULoad"
        Me.chbBrackFriULoad.Size = New System.Drawing.Size(176, 19)
        Me.chbBrackFriULoad.TabIndex = 19
        Me.chbBrackFriULoad.Text = "Bracking Friction Coefficient"
        Me.chbBrackFriULoad.UseVisualStyleBackColor = True
        '
        'txtTirePressure
        '
        Me.txtTirePressure.Location = New System.Drawing.Point(95, 19)
        Me.txtTirePressure.Name = "txtTirePressure"
        Me.txtTirePressure.Size = New System.Drawing.Size(74, 21)
        Me.txtTirePressure.TabIndex = 5
        '
        'lblTirePressureU
        '
        Me.lblTirePressureU.AutoSize = True
        Me.lblTirePressureU.Location = New System.Drawing.Point(178, 22)
        Me.lblTirePressureU.Name = "lblTirePressureU"
        Me.lblTirePressureU.Size = New System.Drawing.Size(28, 15)
        Me.lblTirePressureU.TabIndex = 50213123
        Me.lblTirePressureU.Text = "kPa"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 15)
        Me.Label8.TabIndex = 48213123
        Me.Label8.Text = "Tire Pressure"
        '
        'gbGeoLoadArea
        '
        Me.gbGeoLoadArea.Controls.Add(Me.pbCircleEqn)
        Me.gbGeoLoadArea.Controls.Add(Me.pbEllipseEqn)
        Me.gbGeoLoadArea.Controls.Add(Me.lblEllipseCalL)
        Me.gbGeoLoadArea.Controls.Add(Me.lblCircleCalRU)
        Me.gbGeoLoadArea.Controls.Add(Me.lblEllipseCalLU)
        Me.gbGeoLoadArea.Controls.Add(Me.txtCircleCalR)
        Me.gbGeoLoadArea.Controls.Add(Me.txtEllipseCalL)
        Me.gbGeoLoadArea.Controls.Add(Me.txtRectAspRatio)
        Me.gbGeoLoadArea.Controls.Add(Me.lblRectAspRatio)
        Me.gbGeoLoadArea.Controls.Add(Me.gbRectCalValueab)
        Me.gbGeoLoadArea.Controls.Add(Me.lblCircleCalR)
        Me.gbGeoLoadArea.Controls.Add(Me.pbGeometry)
        Me.gbGeoLoadArea.Controls.Add(Me.rbCircle)
        Me.gbGeoLoadArea.Controls.Add(Me.rbRectangle)
        Me.gbGeoLoadArea.Controls.Add(Me.rbEllipse)
        Me.gbGeoLoadArea.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbGeoLoadArea.Location = New System.Drawing.Point(6, 63)
        Me.gbGeoLoadArea.Name = "gbGeoLoadArea"
        Me.gbGeoLoadArea.Size = New System.Drawing.Size(517, 161)
        Me.gbGeoLoadArea.TabIndex = 6
        Me.gbGeoLoadArea.TabStop = False
        Me.gbGeoLoadArea.Text = "Geometry of Loaded Area"
        '
        'pbCircleEqn
        '
        Me.pbCircleEqn.Image = CType(resources.GetObject("pbCircleEqn.Image"), System.Drawing.Image)
        Me.pbCircleEqn.Location = New System.Drawing.Point(310, 15)
        Me.pbCircleEqn.Name = "pbCircleEqn"
        Me.pbCircleEqn.Size = New System.Drawing.Size(129, 46)
        Me.pbCircleEqn.TabIndex = 5
        Me.pbCircleEqn.TabStop = False
        '
        'pbEllipseEqn
        '
        Me.pbEllipseEqn.Image = CType(resources.GetObject("pbEllipseEqn.Image"), System.Drawing.Image)
        Me.pbEllipseEqn.Location = New System.Drawing.Point(310, 15)
        Me.pbEllipseEqn.Name = "pbEllipseEqn"
        Me.pbEllipseEqn.Size = New System.Drawing.Size(178, 46)
        Me.pbEllipseEqn.TabIndex = 13
        Me.pbEllipseEqn.TabStop = False
        '
        'lblEllipseCalL
        '
        Me.lblEllipseCalL.AutoSize = True
        Me.lblEllipseCalL.Location = New System.Drawing.Point(312, 90)
        Me.lblEllipseCalL.Name = "lblEllipseCalL"
        Me.lblEllipseCalL.Size = New System.Drawing.Size(72, 15)
        Me.lblEllipseCalL.TabIndex = 14
        Me.lblEllipseCalL.Text = "Calculated L"
        '
        'lblCircleCalRU
        '
        Me.lblCircleCalRU.AutoSize = True
        Me.lblCircleCalRU.Location = New System.Drawing.Point(469, 89)
        Me.lblCircleCalRU.Name = "lblCircleCalRU"
        Me.lblCircleCalRU.Size = New System.Drawing.Size(18, 15)
        Me.lblCircleCalRU.TabIndex = 17
        Me.lblCircleCalRU.Text = "m"
        '
        'lblEllipseCalLU
        '
        Me.lblEllipseCalLU.AutoSize = True
        Me.lblEllipseCalLU.Location = New System.Drawing.Point(470, 89)
        Me.lblEllipseCalLU.Name = "lblEllipseCalLU"
        Me.lblEllipseCalLU.Size = New System.Drawing.Size(18, 15)
        Me.lblEllipseCalLU.TabIndex = 16
        Me.lblEllipseCalLU.Text = "m"
        '
        'txtCircleCalR
        '
        Me.txtCircleCalR.Enabled = False
        Me.txtCircleCalR.Location = New System.Drawing.Point(417, 86)
        Me.txtCircleCalR.Name = "txtCircleCalR"
        Me.txtCircleCalR.Size = New System.Drawing.Size(46, 23)
        Me.txtCircleCalR.TabIndex = 10
        '
        'txtEllipseCalL
        '
        Me.txtEllipseCalL.Enabled = False
        Me.txtEllipseCalL.Location = New System.Drawing.Point(417, 86)
        Me.txtEllipseCalL.Name = "txtEllipseCalL"
        Me.txtEllipseCalL.Size = New System.Drawing.Size(46, 23)
        Me.txtEllipseCalL.TabIndex = 11
        '
        'txtRectAspRatio
        '
        Me.txtRectAspRatio.Location = New System.Drawing.Point(417, 26)
        Me.txtRectAspRatio.Name = "txtRectAspRatio"
        Me.txtRectAspRatio.Size = New System.Drawing.Size(46, 23)
        Me.txtRectAspRatio.TabIndex = 12
        '
        'lblRectAspRatio
        '
        Me.lblRectAspRatio.AutoSize = True
        Me.lblRectAspRatio.Location = New System.Drawing.Point(312, 29)
        Me.lblRectAspRatio.Name = "lblRectAspRatio"
        Me.lblRectAspRatio.Size = New System.Drawing.Size(102, 15)
        Me.lblRectAspRatio.TabIndex = 6
        Me.lblRectAspRatio.Text = "Aspect Ratio (b/a)"
        '
        'gbRectCalValueab
        '
        Me.gbRectCalValueab.Controls.Add(Me.txtRectCala)
        Me.gbRectCalValueab.Controls.Add(Me.lblRectCala)
        Me.gbRectCalValueab.Controls.Add(Me.lblRectCalb)
        Me.gbRectCalValueab.Controls.Add(Me.lblRectCalbUnits)
        Me.gbRectCalValueab.Controls.Add(Me.txtRectCalb)
        Me.gbRectCalValueab.Controls.Add(Me.lblRectCalaUnits)
        Me.gbRectCalValueab.Location = New System.Drawing.Point(314, 66)
        Me.gbRectCalValueab.Name = "gbRectCalValueab"
        Me.gbRectCalValueab.Size = New System.Drawing.Size(148, 89)
        Me.gbRectCalValueab.TabIndex = 13
        Me.gbRectCalValueab.TabStop = False
        Me.gbRectCalValueab.Text = "Calculated a , b"
        '
        'txtRectCala
        '
        Me.txtRectCala.Enabled = False
        Me.txtRectCala.Location = New System.Drawing.Point(56, 21)
        Me.txtRectCala.Name = "txtRectCala"
        Me.txtRectCala.Size = New System.Drawing.Size(46, 23)
        Me.txtRectCala.TabIndex = 14
        '
        'lblRectCala
        '
        Me.lblRectCala.AutoSize = True
        Me.lblRectCala.Location = New System.Drawing.Point(17, 25)
        Me.lblRectCala.Name = "lblRectCala"
        Me.lblRectCala.Size = New System.Drawing.Size(13, 15)
        Me.lblRectCala.TabIndex = 13
        Me.lblRectCala.Text = "a"
        '
        'lblRectCalb
        '
        Me.lblRectCalb.AutoSize = True
        Me.lblRectCalb.Location = New System.Drawing.Point(17, 58)
        Me.lblRectCalb.Name = "lblRectCalb"
        Me.lblRectCalb.Size = New System.Drawing.Size(14, 15)
        Me.lblRectCalb.TabIndex = 1623123
        Me.lblRectCalb.Text = "b"
        '
        'lblRectCalbUnits
        '
        Me.lblRectCalbUnits.AutoSize = True
        Me.lblRectCalbUnits.Location = New System.Drawing.Point(107, 58)
        Me.lblRectCalbUnits.Name = "lblRectCalbUnits"
        Me.lblRectCalbUnits.Size = New System.Drawing.Size(18, 15)
        Me.lblRectCalbUnits.TabIndex = 1821321
        Me.lblRectCalbUnits.Text = "m"
        '
        'txtRectCalb
        '
        Me.txtRectCalb.Enabled = False
        Me.txtRectCalb.Location = New System.Drawing.Point(56, 55)
        Me.txtRectCalb.Name = "txtRectCalb"
        Me.txtRectCalb.Size = New System.Drawing.Size(46, 23)
        Me.txtRectCalb.TabIndex = 15
        '
        'lblRectCalaUnits
        '
        Me.lblRectCalaUnits.AutoSize = True
        Me.lblRectCalaUnits.Location = New System.Drawing.Point(107, 25)
        Me.lblRectCalaUnits.Name = "lblRectCalaUnits"
        Me.lblRectCalaUnits.Size = New System.Drawing.Size(18, 15)
        Me.lblRectCalaUnits.TabIndex = 15
        Me.lblRectCalaUnits.Text = "m"
        '
        'lblCircleCalR
        '
        Me.lblCircleCalR.AutoSize = True
        Me.lblCircleCalR.Location = New System.Drawing.Point(311, 89)
        Me.lblCircleCalR.Name = "lblCircleCalR"
        Me.lblCircleCalR.Size = New System.Drawing.Size(73, 15)
        Me.lblCircleCalR.TabIndex = 17
        Me.lblCircleCalR.Text = "Calculated R"
        '
        'pbGeometry
        '
        Me.pbGeometry.Image = CType(resources.GetObject("pbGeometry.Image"), System.Drawing.Image)
        Me.pbGeometry.Location = New System.Drawing.Point(109, 15)
        Me.pbGeometry.Name = "pbGeometry"
        Me.pbGeometry.Size = New System.Drawing.Size(193, 125)
        Me.pbGeometry.TabIndex = 3
        Me.pbGeometry.TabStop = False
        '
        'rbCircle
        '
        Me.rbCircle.AutoSize = True
        Me.rbCircle.Location = New System.Drawing.Point(9, 29)
        Me.rbCircle.Name = "rbCircle"
        Me.rbCircle.Size = New System.Drawing.Size(55, 19)
        Me.rbCircle.TabIndex = 7
        Me.rbCircle.TabStop = True
        Me.rbCircle.Text = "Circle"
        Me.rbCircle.UseVisualStyleBackColor = True
        '
        'rbRectangle
        '
        Me.rbRectangle.AutoSize = True
        Me.rbRectangle.Location = New System.Drawing.Point(9, 98)
        Me.rbRectangle.Name = "rbRectangle"
        Me.rbRectangle.Size = New System.Drawing.Size(77, 19)
        Me.rbRectangle.TabIndex = 9
        Me.rbRectangle.TabStop = True
        Me.rbRectangle.Text = "Rectangle"
        Me.rbRectangle.UseVisualStyleBackColor = True
        '
        'rbEllipse
        '
        Me.rbEllipse.AutoSize = True
        Me.rbEllipse.Location = New System.Drawing.Point(9, 63)
        Me.rbEllipse.Name = "rbEllipse"
        Me.rbEllipse.Size = New System.Drawing.Size(58, 19)
        Me.rbEllipse.TabIndex = 8
        Me.rbEllipse.TabStop = True
        Me.rbEllipse.Text = "Ellipse"
        Me.rbEllipse.UseVisualStyleBackColor = True
        '
        'txtTireLoad1
        '
        Me.txtTireLoad1.Location = New System.Drawing.Point(126, 47)
        Me.txtTireLoad1.Name = "txtTireLoad1"
        Me.txtTireLoad1.ReadOnly = True
        Me.txtTireLoad1.Size = New System.Drawing.Size(53, 23)
        Me.txtTireLoad1.TabIndex = 2
        Me.txtTireLoad1.TabStop = False
        Me.txtTireLoad1.Text = "36"
        '
        'cbbSelAxle
        '
        Me.cbbSelAxle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbSelAxle.FormattingEnabled = True
        Me.cbbSelAxle.Items.AddRange(New Object() {"Steering Axle", "Driving Axle", "Trailor Axle"})
        Me.cbbSelAxle.Location = New System.Drawing.Point(126, 13)
        Me.cbbSelAxle.Name = "cbbSelAxle"
        Me.cbbSelAxle.Size = New System.Drawing.Size(163, 23)
        Me.cbbSelAxle.TabIndex = 1
        '
        'btnPrevious
        '
        Me.btnPrevious.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrevious.Image = CType(resources.GetObject("btnPrevious.Image"), System.Drawing.Image)
        Me.btnPrevious.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrevious.Location = New System.Drawing.Point(282, 513)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(75, 30)
        Me.btnPrevious.TabIndex = 22
        Me.btnPrevious.Text = "    Previous"
        Me.btnPrevious.UseVisualStyleBackColor = False
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.SystemColors.Control
        Me.btnNext.Image = CType(resources.GetObject("btnNext.Image"), System.Drawing.Image)
        Me.btnNext.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNext.Location = New System.Drawing.Point(372, 513)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 30)
        Me.btnNext.TabIndex = 23
        Me.btnNext.Text = "Next"
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(192, 513)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 30)
        Me.btnCancel.TabIndex = 21
        Me.btnCancel.Text = "      Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(462, 513)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 30)
        Me.btnOK.TabIndex = 24
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'gbAxleSel
        '
        Me.gbAxleSel.Controls.Add(Me.lblTireLoadU)
        Me.gbAxleSel.Controls.Add(Me.Label29)
        Me.gbAxleSel.Controls.Add(Me.lblTireLoad1)
        Me.gbAxleSel.Controls.Add(Me.txtTireLoad1)
        Me.gbAxleSel.Controls.Add(Me.cbbSelAxle)
        Me.gbAxleSel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbAxleSel.Location = New System.Drawing.Point(8, 9)
        Me.gbAxleSel.Name = "gbAxleSel"
        Me.gbAxleSel.Size = New System.Drawing.Size(529, 81)
        Me.gbAxleSel.TabIndex = 0
        Me.gbAxleSel.TabStop = False
        '
        'frm07_4UserLoadVech
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(540, 547)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbAxleSel)
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.gbDatabaseTire)
        Me.Controls.Add(Me.gbPreDefinedTire)
        Me.Controls.Add(Me.gbTireSel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm07_4UserLoadVech"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Option D :Semi-Trailor Truck  Including Vehicle Dynamics Analysis"
        Me.gbDatabaseTire.ResumeLayout(False)
        Me.gbDatabaseTire.PerformLayout()
        Me.gbFricDLoad.ResumeLayout(False)
        Me.gbFricDLoad.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.gbTireSel.ResumeLayout(False)
        Me.gbTireSel.PerformLayout()
        Me.gbPreDefinedTire.ResumeLayout(False)
        Me.gbPreDefinedTire.PerformLayout()
        Me.gbFriction.ResumeLayout(False)
        Me.gbFriction.PerformLayout()
        Me.gbGeoLoadArea.ResumeLayout(False)
        Me.gbGeoLoadArea.PerformLayout()
        CType(Me.pbCircleEqn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbEllipseEqn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbRectCalValueab.ResumeLayout(False)
        Me.gbRectCalValueab.PerformLayout()
        CType(Me.pbGeometry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAxleSel.ResumeLayout(False)
        Me.gbAxleSel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
