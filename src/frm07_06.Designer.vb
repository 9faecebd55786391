<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm07_06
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm07_06))
        Me.lblTireLoad = New System.Windows.Forms.Label
        Me.txtTireLoad = New System.Windows.Forms.TextBox
        Me.lblTire = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblTypeVehicle = New System.Windows.Forms.Label
        Me.txtTypeVehi = New System.Windows.Forms.TextBox
        Me.txtManufact = New System.Windows.Forms.TextBox
        Me.txtTireType = New System.Windows.Forms.TextBox
        Me.gbFric = New System.Windows.Forms.GroupBox
        Me.chbBrakingFric = New System.Windows.Forms.CheckBox
        Me.chbRollFric = New System.Windows.Forms.CheckBox
        Me.txtBreakFric = New System.Windows.Forms.TextBox
        Me.txtRollFric = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.gbGeoLoadArea = New System.Windows.Forms.GroupBox
        Me.pbEllipseEqn = New System.Windows.Forms.PictureBox
        Me.lblCircleCalRU = New System.Windows.Forms.Label
        Me.pbCircleEqn = New System.Windows.Forms.PictureBox
        Me.lblEllipseCalLU = New System.Windows.Forms.Label
        Me.lblEllipseCalL = New System.Windows.Forms.Label
        Me.txtCircleCalR = New System.Windows.Forms.TextBox
        Me.txtEllipseCalL = New System.Windows.Forms.TextBox
        Me.txtRectAspRatio = New System.Windows.Forms.TextBox
        Me.lblRectAspRatio = New System.Windows.Forms.Label
        Me.gbRectCalValueab = New System.Windows.Forms.GroupBox
        Me.txtRectCala = New System.Windows.Forms.TextBox
        Me.lblRectCala = New System.Windows.Forms.Label
        Me.lblRectCalb = New System.Windows.Forms.Label
        Me.lblRectCalbUnits = New System.Windows.Forms.Label
        Me.txtRectCalb = New System.Windows.Forms.TextBox
        Me.lblRectCalaUnits = New System.Windows.Forms.Label
        Me.lblCircleCalR = New System.Windows.Forms.Label
        Me.pbGeometry = New System.Windows.Forms.PictureBox
        Me.rbCircle = New System.Windows.Forms.RadioButton
        Me.rbRectangle = New System.Windows.Forms.RadioButton
        Me.rbEllipse = New System.Windows.Forms.RadioButton
        Me.txtTirePressure = New System.Windows.Forms.TextBox
        Me.lblTirePressureU = New System.Windows.Forms.Label
        Me.lblTirePressure = New System.Windows.Forms.Label
        Me.gbData = New System.Windows.Forms.GroupBox
        Me.lblAxleLoadU = New System.Windows.Forms.Label
        Me.cbbAxleAnalysis = New System.Windows.Forms.ComboBox
        Me.gbPicture = New System.Windows.Forms.GroupBox
        Me.pbSelAxle = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnPrevious = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.gbFric.SuspendLayout()
        Me.gbGeoLoadArea.SuspendLayout()
        CType(Me.pbEllipseEqn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbCircleEqn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbRectCalValueab.SuspendLayout()
        CType(Me.pbGeometry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbData.SuspendLayout()
        Me.gbPicture.SuspendLayout()
        CType(Me.pbSelAxle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTireLoad
        '
        Me.lblTireLoad.AutoSize = True
        Me.lblTireLoad.Location = New System.Drawing.Point(8, 91)
        Me.lblTireLoad.Name = "lblTireLoad"
        Me.lblTireLoad.Size = New System.Drawing.Size(56, 15)
        Me.lblTireLoad.TabIndex = 8131
        Me.lblTireLoad.Text = "Tire Load"
        '
        'txtTireLoad
        '
        Me.txtTireLoad.Location = New System.Drawing.Point(98, 88)
        Me.txtTireLoad.Name = "txtTireLoad"
        Me.txtTireLoad.ReadOnly = True
        Me.txtTireLoad.Size = New System.Drawing.Size(149, 23)
        Me.txtTireLoad.TabIndex = 11131
        Me.txtTireLoad.TabStop = False
        '
        'lblTire
        '
        Me.lblTire.AutoSize = True
        Me.lblTire.Location = New System.Drawing.Point(8, 65)
        Me.lblTire.Name = "lblTire"
        Me.lblTire.Size = New System.Drawing.Size(56, 15)
        Me.lblTire.TabIndex = 2013
        Me.lblTire.Text = "Tire Type"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 15)
        Me.Label1.TabIndex = 1913
        Me.Label1.Text = "Manufacturer"
        '
        'lblTypeVehicle
        '
        Me.lblTypeVehicle.AutoSize = True
        Me.lblTypeVehicle.Location = New System.Drawing.Point(6, 16)
        Me.lblTypeVehicle.Name = "lblTypeVehicle"
        Me.lblTypeVehicle.Size = New System.Drawing.Size(88, 15)
        Me.lblTypeVehicle.TabIndex = 181313
        Me.lblTypeVehicle.Text = "Type of Vehicle"
        '
        'txtTypeVehi
        '
        Me.txtTypeVehi.Location = New System.Drawing.Point(98, 13)
        Me.txtTypeVehi.Name = "txtTypeVehi"
        Me.txtTypeVehi.ReadOnly = True
        Me.txtTypeVehi.Size = New System.Drawing.Size(149, 23)
        Me.txtTypeVehi.TabIndex = 1313
        Me.txtTypeVehi.TabStop = False
        '
        'txtManufact
        '
        Me.txtManufact.Location = New System.Drawing.Point(98, 36)
        Me.txtManufact.Name = "txtManufact"
        Me.txtManufact.ReadOnly = True
        Me.txtManufact.Size = New System.Drawing.Size(149, 23)
        Me.txtManufact.TabIndex = 2213
        Me.txtManufact.TabStop = False
        '
        'txtTireType
        '
        Me.txtTireType.Location = New System.Drawing.Point(98, 62)
        Me.txtTireType.Name = "txtTireType"
        Me.txtTireType.ReadOnly = True
        Me.txtTireType.Size = New System.Drawing.Size(149, 23)
        Me.txtTireType.TabIndex = 23131
        Me.txtTireType.TabStop = False
        '
        'gbFric
        '
        Me.gbFric.Controls.Add(Me.chbBrakingFric)
        Me.gbFric.Controls.Add(Me.chbRollFric)
        Me.gbFric.Controls.Add(Me.txtBreakFric)
        Me.gbFric.Controls.Add(Me.txtRollFric)
        Me.gbFric.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFric.Location = New System.Drawing.Point(10, 199)
        Me.gbFric.Name = "gbFric"
        Me.gbFric.Size = New System.Drawing.Size(281, 78)
        Me.gbFric.TabIndex = 1
        Me.gbFric.TabStop = False
        Me.gbFric.Text = "Friction Coefficient"
        '
        'chbBrakingFric
        '
        Me.chbBrakingFric.AutoSize = True
        Me.chbBrakingFric.Location = New System.Drawing.Point(6, 47)
        Me.chbBrakingFric.Name = "chbBrakingFric"
        Me.chbBrakingFric.Size = New System.Drawing.Size(109, 19)
        Me.chbBrakingFric.TabIndex = 4
        Me.chbBrakingFric.Text = "Braking Friction"
        Me.chbBrakingFric.UseVisualStyleBackColor = True
        '
        'chbRollFric
        '
        Me.chbRollFric.AutoSize = True
        Me.chbRollFric.Location = New System.Drawing.Point(6, 21)
        Me.chbRollFric.Name = "chbRollFric"
        Me.chbRollFric.Size = New System.Drawing.Size(106, 19)
        Me.chbRollFric.TabIndex = 2
        Me.chbRollFric.Text = "Rolling Friction"
        Me.chbRollFric.UseVisualStyleBackColor = True
        '
        'txtBreakFric
        '
        Me.txtBreakFric.Location = New System.Drawing.Point(129, 45)
        Me.txtBreakFric.Name = "txtBreakFric"
        Me.txtBreakFric.Size = New System.Drawing.Size(40, 23)
        Me.txtBreakFric.TabIndex = 5
        '
        'txtRollFric
        '
        Me.txtRollFric.Location = New System.Drawing.Point(129, 19)
        Me.txtRollFric.Name = "txtRollFric"
        Me.txtRollFric.Size = New System.Drawing.Size(40, 23)
        Me.txtRollFric.TabIndex = 3
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(20, 19)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(110, 15)
        Me.Label29.TabIndex = 47133
        Me.Label29.Text = "Axle to be Analyzed"
        '
        'gbGeoLoadArea
        '
        Me.gbGeoLoadArea.Controls.Add(Me.pbEllipseEqn)
        Me.gbGeoLoadArea.Controls.Add(Me.lblCircleCalRU)
        Me.gbGeoLoadArea.Controls.Add(Me.pbCircleEqn)
        Me.gbGeoLoadArea.Controls.Add(Me.lblEllipseCalLU)
        Me.gbGeoLoadArea.Controls.Add(Me.lblEllipseCalL)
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
        Me.gbGeoLoadArea.Location = New System.Drawing.Point(10, 283)
        Me.gbGeoLoadArea.Name = "gbGeoLoadArea"
        Me.gbGeoLoadArea.Size = New System.Drawing.Size(506, 151)
        Me.gbGeoLoadArea.TabIndex = 6
        Me.gbGeoLoadArea.TabStop = False
        Me.gbGeoLoadArea.Text = "Geometry of Loaded Area"
        '
        'pbEllipseEqn
        '
        Me.pbEllipseEqn.Image = CType(resources.GetObject("pbEllipseEqn.Image"), System.Drawing.Image)
        Me.pbEllipseEqn.Location = New System.Drawing.Point(313, 15)
        Me.pbEllipseEqn.Name = "pbEllipseEqn"
        Me.pbEllipseEqn.Size = New System.Drawing.Size(178, 46)
        Me.pbEllipseEqn.TabIndex = 13
        Me.pbEllipseEqn.TabStop = False
        '
        'lblCircleCalRU
        '
        Me.lblCircleCalRU.AutoSize = True
        Me.lblCircleCalRU.Location = New System.Drawing.Point(470, 73)
        Me.lblCircleCalRU.Name = "lblCircleCalRU"
        Me.lblCircleCalRU.Size = New System.Drawing.Size(18, 15)
        Me.lblCircleCalRU.TabIndex = 17
        Me.lblCircleCalRU.Text = "m"
        '
        'pbCircleEqn
        '
        Me.pbCircleEqn.Image = CType(resources.GetObject("pbCircleEqn.Image"), System.Drawing.Image)
        Me.pbCircleEqn.Location = New System.Drawing.Point(304, 19)
        Me.pbCircleEqn.Name = "pbCircleEqn"
        Me.pbCircleEqn.Size = New System.Drawing.Size(129, 46)
        Me.pbCircleEqn.TabIndex = 5
        Me.pbCircleEqn.TabStop = False
        '
        'lblEllipseCalLU
        '
        Me.lblEllipseCalLU.AutoSize = True
        Me.lblEllipseCalLU.Location = New System.Drawing.Point(470, 74)
        Me.lblEllipseCalLU.Name = "lblEllipseCalLU"
        Me.lblEllipseCalLU.Size = New System.Drawing.Size(18, 15)
        Me.lblEllipseCalLU.TabIndex = 16
        Me.lblEllipseCalLU.Text = "m"
        '
        'lblEllipseCalL
        '
        Me.lblEllipseCalL.AutoSize = True
        Me.lblEllipseCalL.Location = New System.Drawing.Point(310, 73)
        Me.lblEllipseCalL.Name = "lblEllipseCalL"
        Me.lblEllipseCalL.Size = New System.Drawing.Size(69, 15)
        Me.lblEllipseCalL.TabIndex = 1423
        Me.lblEllipseCalL.Text = "Caculated L"
        '
        'txtCircleCalR
        '
        Me.txtCircleCalR.Enabled = False
        Me.txtCircleCalR.Location = New System.Drawing.Point(415, 71)
        Me.txtCircleCalR.Name = "txtCircleCalR"
        Me.txtCircleCalR.Size = New System.Drawing.Size(46, 23)
        Me.txtCircleCalR.TabIndex = 10
        '
        'txtEllipseCalL
        '
        Me.txtEllipseCalL.Enabled = False
        Me.txtEllipseCalL.Location = New System.Drawing.Point(415, 70)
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
        Me.lblRectAspRatio.Location = New System.Drawing.Point(305, 29)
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
        Me.gbRectCalValueab.Location = New System.Drawing.Point(304, 70)
        Me.gbRectCalValueab.Name = "gbRectCalValueab"
        Me.gbRectCalValueab.Size = New System.Drawing.Size(180, 75)
        Me.gbRectCalValueab.TabIndex = 13
        Me.gbRectCalValueab.TabStop = False
        Me.gbRectCalValueab.Text = "Calculated a , b"
        '
        'txtRectCala
        '
        Me.txtRectCala.Enabled = False
        Me.txtRectCala.Location = New System.Drawing.Point(55, 21)
        Me.txtRectCala.Name = "txtRectCala"
        Me.txtRectCala.Size = New System.Drawing.Size(46, 23)
        Me.txtRectCala.TabIndex = 14
        '
        'lblRectCala
        '
        Me.lblRectCala.AutoSize = True
        Me.lblRectCala.Location = New System.Drawing.Point(17, 24)
        Me.lblRectCala.Name = "lblRectCala"
        Me.lblRectCala.Size = New System.Drawing.Size(13, 15)
        Me.lblRectCala.TabIndex = 1322
        Me.lblRectCala.Text = "a"
        '
        'lblRectCalb
        '
        Me.lblRectCalb.AutoSize = True
        Me.lblRectCalb.Location = New System.Drawing.Point(17, 51)
        Me.lblRectCalb.Name = "lblRectCalb"
        Me.lblRectCalb.Size = New System.Drawing.Size(14, 15)
        Me.lblRectCalb.TabIndex = 1622
        Me.lblRectCalb.Text = "b"
        '
        'lblRectCalbUnits
        '
        Me.lblRectCalbUnits.AutoSize = True
        Me.lblRectCalbUnits.Location = New System.Drawing.Point(108, 51)
        Me.lblRectCalbUnits.Name = "lblRectCalbUnits"
        Me.lblRectCalbUnits.Size = New System.Drawing.Size(18, 15)
        Me.lblRectCalbUnits.TabIndex = 1822
        Me.lblRectCalbUnits.Text = "m"
        '
        'txtRectCalb
        '
        Me.txtRectCalb.Enabled = False
        Me.txtRectCalb.Location = New System.Drawing.Point(55, 48)
        Me.txtRectCalb.Name = "txtRectCalb"
        Me.txtRectCalb.Size = New System.Drawing.Size(46, 23)
        Me.txtRectCalb.TabIndex = 15
        '
        'lblRectCalaUnits
        '
        Me.lblRectCalaUnits.AutoSize = True
        Me.lblRectCalaUnits.Location = New System.Drawing.Point(107, 24)
        Me.lblRectCalaUnits.Name = "lblRectCalaUnits"
        Me.lblRectCalaUnits.Size = New System.Drawing.Size(18, 15)
        Me.lblRectCalaUnits.TabIndex = 1522
        Me.lblRectCalaUnits.Text = "m"
        '
        'lblCircleCalR
        '
        Me.lblCircleCalR.AutoSize = True
        Me.lblCircleCalR.Location = New System.Drawing.Point(308, 74)
        Me.lblCircleCalR.Name = "lblCircleCalR"
        Me.lblCircleCalR.Size = New System.Drawing.Size(70, 15)
        Me.lblCircleCalR.TabIndex = 17
        Me.lblCircleCalR.Text = "Caculated R"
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
        Me.rbRectangle.Location = New System.Drawing.Point(9, 81)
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
        Me.rbEllipse.Location = New System.Drawing.Point(9, 55)
        Me.rbEllipse.Name = "rbEllipse"
        Me.rbEllipse.Size = New System.Drawing.Size(58, 19)
        Me.rbEllipse.TabIndex = 8
        Me.rbEllipse.TabStop = True
        Me.rbEllipse.Text = "Ellipse"
        Me.rbEllipse.UseVisualStyleBackColor = True
        '
        'txtTirePressure
        '
        Me.txtTirePressure.Location = New System.Drawing.Point(98, 120)
        Me.txtTirePressure.Name = "txtTirePressure"
        Me.txtTirePressure.ReadOnly = True
        Me.txtTirePressure.Size = New System.Drawing.Size(149, 23)
        Me.txtTirePressure.TabIndex = 5113
        Me.txtTirePressure.TabStop = False
        '
        'lblTirePressureU
        '
        Me.lblTirePressureU.AutoSize = True
        Me.lblTirePressureU.Location = New System.Drawing.Point(250, 123)
        Me.lblTirePressureU.Name = "lblTirePressureU"
        Me.lblTirePressureU.Size = New System.Drawing.Size(26, 15)
        Me.lblTirePressureU.TabIndex = 5013
        Me.lblTirePressureU.Text = "kPa"
        '
        'lblTirePressure
        '
        Me.lblTirePressure.AutoSize = True
        Me.lblTirePressure.Location = New System.Drawing.Point(5, 123)
        Me.lblTirePressure.Name = "lblTirePressure"
        Me.lblTirePressure.Size = New System.Drawing.Size(74, 15)
        Me.lblTirePressure.TabIndex = 4813
        Me.lblTirePressure.Text = "Tire Pressure"
        '
        'gbData
        '
        Me.gbData.Controls.Add(Me.txtTirePressure)
        Me.gbData.Controls.Add(Me.lblTirePressureU)
        Me.gbData.Controls.Add(Me.lblAxleLoadU)
        Me.gbData.Controls.Add(Me.lblTypeVehicle)
        Me.gbData.Controls.Add(Me.lblTirePressure)
        Me.gbData.Controls.Add(Me.Label1)
        Me.gbData.Controls.Add(Me.lblTire)
        Me.gbData.Controls.Add(Me.txtTypeVehi)
        Me.gbData.Controls.Add(Me.lblTireLoad)
        Me.gbData.Controls.Add(Me.txtManufact)
        Me.gbData.Controls.Add(Me.txtTireType)
        Me.gbData.Controls.Add(Me.txtTireLoad)
        Me.gbData.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbData.Location = New System.Drawing.Point(10, 43)
        Me.gbData.Name = "gbData"
        Me.gbData.Size = New System.Drawing.Size(281, 150)
        Me.gbData.TabIndex = 5213
        Me.gbData.TabStop = False
        '
        'lblAxleLoadU
        '
        Me.lblAxleLoadU.AutoSize = True
        Me.lblAxleLoadU.Location = New System.Drawing.Point(253, 91)
        Me.lblAxleLoadU.Name = "lblAxleLoadU"
        Me.lblAxleLoadU.Size = New System.Drawing.Size(22, 15)
        Me.lblAxleLoadU.TabIndex = 40131
        Me.lblAxleLoadU.Text = "kN"
        '
        'cbbAxleAnalysis
        '
        Me.cbbAxleAnalysis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbAxleAnalysis.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbbAxleAnalysis.FormattingEnabled = True
        Me.cbbAxleAnalysis.Items.AddRange(New Object() {"Front Axle", "Rear Axle"})
        Me.cbbAxleAnalysis.Location = New System.Drawing.Point(136, 16)
        Me.cbbAxleAnalysis.Name = "cbbAxleAnalysis"
        Me.cbbAxleAnalysis.Size = New System.Drawing.Size(149, 23)
        Me.cbbAxleAnalysis.TabIndex = 0
        '
        'gbPicture
        '
        Me.gbPicture.Controls.Add(Me.pbSelAxle)
        Me.gbPicture.Controls.Add(Me.Label2)
        Me.gbPicture.Location = New System.Drawing.Point(297, 43)
        Me.gbPicture.Name = "gbPicture"
        Me.gbPicture.Size = New System.Drawing.Size(219, 234)
        Me.gbPicture.TabIndex = 58
        Me.gbPicture.TabStop = False
        '
        'pbSelAxle
        '
        Me.pbSelAxle.Image = CType(resources.GetObject("pbSelAxle.Image"), System.Drawing.Image)
        Me.pbSelAxle.Location = New System.Drawing.Point(6, 29)
        Me.pbSelAxle.Name = "pbSelAxle"
        Me.pbSelAxle.Size = New System.Drawing.Size(207, 150)
        Me.pbSelAxle.TabIndex = 20
        Me.pbSelAxle.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(147, 15)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Selected Wheel to Analysis"
        '
        'btnPrevious
        '
        Me.btnPrevious.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrevious.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevious.Image = CType(resources.GetObject("btnPrevious.Image"), System.Drawing.Image)
        Me.btnPrevious.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrevious.Location = New System.Drawing.Point(261, 440)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(75, 30)
        Me.btnPrevious.TabIndex = 17
        Me.btnPrevious.Text = "     Previous"
        Me.btnPrevious.UseVisualStyleBackColor = False
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.SystemColors.Control
        Me.btnNext.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Image = CType(resources.GetObject("btnNext.Image"), System.Drawing.Image)
        Me.btnNext.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNext.Location = New System.Drawing.Point(351, 440)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 30)
        Me.btnNext.TabIndex = 18
        Me.btnNext.Text = "Next"
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(171, 440)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 30)
        Me.btnCancel.TabIndex = 16
        Me.btnCancel.Text = "      Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(441, 440)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 30)
        Me.btnOK.TabIndex = 19
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'frm07_06
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(522, 473)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.gbPicture)
        Me.Controls.Add(Me.gbGeoLoadArea)
        Me.Controls.Add(Me.cbbAxleAnalysis)
        Me.Controls.Add(Me.gbData)
        Me.Controls.Add(Me.gbFric)
        Me.Controls.Add(Me.Label29)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm07_06"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Option E : Special Non-Highway Vehicles"
        Me.gbFric.ResumeLayout(False)
        Me.gbFric.PerformLayout()
        Me.gbGeoLoadArea.ResumeLayout(False)
        Me.gbGeoLoadArea.PerformLayout()
        CType(Me.pbEllipseEqn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbCircleEqn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbRectCalValueab.ResumeLayout(False)
        Me.gbRectCalValueab.PerformLayout()
        CType(Me.pbGeometry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbData.ResumeLayout(False)
        Me.gbData.PerformLayout()
        Me.gbPicture.ResumeLayout(False)
        Me.gbPicture.PerformLayout()
        CType(Me.pbSelAxle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTireLoad As System.Windows.Forms.Label
    Friend WithEvents txtTireLoad As System.Windows.Forms.TextBox
    Friend WithEvents lblTire As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTypeVehicle As System.Windows.Forms.Label
    Friend WithEvents txtTypeVehi As System.Windows.Forms.TextBox
    Friend WithEvents txtManufact As System.Windows.Forms.TextBox
    Friend WithEvents txtTireType As System.Windows.Forms.TextBox
    Friend WithEvents gbFric As System.Windows.Forms.GroupBox
    Friend WithEvents txtRollFric As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtTirePressure As System.Windows.Forms.TextBox
    Friend WithEvents lblTirePressureU As System.Windows.Forms.Label
    Friend WithEvents lblTirePressure As System.Windows.Forms.Label
    Friend WithEvents gbGeoLoadArea As System.Windows.Forms.GroupBox
    Friend WithEvents pbEllipseEqn As System.Windows.Forms.PictureBox
    Friend WithEvents lblCircleCalRU As System.Windows.Forms.Label
    Friend WithEvents pbCircleEqn As System.Windows.Forms.PictureBox
    Friend WithEvents lblEllipseCalLU As System.Windows.Forms.Label
    Friend WithEvents lblEllipseCalL As System.Windows.Forms.Label
    Friend WithEvents txtCircleCalR As System.Windows.Forms.TextBox
    Friend WithEvents txtEllipseCalL As System.Windows.Forms.TextBox
    Friend WithEvents txtRectAspRatio As System.Windows.Forms.TextBox
    Friend WithEvents lblRectAspRatio As System.Windows.Forms.Label
    Friend WithEvents gbRectCalValueab As System.Windows.Forms.GroupBox
    Friend WithEvents txtRectCala As System.Windows.Forms.TextBox
    Friend WithEvents lblRectCala As System.Windows.Forms.Label
    Friend WithEvents lblRectCalb As System.Windows.Forms.Label
    Friend WithEvents lblRectCalbUnits As System.Windows.Forms.Label
    Friend WithEvents txtRectCalb As System.Windows.Forms.TextBox
    Friend WithEvents lblRectCalaUnits As System.Windows.Forms.Label
    Friend WithEvents lblCircleCalR As System.Windows.Forms.Label
    Friend WithEvents pbGeometry As System.Windows.Forms.PictureBox
    Friend WithEvents rbCircle As System.Windows.Forms.RadioButton
    Friend WithEvents rbRectangle As System.Windows.Forms.RadioButton
    Friend WithEvents rbEllipse As System.Windows.Forms.RadioButton
    Friend WithEvents txtBreakFric As System.Windows.Forms.TextBox
    Friend WithEvents gbData As System.Windows.Forms.GroupBox
    Friend WithEvents lblAxleLoadU As System.Windows.Forms.Label
    Friend WithEvents cbbAxleAnalysis As System.Windows.Forms.ComboBox
    Friend WithEvents gbPicture As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pbSelAxle As System.Windows.Forms.PictureBox
    Friend WithEvents chbBrakingFric As System.Windows.Forms.CheckBox
    Friend WithEvents chbRollFric As System.Windows.Forms.CheckBox
End Class
