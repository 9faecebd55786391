<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm07UserPreLoadCase
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm07UserPreLoadCase))
        Me.lblUserID = New System.Windows.Forms.Label()
        Me.txtAXLENAME = New System.Windows.Forms.TextBox()
        Me.lblTirePressure = New System.Windows.Forms.Label()
        Me.txtTirePressure = New System.Windows.Forms.TextBox()
        Me.lblTirePressureU = New System.Windows.Forms.Label()
        Me.gbGeoLoadArea = New System.Windows.Forms.GroupBox()
        Me.pbEllipseEqn = New System.Windows.Forms.PictureBox()
        Me.lblCircleCalRU = New System.Windows.Forms.Label()
        Me.pbCircleEqn = New System.Windows.Forms.PictureBox()
        Me.lblEllipseCalLU = New System.Windows.Forms.Label()
        Me.txtEllipseCalL = New System.Windows.Forms.TextBox()
        Me.txtCircleCalR = New System.Windows.Forms.TextBox()
        Me.txtRectAspRatio = New System.Windows.Forms.TextBox()
        Me.lblRectAspRatio = New System.Windows.Forms.Label()
        Me.lblEllipseCalL = New System.Windows.Forms.Label()
        Me.gbRectCalValueab = New System.Windows.Forms.GroupBox()
        Me.txtRectCala = New System.Windows.Forms.TextBox()
        Me.lblRectCala = New System.Windows.Forms.Label()
        Me.lblRectCalb = New System.Windows.Forms.Label()
        Me.lblRectCalbUnits = New System.Windows.Forms.Label()
        Me.txtRectCalb = New System.Windows.Forms.TextBox()
        Me.lblRectCalaUnits = New System.Windows.Forms.Label()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.lblCircleCalR = New System.Windows.Forms.Label()
        Me.pbGeometry = New System.Windows.Forms.PictureBox()
        Me.rbCircle = New System.Windows.Forms.RadioButton()
        Me.rbRectangle = New System.Windows.Forms.RadioButton()
        Me.rbEllipse = New System.Windows.Forms.RadioButton()
        Me.txtRollFri = New System.Windows.Forms.TextBox()
        Me.gbAxleSpacing = New System.Windows.Forms.GroupBox()
        Me.lblS1Units = New System.Windows.Forms.Label()
        Me.lblL2Units = New System.Windows.Forms.Label()
        Me.lblL1Units = New System.Windows.Forms.Label()
        Me.txtS1 = New System.Windows.Forms.TextBox()
        Me.lblS1 = New System.Windows.Forms.Label()
        Me.txtL2 = New System.Windows.Forms.TextBox()
        Me.lblL2 = New System.Windows.Forms.Label()
        Me.txtL1 = New System.Windows.Forms.TextBox()
        Me.lblL1 = New System.Windows.Forms.Label()
        Me.pbAxleConfig = New System.Windows.Forms.PictureBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.rtxtNote = New System.Windows.Forms.RichTextBox()
        Me.gbNote = New System.Windows.Forms.GroupBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblTireLoadU = New System.Windows.Forms.Label()
        Me.txtTireLoad = New System.Windows.Forms.TextBox()
        Me.lblTireLoad = New System.Windows.Forms.Label()
        Me.gbFriction = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chbRollFri = New System.Windows.Forms.CheckBox()
        Me.txtBrackFri = New System.Windows.Forms.TextBox()
        Me.chbBrackFri = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnPrevious = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.gbGeoLoadArea.SuspendLayout()
        CType(Me.pbEllipseEqn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbCircleEqn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbRectCalValueab.SuspendLayout()
        CType(Me.pbGeometry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAxleSpacing.SuspendLayout()
        CType(Me.pbAxleConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbNote.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFriction.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblUserID
        '
        Me.lblUserID.AutoSize = True
        Me.lblUserID.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID.Location = New System.Drawing.Point(10, 22)
        Me.lblUserID.Name = "lblUserID"
        Me.lblUserID.Size = New System.Drawing.Size(128, 15)
        Me.lblUserID.TabIndex = 2511
        Me.lblUserID.Text = "Reference Title for Axle"
        '
        'txtAXLENAME
        '
        Me.txtAXLENAME.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAXLENAME.Location = New System.Drawing.Point(145, 20)
        Me.txtAXLENAME.Name = "txtAXLENAME"
        Me.txtAXLENAME.Size = New System.Drawing.Size(167, 23)
        Me.txtAXLENAME.TabIndex = 0
        '
        'lblTirePressure
        '
        Me.lblTirePressure.AutoSize = True
        Me.lblTirePressure.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTirePressure.Location = New System.Drawing.Point(10, 51)
        Me.lblTirePressure.Name = "lblTirePressure"
        Me.lblTirePressure.Size = New System.Drawing.Size(74, 15)
        Me.lblTirePressure.TabIndex = 2511
        Me.lblTirePressure.Text = "Tire Pressure"
        '
        'txtTirePressure
        '
        Me.txtTirePressure.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTirePressure.Location = New System.Drawing.Point(145, 48)
        Me.txtTirePressure.Name = "txtTirePressure"
        Me.txtTirePressure.Size = New System.Drawing.Size(74, 23)
        Me.txtTirePressure.TabIndex = 1
        Me.txtTirePressure.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTirePressureU
        '
        Me.lblTirePressureU.AutoSize = True
        Me.lblTirePressureU.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTirePressureU.Location = New System.Drawing.Point(225, 51)
        Me.lblTirePressureU.Name = "lblTirePressureU"
        Me.lblTirePressureU.Size = New System.Drawing.Size(26, 15)
        Me.lblTirePressureU.TabIndex = 4111
        Me.lblTirePressureU.Text = "kPa"
        '
        'gbGeoLoadArea
        '
        Me.gbGeoLoadArea.Controls.Add(Me.pbEllipseEqn)
        Me.gbGeoLoadArea.Controls.Add(Me.lblCircleCalRU)
        Me.gbGeoLoadArea.Controls.Add(Me.pbCircleEqn)
        Me.gbGeoLoadArea.Controls.Add(Me.lblEllipseCalLU)
        Me.gbGeoLoadArea.Controls.Add(Me.txtEllipseCalL)
        Me.gbGeoLoadArea.Controls.Add(Me.txtCircleCalR)
        Me.gbGeoLoadArea.Controls.Add(Me.txtRectAspRatio)
        Me.gbGeoLoadArea.Controls.Add(Me.lblRectAspRatio)
        Me.gbGeoLoadArea.Controls.Add(Me.lblEllipseCalL)
        Me.gbGeoLoadArea.Controls.Add(Me.gbRectCalValueab)
        Me.gbGeoLoadArea.Controls.Add(Me.lblNote)
        Me.gbGeoLoadArea.Controls.Add(Me.lblCircleCalR)
        Me.gbGeoLoadArea.Controls.Add(Me.pbGeometry)
        Me.gbGeoLoadArea.Controls.Add(Me.rbCircle)
        Me.gbGeoLoadArea.Controls.Add(Me.rbRectangle)
        Me.gbGeoLoadArea.Controls.Add(Me.rbEllipse)
        Me.gbGeoLoadArea.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbGeoLoadArea.Location = New System.Drawing.Point(13, 108)
        Me.gbGeoLoadArea.Name = "gbGeoLoadArea"
        Me.gbGeoLoadArea.Size = New System.Drawing.Size(577, 174)
        Me.gbGeoLoadArea.TabIndex = 3
        Me.gbGeoLoadArea.TabStop = False
        Me.gbGeoLoadArea.Text = "Geometry of Loaded Area"
        '
        'pbEllipseEqn
        '
        Me.pbEllipseEqn.Image = CType(resources.GetObject("pbEllipseEqn.Image"), System.Drawing.Image)
        Me.pbEllipseEqn.Location = New System.Drawing.Point(474, 47)
        Me.pbEllipseEqn.Name = "pbEllipseEqn"
        Me.pbEllipseEqn.Size = New System.Drawing.Size(178, 46)
        Me.pbEllipseEqn.TabIndex = 13
        Me.pbEllipseEqn.TabStop = False
        '
        'lblCircleCalRU
        '
        Me.lblCircleCalRU.AutoSize = True
        Me.lblCircleCalRU.Location = New System.Drawing.Point(468, 109)
        Me.lblCircleCalRU.Name = "lblCircleCalRU"
        Me.lblCircleCalRU.Size = New System.Drawing.Size(18, 15)
        Me.lblCircleCalRU.TabIndex = 2511
        Me.lblCircleCalRU.Text = "m"
        '
        'pbCircleEqn
        '
        Me.pbCircleEqn.Image = CType(resources.GetObject("pbCircleEqn.Image"), System.Drawing.Image)
        Me.pbCircleEqn.Location = New System.Drawing.Point(11, 119)
        Me.pbCircleEqn.Name = "pbCircleEqn"
        Me.pbCircleEqn.Size = New System.Drawing.Size(129, 46)
        Me.pbCircleEqn.TabIndex = 5
        Me.pbCircleEqn.TabStop = False
        '
        'lblEllipseCalLU
        '
        Me.lblEllipseCalLU.AutoSize = True
        Me.lblEllipseCalLU.Location = New System.Drawing.Point(471, 127)
        Me.lblEllipseCalLU.Name = "lblEllipseCalLU"
        Me.lblEllipseCalLU.Size = New System.Drawing.Size(18, 15)
        Me.lblEllipseCalLU.TabIndex = 25111
        Me.lblEllipseCalLU.Text = "m"
        '
        'txtEllipseCalL
        '
        Me.txtEllipseCalL.Enabled = False
        Me.txtEllipseCalL.Location = New System.Drawing.Point(216, 148)
        Me.txtEllipseCalL.Name = "txtEllipseCalL"
        Me.txtEllipseCalL.ReadOnly = True
        Me.txtEllipseCalL.Size = New System.Drawing.Size(46, 23)
        Me.txtEllipseCalL.TabIndex = 7
        Me.txtEllipseCalL.TabStop = False
        Me.txtEllipseCalL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCircleCalR
        '
        Me.txtCircleCalR.Enabled = False
        Me.txtCircleCalR.Location = New System.Drawing.Point(268, 146)
        Me.txtCircleCalR.Name = "txtCircleCalR"
        Me.txtCircleCalR.ReadOnly = True
        Me.txtCircleCalR.Size = New System.Drawing.Size(46, 23)
        Me.txtCircleCalR.TabIndex = 7
        Me.txtCircleCalR.TabStop = False
        Me.txtCircleCalR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRectAspRatio
        '
        Me.txtRectAspRatio.Location = New System.Drawing.Point(422, 44)
        Me.txtRectAspRatio.Name = "txtRectAspRatio"
        Me.txtRectAspRatio.Size = New System.Drawing.Size(46, 23)
        Me.txtRectAspRatio.TabIndex = 7
        Me.txtRectAspRatio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRectAspRatio
        '
        Me.lblRectAspRatio.AutoSize = True
        Me.lblRectAspRatio.Location = New System.Drawing.Point(317, 47)
        Me.lblRectAspRatio.Name = "lblRectAspRatio"
        Me.lblRectAspRatio.Size = New System.Drawing.Size(102, 15)
        Me.lblRectAspRatio.TabIndex = 6111
        Me.lblRectAspRatio.Text = "Aspect Ratio (a/b)"
        '
        'lblEllipseCalL
        '
        Me.lblEllipseCalL.AutoSize = True
        Me.lblEllipseCalL.Location = New System.Drawing.Point(468, 150)
        Me.lblEllipseCalL.Name = "lblEllipseCalL"
        Me.lblEllipseCalL.Size = New System.Drawing.Size(69, 15)
        Me.lblEllipseCalL.TabIndex = 14111
        Me.lblEllipseCalL.Text = "Caculated L"
        '
        'gbRectCalValueab
        '
        Me.gbRectCalValueab.Controls.Add(Me.txtRectCala)
        Me.gbRectCalValueab.Controls.Add(Me.lblRectCala)
        Me.gbRectCalValueab.Controls.Add(Me.lblRectCalb)
        Me.gbRectCalValueab.Controls.Add(Me.lblRectCalbUnits)
        Me.gbRectCalValueab.Controls.Add(Me.txtRectCalb)
        Me.gbRectCalValueab.Controls.Add(Me.lblRectCalaUnits)
        Me.gbRectCalValueab.Location = New System.Drawing.Point(320, 93)
        Me.gbRectCalValueab.Name = "gbRectCalValueab"
        Me.gbRectCalValueab.Size = New System.Drawing.Size(137, 75)
        Me.gbRectCalValueab.TabIndex = 51111
        Me.gbRectCalValueab.TabStop = False
        Me.gbRectCalValueab.Text = "Calculated a , b"
        '
        'txtRectCala
        '
        Me.txtRectCala.Enabled = False
        Me.txtRectCala.Location = New System.Drawing.Point(55, 20)
        Me.txtRectCala.Name = "txtRectCala"
        Me.txtRectCala.ReadOnly = True
        Me.txtRectCala.Size = New System.Drawing.Size(46, 23)
        Me.txtRectCala.TabIndex = 8
        Me.txtRectCala.TabStop = False
        Me.txtRectCala.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRectCala
        '
        Me.lblRectCala.AutoSize = True
        Me.lblRectCala.Location = New System.Drawing.Point(18, 23)
        Me.lblRectCala.Name = "lblRectCala"
        Me.lblRectCala.Size = New System.Drawing.Size(13, 15)
        Me.lblRectCala.TabIndex = 2511
        Me.lblRectCala.Text = "a"
        '
        'lblRectCalb
        '
        Me.lblRectCalb.AutoSize = True
        Me.lblRectCalb.Location = New System.Drawing.Point(18, 51)
        Me.lblRectCalb.Name = "lblRectCalb"
        Me.lblRectCalb.Size = New System.Drawing.Size(14, 15)
        Me.lblRectCalb.TabIndex = 2511
        Me.lblRectCalb.Text = "b"
        '
        'lblRectCalbUnits
        '
        Me.lblRectCalbUnits.AutoSize = True
        Me.lblRectCalbUnits.Location = New System.Drawing.Point(107, 51)
        Me.lblRectCalbUnits.Name = "lblRectCalbUnits"
        Me.lblRectCalbUnits.Size = New System.Drawing.Size(18, 15)
        Me.lblRectCalbUnits.TabIndex = 2511
        Me.lblRectCalbUnits.Text = "m"
        '
        'txtRectCalb
        '
        Me.txtRectCalb.Enabled = False
        Me.txtRectCalb.Location = New System.Drawing.Point(55, 48)
        Me.txtRectCalb.Name = "txtRectCalb"
        Me.txtRectCalb.ReadOnly = True
        Me.txtRectCalb.Size = New System.Drawing.Size(46, 23)
        Me.txtRectCalb.TabIndex = 9
        Me.txtRectCalb.TabStop = False
        Me.txtRectCalb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRectCalaUnits
        '
        Me.lblRectCalaUnits.AutoSize = True
        Me.lblRectCalaUnits.Location = New System.Drawing.Point(107, 23)
        Me.lblRectCalaUnits.Name = "lblRectCalaUnits"
        Me.lblRectCalaUnits.Size = New System.Drawing.Size(18, 15)
        Me.lblRectCalaUnits.TabIndex = 2511
        Me.lblRectCalaUnits.Text = "m"
        '
        'lblNote
        '
        Me.lblNote.AutoSize = True
        Me.lblNote.Location = New System.Drawing.Point(313, 18)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(39, 15)
        Me.lblNote.TabIndex = 4
        Me.lblNote.Text = "Note :"
        '
        'lblCircleCalR
        '
        Me.lblCircleCalR.AutoSize = True
        Me.lblCircleCalR.Location = New System.Drawing.Point(369, 18)
        Me.lblCircleCalR.Name = "lblCircleCalR"
        Me.lblCircleCalR.Size = New System.Drawing.Size(73, 15)
        Me.lblCircleCalR.TabIndex = 17
        Me.lblCircleCalR.Text = "Calculated R"
        '
        'pbGeometry
        '
        Me.pbGeometry.Image = CType(resources.GetObject("pbGeometry.Image"), System.Drawing.Image)
        Me.pbGeometry.Location = New System.Drawing.Point(111, 15)
        Me.pbGeometry.Name = "pbGeometry"
        Me.pbGeometry.Size = New System.Drawing.Size(193, 125)
        Me.pbGeometry.TabIndex = 3
        Me.pbGeometry.TabStop = False
        '
        'rbCircle
        '
        Me.rbCircle.AutoSize = True
        Me.rbCircle.Location = New System.Drawing.Point(11, 31)
        Me.rbCircle.Name = "rbCircle"
        Me.rbCircle.Size = New System.Drawing.Size(55, 19)
        Me.rbCircle.TabIndex = 4
        Me.rbCircle.TabStop = True
        Me.rbCircle.Text = "Circle"
        Me.rbCircle.UseVisualStyleBackColor = True
        '
        'rbRectangle
        '
        Me.rbRectangle.AutoSize = True
        Me.rbRectangle.Location = New System.Drawing.Point(11, 93)
        Me.rbRectangle.Name = "rbRectangle"
        Me.rbRectangle.Size = New System.Drawing.Size(77, 19)
        Me.rbRectangle.TabIndex = 6
        Me.rbRectangle.TabStop = True
        Me.rbRectangle.Text = "Rectangle"
        Me.rbRectangle.UseVisualStyleBackColor = True
        '
        'rbEllipse
        '
        Me.rbEllipse.AutoSize = True
        Me.rbEllipse.Location = New System.Drawing.Point(11, 61)
        Me.rbEllipse.Name = "rbEllipse"
        Me.rbEllipse.Size = New System.Drawing.Size(58, 19)
        Me.rbEllipse.TabIndex = 5
        Me.rbEllipse.TabStop = True
        Me.rbEllipse.Text = "Ellipse"
        Me.rbEllipse.UseVisualStyleBackColor = True
        '
        'txtRollFri
        '
        Me.txtRollFri.Location = New System.Drawing.Point(189, 17)
        Me.txtRollFri.Name = "txtRollFri"
        Me.txtRollFri.Size = New System.Drawing.Size(40, 23)
        Me.txtRollFri.TabIndex = 16
        Me.txtRollFri.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'gbAxleSpacing
        '
        Me.gbAxleSpacing.Controls.Add(Me.lblS1Units)
        Me.gbAxleSpacing.Controls.Add(Me.lblL2Units)
        Me.gbAxleSpacing.Controls.Add(Me.lblL1Units)
        Me.gbAxleSpacing.Controls.Add(Me.txtS1)
        Me.gbAxleSpacing.Controls.Add(Me.lblS1)
        Me.gbAxleSpacing.Controls.Add(Me.txtL2)
        Me.gbAxleSpacing.Controls.Add(Me.lblL2)
        Me.gbAxleSpacing.Controls.Add(Me.txtL1)
        Me.gbAxleSpacing.Controls.Add(Me.lblL1)
        Me.gbAxleSpacing.Controls.Add(Me.pbAxleConfig)
        Me.gbAxleSpacing.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbAxleSpacing.Location = New System.Drawing.Point(12, 287)
        Me.gbAxleSpacing.Name = "gbAxleSpacing"
        Me.gbAxleSpacing.Size = New System.Drawing.Size(331, 153)
        Me.gbAxleSpacing.TabIndex = 10
        Me.gbAxleSpacing.TabStop = False
        Me.gbAxleSpacing.Text = "Axle Spacing"
        '
        'lblS1Units
        '
        Me.lblS1Units.AutoSize = True
        Me.lblS1Units.Location = New System.Drawing.Point(94, 98)
        Me.lblS1Units.Name = "lblS1Units"
        Me.lblS1Units.Size = New System.Drawing.Size(18, 15)
        Me.lblS1Units.TabIndex = 2522
        Me.lblS1Units.Text = "m"
        '
        'lblL2Units
        '
        Me.lblL2Units.AutoSize = True
        Me.lblL2Units.Location = New System.Drawing.Point(94, 65)
        Me.lblL2Units.Name = "lblL2Units"
        Me.lblL2Units.Size = New System.Drawing.Size(18, 15)
        Me.lblL2Units.TabIndex = 2511
        Me.lblL2Units.Text = "m"
        '
        'lblL1Units
        '
        Me.lblL1Units.AutoSize = True
        Me.lblL1Units.Location = New System.Drawing.Point(94, 33)
        Me.lblL1Units.Name = "lblL1Units"
        Me.lblL1Units.Size = New System.Drawing.Size(18, 15)
        Me.lblL1Units.TabIndex = 2511
        Me.lblL1Units.Text = "m"
        '
        'txtS1
        '
        Me.txtS1.Location = New System.Drawing.Point(32, 95)
        Me.txtS1.Name = "txtS1"
        Me.txtS1.Size = New System.Drawing.Size(56, 23)
        Me.txtS1.TabIndex = 13
        Me.txtS1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblS1
        '
        Me.lblS1.AutoSize = True
        Me.lblS1.Location = New System.Drawing.Point(6, 98)
        Me.lblS1.Name = "lblS1"
        Me.lblS1.Size = New System.Drawing.Size(19, 15)
        Me.lblS1.TabIndex = 2521
        Me.lblS1.Text = "S1"
        '
        'txtL2
        '
        Me.txtL2.Location = New System.Drawing.Point(31, 62)
        Me.txtL2.Name = "txtL2"
        Me.txtL2.Size = New System.Drawing.Size(57, 23)
        Me.txtL2.TabIndex = 12
        Me.txtL2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblL2
        '
        Me.lblL2.AutoSize = True
        Me.lblL2.Location = New System.Drawing.Point(6, 65)
        Me.lblL2.Name = "lblL2"
        Me.lblL2.Size = New System.Drawing.Size(19, 15)
        Me.lblL2.TabIndex = 2532
        Me.lblL2.Text = "L2"
        '
        'txtL1
        '
        Me.txtL1.Location = New System.Drawing.Point(31, 30)
        Me.txtL1.Name = "txtL1"
        Me.txtL1.Size = New System.Drawing.Size(57, 23)
        Me.txtL1.TabIndex = 11
        Me.txtL1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblL1
        '
        Me.lblL1.AutoSize = True
        Me.lblL1.Location = New System.Drawing.Point(6, 33)
        Me.lblL1.Name = "lblL1"
        Me.lblL1.Size = New System.Drawing.Size(19, 15)
        Me.lblL1.TabIndex = 2554
        Me.lblL1.Text = "L1"
        '
        'pbAxleConfig
        '
        Me.pbAxleConfig.Image = CType(resources.GetObject("pbAxleConfig.Image"), System.Drawing.Image)
        Me.pbAxleConfig.Location = New System.Drawing.Point(117, 19)
        Me.pbAxleConfig.Name = "pbAxleConfig"
        Me.pbAxleConfig.Size = New System.Drawing.Size(205, 120)
        Me.pbAxleConfig.TabIndex = 3
        Me.pbAxleConfig.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(515, 541)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 30)
        Me.btnOK.TabIndex = 21
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(254, 541)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 30)
        Me.btnCancel.TabIndex = 18
        Me.btnCancel.Text = "   Cancel"
        Me.btnCancel.UseCompatibleTextRendering = True
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'rtxtNote
        '
        Me.rtxtNote.BackColor = System.Drawing.SystemColors.Control
        Me.rtxtNote.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtNote.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtxtNote.HideSelection = False
        Me.rtxtNote.Location = New System.Drawing.Point(5, 19)
        Me.rtxtNote.Name = "rtxtNote"
        Me.rtxtNote.ReadOnly = True
        Me.rtxtNote.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtxtNote.Size = New System.Drawing.Size(459, 68)
        Me.rtxtNote.TabIndex = 25
        Me.rtxtNote.TabStop = False
        Me.rtxtNote.Text = resources.GetString("rtxtNote.Text")
        '
        'gbNote
        '
        Me.gbNote.Controls.Add(Me.PictureBox4)
        Me.gbNote.Controls.Add(Me.PictureBox3)
        Me.gbNote.Controls.Add(Me.PictureBox2)
        Me.gbNote.Controls.Add(Me.rtxtNote)
        Me.gbNote.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbNote.Location = New System.Drawing.Point(12, 442)
        Me.gbNote.Name = "gbNote"
        Me.gbNote.Size = New System.Drawing.Size(576, 93)
        Me.gbNote.TabIndex = 25
        Me.gbNote.TabStop = False
        Me.gbNote.Text = "Note :"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(341, 65)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(12, 12)
        Me.PictureBox4.TabIndex = 15
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(355, 51)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(12, 12)
        Me.PictureBox3.TabIndex = 14
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(390, 65)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(12, 12)
        Me.PictureBox2.TabIndex = 13
        Me.PictureBox2.TabStop = False
        '
        'lblTireLoadU
        '
        Me.lblTireLoadU.AutoSize = True
        Me.lblTireLoadU.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTireLoadU.Location = New System.Drawing.Point(225, 82)
        Me.lblTireLoadU.Name = "lblTireLoadU"
        Me.lblTireLoadU.Size = New System.Drawing.Size(22, 15)
        Me.lblTireLoadU.TabIndex = 1211
        Me.lblTireLoadU.Text = "kN"
        '
        'txtTireLoad
        '
        Me.txtTireLoad.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTireLoad.Location = New System.Drawing.Point(145, 79)
        Me.txtTireLoad.Name = "txtTireLoad"
        Me.txtTireLoad.Size = New System.Drawing.Size(74, 23)
        Me.txtTireLoad.TabIndex = 2
        Me.txtTireLoad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTireLoad
        '
        Me.lblTireLoad.AutoSize = True
        Me.lblTireLoad.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTireLoad.Location = New System.Drawing.Point(10, 82)
        Me.lblTireLoad.Name = "lblTireLoad"
        Me.lblTireLoad.Size = New System.Drawing.Size(56, 15)
        Me.lblTireLoad.TabIndex = 2511
        Me.lblTireLoad.Text = "Tire Load"
        '
        'gbFriction
        '
        Me.gbFriction.Controls.Add(Me.Label2)
        Me.gbFriction.Controls.Add(Me.Label1)
        Me.gbFriction.Controls.Add(Me.txtRollFri)
        Me.gbFriction.Controls.Add(Me.chbRollFri)
        Me.gbFriction.Controls.Add(Me.txtBrackFri)
        Me.gbFriction.Controls.Add(Me.chbBrackFri)
        Me.gbFriction.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFriction.Location = New System.Drawing.Point(348, 288)
        Me.gbFriction.Name = "gbFriction"
        Me.gbFriction.Size = New System.Drawing.Size(240, 148)
        Me.gbFriction.TabIndex = 14
        Me.gbFriction.TabStop = False
        Me.gbFriction.Text = "Friction Coefficient"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 15)
        Me.Label2.TabIndex = 5112
        Me.Label2.Text = "Note :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 97)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(206, 15)
        Me.Label1.TabIndex = 5012
        Me.Label1.Text = "Default for Friction Coefficient is zero."
        '
        'chbRollFri
        '
        Me.chbRollFri.AutoSize = True
        Me.chbRollFri.Location = New System.Drawing.Point(4, 19)
        Me.chbRollFri.Name = "chbRollFri"
        Me.chbRollFri.Size = New System.Drawing.Size(167, 19)
        Me.chbRollFri.TabIndex = 15
        Me.chbRollFri.Text = "Rolling Friction Coefficient"
        Me.chbRollFri.UseVisualStyleBackColor = True
        '
        'txtBrackFri
        '
        Me.txtBrackFri.Location = New System.Drawing.Point(189, 52)
        Me.txtBrackFri.Name = "txtBrackFri"
        Me.txtBrackFri.Size = New System.Drawing.Size(40, 23)
        Me.txtBrackFri.TabIndex = 18
        Me.txtBrackFri.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chbBrackFri
        '
        Me.chbBrackFri.AutoSize = True
        Me.chbBrackFri.Location = New System.Drawing.Point(4, 55)
        Me.chbBrackFri.Name = "chbBrackFri"
        Me.chbBrackFri.Size = New System.Drawing.Size(176, 19)
        Me.chbBrackFri.TabIndex = 17
        Me.chbBrackFri.Text = "Bracking Friction Coefficient"
        Me.chbBrackFri.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 1
        Me.ToolTip1.ShowAlways = True
        '
        'btnPrevious
        '
        Me.btnPrevious.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrevious.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevious.Image = CType(resources.GetObject("btnPrevious.Image"), System.Drawing.Image)
        Me.btnPrevious.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrevious.Location = New System.Drawing.Point(341, 541)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(75, 30)
        Me.btnPrevious.TabIndex = 19
        Me.btnPrevious.Text = "     Previous"
        Me.btnPrevious.UseVisualStyleBackColor = False
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.SystemColors.Control
        Me.btnNext.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Image = CType(resources.GetObject("btnNext.Image"), System.Drawing.Image)
        Me.btnNext.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNext.Location = New System.Drawing.Point(431, 541)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 30)
        Me.btnNext.TabIndex = 20
        Me.btnNext.Text = "Next"
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'frm07UserPreLoadCase
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(596, 575)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.gbFriction)
        Me.Controls.Add(Me.lblTireLoadU)
        Me.Controls.Add(Me.txtTireLoad)
        Me.Controls.Add(Me.lblTireLoad)
        Me.Controls.Add(Me.gbNote)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.gbAxleSpacing)
        Me.Controls.Add(Me.gbGeoLoadArea)
        Me.Controls.Add(Me.lblTirePressureU)
        Me.Controls.Add(Me.txtTirePressure)
        Me.Controls.Add(Me.lblTirePressure)
        Me.Controls.Add(Me.txtAXLENAME)
        Me.Controls.Add(Me.lblUserID)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm07UserPreLoadCase"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Option B : User-Selected Pre-Defined Axle/Tire Configuration (Uniform Pressure)"
        Me.gbGeoLoadArea.ResumeLayout(False)
        Me.gbGeoLoadArea.PerformLayout()
        CType(Me.pbEllipseEqn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbCircleEqn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbRectCalValueab.ResumeLayout(False)
        Me.gbRectCalValueab.PerformLayout()
        CType(Me.pbGeometry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAxleSpacing.ResumeLayout(False)
        Me.gbAxleSpacing.PerformLayout()
        CType(Me.pbAxleConfig, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbNote.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFriction.ResumeLayout(False)
        Me.gbFriction.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblUserID As System.Windows.Forms.Label
    Friend WithEvents txtAXLENAME As System.Windows.Forms.TextBox
    Friend WithEvents lblTirePressure As System.Windows.Forms.Label
    Friend WithEvents txtTirePressure As System.Windows.Forms.TextBox
    Friend WithEvents lblTirePressureU As System.Windows.Forms.Label
    Friend WithEvents gbGeoLoadArea As System.Windows.Forms.GroupBox
    Friend WithEvents rbCircle As System.Windows.Forms.RadioButton
    Friend WithEvents rbRectangle As System.Windows.Forms.RadioButton
    Friend WithEvents rbEllipse As System.Windows.Forms.RadioButton
    Friend WithEvents pbGeometry As System.Windows.Forms.PictureBox
    Friend WithEvents gbAxleSpacing As System.Windows.Forms.GroupBox
    Friend WithEvents lblS1Units As System.Windows.Forms.Label
    Friend WithEvents lblL2Units As System.Windows.Forms.Label
    Friend WithEvents lblL1Units As System.Windows.Forms.Label
    Friend WithEvents txtS1 As System.Windows.Forms.TextBox
    Friend WithEvents lblS1 As System.Windows.Forms.Label
    Friend WithEvents txtL2 As System.Windows.Forms.TextBox
    Friend WithEvents lblL2 As System.Windows.Forms.Label
    Friend WithEvents txtL1 As System.Windows.Forms.TextBox
    Friend WithEvents lblL1 As System.Windows.Forms.Label
    Friend WithEvents pbAxleConfig As System.Windows.Forms.PictureBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents rtxtNote As System.Windows.Forms.RichTextBox
    Friend WithEvents gbNote As System.Windows.Forms.GroupBox
    Friend WithEvents lblTireLoadU As System.Windows.Forms.Label
    Friend WithEvents txtTireLoad As System.Windows.Forms.TextBox
    Friend WithEvents lblTireLoad As System.Windows.Forms.Label
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents pbCircleEqn As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents pbEllipseEqn As System.Windows.Forms.PictureBox
    Friend WithEvents txtRectAspRatio As System.Windows.Forms.TextBox
    Friend WithEvents lblRectAspRatio As System.Windows.Forms.Label
    Friend WithEvents lblRectCalbUnits As System.Windows.Forms.Label
    Friend WithEvents txtRectCalb As System.Windows.Forms.TextBox
    Friend WithEvents lblRectCalb As System.Windows.Forms.Label
    Friend WithEvents lblRectCalaUnits As System.Windows.Forms.Label
    Friend WithEvents txtRectCala As System.Windows.Forms.TextBox
    Friend WithEvents lblRectCala As System.Windows.Forms.Label
    Friend WithEvents gbRectCalValueab As System.Windows.Forms.GroupBox
    Friend WithEvents lblEllipseCalLU As System.Windows.Forms.Label
    Friend WithEvents lblEllipseCalL As System.Windows.Forms.Label
    Friend WithEvents txtEllipseCalL As System.Windows.Forms.TextBox
    Friend WithEvents lblCircleCalR As System.Windows.Forms.Label
    Friend WithEvents txtCircleCalR As System.Windows.Forms.TextBox
    Friend WithEvents lblCircleCalRU As System.Windows.Forms.Label
    Friend WithEvents gbFriction As System.Windows.Forms.GroupBox
    Friend WithEvents txtRollFri As System.Windows.Forms.TextBox
    Friend WithEvents chbRollFri As System.Windows.Forms.CheckBox
    Friend WithEvents txtBrackFri As System.Windows.Forms.TextBox
    Friend WithEvents chbBrackFri As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
End Class
