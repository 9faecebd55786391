Partial Class frm07_05nonhigh
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm07_05nonhigh))
        Me.gbNonHighVehi = New System.Windows.Forms.GroupBox
        Me.btnHelp = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.gbWheelLoad = New System.Windows.Forms.GroupBox
        Me.lblRearAxleLU = New System.Windows.Forms.Label
        Me.lblFrontAxleLU = New System.Windows.Forms.Label
        Me.lblMaxLoadCenter = New System.Windows.Forms.Label
        Me.lblLoadCenterU = New System.Windows.Forms.Label
        Me.lblLoadCenter = New System.Windows.Forms.Label
        Me.txtLoadCenter = New System.Windows.Forms.TextBox
        Me.lblRearLoadEU = New System.Windows.Forms.Label
        Me.lblRearAxleLDP = New System.Windows.Forms.Label
        Me.lblFrontAxleLDP = New System.Windows.Forms.Label
        Me.txtRearAxleLoad = New System.Windows.Forms.TextBox
        Me.txtFrontAxleLoad = New System.Windows.Forms.TextBox
        Me.txtRearAxleLoadPer = New System.Windows.Forms.TextBox
        Me.txtFrontAxleLoadPer = New System.Windows.Forms.TextBox
        Me.lblLoadD = New System.Windows.Forms.Label
        Me.lblLoadDistr = New System.Windows.Forms.Label
        Me.lblPayLoadU = New System.Windows.Forms.Label
        Me.lblFrontLoadEU = New System.Windows.Forms.Label
        Me.lblMaxPayLoad = New System.Windows.Forms.Label
        Me.lblFrontLoadE = New System.Windows.Forms.Label
        Me.lblRearLoadE = New System.Windows.Forms.Label
        Me.lblPayLoad = New System.Windows.Forms.Label
        Me.txtFrontTireELoad = New System.Windows.Forms.TextBox
        Me.txtRearTireELoad = New System.Windows.Forms.TextBox
        Me.txtPayLoad = New System.Windows.Forms.TextBox
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.pbAxle = New System.Windows.Forms.PictureBox
        Me.pbVehicelImage = New System.Windows.Forms.PictureBox
        Me.gbVehicleDim = New System.Windows.Forms.GroupBox
        Me.lblEdgeFtoLCU = New System.Windows.Forms.Label
        Me.lblEdgeFtoLC = New System.Windows.Forms.Label
        Me.txtEdgeFtoLC = New System.Windows.Forms.TextBox
        Me.txtRearAxle = New System.Windows.Forms.TextBox
        Me.txtFrontAxle = New System.Windows.Forms.TextBox
        Me.lblL2U = New System.Windows.Forms.Label
        Me.lblL2 = New System.Windows.Forms.Label
        Me.txtL2 = New System.Windows.Forms.TextBox
        Me.cbbRearWheel = New System.Windows.Forms.ComboBox
        Me.cbbFrontWheel = New System.Windows.Forms.ComboBox
        Me.lblFrontWheel = New System.Windows.Forms.Label
        Me.lblRearWheel = New System.Windows.Forms.Label
        Me.lblL1u = New System.Windows.Forms.Label
        Me.lblL1 = New System.Windows.Forms.Label
        Me.lblS1u = New System.Windows.Forms.Label
        Me.txtS1 = New System.Windows.Forms.TextBox
        Me.txtL1 = New System.Windows.Forms.TextBox
        Me.lblS1 = New System.Windows.Forms.Label
        Me.gbTire = New System.Windows.Forms.GroupBox
        Me.lblTireType = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblLoadAreaU = New System.Windows.Forms.Label
        Me.txtLoadedarea = New System.Windows.Forms.TextBox
        Me.cbbTireType = New System.Windows.Forms.ComboBox
        Me.lblID = New System.Windows.Forms.Label
        Me.lbProductID = New System.Windows.Forms.ListBox
        Me.lblManu = New System.Windows.Forms.Label
        Me.lblTypeVehicle = New System.Windows.Forms.Label
        Me.lbManufact = New System.Windows.Forms.ListBox
        Me.lbTypeVehicle = New System.Windows.Forms.ListBox
        Me.btnPrevious = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.gbNonHighVehi.SuspendLayout()
        Me.gbWheelLoad.SuspendLayout()
        CType(Me.pbAxle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbVehicelImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbVehicleDim.SuspendLayout()
        Me.gbTire.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbNonHighVehi
        '
        Me.gbNonHighVehi.Controls.Add(Me.btnHelp)
        Me.gbNonHighVehi.Controls.Add(Me.Label4)
        Me.gbNonHighVehi.Controls.Add(Me.gbWheelLoad)
        Me.gbNonHighVehi.Controls.Add(Me.TextBox1)
        Me.gbNonHighVehi.Controls.Add(Me.pbAxle)
        Me.gbNonHighVehi.Controls.Add(Me.pbVehicelImage)
        Me.gbNonHighVehi.Controls.Add(Me.gbVehicleDim)
        Me.gbNonHighVehi.Controls.Add(Me.gbTire)
        Me.gbNonHighVehi.Controls.Add(Me.lblID)
        Me.gbNonHighVehi.Controls.Add(Me.lbProductID)
        Me.gbNonHighVehi.Controls.Add(Me.lblManu)
        Me.gbNonHighVehi.Controls.Add(Me.lblTypeVehicle)
        Me.gbNonHighVehi.Controls.Add(Me.lbManufact)
        Me.gbNonHighVehi.Controls.Add(Me.lbTypeVehicle)
        Me.gbNonHighVehi.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbNonHighVehi.Location = New System.Drawing.Point(2, 3)
        Me.gbNonHighVehi.Name = "gbNonHighVehi"
        Me.gbNonHighVehi.Size = New System.Drawing.Size(583, 573)
        Me.gbNonHighVehi.TabIndex = 0
        Me.gbNonHighVehi.TabStop = False
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.White
        Me.btnHelp.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.Image = CType(resources.GetObject("btnHelp.Image"), System.Drawing.Image)
        Me.btnHelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHelp.Location = New System.Drawing.Point(384, 78)
        Me.btnHelp.Margin = New System.Windows.Forms.Padding(0)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(175, 46)
        Me.btnHelp.TabIndex = 5
        Me.btnHelp.Text = "     Click for Table of Vehicle " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Specification"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Enabled = False
        Me.Label4.Location = New System.Drawing.Point(388, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 30)
        Me.Label4.TabIndex = 222222
        Me.Label4.Text = "(For User Defind Case ," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Enter ID here)"
        '
        'gbWheelLoad
        '
        Me.gbWheelLoad.Controls.Add(Me.lblRearAxleLU)
        Me.gbWheelLoad.Controls.Add(Me.lblFrontAxleLU)
        Me.gbWheelLoad.Controls.Add(Me.lblMaxLoadCenter)
        Me.gbWheelLoad.Controls.Add(Me.lblLoadCenterU)
        Me.gbWheelLoad.Controls.Add(Me.lblLoadCenter)
        Me.gbWheelLoad.Controls.Add(Me.txtLoadCenter)
        Me.gbWheelLoad.Controls.Add(Me.lblRearLoadEU)
        Me.gbWheelLoad.Controls.Add(Me.lblRearAxleLDP)
        Me.gbWheelLoad.Controls.Add(Me.lblFrontAxleLDP)
        Me.gbWheelLoad.Controls.Add(Me.txtRearAxleLoad)
        Me.gbWheelLoad.Controls.Add(Me.txtFrontAxleLoad)
        Me.gbWheelLoad.Controls.Add(Me.txtRearAxleLoadPer)
        Me.gbWheelLoad.Controls.Add(Me.txtFrontAxleLoadPer)
        Me.gbWheelLoad.Controls.Add(Me.lblLoadD)
        Me.gbWheelLoad.Controls.Add(Me.lblLoadDistr)
        Me.gbWheelLoad.Controls.Add(Me.lblPayLoadU)
        Me.gbWheelLoad.Controls.Add(Me.lblFrontLoadEU)
        Me.gbWheelLoad.Controls.Add(Me.lblMaxPayLoad)
        Me.gbWheelLoad.Controls.Add(Me.lblFrontLoadE)
        Me.gbWheelLoad.Controls.Add(Me.lblRearLoadE)
        Me.gbWheelLoad.Controls.Add(Me.lblPayLoad)
        Me.gbWheelLoad.Controls.Add(Me.txtFrontTireELoad)
        Me.gbWheelLoad.Controls.Add(Me.txtRearTireELoad)
        Me.gbWheelLoad.Controls.Add(Me.txtPayLoad)
        Me.gbWheelLoad.Controls.Add(Me.ShapeContainer2)
        Me.gbWheelLoad.Location = New System.Drawing.Point(6, 332)
        Me.gbWheelLoad.Name = "gbWheelLoad"
        Me.gbWheelLoad.Size = New System.Drawing.Size(329, 236)
        Me.gbWheelLoad.TabIndex = 18
        Me.gbWheelLoad.TabStop = False
        Me.gbWheelLoad.Text = "Load Distribution"
        '
        'lblRearAxleLU
        '
        Me.lblRearAxleLU.AutoSize = True
        Me.lblRearAxleLU.Location = New System.Drawing.Point(298, 204)
        Me.lblRearAxleLU.Name = "lblRearAxleLU"
        Me.lblRearAxleLU.Size = New System.Drawing.Size(22, 15)
        Me.lblRearAxleLU.TabIndex = 222222
        Me.lblRearAxleLU.Text = "kN"
        '
        'lblFrontAxleLU
        '
        Me.lblFrontAxleLU.AutoSize = True
        Me.lblFrontAxleLU.Location = New System.Drawing.Point(192, 204)
        Me.lblFrontAxleLU.Name = "lblFrontAxleLU"
        Me.lblFrontAxleLU.Size = New System.Drawing.Size(22, 15)
        Me.lblFrontAxleLU.TabIndex = 222222
        Me.lblFrontAxleLU.Text = "kN"
        '
        'lblMaxLoadCenter
        '
        Me.lblMaxLoadCenter.AutoSize = True
        Me.lblMaxLoadCenter.Location = New System.Drawing.Point(12, 160)
        Me.lblMaxLoadCenter.Name = "lblMaxLoadCenter"
        Me.lblMaxLoadCenter.Size = New System.Drawing.Size(74, 15)
        Me.lblMaxLoadCenter.TabIndex = 222222
        Me.lblMaxLoadCenter.Text = "Load Center "
        '
        'lblLoadCenterU
        '
        Me.lblLoadCenterU.AutoSize = True
        Me.lblLoadCenterU.Location = New System.Drawing.Point(281, 137)
        Me.lblLoadCenterU.Name = "lblLoadCenterU"
        Me.lblLoadCenterU.Size = New System.Drawing.Size(18, 15)
        Me.lblLoadCenterU.TabIndex = 222222
        Me.lblLoadCenterU.Text = "m"
        '
        'lblLoadCenter
        '
        Me.lblLoadCenter.AutoSize = True
        Me.lblLoadCenter.Location = New System.Drawing.Point(12, 137)
        Me.lblLoadCenter.Name = "lblLoadCenter"
        Me.lblLoadCenter.Size = New System.Drawing.Size(71, 15)
        Me.lblLoadCenter.TabIndex = 222222
        Me.lblLoadCenter.Text = "Load Center"
        '
        'txtLoadCenter
        '
        Me.txtLoadCenter.Location = New System.Drawing.Point(188, 134)
        Me.txtLoadCenter.Name = "txtLoadCenter"
        Me.txtLoadCenter.Size = New System.Drawing.Size(81, 23)
        Me.txtLoadCenter.TabIndex = 21
        Me.txtLoadCenter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRearLoadEU
        '
        Me.lblRearLoadEU.AutoSize = True
        Me.lblRearLoadEU.Location = New System.Drawing.Point(281, 53)
        Me.lblRearLoadEU.Name = "lblRearLoadEU"
        Me.lblRearLoadEU.Size = New System.Drawing.Size(22, 15)
        Me.lblRearLoadEU.TabIndex = 222222
        Me.lblRearLoadEU.Text = "kN"
        '
        'lblRearAxleLDP
        '
        Me.lblRearAxleLDP.AutoSize = True
        Me.lblRearAxleLDP.Location = New System.Drawing.Point(229, 183)
        Me.lblRearAxleLDP.Name = "lblRearAxleLDP"
        Me.lblRearAxleLDP.Size = New System.Drawing.Size(55, 15)
        Me.lblRearAxleLDP.TabIndex = 222222
        Me.lblRearAxleLDP.Text = "Rear Axle"
        '
        'lblFrontAxleLDP
        '
        Me.lblFrontAxleLDP.AutoSize = True
        Me.lblFrontAxleLDP.Location = New System.Drawing.Point(119, 183)
        Me.lblFrontAxleLDP.Name = "lblFrontAxleLDP"
        Me.lblFrontAxleLDP.Size = New System.Drawing.Size(63, 15)
        Me.lblFrontAxleLDP.TabIndex = 222222
        Me.lblFrontAxleLDP.Text = "Front  Axle"
        '
        'txtRearAxleLoad
        '
        Me.txtRearAxleLoad.Location = New System.Drawing.Point(215, 201)
        Me.txtRearAxleLoad.Name = "txtRearAxleLoad"
        Me.txtRearAxleLoad.ReadOnly = True
        Me.txtRearAxleLoad.Size = New System.Drawing.Size(81, 23)
        Me.txtRearAxleLoad.TabIndex = 26
        Me.txtRearAxleLoad.TabStop = False
        Me.txtRearAxleLoad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFrontAxleLoad
        '
        Me.txtFrontAxleLoad.Location = New System.Drawing.Point(110, 201)
        Me.txtFrontAxleLoad.Name = "txtFrontAxleLoad"
        Me.txtFrontAxleLoad.ReadOnly = True
        Me.txtFrontAxleLoad.Size = New System.Drawing.Size(81, 23)
        Me.txtFrontAxleLoad.TabIndex = 25
        Me.txtFrontAxleLoad.TabStop = False
        Me.txtFrontAxleLoad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRearAxleLoadPer
        '
        Me.txtRearAxleLoadPer.Location = New System.Drawing.Point(582, 170)
        Me.txtRearAxleLoadPer.Name = "txtRearAxleLoadPer"
        Me.txtRearAxleLoadPer.Size = New System.Drawing.Size(79, 23)
        Me.txtRearAxleLoadPer.TabIndex = 24
        Me.txtRearAxleLoadPer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFrontAxleLoadPer
        '
        Me.txtFrontAxleLoadPer.Location = New System.Drawing.Point(477, 170)
        Me.txtFrontAxleLoadPer.Name = "txtFrontAxleLoadPer"
        Me.txtFrontAxleLoadPer.Size = New System.Drawing.Size(81, 23)
        Me.txtFrontAxleLoadPer.TabIndex = 23
        Me.txtFrontAxleLoadPer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLoadD
        '
        Me.lblLoadD.AutoSize = True
        Me.lblLoadD.Location = New System.Drawing.Point(7, 196)
        Me.lblLoadD.Name = "lblLoadD"
        Me.lblLoadD.Size = New System.Drawing.Size(98, 30)
        Me.lblLoadD.TabIndex = 222222
        Me.lblLoadD.Text = "Load Distribution" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "as Load Value "
        '
        'lblLoadDistr
        '
        Me.lblLoadDistr.AutoSize = True
        Me.lblLoadDistr.Location = New System.Drawing.Point(375, 168)
        Me.lblLoadDistr.Name = "lblLoadDistr"
        Me.lblLoadDistr.Size = New System.Drawing.Size(101, 30)
        Me.lblLoadDistr.TabIndex = 222222
        Me.lblLoadDistr.Text = "Load Distribution " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "As Percentage"
        '
        'lblPayLoadU
        '
        Me.lblPayLoadU.AutoSize = True
        Me.lblPayLoadU.Location = New System.Drawing.Point(281, 92)
        Me.lblPayLoadU.Name = "lblPayLoadU"
        Me.lblPayLoadU.Size = New System.Drawing.Size(22, 15)
        Me.lblPayLoadU.TabIndex = 222222
        Me.lblPayLoadU.Text = "kN"
        '
        'lblFrontLoadEU
        '
        Me.lblFrontLoadEU.AutoSize = True
        Me.lblFrontLoadEU.Location = New System.Drawing.Point(281, 22)
        Me.lblFrontLoadEU.Name = "lblFrontLoadEU"
        Me.lblFrontLoadEU.Size = New System.Drawing.Size(22, 15)
        Me.lblFrontLoadEU.TabIndex = 222222
        Me.lblFrontLoadEU.Text = "kN"
        '
        'lblMaxPayLoad
        '
        Me.lblMaxPayLoad.AutoSize = True
        Me.lblMaxPayLoad.Location = New System.Drawing.Point(8, 115)
        Me.lblMaxPayLoad.Name = "lblMaxPayLoad"
        Me.lblMaxPayLoad.Size = New System.Drawing.Size(102, 15)
        Me.lblMaxPayLoad.TabIndex = 222222
        Me.lblMaxPayLoad.Text = "(Max Pay Load is )"
        '
        'lblFrontLoadE
        '
        Me.lblFrontLoadE.AutoSize = True
        Me.lblFrontLoadE.Location = New System.Drawing.Point(8, 22)
        Me.lblFrontLoadE.Name = "lblFrontLoadE"
        Me.lblFrontLoadE.Size = New System.Drawing.Size(172, 15)
        Me.lblFrontLoadE.TabIndex = 222222
        Me.lblFrontLoadE.Text = "Front Tire Load ( When Empty )"
        '
        'lblRearLoadE
        '
        Me.lblRearLoadE.AutoSize = True
        Me.lblRearLoadE.Location = New System.Drawing.Point(8, 53)
        Me.lblRearLoadE.Name = "lblRearLoadE"
        Me.lblRearLoadE.Size = New System.Drawing.Size(170, 15)
        Me.lblRearLoadE.TabIndex = 222222
        Me.lblRearLoadE.Text = "Rear Tire Load  ( When Empty )"
        '
        'lblPayLoad
        '
        Me.lblPayLoad.AutoSize = True
        Me.lblPayLoad.Location = New System.Drawing.Point(8, 92)
        Me.lblPayLoad.Name = "lblPayLoad"
        Me.lblPayLoad.Size = New System.Drawing.Size(55, 15)
        Me.lblPayLoad.TabIndex = 222222
        Me.lblPayLoad.Text = "Pay Load"
        '
        'txtFrontTireELoad
        '
        Me.txtFrontTireELoad.Location = New System.Drawing.Point(189, 19)
        Me.txtFrontTireELoad.Name = "txtFrontTireELoad"
        Me.txtFrontTireELoad.Size = New System.Drawing.Size(80, 23)
        Me.txtFrontTireELoad.TabIndex = 19
        Me.txtFrontTireELoad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRearTireELoad
        '
        Me.txtRearTireELoad.Location = New System.Drawing.Point(189, 50)
        Me.txtRearTireELoad.Name = "txtRearTireELoad"
        Me.txtRearTireELoad.Size = New System.Drawing.Size(80, 23)
        Me.txtRearTireELoad.TabIndex = 20
        Me.txtRearTireELoad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPayLoad
        '
        Me.txtPayLoad.Location = New System.Drawing.Point(189, 89)
        Me.txtPayLoad.Name = "txtPayLoad"
        Me.txtPayLoad.Size = New System.Drawing.Size(80, 23)
        Me.txtPayLoad.TabIndex = 22
        Me.txtPayLoad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(3, 19)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape3, Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer2.Size = New System.Drawing.Size(323, 214)
        Me.ShapeContainer2.TabIndex = 64
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape3
        '
        Me.LineShape3.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = 8
        Me.LineShape3.X2 = 275
        Me.LineShape3.Y1 = 161
        Me.LineShape3.Y2 = 161
        '
        'LineShape2
        '
        Me.LineShape2.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 6
        Me.LineShape2.X2 = 273
        Me.LineShape2.Y1 = 62
        Me.LineShape2.Y2 = 62
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 6
        Me.LineShape1.X2 = 273
        Me.LineShape1.Y1 = 114
        Me.LineShape1.Y2 = 114
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(391, 50)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(130, 23)
        Me.TextBox1.TabIndex = 4
        '
        'pbAxle
        '
        Me.pbAxle.Image = CType(resources.GetObject("pbAxle.Image"), System.Drawing.Image)
        Me.pbAxle.Location = New System.Drawing.Point(342, 287)
        Me.pbAxle.Name = "pbAxle"
        Me.pbAxle.Size = New System.Drawing.Size(227, 175)
        Me.pbAxle.TabIndex = 21
        Me.pbAxle.TabStop = False
        '
        'pbVehicelImage
        '
        Me.pbVehicelImage.Location = New System.Drawing.Point(342, 136)
        Me.pbVehicelImage.Name = "pbVehicelImage"
        Me.pbVehicelImage.Size = New System.Drawing.Size(227, 145)
        Me.pbVehicelImage.TabIndex = 19
        Me.pbVehicelImage.TabStop = False
        '
        'gbVehicleDim
        '
        Me.gbVehicleDim.Controls.Add(Me.lblEdgeFtoLCU)
        Me.gbVehicleDim.Controls.Add(Me.lblEdgeFtoLC)
        Me.gbVehicleDim.Controls.Add(Me.txtEdgeFtoLC)
        Me.gbVehicleDim.Controls.Add(Me.txtRearAxle)
        Me.gbVehicleDim.Controls.Add(Me.txtFrontAxle)
        Me.gbVehicleDim.Controls.Add(Me.lblL2U)
        Me.gbVehicleDim.Controls.Add(Me.lblL2)
        Me.gbVehicleDim.Controls.Add(Me.txtL2)
        Me.gbVehicleDim.Controls.Add(Me.cbbRearWheel)
        Me.gbVehicleDim.Controls.Add(Me.cbbFrontWheel)
        Me.gbVehicleDim.Controls.Add(Me.lblFrontWheel)
        Me.gbVehicleDim.Controls.Add(Me.lblRearWheel)
        Me.gbVehicleDim.Controls.Add(Me.lblL1u)
        Me.gbVehicleDim.Controls.Add(Me.lblL1)
        Me.gbVehicleDim.Controls.Add(Me.lblS1u)
        Me.gbVehicleDim.Controls.Add(Me.txtS1)
        Me.gbVehicleDim.Controls.Add(Me.txtL1)
        Me.gbVehicleDim.Controls.Add(Me.lblS1)
        Me.gbVehicleDim.Location = New System.Drawing.Point(6, 123)
        Me.gbVehicleDim.Name = "gbVehicleDim"
        Me.gbVehicleDim.Size = New System.Drawing.Size(329, 114)
        Me.gbVehicleDim.TabIndex = 6
        Me.gbVehicleDim.TabStop = False
        Me.gbVehicleDim.Text = "Vehicle Configuration"
        '
        'lblEdgeFtoLCU
        '
        Me.lblEdgeFtoLCU.AutoSize = True
        Me.lblEdgeFtoLCU.Location = New System.Drawing.Point(278, 85)
        Me.lblEdgeFtoLCU.Name = "lblEdgeFtoLCU"
        Me.lblEdgeFtoLCU.Size = New System.Drawing.Size(18, 15)
        Me.lblEdgeFtoLCU.TabIndex = 222222
        Me.lblEdgeFtoLCU.Text = "m"
        '
        'lblEdgeFtoLC
        '
        Me.lblEdgeFtoLC.AutoSize = True
        Me.lblEdgeFtoLC.Location = New System.Drawing.Point(208, 85)
        Me.lblEdgeFtoLC.Name = "lblEdgeFtoLC"
        Me.lblEdgeFtoLC.Size = New System.Drawing.Size(21, 15)
        Me.lblEdgeFtoLC.TabIndex = 222222
        Me.lblEdgeFtoLC.Text = "LC"
        '
        'txtEdgeFtoLC
        '
        Me.txtEdgeFtoLC.Location = New System.Drawing.Point(232, 82)
        Me.txtEdgeFtoLC.Name = "txtEdgeFtoLC"
        Me.txtEdgeFtoLC.ReadOnly = True
        Me.txtEdgeFtoLC.Size = New System.Drawing.Size(41, 23)
        Me.txtEdgeFtoLC.TabIndex = 14
        Me.txtEdgeFtoLC.TabStop = False
        '
        'txtRearAxle
        '
        Me.txtRearAxle.Location = New System.Drawing.Point(100, 50)
        Me.txtRearAxle.Name = "txtRearAxle"
        Me.txtRearAxle.ReadOnly = True
        Me.txtRearAxle.Size = New System.Drawing.Size(196, 23)
        Me.txtRearAxle.TabIndex = 10
        Me.txtRearAxle.TabStop = False
        '
        'txtFrontAxle
        '
        Me.txtFrontAxle.Location = New System.Drawing.Point(100, 21)
        Me.txtFrontAxle.Name = "txtFrontAxle"
        Me.txtFrontAxle.ReadOnly = True
        Me.txtFrontAxle.Size = New System.Drawing.Size(197, 23)
        Me.txtFrontAxle.TabIndex = 9
        Me.txtFrontAxle.TabStop = False
        '
        'lblL2U
        '
        Me.lblL2U.AutoSize = True
        Me.lblL2U.Location = New System.Drawing.Point(182, 86)
        Me.lblL2U.Name = "lblL2U"
        Me.lblL2U.Size = New System.Drawing.Size(18, 15)
        Me.lblL2U.TabIndex = 222222
        Me.lblL2U.Text = "m"
        '
        'lblL2
        '
        Me.lblL2.AutoSize = True
        Me.lblL2.Location = New System.Drawing.Point(110, 86)
        Me.lblL2.Name = "lblL2"
        Me.lblL2.Size = New System.Drawing.Size(19, 15)
        Me.lblL2.TabIndex = 222222
        Me.lblL2.Text = "L2"
        '
        'txtL2
        '
        Me.txtL2.Location = New System.Drawing.Point(135, 83)
        Me.txtL2.Name = "txtL2"
        Me.txtL2.ReadOnly = True
        Me.txtL2.Size = New System.Drawing.Size(41, 23)
        Me.txtL2.TabIndex = 12
        Me.txtL2.TabStop = False
        Me.txtL2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbbRearWheel
        '
        Me.cbbRearWheel.FormattingEnabled = True
        Me.cbbRearWheel.Items.AddRange(New Object() {"Single", "Dual", "WideBase"})
        Me.cbbRearWheel.Location = New System.Drawing.Point(346, 19)
        Me.cbbRearWheel.Name = "cbbRearWheel"
        Me.cbbRearWheel.Size = New System.Drawing.Size(162, 23)
        Me.cbbRearWheel.TabIndex = 8
        '
        'cbbFrontWheel
        '
        Me.cbbFrontWheel.FormattingEnabled = True
        Me.cbbFrontWheel.Items.AddRange(New Object() {"Single"})
        Me.cbbFrontWheel.Location = New System.Drawing.Point(346, 51)
        Me.cbbFrontWheel.Name = "cbbFrontWheel"
        Me.cbbFrontWheel.Size = New System.Drawing.Size(162, 23)
        Me.cbbFrontWheel.TabIndex = 7
        '
        'lblFrontWheel
        '
        Me.lblFrontWheel.AutoSize = True
        Me.lblFrontWheel.Location = New System.Drawing.Point(8, 24)
        Me.lblFrontWheel.Name = "lblFrontWheel"
        Me.lblFrontWheel.Size = New System.Drawing.Size(60, 15)
        Me.lblFrontWheel.TabIndex = 222222
        Me.lblFrontWheel.Text = "Front Axle"
        '
        'lblRearWheel
        '
        Me.lblRearWheel.AutoSize = True
        Me.lblRearWheel.Location = New System.Drawing.Point(8, 54)
        Me.lblRearWheel.Name = "lblRearWheel"
        Me.lblRearWheel.Size = New System.Drawing.Size(55, 15)
        Me.lblRearWheel.TabIndex = 222222
        Me.lblRearWheel.Text = "Rear Axle"
        '
        'lblL1u
        '
        Me.lblL1u.AutoSize = True
        Me.lblL1u.Location = New System.Drawing.Point(80, 86)
        Me.lblL1u.Name = "lblL1u"
        Me.lblL1u.Size = New System.Drawing.Size(18, 15)
        Me.lblL1u.TabIndex = 222222
        Me.lblL1u.Text = "m"
        '
        'lblL1
        '
        Me.lblL1.AutoSize = True
        Me.lblL1.Location = New System.Drawing.Point(8, 86)
        Me.lblL1.Name = "lblL1"
        Me.lblL1.Size = New System.Drawing.Size(19, 15)
        Me.lblL1.TabIndex = 222222
        Me.lblL1.Text = "L1"
        '
        'lblS1u
        '
        Me.lblS1u.AutoSize = True
        Me.lblS1u.Location = New System.Drawing.Point(185, 86)
        Me.lblS1u.Name = "lblS1u"
        Me.lblS1u.Size = New System.Drawing.Size(18, 15)
        Me.lblS1u.TabIndex = 222222
        Me.lblS1u.Text = "m"
        '
        'txtS1
        '
        Me.txtS1.Location = New System.Drawing.Point(135, 83)
        Me.txtS1.Name = "txtS1"
        Me.txtS1.ReadOnly = True
        Me.txtS1.Size = New System.Drawing.Size(41, 23)
        Me.txtS1.TabIndex = 13
        Me.txtS1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtL1
        '
        Me.txtL1.Location = New System.Drawing.Point(33, 83)
        Me.txtL1.Name = "txtL1"
        Me.txtL1.ReadOnly = True
        Me.txtL1.Size = New System.Drawing.Size(41, 23)
        Me.txtL1.TabIndex = 11
        Me.txtL1.TabStop = False
        Me.txtL1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblS1
        '
        Me.lblS1.AutoSize = True
        Me.lblS1.Location = New System.Drawing.Point(110, 86)
        Me.lblS1.Name = "lblS1"
        Me.lblS1.Size = New System.Drawing.Size(19, 15)
        Me.lblS1.TabIndex = 222222
        Me.lblS1.Text = "S1"
        '
        'gbTire
        '
        Me.gbTire.Controls.Add(Me.lblTireType)
        Me.gbTire.Controls.Add(Me.Label9)
        Me.gbTire.Controls.Add(Me.lblLoadAreaU)
        Me.gbTire.Controls.Add(Me.txtLoadedarea)
        Me.gbTire.Controls.Add(Me.cbbTireType)
        Me.gbTire.Location = New System.Drawing.Point(6, 243)
        Me.gbTire.Name = "gbTire"
        Me.gbTire.Size = New System.Drawing.Size(329, 83)
        Me.gbTire.TabIndex = 15
        Me.gbTire.TabStop = False
        Me.gbTire.Text = "Tire data"
        '
        'lblTireType
        '
        Me.lblTireType.AutoSize = True
        Me.lblTireType.Location = New System.Drawing.Point(8, 23)
        Me.lblTireType.Name = "lblTireType"
        Me.lblTireType.Size = New System.Drawing.Size(56, 15)
        Me.lblTireType.TabIndex = 222222
        Me.lblTireType.Text = "Tire Type"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(73, 15)
        Me.Label9.TabIndex = 222222
        Me.Label9.Text = "Loaded Area"
        '
        'lblLoadAreaU
        '
        Me.lblLoadAreaU.AutoSize = True
        Me.lblLoadAreaU.Location = New System.Drawing.Point(168, 54)
        Me.lblLoadAreaU.Name = "lblLoadAreaU"
        Me.lblLoadAreaU.Size = New System.Drawing.Size(33, 15)
        Me.lblLoadAreaU.TabIndex = 222222
        Me.lblLoadAreaU.Text = "sq.m"
        '
        'txtLoadedarea
        '
        Me.txtLoadedarea.Location = New System.Drawing.Point(100, 51)
        Me.txtLoadedarea.Name = "txtLoadedarea"
        Me.txtLoadedarea.Size = New System.Drawing.Size(62, 23)
        Me.txtLoadedarea.TabIndex = 17
        Me.txtLoadedarea.Text = "0.6226"
        Me.txtLoadedarea.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbbTireType
        '
        Me.cbbTireType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbTireType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbbTireType.FormattingEnabled = True
        Me.cbbTireType.Location = New System.Drawing.Point(100, 15)
        Me.cbbTireType.Name = "cbbTireType"
        Me.cbbTireType.Size = New System.Drawing.Size(169, 23)
        Me.cbbTireType.TabIndex = 16
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.Location = New System.Drawing.Point(246, 19)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(63, 15)
        Me.lblID.TabIndex = 222222
        Me.lblID.Text = "Product ID"
        '
        'lbProductID
        '
        Me.lbProductID.FormattingEnabled = True
        Me.lbProductID.ItemHeight = 15
        Me.lbProductID.Items.AddRange(New Object() {"BELAZ-7513 Series", "BELAZ-7530 Series", "BELAZ-7540 Series", "BELAZ-7547 Series", "BELAZ-7555 Series", ""})
        Me.lbProductID.Location = New System.Drawing.Point(249, 35)
        Me.lbProductID.Name = "lbProductID"
        Me.lbProductID.Size = New System.Drawing.Size(124, 79)
        Me.lbProductID.TabIndex = 3
        '
        'lblManu
        '
        Me.lblManu.AutoSize = True
        Me.lblManu.Location = New System.Drawing.Point(113, 19)
        Me.lblManu.Name = "lblManu"
        Me.lblManu.Size = New System.Drawing.Size(79, 15)
        Me.lblManu.TabIndex = 222222
        Me.lblManu.Text = "Manufacturer"
        '
        'lblTypeVehicle
        '
        Me.lblTypeVehicle.AutoSize = True
        Me.lblTypeVehicle.Location = New System.Drawing.Point(6, 19)
        Me.lblTypeVehicle.Name = "lblTypeVehicle"
        Me.lblTypeVehicle.Size = New System.Drawing.Size(74, 15)
        Me.lblTypeVehicle.TabIndex = 222222
        Me.lblTypeVehicle.Text = "Vehicle Type"
        '
        'lbManufact
        '
        Me.lbManufact.FormattingEnabled = True
        Me.lbManufact.ItemHeight = 15
        Me.lbManufact.Items.AddRange(New Object() {"BELAZ", "Caterpilla", "Komatsu", "Terex", "User Defined"})
        Me.lbManufact.Location = New System.Drawing.Point(116, 35)
        Me.lbManufact.Name = "lbManufact"
        Me.lbManufact.Size = New System.Drawing.Size(120, 79)
        Me.lbManufact.TabIndex = 2
        '
        'lbTypeVehicle
        '
        Me.lbTypeVehicle.FormattingEnabled = True
        Me.lbTypeVehicle.ItemHeight = 15
        Me.lbTypeVehicle.Items.AddRange(New Object() {"End Dump Truck", "Fork Lift"})
        Me.lbTypeVehicle.Location = New System.Drawing.Point(6, 35)
        Me.lbTypeVehicle.Name = "lbTypeVehicle"
        Me.lbTypeVehicle.Size = New System.Drawing.Size(102, 79)
        Me.lbTypeVehicle.TabIndex = 1
        '
        'btnPrevious
        '
        Me.btnPrevious.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrevious.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevious.Image = CType(resources.GetObject("btnPrevious.Image"), System.Drawing.Image)
        Me.btnPrevious.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrevious.Location = New System.Drawing.Point(330, 582)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(75, 30)
        Me.btnPrevious.TabIndex = 28
        Me.btnPrevious.Text = "     Previous"
        Me.btnPrevious.UseVisualStyleBackColor = False
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.SystemColors.Control
        Me.btnNext.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Image = CType(resources.GetObject("btnNext.Image"), System.Drawing.Image)
        Me.btnNext.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNext.Location = New System.Drawing.Point(420, 582)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 30)
        Me.btnNext.TabIndex = 29
        Me.btnNext.Text = "Next"
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(240, 582)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 30)
        Me.btnCancel.TabIndex = 27
        Me.btnCancel.Text = "      Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(510, 582)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 30)
        Me.btnOK.TabIndex = 30
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'frm07_05nonhigh
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(588, 616)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.gbNonHighVehi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm07_05nonhigh"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Option E : Special Non-Highway Vehicles"
        Me.gbNonHighVehi.ResumeLayout(False)
        Me.gbNonHighVehi.PerformLayout()
        Me.gbWheelLoad.ResumeLayout(False)
        Me.gbWheelLoad.PerformLayout()
        CType(Me.pbAxle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbVehicelImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbVehicleDim.ResumeLayout(False)
        Me.gbVehicleDim.PerformLayout()
        Me.gbTire.ResumeLayout(False)
        Me.gbTire.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
