Partial Class frm10AspMat
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'lblVMatWMVPVbeffU
        '
        Me.lblVMatWMVPVbeffU.Name = "lblVMatWMVPVbeffU"
        Me.lblVMatWMVPVbeffU.Size = New System.Drawing.Size(17, 15)
        Me.lblVMatWMVPVbeffU.TabIndex = 1123
        Me.lblVMatWMVPVbeffU.Text = "%"
        '
        'txtVMatWMVPVbeff
        '
        Me.txtVMatWMVPVbeff.Location = New System.Drawing.Point(152, 22)
        Me.txtVMatWMVPVbeff.Name = "txtVMatWMVPVbeff"
        Me.txtVMatWMVPVbeff.Size = New System.Drawing.Size(52, 23)
        Me.txtVMatWMVPVbeff.TabIndex = 17
        '
        'lblVMatWMVPVbeff
        '
        Me.lblVMatWMVPVbeff.AutoSize = True
        Me.lblVMatWMVPVbeff.Location = New System.Drawing.Point(6, 25)
        Me.lblVMatWMVPVbeff.Name = "lblVMatWMVPVbeff"
        Me.lblVMatWMVPVbeff.Size = New System.Drawing.Size(128, 15)
        Me.lblVMatWMVPVbeff.TabIndex = 1023
        Me.lblVMatWMVPVbeff.Text = "Effective Binder Content"
        '
        'txtVMatWMVPVa
        '
        Me.txtVMatWMVPVa.Location = New System.Drawing.Point(152, 56)
        Me.txtVMatWMVPVa.Name = "txtVMatWMVPVa"
        Me.txtVMatWMVPVa.Size = New System.Drawing.Size(52, 23)
        Me.txtVMatWMVPVa.TabIndex = 18
        '
        'lblVMatWMVPVa
        '
        Me.lblVMatWMVPVa.AutoSize = True
        Me.lblVMatWMVPVa.Location = New System.Drawing.Point(6, 59)
        Me.lblVMatWMVPVa.Name = "lblVMatWMVPVa"
        Me.lblVMatWMVPVa.Size = New System.Drawing.Size(53, 15)
        Me.lblVMatWMVPVa.TabIndex = 1033
        Me.lblVMatWMVPVa.Text = "Air Voids"
        '
        'txtVMatWMVPUw
        '
        Me.txtVMatWMVPUw.Location = New System.Drawing.Point(152, 91)
        Me.txtVMatWMVPUw.Name = "txtVMatWMVPUw"
        Me.txtVMatWMVPUw.Size = New System.Drawing.Size(52, 23)
        Me.txtVMatWMVPUw.TabIndex = 19
        '
        'lblVMatWMVPUw
        '
        Me.lblVMatWMVPUw.AutoSize = True
        Me.lblVMatWMVPUw.Location = New System.Drawing.Point(6, 94)
        Me.lblVMatWMVPUw.Name = "lblVMatWMVPUw"
        Me.lblVMatWMVPUw.Size = New System.Drawing.Size(70, 15)
        Me.lblVMatWMVPUw.TabIndex = 1043
        Me.lblVMatWMVPUw.Text = "Unit Weight"
        '
        'gbVMatWMAggGrad
        '
        Me.gbVMatWMAggGrad.Controls.Add(Me.txtVMatWMAG200)
        Me.gbVMatWMAggGrad.Controls.Add(Me.lblVMatWMAG200)
        Me.gbVMatWMAggGrad.Controls.Add(Me.txtVMatWMAG4)
        Me.gbVMatWMAggGrad.Controls.Add(Me.lblVMatWMAG4)
        Me.gbVMatWMAggGrad.Controls.Add(Me.txtVMatWMAG38)
        Me.gbVMatWMAggGrad.Controls.Add(Me.lblVMatWMAG38)
        Me.gbVMatWMAggGrad.Controls.Add(Me.txtVMatWMAG34)
        Me.gbVMatWMAggGrad.Controls.Add(Me.lblVMatWMAG34)
        Me.gbVMatWMAggGrad.Location = New System.Drawing.Point(10, 21)
        Me.gbVMatWMAggGrad.Name = "gbVMatWMAggGrad"
        Me.gbVMatWMAggGrad.Size = New System.Drawing.Size(310, 130)
        Me.gbVMatWMAggGrad.TabIndex = 11
        Me.gbVMatWMAggGrad.TabStop = False
        Me.gbVMatWMAggGrad.Text = "Aggregate Gradation"
        '
        'lblVMatWMAG34
        '
        Me.lblVMatWMAG34.AutoSize = True
        Me.lblVMatWMAG34.Location = New System.Drawing.Point(6, 25)
        Me.lblVMatWMAG34.Name = "lblVMatWMAG34"
        Me.lblVMatWMAG34.Size = New System.Drawing.Size(207, 15)
        Me.lblVMatWMAG34.TabIndex = 1053
        Me.lblVMatWMAG34.Text = "Cumulative % Retained on 3/4 in Sieve"
        '
        'txtVMatWMAG34
        '
        Me.txtVMatWMAG34.Location = New System.Drawing.Point(240, 22)
        Me.txtVMatWMAG34.Name = "txtVMatWMAG34"
        Me.txtVMatWMAG34.Size = New System.Drawing.Size(52, 23)
        Me.txtVMatWMAG34.TabIndex = 12
        '
        'lblVMatWMAG38
        '
        Me.lblVMatWMAG38.AutoSize = True
        Me.lblVMatWMAG38.Location = New System.Drawing.Point(6, 52)
        Me.lblVMatWMAG38.Name = "lblVMatWMAG38"
        Me.lblVMatWMAG38.Size = New System.Drawing.Size(207, 15)
        Me.lblVMatWMAG38.TabIndex = 1063
        Me.lblVMatWMAG38.Text = "Cumulative % Retained on 3/8 in Sieve"
        '
        'txtVMatWMAG38
        '
        Me.txtVMatWMAG38.Location = New System.Drawing.Point(240, 49)
        Me.txtVMatWMAG38.Name = "txtVMatWMAG38"
        Me.txtVMatWMAG38.Size = New System.Drawing.Size(52, 23)
        Me.txtVMatWMAG38.TabIndex = 13
        '
        'lblVMatWMAG4
        '
        Me.lblVMatWMAG4.AutoSize = True
        Me.lblVMatWMAG4.Location = New System.Drawing.Point(6, 79)
        Me.lblVMatWMAG4.Name = "lblVMatWMAG4"
        Me.lblVMatWMAG4.Size = New System.Drawing.Size(209, 15)
        Me.lblVMatWMAG4.TabIndex = 1073
        Me.lblVMatWMAG4.Text = "Cumulative % Retained on No. 4 Sieve"
        '
        'txtVMatWMAG4
        '
        Me.txtVMatWMAG4.Location = New System.Drawing.Point(240, 76)
        Me.txtVMatWMAG4.Name = "txtVMatWMAG4"
        Me.txtVMatWMAG4.Size = New System.Drawing.Size(52, 23)
        Me.txtVMatWMAG4.TabIndex = 14
        '
        'lblVMatWMAG200
        '
        Me.lblVMatWMAG200.AutoSize = True
        Me.lblVMatWMAG200.Location = New System.Drawing.Point(6, 106)
        Me.lblVMatWMAG200.Name = "lblVMatWMAG200"
        Me.lblVMatWMAG200.Size = New System.Drawing.Size(160, 15)
        Me.lblVMatWMAG200.TabIndex = 1083
        Me.lblVMatWMAG200.Text = "% Passing No. 200 Sieve"
        '
        'txtVMatWMAG200
        '
        Me.txtVMatWMAG200.Location = New System.Drawing.Point(240, 103)
        Me.txtVMatWMAG200.Name = "txtVMatWMAG200"
        Me.txtVMatWMAG200.Size = New System.Drawing.Size(52, 23)
        Me.txtVMatWMAG200.TabIndex = 15
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.Label28)
        Me.TabPage10.Controls.Add(Me.rtxtVMatWMNote)
        Me.TabPage10.Controls.Add(Me.zchtVMatWML11AVTS)
        Me.TabPage10.Controls.Add(Me.gbVmatWMAsBPILevel)
        Me.TabPage10.Controls.Add(Me.gbVMatWMAsBPType)
        Me.TabPage10.Controls.Add(Me.gbVMatWMAsBPSuperBTD)
        Me.TabPage10.Controls.Add(Me.gbVMatWMAsBPCTestD)
        Me.TabPage10.Controls.Add(Me.gbVMatWMAsBPSuperG)
        Me.TabPage10.Controls.Add(Me.gbVMatWMAsBPACG)
        Me.TabPage10.Controls.Add(Me.gbVMatWMAsBPPenG)
        Me.TabPage10.Controls.Add(Me.gbVMatWMAsBPAVTS)
        Me.TabPage10.Location = New System.Drawing.Point(4, 24)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(782, 462)
        Me.TabPage10.TabIndex = 1
        Me.TabPage10.Text = "Asphalt Binder Properties"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(400, 29)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(39, 15)
        Me.Label28.TabIndex = 1151
        Me.Label28.Text = "Note :"
        '
        'rtxtVMatWMNote
        '
        Me.rtxtVMatWMNote.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtVMatWMNote.Location = New System.Drawing.Point(400, 45)
        Me.rtxtVMatWMNote.Name = "rtxtVMatWMNote"
        Me.rtxtVMatWMNote.ReadOnly = True
        Me.rtxtVMatWMNote.Size = New System.Drawing.Size(372, 36)
        Me.rtxtVMatWMNote.TabIndex = 8913
        Me.rtxtVMatWMNote.TabStop = False
        Me.rtxtVMatWMNote.Text = ""
        '
        'zchtVMatWML11AVTS
        '
        Me.zchtVMatWML11AVTS.Location = New System.Drawing.Point(400, 94)
        Me.zchtVMatWML11AVTS.Name = "zchtVMatWML11AVTS"
        Me.zchtVMatWML11AVTS.ScrollGrace = 0
        Me.zchtVMatWML11AVTS.ScrollMaxX = 0
        Me.zchtVMatWML11AVTS.ScrollMaxY = 0
        Me.zchtVMatWML11AVTS.ScrollMaxY2 = 0
        Me.zchtVMatWML11AVTS.ScrollMinX = 0
        Me.zchtVMatWML11AVTS.ScrollMinY = 0
        Me.zchtVMatWML11AVTS.ScrollMinY2 = 0
        Me.zchtVMatWML11AVTS.Size = New System.Drawing.Size(372, 300)
        Me.zchtVMatWML11AVTS.TabIndex = 1134
        Me.zchtVMatWML11AVTS.TabStop = False
        '
        'gbVmatWMAsBPILevel
        '
        Me.gbVmatWMAsBPILevel.Controls.Add(Me.cbbVMatWMAsBPILevel)
        Me.gbVmatWMAsBPILevel.Controls.Add(Me.lblVMatWMAsBPILevel)
        Me.gbVmatWMAsBPILevel.Location = New System.Drawing.Point(11, 24)
        Me.gbVmatWMAsBPILevel.Name = "gbVmatWMAsBPILevel"
        Me.gbVmatWMAsBPILevel.Size = New System.Drawing.Size(141, 51)
        Me.gbVmatWMAsBPILevel.TabIndex = 34
        Me.gbVmatWMAsBPILevel.TabStop = False
        '
        'cbbVMatWMAsBPILevel
        '
        Me.cbbVMatWMAsBPILevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbVMatWMAsBPILevel.FormattingEnabled = True
        Me.cbbVMatWMAsBPILevel.Items.AddRange(New Object() {"1", "2"})
        Me.cbbVMatWMAsBPILevel.Location = New System.Drawing.Point(91, 19)
        Me.cbbVMatWMAsBPILevel.Name = "cbbVMatWMAsBPILevel"
        Me.cbbVMatWMAsBPILevel.Size = New System.Drawing.Size(45, 23)
        Me.cbbVMatWMAsBPILevel.TabIndex = 35
        '
        'lblVMatWMAsBPILevel
        '
        Me.lblVMatWMAsBPILevel.AutoSize = True
        Me.lblVMatWMAsBPILevel.Location = New System.Drawing.Point(7, 21)
        Me.lblVMatWMAsBPILevel.Name = "lblVMatWMAsBPILevel"
        Me.lblVMatWMAsBPILevel.Size = New System.Drawing.Size(65, 15)
        Me.lblVMatWMAsBPILevel.TabIndex = 0
        Me.lblVMatWMAsBPILevel.Text = "Input Level"
        '
        'gbVMatWMAsBPType
        '
        Me.gbVMatWMAsBPType.Controls.Add(Me.rbVMatWMAsBPSuperBG)
        Me.gbVMatWMAsBPType.Controls.Add(Me.rbVMatWMAsBPConvBT)
        Me.gbVMatWMAsBPType.Controls.Add(Me.rbVMatWMAsBPPenG)
        Me.gbVMatWMAsBPType.Controls.Add(Me.rbVMatWMAsBPACG)
        Me.gbVMatWMAsBPType.Controls.Add(Me.rbVMatWMAsBPSuperBT)
        Me.gbVMatWMAsBPType.Location = New System.Drawing.Point(161, 23)
        Me.gbVMatWMAsBPType.Name = "gbVMatWMAsBPType"
        Me.gbVMatWMAsBPType.Size = New System.Drawing.Size(230, 92)
        Me.gbVMatWMAsBPType.TabIndex = 36
        Me.gbVMatWMAsBPType.TabStop = False
        Me.gbVMatWMAsBPType.Text = "Binder Properties"
        '
        'rbVMatWMAsBPSuperBG
        '
        Me.rbVMatWMAsBPSuperBG.AutoSize = True
        Me.rbVMatWMAsBPSuperBG.Location = New System.Drawing.Point(11, 21)
        Me.rbVMatWMAsBPSuperBG.Name = "rbVMatWMAsBPSuperBG"
        Me.rbVMatWMAsBPSuperBG.Size = New System.Drawing.Size(151, 19)
        Me.rbVMatWMAsBPSuperBG.TabIndex = 39
        Me.rbVMatWMAsBPSuperBG.TabStop = True
        Me.rbVMatWMAsBPSuperBG.Text = "Superpave Binder Grade"
        Me.rbVMatWMAsBPSuperBG.UseVisualStyleBackColor = True
        '
        'rbVMatWMAsBPConvBT
        '
        Me.rbVMatWMAsBPConvBT.AutoSize = True
        Me.rbVMatWMAsBPConvBT.Location = New System.Drawing.Point(11, 44)
        Me.rbVMatWMAsBPConvBT.Name = "rbVMatWMAsBPConvBT"
        Me.rbVMatWMAsBPConvBT.Size = New System.Drawing.Size(185, 19)
        Me.rbVMatWMAsBPConvBT.TabIndex = 38
        Me.rbVMatWMAsBPConvBT.TabStop = True
        Me.rbVMatWMAsBPConvBT.Text = "Conventional Binder Test Data"
        Me.rbVMatWMAsBPConvBT.UseVisualStyleBackColor = True
        '
        'rbVMatWMAsBPPenG
        '
        Me.rbVMatWMAsBPPenG.AutoSize = True
        Me.rbVMatWMAsBPPenG.Location = New System.Drawing.Point(11, 67)
        Me.rbVMatWMAsBPPenG.Name = "rbVMatWMAsBPPenG"
        Me.rbVMatWMAsBPPenG.Size = New System.Drawing.Size(194, 19)
        Me.rbVMatWMAsBPPenG.TabIndex = 41
        Me.rbVMatWMAsBPPenG.TabStop = True
        Me.rbVMatWMAsBPPenG.Text = "Conventional Penetration Grade"
        Me.rbVMatWMAsBPPenG.UseVisualStyleBackColor = True
        '
        'rbVMatWMAsBPACG
        '
        Me.rbVMatWMAsBPACG.AutoSize = True
        Me.rbVMatWMAsBPACG.Location = New System.Drawing.Point(11, 44)
        Me.rbVMatWMAsBPACG.Name = "rbVMatWMAsBPACG"
        Me.rbVMatWMAsBPACG.Size = New System.Drawing.Size(149, 19)
        Me.rbVMatWMAsBPACG.TabIndex = 40
        Me.rbVMatWMAsBPACG.TabStop = True
        Me.rbVMatWMAsBPACG.Text = "Conventional AC Grade"
        Me.rbVMatWMAsBPACG.UseVisualStyleBackColor = True
        '
        'rbVMatWMAsBPSuperBT
        '
        Me.rbVMatWMAsBPSuperBT.AutoSize = True
        Me.rbVMatWMAsBPSuperBT.Location = New System.Drawing.Point(11, 21)
        Me.rbVMatWMAsBPSuperBT.Name = "rbVMatWMAsBPSuperBT"
        Me.rbVMatWMAsBPSuperBT.Size = New System.Drawing.Size(172, 19)
        Me.rbVMatWMAsBPSuperBT.TabIndex = 37
        Me.rbVMatWMAsBPSuperBT.TabStop = True
        Me.rbVMatWMAsBPSuperBT.Text = "Superpave Binder  Test Data"
        Me.rbVMatWMAsBPSuperBT.UseVisualStyleBackColor = True
        '
        'gbVMatWMAsBPSuperBTD
        '
        Me.gbVMatWMAsBPSuperBTD.Controls.Add(Me.cbbVMatWMAsBPSuperBTDNoTemp)
        Me.gbVMatWMAsBPSuperBTD.Controls.Add(Me.dgVMatWMAsBPSuperBTD)
        Me.gbVMatWMAsBPSuperBTD.Controls.Add(Me.btnVMatWMAsBPSuperBTDPressUC)
        Me.gbVMatWMAsBPSuperBTD.Controls.Add(Me.lblVMatWMAsBPSuperBTDNoTemp)
        Me.gbVMatWMAsBPSuperBTD.Location = New System.Drawing.Point(11, 124)
        Me.gbVMatWMAsBPSuperBTD.Name = "gbVMatWMAsBPSuperBTD"
        Me.gbVMatWMAsBPSuperBTD.Size = New System.Drawing.Size(380, 201)
        Me.gbVMatWMAsBPSuperBTD.TabIndex = 42
        Me.gbVMatWMAsBPSuperBTD.TabStop = False
        Me.gbVMatWMAsBPSuperBTD.Text = "Superpave Binder Test Data"
        '
        'cbbVMatWMAsBPSuperBTDNoTemp
        '
        Me.cbbVMatWMAsBPSuperBTDNoTemp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbVMatWMAsBPSuperBTDNoTemp.FormattingEnabled = True
        Me.cbbVMatWMAsBPSuperBTDNoTemp.Items.AddRange(New Object() {"3", "4", "5", "6"})
        Me.cbbVMatWMAsBPSuperBTDNoTemp.Location = New System.Drawing.Point(125, 20)
        Me.cbbVMatWMAsBPSuperBTDNoTemp.Name = "cbbVMatWMAsBPSuperBTDNoTemp"
        Me.cbbVMatWMAsBPSuperBTDNoTemp.Size = New System.Drawing.Size(36, 23)
        Me.cbbVMatWMAsBPSuperBTDNoTemp.TabIndex = 43
        '
        'dgVMatWMAsBPSuperBTD
        '
        Me.dgVMatWMAsBPSuperBTD.AllowUserToAddRows = False
        Me.dgVMatWMAsBPSuperBTD.AllowUserToDeleteRows = False
        Me.dgVMatWMAsBPSuperBTD.AllowUserToResizeColumns = False
        Me.dgVMatWMAsBPSuperBTD.AllowUserToResizeRows = False
        Me.dgVMatWMAsBPSuperBTD.ColumnHeadersHeight = 38
        Me.dgVMatWMAsBPSuperBTD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgVMatWMAsBPSuperBTD.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c1, Me.c2, Me.c3})
        Me.dgVMatWMAsBPSuperBTD.Location = New System.Drawing.Point(7, 50)
        Me.dgVMatWMAsBPSuperBTD.Name = "dgVMatWMAsBPSuperBTD"
        Me.dgVMatWMAsBPSuperBTD.RowHeadersVisible = False
        Me.dgVMatWMAsBPSuperBTD.RowTemplate.Height = 25
        Me.dgVMatWMAsBPSuperBTD.Size = New System.Drawing.Size(272, 139)
        Me.dgVMatWMAsBPSuperBTD.TabIndex = 45
        '
        'c1
        '
        Me.c1.HeaderText = "Temperature"
        Me.c1.Name = "c1"
        Me.c1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c1.Width = 90
        '
        'c2
        '
        Me.c2.HeaderText = "G*"
        Me.c2.Name = "c2"
        Me.c2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c2.Width = 88
        '
        'c3
        '
        Me.c3.HeaderText = "Phase Angle (deg)"
        Me.c3.Name = "c3"
        Me.c3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c3.Width = 88
        '
        'btnVMatWMAsBPSuperBTDPressUC
        '
        Me.btnVMatWMAsBPSuperBTDPressUC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnVMatWMAsBPSuperBTDPressUC.Location = New System.Drawing.Point(175, 14)
        Me.btnVMatWMAsBPSuperBTDPressUC.Name = "btnVMatWMAsBPSuperBTDPressUC"
        Me.btnVMatWMAsBPSuperBTDPressUC.Size = New System.Drawing.Size(158, 30)
        Me.btnVMatWMAsBPSuperBTDPressUC.TabIndex = 44
        Me.btnVMatWMAsBPSuperBTDPressUC.Text = "Unit Converter : Pressure"
        Me.btnVMatWMAsBPSuperBTDPressUC.UseVisualStyleBackColor = True
        '
        'lblVMatWMAsBPSuperBTDNoTemp
        '
        Me.lblVMatWMAsBPSuperBTDNoTemp.AutoSize = True
        Me.lblVMatWMAsBPSuperBTDNoTemp.Location = New System.Drawing.Point(9, 23)
        Me.lblVMatWMAsBPSuperBTDNoTemp.Name = "lblVMatWMAsBPSuperBTDNoTemp"
        Me.lblVMatWMAsBPSuperBTDNoTemp.Size = New System.Drawing.Size(113, 15)
        Me.lblVMatWMAsBPSuperBTDNoTemp.TabIndex = 8233
        Me.lblVMatWMAsBPSuperBTDNoTemp.Text = "No of Temperatures"
        '
        'gbVMatWMAsBPCTestD
        '
        Me.gbVMatWMAsBPCTestD.Controls.Add(Me.dgVMatWMAsBPCTestD)
        Me.gbVMatWMAsBPCTestD.Location = New System.Drawing.Point(11, 124)
        Me.gbVMatWMAsBPCTestD.Name = "gbVMatWMAsBPCTestD"
        Me.gbVMatWMAsBPCTestD.Size = New System.Drawing.Size(357, 199)
        Me.gbVMatWMAsBPCTestD.TabIndex = 46
        Me.gbVMatWMAsBPCTestD.TabStop = False
        Me.gbVMatWMAsBPCTestD.Text = "Conventional Binder Test Data"
        '
        'dgVMatWMAsBPCTestD
        '
        Me.dgVMatWMAsBPCTestD.AllowUserToAddRows = False
        Me.dgVMatWMAsBPCTestD.AllowUserToDeleteRows = False
        Me.dgVMatWMAsBPCTestD.AllowUserToResizeColumns = False
        Me.dgVMatWMAsBPCTestD.AllowUserToResizeRows = False
        Me.dgVMatWMAsBPCTestD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgVMatWMAsBPCTestD.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn37, Me.dgcVMatWMConvTemp, Me.DataGridViewTextBoxColumn39})
        Me.dgVMatWMAsBPCTestD.Location = New System.Drawing.Point(6, 19)
        Me.dgVMatWMAsBPCTestD.Name = "dgVMatWMAsBPCTestD"
        Me.dgVMatWMAsBPCTestD.RowHeadersVisible = False
        Me.dgVMatWMAsBPCTestD.RowTemplate.Height = 25
        Me.dgVMatWMAsBPCTestD.Size = New System.Drawing.Size(329, 160)
        Me.dgVMatWMAsBPCTestD.TabIndex = 47
        '
        'DataGridViewTextBoxColumn37
        '
        Me.DataGridViewTextBoxColumn37.HeaderText = "Test"
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.ReadOnly = True
        Me.DataGridViewTextBoxColumn37.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn37.Width = 145
        '
        'dgcVMatWMConvTemp
        '
        Me.dgcVMatWMConvTemp.HeaderText = "Temperature "
        Me.dgcVMatWMConvTemp.Name = "dgcVMatWMConvTemp"
        Me.dgcVMatWMConvTemp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcVMatWMConvTemp.Width = 90
        '
        'DataGridViewTextBoxColumn39
        '
        Me.DataGridViewTextBoxColumn39.HeaderText = "Binder Property"
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        Me.DataGridViewTextBoxColumn39.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn39.Width = 90
        '
        'gbVMatWMAsBPSuperG
        '
        Me.gbVMatWMAsBPSuperG.Controls.Add(Me.lblVMatWMAsBPSuperGLTU)
        Me.gbVMatWMAsBPSuperG.Controls.Add(Me.lblVMatWMAsBPSuperGHTU)
        Me.gbVMatWMAsBPSuperG.Controls.Add(Me.lblVMatWMAsBPSuperG)
        Me.gbVMatWMAsBPSuperG.Controls.Add(Me.cbbVMatWMAsBPSuperGLT)
        Me.gbVMatWMAsBPSuperG.Controls.Add(Me.lblVMatWMAsBPSuperGLT)
        Me.gbVMatWMAsBPSuperG.Controls.Add(Me.lblVMatWMAsBPSuperGHT)
        Me.gbVMatWMAsBPSuperG.Controls.Add(Me.cbbVMatWMAsBPSuperGHT)
        Me.gbVMatWMAsBPSuperG.Location = New System.Drawing.Point(161, 127)
        Me.gbVMatWMAsBPSuperG.Name = "gbVMatWMAsBPSuperG"
        Me.gbVMatWMAsBPSuperG.Size = New System.Drawing.Size(230, 189)
        Me.gbVMatWMAsBPSuperG.TabIndex = 48
        Me.gbVMatWMAsBPSuperG.TabStop = False
        Me.gbVMatWMAsBPSuperG.Text = "Superpave Binder Grading"
        '
        'lblVMatWMAsBPSuperGLTU
        '
        Me.lblVMatWMAsBPSuperGLTU.AutoSize = True
        Me.lblVMatWMAsBPSuperGLTU.Location = New System.Drawing.Point(195, 99)
        Me.lblVMatWMAsBPSuperGLTU.Name = "lblVMatWMAsBPSuperGLTU"
        Me.lblVMatWMAsBPSuperGLTU.Size = New System.Drawing.Size(14, 15)
        Me.lblVMatWMAsBPSuperGLTU.TabIndex = 6566
        Me.lblVMatWMAsBPSuperGLTU.Text = "h"
        '
        'lblVMatWMAsBPSuperGHTU
        '
        Me.lblVMatWMAsBPSuperGHTU.AutoSize = True
        Me.lblVMatWMAsBPSuperGHTU.Location = New System.Drawing.Point(194, 39)
        Me.lblVMatWMAsBPSuperGHTU.Name = "lblVMatWMAsBPSuperGHTU"
        Me.lblVMatWMAsBPSuperGHTU.Size = New System.Drawing.Size(14, 15)
        Me.lblVMatWMAsBPSuperGHTU.TabIndex = 5564
        Me.lblVMatWMAsBPSuperGHTU.Text = "h"
        '
        'lblVMatWMAsBPSuperG
        '
        Me.lblVMatWMAsBPSuperG.AutoSize = True
        Me.lblVMatWMAsBPSuperG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblVMatWMAsBPSuperG.Location = New System.Drawing.Point(9, 143)
        Me.lblVMatWMAsBPSuperG.Name = "lblVMatWMAsBPSuperG"
        Me.lblVMatWMAsBPSuperG.Size = New System.Drawing.Size(119, 15)
        Me.lblVMatWMAsBPSuperG.TabIndex = 4456
        Me.lblVMatWMAsBPSuperG.Text = "Highest Temperature"
        '
        'cbbVMatWMAsBPSuperGLT
        '
        Me.cbbVMatWMAsBPSuperGLT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbVMatWMAsBPSuperGLT.FormattingEnabled = True
        Me.cbbVMatWMAsBPSuperGLT.Items.AddRange(New Object() {"-10", "-16", "-22", "-28", "-34", "-40", "-46"})
        Me.cbbVMatWMAsBPSuperGLT.Location = New System.Drawing.Point(134, 96)
        Me.cbbVMatWMAsBPSuperGLT.Name = "cbbVMatWMAsBPSuperGLT"
        Me.cbbVMatWMAsBPSuperGLT.Size = New System.Drawing.Size(54, 23)
        Me.cbbVMatWMAsBPSuperGLT.TabIndex = 50
        '
        'lblVMatWMAsBPSuperGLT
        '
        Me.lblVMatWMAsBPSuperGLT.AutoSize = True
        Me.lblVMatWMAsBPSuperGLT.Location = New System.Drawing.Point(6, 99)
        Me.lblVMatWMAsBPSuperGLT.Name = "lblVMatWMAsBPSuperGLT"
        Me.lblVMatWMAsBPSuperGLT.Size = New System.Drawing.Size(115, 15)
        Me.lblVMatWMAsBPSuperGLT.TabIndex = 2345
        Me.lblVMatWMAsBPSuperGLT.Text = "Lowest Temperature"
        '
        'lblVMatWMAsBPSuperGHT
        '
        Me.lblVMatWMAsBPSuperGHT.AutoSize = True
        Me.lblVMatWMAsBPSuperGHT.Location = New System.Drawing.Point(6, 39)
        Me.lblVMatWMAsBPSuperGHT.Name = "lblVMatWMAsBPSuperGHT"
        Me.lblVMatWMAsBPSuperGHT.Size = New System.Drawing.Size(119, 15)
        Me.lblVMatWMAsBPSuperGHT.TabIndex = 1565
        Me.lblVMatWMAsBPSuperGHT.Text = "Highest Temperature"
        '
        'cbbVMatWMAsBPSuperGHT
        '
        Me.cbbVMatWMAsBPSuperGHT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbVMatWMAsBPSuperGHT.FormattingEnabled = True
        Me.cbbVMatWMAsBPSuperGHT.Items.AddRange(New Object() {"46", "52", "58", "64", "70", "76", "82"})
        Me.cbbVMatWMAsBPSuperGHT.Location = New System.Drawing.Point(134, 36)
        Me.cbbVMatWMAsBPSuperGHT.Name = "cbbVMatWMAsBPSuperGHT"
        Me.cbbVMatWMAsBPSuperGHT.Size = New System.Drawing.Size(54, 23)
        Me.cbbVMatWMAsBPSuperGHT.TabIndex = 49
        '
        'gbVMatWMAsBPACG
        '
        Me.gbVMatWMAsBPACG.Controls.Add(Me.rbVMatWMAsBPACG40)
        Me.gbVMatWMAsBPACG.Controls.Add(Me.rbVMatWMAsBPACG30)
        Me.gbVMatWMAsBPACG.Controls.Add(Me.rbVMatWMAsBPACG20)
        Me.gbVMatWMAsBPACG.Controls.Add(Me.rbVMatWMAsBPACG10)
        Me.gbVMatWMAsBPACG.Controls.Add(Me.rbVMatWMAsBPACG5)
        Me.gbVMatWMAsBPACG.Controls.Add(Me.rbVMatWMAsBPACG2)
        Me.gbVMatWMAsBPACG.Location = New System.Drawing.Point(161, 127)
        Me.gbVMatWMAsBPACG.Name = "gbVMatWMAsBPACG"
        Me.gbVMatWMAsBPACG.Size = New System.Drawing.Size(206, 190)
        Me.gbVMatWMAsBPACG.TabIndex = 51
        Me.gbVMatWMAsBPACG.TabStop = False
        Me.gbVMatWMAsBPACG.Text = "Conventional AC Grading"
        '
        'rbVMatWMAsBPACG40
        '
        Me.rbVMatWMAsBPACG40.AutoSize = True
        Me.rbVMatWMAsBPACG40.Location = New System.Drawing.Point(13, 159)
        Me.rbVMatWMAsBPACG40.Name = "rbVMatWMAsBPACG40"
        Me.rbVMatWMAsBPACG40.Size = New System.Drawing.Size(59, 19)
        Me.rbVMatWMAsBPACG40.TabIndex = 57
        Me.rbVMatWMAsBPACG40.Text = "AC 40 "
        Me.rbVMatWMAsBPACG40.UseVisualStyleBackColor = True
        '
        'rbVMatWMAsBPACG30
        '
        Me.rbVMatWMAsBPACG30.AutoSize = True
        Me.rbVMatWMAsBPACG30.Location = New System.Drawing.Point(13, 130)
        Me.rbVMatWMAsBPACG30.Name = "rbVMatWMAsBPACG30"
        Me.rbVMatWMAsBPACG30.Size = New System.Drawing.Size(59, 19)
        Me.rbVMatWMAsBPACG30.TabIndex = 56
        Me.rbVMatWMAsBPACG30.Text = "AC 30 "
        Me.rbVMatWMAsBPACG30.UseVisualStyleBackColor = True
        '
        'rbVMatWMAsBPACG20
        '
        Me.rbVMatWMAsBPACG20.AutoSize = True
        Me.rbVMatWMAsBPACG20.Location = New System.Drawing.Point(13, 101)
        Me.rbVMatWMAsBPACG20.Name = "rbVMatWMAsBPACG20"
        Me.rbVMatWMAsBPACG20.Size = New System.Drawing.Size(59, 19)
        Me.rbVMatWMAsBPACG20.TabIndex = 55
        Me.rbVMatWMAsBPACG20.Text = "AC 20 "
        Me.rbVMatWMAsBPACG20.UseVisualStyleBackColor = True
        '
        'rbVMatWMAsBPACG10
        '
        Me.rbVMatWMAsBPACG10.AutoSize = True
        Me.rbVMatWMAsBPACG10.Location = New System.Drawing.Point(13, 73)
        Me.rbVMatWMAsBPACG10.Name = "rbVMatWMAsBPACG10"
        Me.rbVMatWMAsBPACG10.Size = New System.Drawing.Size(59, 19)
        Me.rbVMatWMAsBPACG10.TabIndex = 54
        Me.rbVMatWMAsBPACG10.Text = "AC 10 "
        Me.rbVMatWMAsBPACG10.UseVisualStyleBackColor = True
        '
        'rbVMatWMAsBPACG5
        '
        Me.rbVMatWMAsBPACG5.AutoSize = True
        Me.rbVMatWMAsBPACG5.Location = New System.Drawing.Point(13, 47)
        Me.rbVMatWMAsBPACG5.Name = "rbVMatWMAsBPACG5"
        Me.rbVMatWMAsBPACG5.Size = New System.Drawing.Size(59, 19)
        Me.rbVMatWMAsBPACG5.TabIndex = 53
        Me.rbVMatWMAsBPACG5.Text = "AC 5"
        Me.rbVMatWMAsBPACG5.UseVisualStyleBackColor = True
        '
        'rbVMatWMAsBPACG2
        '
        Me.rbVMatWMAsBPACG2.AutoSize = True
        Me.rbVMatWMAsBPACG2.Location = New System.Drawing.Point(13, 21)
        Me.rbVMatWMAsBPACG2.Name = "rbVMatWMAsBPACG2"
        Me.rbVMatWMAsBPACG2.Size = New System.Drawing.Size(59, 19)
        Me.rbVMatWMAsBPACG2.TabIndex = 52
        Me.rbVMatWMAsBPACG2.Text = "AC 2.5"
        Me.rbVMatWMAsBPACG2.UseVisualStyleBackColor = True
        '
        'gbVMatWMAsBPPenG
        '
        Me.gbVMatWMAsBPPenG.Controls.Add(Me.rbVMatWMAsBPPenG200300)
        Me.gbVMatWMAsBPPenG.Controls.Add(Me.rbVMatWMAsBPPenG120150)
        Me.gbVMatWMAsBPPenG.Controls.Add(Me.rbVMatWMAsBPPenG85100)
        Me.gbVMatWMAsBPPenG.Controls.Add(Me.rbVMatWMAsBPPenG6070)
        Me.gbVMatWMAsBPPenG.Controls.Add(Me.rbVMatWMAsBPPenG4050)
        Me.gbVMatWMAsBPPenG.Location = New System.Drawing.Point(161, 127)
        Me.gbVMatWMAsBPPenG.Name = "gbVMatWMAsBPPenG"
        Me.gbVMatWMAsBPPenG.Size = New System.Drawing.Size(207, 190)
        Me.gbVMatWMAsBPPenG.TabIndex = 58
        Me.gbVMatWMAsBPPenG.TabStop = False
        Me.gbVMatWMAsBPPenG.Text = "Conventional Penetration Grading"
        '
        'rbVMatWMAsBPPenG200300
        '
        Me.rbVMatWMAsBPPenG200300.AutoSize = True
        Me.rbVMatWMAsBPPenG200300.Location = New System.Drawing.Point(13, 162)
        Me.rbVMatWMAsBPPenG200300.Name = "rbVMatWMAsBPPenG200300"
        Me.rbVMatWMAsBPPenG200300.Size = New System.Drawing.Size(95, 19)
        Me.rbVMatWMAsBPPenG200300.TabIndex = 63
        Me.rbVMatWMAsBPPenG200300.Text = "Pen 200 - 300"
        Me.rbVMatWMAsBPPenG200300.UseVisualStyleBackColor = True
        '
        'rbVMatWMAsBPPenG120150
        '
        Me.rbVMatWMAsBPPenG120150.AutoSize = True
        Me.rbVMatWMAsBPPenG120150.Location = New System.Drawing.Point(13, 123)
        Me.rbVMatWMAsBPPenG120150.Name = "rbVMatWMAsBPPenG120150"
        Me.rbVMatWMAsBPPenG120150.Size = New System.Drawing.Size(95, 19)
        Me.rbVMatWMAsBPPenG120150.TabIndex = 62
        Me.rbVMatWMAsBPPenG120150.Text = "Pen 120 - 150"
        Me.rbVMatWMAsBPPenG120150.UseVisualStyleBackColor = True
        '
        'rbVMatWMAsBPPenG85100
        '
        Me.rbVMatWMAsBPPenG85100.AutoSize = True
        Me.rbVMatWMAsBPPenG85100.Location = New System.Drawing.Point(13, 86)
        Me.rbVMatWMAsBPPenG85100.Name = "rbVMatWMAsBPPenG85100"
        Me.rbVMatWMAsBPPenG85100.Size = New System.Drawing.Size(95, 19)
        Me.rbVMatWMAsBPPenG85100.TabIndex = 61
        Me.rbVMatWMAsBPPenG85100.Text = "Pen 85 -100"
        Me.rbVMatWMAsBPPenG85100.UseVisualStyleBackColor = True
        '
        'rbVMatWMAsBPPenG6070
        '
        Me.rbVMatWMAsBPPenG6070.AutoSize = True
        Me.rbVMatWMAsBPPenG6070.Location = New System.Drawing.Point(13, 53)
        Me.rbVMatWMAsBPPenG6070.Name = "rbVMatWMAsBPPenG6070"
        Me.rbVMatWMAsBPPenG6070.Size = New System.Drawing.Size(95, 19)
        Me.rbVMatWMAsBPPenG6070.TabIndex = 60
        Me.rbVMatWMAsBPPenG6070.Text = "Pen 60 -70"
        Me.rbVMatWMAsBPPenG6070.UseVisualStyleBackColor = True
        '
        'rbVMatWMAsBPPenG4050
        '
        Me.rbVMatWMAsBPPenG4050.AutoSize = True
        Me.rbVMatWMAsBPPenG4050.Location = New System.Drawing.Point(13, 19)
        Me.rbVMatWMAsBPPenG4050.Name = "rbVMatWMAsBPPenG4050"
        Me.rbVMatWMAsBPPenG4050.Size = New System.Drawing.Size(95, 19)
        Me.rbVMatWMAsBPPenG4050.TabIndex = 59
        Me.rbVMatWMAsBPPenG4050.Text = "Pen 40 -50"
        Me.rbVMatWMAsBPPenG4050.UseVisualStyleBackColor = True
        '
        'gbVMatWMAsBPAVTS
        '
        Me.gbVMatWMAsBPAVTS.Controls.Add(Me.lblVMatWMAsBPAVTS)
        Me.gbVMatWMAsBPAVTS.Controls.Add(Me.txtVMatWMAsBPVTS)
        Me.gbVMatWMAsBPAVTS.Controls.Add(Me.lblVMatWMAsBPVTS)
        Me.gbVMatWMAsBPAVTS.Controls.Add(Me.txtVMatWMAsBPA)
        Me.gbVMatWMAsBPAVTS.Controls.Add(Me.lblVMatWMAsBPA)
        Me.gbVMatWMAsBPAVTS.Location = New System.Drawing.Point(165, 330)
        Me.gbVMatWMAsBPAVTS.Name = "gbVMatWMAsBPAVTS"
        Me.gbVMatWMAsBPAVTS.Size = New System.Drawing.Size(206, 107)
        Me.gbVMatWMAsBPAVTS.TabIndex = 64
        Me.gbVMatWMAsBPAVTS.TabStop = False
        '
        'lblVMatWMAsBPAVTS
        '
        Me.lblVMatWMAsBPAVTS.AutoSize = True
        Me.lblVMatWMAsBPAVTS.Location = New System.Drawing.Point(9, 10)
        Me.lblVMatWMAsBPAVTS.Name = "lblVMatWMAsBPAVTS"
        Me.lblVMatWMAsBPAVTS.Size = New System.Drawing.Size(151, 15)
        Me.lblVMatWMAsBPAVTS.TabIndex = 623233
        Me.lblVMatWMAsBPAVTS.Text = "A-VTS for Asphalt Binder"
        '
        'txtVMatWMAsBPVTS
        '
        Me.txtVMatWMAsBPVTS.Location = New System.Drawing.Point(100, 80)
        Me.txtVMatWMAsBPVTS.Name = "txtVMatWMAsBPVTS"
        Me.txtVMatWMAsBPVTS.ReadOnly = True
        Me.txtVMatWMAsBPVTS.Size = New System.Drawing.Size(52, 23)
        Me.txtVMatWMAsBPVTS.TabIndex = 5233
        Me.txtVMatWMAsBPVTS.TabStop = False
        '
        'lblVMatWMAsBPVTS
        '
        Me.lblVMatWMAsBPVTS.AutoSize = True
        Me.lblVMatWMAsBPVTS.Location = New System.Drawing.Point(52, 83)
        Me.lblVMatWMAsBPVTS.Name = "lblVMatWMAsBPVTS"
        Me.lblVMatWMAsBPVTS.Size = New System.Drawing.Size(27, 15)
        Me.lblVMatWMAsBPVTS.TabIndex = 4424
        Me.lblVMatWMAsBPVTS.Text = "VTS"
        '
        'txtVMatWMAsBPA
        '
        Me.txtVMatWMAsBPA.Location = New System.Drawing.Point(100, 46)
        Me.txtVMatWMAsBPA.Name = "txtVMatWMAsBPA"
        Me.txtVMatWMAsBPA.ReadOnly = True
        Me.txtVMatWMAsBPA.Size = New System.Drawing.Size(52, 23)
        Me.txtVMatWMAsBPA.TabIndex = 3233
        Me.txtVMatWMAsBPA.TabStop = False
        '
        'lblVMatWMAsBPA
        '
        Me.lblVMatWMAsBPA.AutoSize = True
        Me.lblVMatWMAsBPA.Location = New System.Drawing.Point(52, 49)
        Me.lblVMatWMAsBPA.Name = "lblVMatWMAsBPA"
        Me.lblVMatWMAsBPA.Size = New System.Drawing.Size(15, 15)
        Me.lblVMatWMAsBPA.TabIndex = 2233
        Me.lblVMatWMAsBPA.Text = "A"
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.zchtMasterCurvewit)
        Me.TabPage8.Controls.Add(Me.GroupBox13)
        Me.TabPage8.Controls.Add(Me.gbVMatWMAspGeneral)
        Me.TabPage8.Location = New System.Drawing.Point(4, 24)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(782, 462)
        Me.TabPage8.TabIndex = 2
        Me.TabPage8.Text = "|E*| Master Curve"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'zchtMasterCurvewit
        '
        Me.zchtMasterCurvewit.Location = New System.Drawing.Point(387, 18)
        Me.zchtMasterCurvewit.Name = "zchtMasterCurvewit"
        Me.zchtMasterCurvewit.ScrollGrace = 0
        Me.zchtMasterCurvewit.ScrollMaxX = 0
        Me.zchtMasterCurvewit.ScrollMaxY = 0
        Me.zchtMasterCurvewit.ScrollMaxY2 = 0
        Me.zchtMasterCurvewit.ScrollMinX = 0
        Me.zchtMasterCurvewit.ScrollMinY = 0
        Me.zchtMasterCurvewit.ScrollMinY2 = 0
        Me.zchtMasterCurvewit.Size = New System.Drawing.Size(374, 383)
        Me.zchtMasterCurvewit.TabIndex = 1135
        Me.zchtMasterCurvewit.TabStop = False
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label4)
        Me.GroupBox13.Controls.Add(Me.PictureBox1)
        Me.GroupBox13.Location = New System.Drawing.Point(6, 116)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(375, 95)
        Me.GroupBox13.TabIndex = 1154
        Me.GroupBox13.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(127, 15)
        Me.Label4.TabIndex = 8533
        Me.Label4.Text = "Master Curve equation"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(5, 32)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(346, 45)
        Me.PictureBox1.TabIndex = 8534
        Me.PictureBox1.TabStop = False
        '
        'gbVMatWMAspGeneral
        '
        Me.gbVMatWMAspGeneral.Controls.Add(Me.lblVMatWMAsGenAnaViscoU)
        Me.gbVMatWMAspGeneral.Controls.Add(Me.lblVMatWMAsGenAnaTempU)
        Me.gbVMatWMAspGeneral.Controls.Add(Me.txtVMatWMAsGenAnaTemp)
        Me.gbVMatWMAspGeneral.Controls.Add(Me.lblVMatWMAsGenAnaTemp)
        Me.gbVMatWMAspGeneral.Controls.Add(Me.txtVMatWMAsGenAnaVisco)
        Me.gbVMatWMAspGeneral.Controls.Add(Me.lblVMatWMAsGenAnaVisco)
        Me.gbVMatWMAspGeneral.Location = New System.Drawing.Point(6, 8)
        Me.gbVMatWMAspGeneral.Name = "gbVMatWMAspGeneral"
        Me.gbVMatWMAspGeneral.Size = New System.Drawing.Size(375, 102)
        Me.gbVMatWMAspGeneral.TabIndex = 1155
        Me.gbVMatWMAspGeneral.TabStop = False
        '
        'lblVMatWMAsGenAnaViscoU
        '
        Me.lblVMatWMAsGenAnaViscoU.AutoSize = True
        Me.lblVMatWMAsGenAnaViscoU.Location = New System.Drawing.Point(324, 68)
        Me.lblVMatWMAsGenAnaViscoU.Name = "lblVMatWMAsGenAnaViscoU"
        Me.lblVMatWMAsGenAnaViscoU.Size = New System.Drawing.Size(20, 15)
        Me.lblVMatWMAsGenAnaViscoU.TabIndex = 9533
        Me.lblVMatWMAsGenAnaViscoU.Text = "cP"
        '
        'lblVMatWMAsGenAnaTempU
        '
        Me.lblVMatWMAsGenAnaTempU.AutoSize = True
        Me.lblVMatWMAsGenAnaTempU.Location = New System.Drawing.Point(324, 25)
        Me.lblVMatWMAsGenAnaTempU.Name = "lblVMatWMAsGenAnaTempU"
        Me.lblVMatWMAsGenAnaTempU.Size = New System.Drawing.Size(20, 15)
        Me.lblVMatWMAsGenAnaTempU.TabIndex = 9534
        Me.lblVMatWMAsGenAnaTempU.Text = "Te"
        '
        'txtVMatWMAsGenAnaTemp
        '
        Me.txtVMatWMAsGenAnaTemp.Location = New System.Drawing.Point(249, 22)
        Me.txtVMatWMAsGenAnaTemp.Name = "txtVMatWMAsGenAnaTemp"
        Me.txtVMatWMAsGenAnaTemp.Size = New System.Drawing.Size(69, 23)
        Me.txtVMatWMAsGenAnaTemp.TabIndex = 65
        '
        'lblVMatWMAsGenAnaTemp
        '
        Me.lblVMatWMAsGenAnaTemp.AutoSize = True
        Me.lblVMatWMAsGenAnaTemp.Location = New System.Drawing.Point(72, 25)
        Me.lblVMatWMAsGenAnaTemp.Name = "lblVMatWMAsGenAnaTemp"
        Me.lblVMatWMAsGenAnaTemp.Size = New System.Drawing.Size(121, 15)
        Me.lblVMatWMAsGenAnaTemp.TabIndex = 9535
        Me.lblVMatWMAsGenAnaTemp.Text = "Analysis Temperature"
        '
        'txtVMatWMAsGenAnaVisco
        '
        Me.txtVMatWMAsGenAnaVisco.Location = New System.Drawing.Point(249, 64)
        Me.txtVMatWMAsGenAnaVisco.Name = "txtVMatWMAsGenAnaVisco"
        Me.txtVMatWMAsGenAnaVisco.ReadOnly = True
        Me.txtVMatWMAsGenAnaVisco.Size = New System.Drawing.Size(69, 23)
        Me.txtVMatWMAsGenAnaVisco.TabIndex = 66
        Me.txtVMatWMAsGenAnaVisco.TabStop = False
        '
        'lblVMatWMAsGenAnaVisco
        '
        Me.lblVMatWMAsGenAnaVisco.AutoSize = True
        Me.lblVMatWMAsGenAnaVisco.Location = New System.Drawing.Point(72, 58)
        Me.lblVMatWMAsGenAnaVisco.Name = "lblVMatWMAsGenAnaVisco"
        Me.lblVMatWMAsGenAnaVisco.Size = New System.Drawing.Size(152, 30)
        Me.lblVMatWMAsGenAnaVisco.TabIndex = 9536
        Me.lblVMatWMAsGenAnaVisco.Text = "Analysis Binder Viscosity at " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Analysis Temperature"
        '
        'gbVMatUser
        '
        Me.gbVMatUser.Controls.Add(Me.btnVMatUserPressConv)
        Me.gbVMatUser.Controls.Add(Me.dgVMatUser)
        Me.gbVMatUser.Controls.Add(Me.lblUserMatUWu)
        Me.gbVMatUser.Controls.Add(Me.btnVMatUserDelete)
        Me.gbVMatUser.Controls.Add(Me.lblUserMatUW)
        Me.gbVMatUser.Controls.Add(Me.txtUserMatUW)
        Me.gbVMatUser.Controls.Add(Me.btVMatUserAdd)
        Me.gbVMatUser.Location = New System.Drawing.Point(6, 6)
        Me.gbVMatUser.Name = "gbVMatUser"
        Me.gbVMatUser.Size = New System.Drawing.Size(770, 450)
        Me.gbVMatUser.TabIndex = 0
        Me.gbVMatUser.TabStop = False
        Me.gbVMatUser.Text = "User Defined Viscoelastic Material Properties"
        '
        'btnVMatUserPressConv
        '
        Me.btnVMatUserPressConv.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnVMatUserPressConv.Location = New System.Drawing.Point(480, 24)
        Me.btnVMatUserPressConv.Name = "btnVMatUserPressConv"
        Me.btnVMatUserPressConv.Size = New System.Drawing.Size(170, 30)
        Me.btnVMatUserPressConv.TabIndex = 2
        Me.btnVMatUserPressConv.Text = "Unit Converter : Pressure"
        Me.btnVMatUserPressConv.UseVisualStyleBackColor = True
        '
        'dgVMatUser
        '
        Me.dgVMatUser.AllowDrop = True
        Me.dgVMatUser.AllowUserToAddRows = False
        Me.dgVMatUser.AllowUserToDeleteRows = False
        Me.dgVMatUser.AllowUserToResizeColumns = False
        Me.dgVMatUser.AllowUserToResizeRows = False
        Me.dgVMatUser.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgVMatUser.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgchVMAT4FREQ1, Me.dgchVMAT4ESTAR1, Me.dgchVMAT4POISS1, Me.dgchVMAT4DAMP1})
        Me.dgVMatUser.Location = New System.Drawing.Point(6, 64)
        Me.dgVMatUser.Name = "dgVMatUser"
        Me.dgVMatUser.RowHeadersVisible = False
        Me.dgVMatUser.RowTemplate.Height = 25
        Me.dgVMatUser.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgVMatUser.Size = New System.Drawing.Size(648, 336)
        Me.dgVMatUser.TabIndex = 5
        '
        'dgchVMAT4FREQ1
        '
        Me.dgchVMAT4FREQ1.HeaderText = "Frequency (Hz)"
        Me.dgchVMAT4FREQ1.Name = "dgchVMAT4FREQ1"
        Me.dgchVMAT4FREQ1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgchVMAT4FREQ1.Width = 150
        '
        'dgchVMAT4ESTAR1
        '
        Me.dgchVMAT4ESTAR1.HeaderText = "|E*|"
        Me.dgchVMAT4ESTAR1.Name = "dgchVMAT4ESTAR1"
        Me.dgchVMAT4ESTAR1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgchVMAT4ESTAR1.Width = 175
        '
        'dgchVMAT4POISS1
        '
        Me.dgchVMAT4POISS1.HeaderText = "Poisson's Ratio"
        Me.dgchVMAT4POISS1.Name = "dgchVMAT4POISS1"
        Me.dgchVMAT4POISS1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgchVMAT4POISS1.Width = 160
        '
        'dgchVMAT4DAMP1
        '
        Me.dgchVMAT4DAMP1.HeaderText = "Damping Ratio (%)"
        Me.dgchVMAT4DAMP1.Name = "dgchVMAT4DAMP1"
        Me.dgchVMAT4DAMP1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgchVMAT4DAMP1.Width = 160
        '
        'lblUserMatUWu
        '
        Me.lblUserMatUWu.AutoSize = True
        Me.lblUserMatUWu.Location = New System.Drawing.Point(199, 33)
        Me.lblUserMatUWu.Name = "lblUserMatUWu"
        Me.lblUserMatUWu.Size = New System.Drawing.Size(40, 15)
        Me.lblUserMatUWu.TabIndex = 6
        Me.lblUserMatUWu.Text = "kN/m³"
        '
        'btnVMatUserDelete
        '
        Me.btnVMatUserDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVMatUserDelete.Location = New System.Drawing.Point(84, 409)
        Me.btnVMatUserDelete.Name = "btnVMatUserDelete"
        Me.btnVMatUserDelete.Size = New System.Drawing.Size(75, 30)
        Me.btnVMatUserDelete.TabIndex = 4
        Me.btnVMatUserDelete.Text = "Delete"
        Me.btnVMatUserDelete.UseVisualStyleBackColor = True
        '
        'lblUserMatUW
        '
        Me.lblUserMatUW.AutoSize = True
        Me.lblUserMatUW.Location = New System.Drawing.Point(6, 33)
        Me.lblUserMatUW.Name = "lblUserMatUW"
        Me.lblUserMatUW.Size = New System.Drawing.Size(70, 15)
        Me.lblUserMatUW.TabIndex = 7
        Me.lblUserMatUW.Text = "Unit Weight"
    End Sub

End Class
