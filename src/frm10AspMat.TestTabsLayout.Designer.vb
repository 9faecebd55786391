Partial Public Class frm10AspMat
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm10AspMat))
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        txtUserMatUW.Location = New System.Drawing.Point(79, 30)
        txtUserMatUW.Name = "txtUserMatUW"
        txtUserMatUW.Size = New System.Drawing.Size(114, 23)
        txtUserMatUW.TabIndex = 1
        btVMatUserAdd.DialogResult = System.Windows.Forms.DialogResult.None
        btVMatUserAdd.Image = CType(resources.GetObject("btVMatUserAdd.Image"), System.Drawing.Image)
        btVMatUserAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        btVMatUserAdd.Location = New System.Drawing.Point(3, 409)
        btVMatUserAdd.Name = "btVMatUserAdd"
        btVMatUserAdd.Size = New System.Drawing.Size(75, 30)
        btVMatUserAdd.TabIndex = 3
        btVMatUserAdd.Text = "Add"
        btVMatUserAdd.UseVisualStyleBackColor = True
        Button5.Location = New System.Drawing.Point(133, 146)
        Button5.Name = "Button5"
        Button5.Size = New System.Drawing.Size(60, 25)
        Button5.TabIndex = 37
        Button5.Text = "PG64-28"
        Button5.UseVisualStyleBackColor = True
        Button6.Location = New System.Drawing.Point(74, 146)
        Button6.Name = "Button6"
        Button6.Size = New System.Drawing.Size(60, 25)
        Button6.TabIndex = 36
        Button6.Text = "PG64-28"
        Button6.UseVisualStyleBackColor = True
        DataGridView1.AllowDrop = True
        DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridView1.ColumnHeadersVisible = False
        DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn33, Me.DataGridViewButtonColumn1, Me.DataGridViewButtonColumn2, Me.DataGridViewButtonColumn3, Me.DataGridViewButtonColumn4, Me.DataGridViewButtonColumn5, Me.DataGridViewButtonColumn6, Me.DataGridViewButtonColumn7})
        DataGridView1.Location = New System.Drawing.Point(12, 121)
        DataGridView1.Name = "DataGridView1"
        DataGridView1.RowHeadersVisible = False
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle13
        DataGridView1.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridView1.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.SystemColors.Control
        DataGridView1.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridView1.RowTemplate.Height = 25
        DataGridView1.Size = New System.Drawing.Size(483, 273)
        DataGridView1.TabIndex = 35
        DataGridViewTextBoxColumn33.HeaderText = "High Temp"
        DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        DataGridViewTextBoxColumn33.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewTextBoxColumn33.Width = 60
        DataGridViewButtonColumn1.HeaderText = "-10"
        DataGridViewButtonColumn1.Name = "DataGridViewButtonColumn1"
        DataGridViewButtonColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewButtonColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        DataGridViewButtonColumn1.Width = 60
        DataGridViewButtonColumn2.HeaderText = "-16"
        DataGridViewButtonColumn2.Name = "DataGridViewButtonColumn2"
        DataGridViewButtonColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewButtonColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        DataGridViewButtonColumn2.Width = 60
        DataGridViewButtonColumn3.HeaderText = "-22"
        DataGridViewButtonColumn3.Name = "DataGridViewButtonColumn3"
        DataGridViewButtonColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewButtonColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        DataGridViewButtonColumn3.Width = 60
        DataGridViewButtonColumn4.HeaderText = "-28"
        DataGridViewButtonColumn4.Name = "DataGridViewButtonColumn4"
        DataGridViewButtonColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewButtonColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        DataGridViewButtonColumn4.Width = 60
        DataGridViewButtonColumn5.HeaderText = "-34"
        DataGridViewButtonColumn5.Name = "DataGridViewButtonColumn5"
        DataGridViewButtonColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewButtonColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        DataGridViewButtonColumn5.Width = 60
        DataGridViewButtonColumn6.HeaderText = "-40"
        DataGridViewButtonColumn6.Name = "DataGridViewButtonColumn6"
        DataGridViewButtonColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewButtonColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        DataGridViewButtonColumn6.Width = 60
        DataGridViewButtonColumn7.HeaderText = "-46"
        DataGridViewButtonColumn7.Name = "DataGridViewButtonColumn7"
        DataGridViewButtonColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewButtonColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        DataGridViewButtonColumn7.Width = 60
        GroupBox3.Controls.Add(Me.RadioButton1)
        GroupBox3.Controls.Add(Me.RadioButton2)
        GroupBox3.Controls.Add(Me.RadioButton10)
        GroupBox3.Location = New System.Drawing.Point(10, 6)
        GroupBox3.Name = "GroupBox3"
        GroupBox3.Size = New System.Drawing.Size(243, 105)
        GroupBox3.TabIndex = 34
        GroupBox3.TabStop = False
        GroupBox3.Text = "Binder Properties at Short Term Aging - RTFO"
        RadioButton1.AutoSize = True
        RadioButton1.Location = New System.Drawing.Point(16, 67)
        RadioButton1.Name = "RadioButton1"
        RadioButton1.Size = New System.Drawing.Size(184, 17)
        RadioButton1.TabIndex = 7
        RadioButton1.TabStop = True
        RadioButton1.Text = "Conventional Penetration Grading"
        RadioButton1.UseVisualStyleBackColor = True
        RadioButton2.AutoSize = True
        RadioButton2.Location = New System.Drawing.Point(16, 44)
        RadioButton2.Name = "RadioButton2"
        RadioButton2.Size = New System.Drawing.Size(144, 17)
        RadioButton2.TabIndex = 6
        RadioButton2.TabStop = True
        RadioButton2.Text = "Conventional AC Grading"
        RadioButton2.UseVisualStyleBackColor = True
        RadioButton10.AutoSize = True
        RadioButton10.Location = New System.Drawing.Point(16, 21)
        RadioButton10.Name = "RadioButton10"
        RadioButton10.Size = New System.Drawing.Size(150, 17)
        RadioButton10.TabIndex = 5
        RadioButton10.TabStop = True
        RadioButton10.Text = "Superpave Binder Grading"
        RadioButton10.UseVisualStyleBackColor = True
        Me.tcVMatDTest.Controls.Add(Me.tpVMatDTAspMProp)
        Me.tcVMatDTest.Controls.Add(Me.tpVMatDTAsBProp)
        Me.tcVMatDTest.Controls.Add(Me.tpVMatDTMCurve)
        Me.tcVMatDTest.Controls.Add(Me.tpVMatDTAspGen)
        Me.tcVMatDTest.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcVMatDTest.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.tcVMatDTest.Location = New System.Drawing.Point(12, 1540)
        Me.tcVMatDTest.Name = "tcVMatDTest"
        Me.tcVMatDTest.SelectedIndex = 0
        Me.tcVMatDTest.Size = New System.Drawing.Size(790, 490)
        Me.tcVMatDTest.TabIndex = 9
        Me.tpVMatDTAspMProp.Controls.Add(Me.tcVMatDTEvD)
        Me.tpVMatDTAspMProp.Location = New System.Drawing.Point(4, 24)
        Me.tpVMatDTAspMProp.Name = "tpVMatDTAspMProp"
        Me.tpVMatDTAspMProp.Padding = New System.Windows.Forms.Padding(3)
        Me.tpVMatDTAspMProp.Size = New System.Drawing.Size(782, 462)
        Me.tpVMatDTAspMProp.TabIndex = 0
        Me.tpVMatDTAspMProp.Text = "Asphalt Mixture Properties"
        Me.tpVMatDTAspMProp.UseVisualStyleBackColor = True
        Me.tcVMatDTEvD.Controls.Add(Me.tpVMatdDTEStar)
        Me.tcVMatDTEvD.Controls.Add(Me.tpVMatDTDampv)
        Me.tcVMatDTEvD.Location = New System.Drawing.Point(3, 3)
        Me.tcVMatDTEvD.Name = "tcVMatDTEvD"
        Me.tcVMatDTEvD.SelectedIndex = 0
        Me.tcVMatDTEvD.Size = New System.Drawing.Size(748, 455)
        Me.tcVMatDTEvD.TabIndex = 10
        Me.tpVMatdDTEStar.Controls.Add(Me.gbVMatDTEStar)
        Me.tpVMatdDTEStar.Location = New System.Drawing.Point(4, 24)
        Me.tpVMatdDTEStar.Name = "tpVMatdDTEStar"
        Me.tpVMatdDTEStar.Padding = New System.Windows.Forms.Padding(3)
        Me.tpVMatdDTEStar.Size = New System.Drawing.Size(740, 427)
        Me.tpVMatdDTEStar.TabIndex = 0
        Me.tpVMatdDTEStar.Text = "Dynamic Modulus, |E*|"
        Me.tpVMatdDTEStar.UseVisualStyleBackColor = True
        Me.gbVMatDTEStar.Controls.Add(Me.gbVMatDTUW)
        Me.gbVMatDTEStar.Controls.Add(Me.lblVMatDTEvDRefTempU)
        Me.gbVMatDTEStar.Controls.Add(Me.dgVMatDTEStar)
        Me.gbVMatDTEStar.Controls.Add(Me.txtVMatDTEvDRefTemp)
        Me.gbVMatDTEStar.Controls.Add(Me.lblVMatDTEvDNoTemp)
        Me.gbVMatDTEStar.Controls.Add(Me.lblVMatDTEvDRefTemp)
        Me.gbVMatDTEStar.Controls.Add(Me.cbbVMatDTEvDNoFreq)
        Me.gbVMatDTEStar.Controls.Add(Me.lblVMatDTEvDNoFreq)
        Me.gbVMatDTEStar.Controls.Add(Me.cbbVMatDTEvDNoTemp)
        Me.gbVMatDTEStar.Location = New System.Drawing.Point(5, 0)
        Me.gbVMatDTEStar.Name = "gbVMatDTEStar"
        Me.gbVMatDTEStar.Size = New System.Drawing.Size(730, 399)
        Me.gbVMatDTEStar.TabIndex = 0
        Me.gbVMatDTEStar.TabStop = False
        Me.gbVMatDTUW.Controls.Add(Me.lblVMatDTUWu)
        Me.gbVMatDTUW.Controls.Add(Me.lblVMatDTUW)
        Me.gbVMatDTUW.Controls.Add(Me.txtVMatDTUW)
        Me.gbVMatDTUW.Location = New System.Drawing.Point(11, 309)
        Me.gbVMatDTUW.Name = "gbVMatDTUW"
        Me.gbVMatDTUW.Size = New System.Drawing.Size(306, 53)
        Me.gbVMatDTUW.TabIndex = 15
        Me.gbVMatDTUW.TabStop = False
        Me.lblVMatDTUWu.AutoSize = True
        Me.lblVMatDTUWu.Location = New System.Drawing.Point(188, 24)
        Me.lblVMatDTUWu.Name = "lblVMatDTUWu"
        Me.lblVMatDTUWu.Size = New System.Drawing.Size(17, 15)
        Me.lblVMatDTUWu.TabIndex = 5
        Me.lblVMatDTUWu.Text = "%"
        Me.lblVMatDTUW.AutoSize = True
        Me.lblVMatDTUW.Location = New System.Drawing.Point(9, 25)
        Me.lblVMatDTUW.Name = "lblVMatDTUW"
        Me.lblVMatDTUW.Size = New System.Drawing.Size(70, 15)
        Me.lblVMatDTUW.TabIndex = 0
        Me.lblVMatDTUW.Text = "Unit Weight"
        Me.txtVMatDTUW.Location = New System.Drawing.Point(82, 22)
        Me.txtVMatDTUW.Name = "txtVMatDTUW"
        Me.txtVMatDTUW.Size = New System.Drawing.Size(94, 23)
        Me.txtVMatDTUW.TabIndex = 16
        Me.tpVMatDTDampv.Controls.Add(Me.gbVMatDTPoiss)
        Me.tpVMatDTDampv.Controls.Add(Me.gbVMatDTDamp)
        Me.tpVMatDTDampv.Location = New System.Drawing.Point(4, 22)
        Me.tpVMatDTDampv.Name = "tpVMatDTDampv"
        Me.tpVMatDTDampv.Padding = New System.Windows.Forms.Padding(3)
        Me.tpVMatDTDampv.Size = New System.Drawing.Size(740, 429)
        Me.tpVMatDTDampv.TabIndex = 1
        Me.tpVMatDTDampv.Text = "Damping Ratio and Poisson's Ratio"
        Me.tpVMatDTDampv.UseVisualStyleBackColor = True
        Me.gbVMatDTPoiss.Controls.Add(Me.btnAdd)
        Me.gbVMatDTPoiss.Controls.Add(Me.btnDelete)
        Me.gbVMatDTPoiss.Controls.Add(Me.dgFreq)
        Me.gbVMatDTPoiss.Controls.Add(Me.rbVMatDTFreqPoiss)
        Me.gbVMatDTPoiss.Controls.Add(Me.btnVMatDTModelPoissEqn)
        Me.gbVMatDTPoiss.Controls.Add(Me.txtVMatDTModelPoissb)
        Me.gbVMatDTPoiss.Controls.Add(Me.lblVMatDTModelPoissb)
        Me.gbVMatDTPoiss.Controls.Add(Me.rbVMatDTModelPoiss)
        Me.gbVMatDTPoiss.Controls.Add(Me.rbVMatDTConstPoiss)
        Me.gbVMatDTPoiss.Controls.Add(Me.txtVMatDTModelPoissa)
        Me.gbVMatDTPoiss.Controls.Add(Me.txtVMatDTConstPoiss)
        Me.gbVMatDTPoiss.Controls.Add(Me.lblVMatDTModelPoissa)
        Me.gbVMatDTPoiss.Location = New System.Drawing.Point(10, 282)
        Me.gbVMatDTPoiss.Name = "gbVMatDTPoiss"
        Me.gbVMatDTPoiss.Size = New System.Drawing.Size(723, 141)
        Me.gbVMatDTPoiss.TabIndex = 23
        Me.gbVMatDTPoiss.TabStop = False
        Me.gbVMatDTPoiss.Text = "Poisson's Ratio"
        Me.btnAdd.BackColor = System.Drawing.SystemColors.Control
        Me.btnAdd.Image = CType(resources.GetObject("btnAdd.Image"), System.Drawing.Image)
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.Location = New System.Drawing.Point(2, 68)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 30)
        Me.btnAdd.TabIndex = 31
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseCompatibleTextRendering = True
        Me.btnAdd.UseVisualStyleBackColor = False
        Me.btnDelete.BackColor = System.Drawing.SystemColors.Control
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(3, 103)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 30)
        Me.btnDelete.TabIndex = 32
        Me.btnDelete.Text = "  Delete"
        Me.btnDelete.UseCompatibleTextRendering = True
        Me.btnDelete.UseVisualStyleBackColor = False
        Me.dgFreq.AllowDrop = True
        Me.dgFreq.AllowUserToAddRows = False
        Me.dgFreq.AllowUserToDeleteRows = False
        Me.dgFreq.AllowUserToResizeColumns = False
        Me.dgFreq.AllowUserToResizeRows = False
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgFreq.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle14
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgFreq.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dgFreq.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgFreq.ColumnHeadersVisible = False
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgFreq.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgFreq.Location = New System.Drawing.Point(87, 68)
        Me.dgFreq.Name = "dgFreq"
        Me.dgFreq.RowHeadersVisible = False
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgFreq.RowsDefaultCellStyle = DataGridViewCellStyle17
        Me.dgFreq.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgFreq.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgFreq.Size = New System.Drawing.Size(611, 65)
        Me.dgFreq.TabIndex = 33
        Me.rbVMatDTFreqPoiss.AutoSize = True
        Me.rbVMatDTFreqPoiss.Location = New System.Drawing.Point(5, 45)
        Me.rbVMatDTFreqPoiss.Name = "rbVMatDTFreqPoiss"
        Me.rbVMatDTFreqPoiss.Size = New System.Drawing.Size(177, 19)
        Me.rbVMatDTFreqPoiss.TabIndex = 30
        Me.rbVMatDTFreqPoiss.TabStop = True
        Me.rbVMatDTFreqPoiss.Text = "Poisson's Ratio Vs Frequency"
        Me.rbVMatDTFreqPoiss.UseVisualStyleBackColor = True
        Me.btnVMatDTModelPoissEqn.Location = New System.Drawing.Point(466, 14)
        Me.btnVMatDTModelPoissEqn.Name = "btnVMatDTModelPoissEqn"
        Me.btnVMatDTModelPoissEqn.Size = New System.Drawing.Size(214, 22)
        Me.btnVMatDTModelPoissEqn.TabIndex = 27
        Me.btnVMatDTModelPoissEqn.Text = "Click it to see the Poisson's Ratio Model"
        Me.btnVMatDTModelPoissEqn.UseVisualStyleBackColor = True
        Me.txtVMatDTModelPoissb.Location = New System.Drawing.Point(574, 40)
        Me.txtVMatDTModelPoissb.Name = "txtVMatDTModelPoissb"
        Me.txtVMatDTModelPoissb.Size = New System.Drawing.Size(52, 23)
        Me.txtVMatDTModelPoissb.TabIndex = 29
        Me.lblVMatDTModelPoissb.AutoSize = True
        Me.lblVMatDTModelPoissb.Location = New System.Drawing.Point(495, 43)
        Me.lblVMatDTModelPoissb.Name = "lblVMatDTModelPoissb"
        Me.lblVMatDTModelPoissb.Size = New System.Drawing.Size(71, 15)
        Me.lblVMatDTModelPoissb.TabIndex = 723232
        Me.lblVMatDTModelPoissb.Text = "Parameter b"
        Me.rbVMatDTModelPoiss.AutoSize = True
        Me.rbVMatDTModelPoiss.Location = New System.Drawing.Point(292, 18)
        Me.rbVMatDTModelPoiss.Name = "rbVMatDTModelPoiss"
        Me.rbVMatDTModelPoiss.Size = New System.Drawing.Size(170, 19)
        Me.rbVMatDTModelPoiss.TabIndex = 26
        Me.rbVMatDTModelPoiss.TabStop = True
        Me.rbVMatDTModelPoiss.Text = "Poisson's Ratio from Model"
        Me.rbVMatDTModelPoiss.UseVisualStyleBackColor = True
        Me.rbVMatDTConstPoiss.AutoSize = True
        Me.rbVMatDTConstPoiss.Location = New System.Drawing.Point(6, 19)
        Me.rbVMatDTConstPoiss.Name = "rbVMatDTConstPoiss"
        Me.rbVMatDTConstPoiss.Size = New System.Drawing.Size(155, 19)
        Me.rbVMatDTConstPoiss.TabIndex = 24
        Me.rbVMatDTConstPoiss.TabStop = True
        Me.rbVMatDTConstPoiss.Text = "Constant Poisson's Ratio"
        Me.rbVMatDTConstPoiss.UseVisualStyleBackColor = True
        Me.txtVMatDTModelPoissa.Location = New System.Drawing.Point(385, 40)
        Me.txtVMatDTModelPoissa.Name = "txtVMatDTModelPoissa"
        Me.txtVMatDTModelPoissa.Size = New System.Drawing.Size(52, 23)
        Me.txtVMatDTModelPoissa.TabIndex = 28
        Me.txtVMatDTConstPoiss.Location = New System.Drawing.Point(161, 18)
        Me.txtVMatDTConstPoiss.Name = "txtVMatDTConstPoiss"
        Me.txtVMatDTConstPoiss.Size = New System.Drawing.Size(52, 23)
        Me.txtVMatDTConstPoiss.TabIndex = 25
        Me.lblVMatDTModelPoissa.AutoSize = True
        Me.lblVMatDTModelPoissa.Location = New System.Drawing.Point(308, 43)
        Me.lblVMatDTModelPoissa.Name = "lblVMatDTModelPoissa"
        Me.lblVMatDTModelPoissa.Size = New System.Drawing.Size(70, 15)
        Me.lblVMatDTModelPoissa.TabIndex = 223232
        Me.lblVMatDTModelPoissa.Text = "Parameter a"
        Me.gbVMatDTDamp.Controls.Add(Me.dgVMatDTPhaseDamp)
        Me.gbVMatDTDamp.Controls.Add(Me.Label43)
        Me.gbVMatDTDamp.Controls.Add(Me.txtVMatDTCostDamp)
        Me.gbVMatDTDamp.Controls.Add(Me.rbVMatDTPhaseDamp)
        Me.gbVMatDTDamp.Controls.Add(Me.rbVMatDTCostDamp)
        Me.gbVMatDTDamp.Location = New System.Drawing.Point(10, 5)
        Me.gbVMatDTDamp.Name = "gbVMatDTDamp"
        Me.gbVMatDTDamp.Size = New System.Drawing.Size(722, 271)
        Me.gbVMatDTDamp.TabIndex = 18
        Me.gbVMatDTDamp.TabStop = False
        Me.gbVMatDTDamp.Text = "Damping Ratio"
        Me.dgVMatDTPhaseDamp.AllowDrop = True
        Me.dgVMatDTPhaseDamp.AllowUserToAddRows = False
        Me.dgVMatDTPhaseDamp.AllowUserToDeleteRows = False
        Me.dgVMatDTPhaseDamp.AllowUserToResizeColumns = False
        Me.dgVMatDTPhaseDamp.AllowUserToResizeRows = False
        Me.dgVMatDTPhaseDamp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgVMatDTPhaseDamp.ColumnHeadersVisible = False
        Me.dgVMatDTPhaseDamp.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgVMatDTPhaseDamp.DefaultCellStyle = DataGridViewCellStyle18
        Me.dgVMatDTPhaseDamp.Location = New System.Drawing.Point(6, 74)
        Me.dgVMatDTPhaseDamp.Name = "dgVMatDTPhaseDamp"
        Me.dgVMatDTPhaseDamp.RowHeadersVisible = False
        Me.dgVMatDTPhaseDamp.Size = New System.Drawing.Size(710, 185)
        Me.dgVMatDTPhaseDamp.TabIndex = 22
        Column2.HeaderText = "Column2"
        Column2.Name = "Column2"
        Column3.HeaderText = "Column3"
        Column3.Name = "Column3"
        Column4.HeaderText = "Column4"
        Column4.Name = "Column4"
        Column5.HeaderText = "Column5"
        Column5.Name = "Column5"
        Label43.AutoSize = True
        Label43.Location = New System.Drawing.Point(238, 21)
        Label43.Name = "Label43"
        Label43.Size = New System.Drawing.Size(17, 15)
        Label43.TabIndex = 10121212
        Label43.Text = "%"
        Me.txtVMatDTCostDamp.Location = New System.Drawing.Point(182, 18)
        Me.txtVMatDTCostDamp.Name = "txtVMatDTCostDamp"
        Me.txtVMatDTCostDamp.Size = New System.Drawing.Size(52, 23)
        Me.txtVMatDTCostDamp.TabIndex = 20
        Me.rbVMatDTPhaseDamp.AutoSize = True
        Me.rbVMatDTPhaseDamp.Location = New System.Drawing.Point(6, 50)
        Me.rbVMatDTPhaseDamp.Name = "rbVMatDTPhaseDamp"
        Me.rbVMatDTPhaseDamp.Size = New System.Drawing.Size(263, 19)
        Me.rbVMatDTPhaseDamp.TabIndex = 21
        Me.rbVMatDTPhaseDamp.TabStop = True
        Me.rbVMatDTPhaseDamp.Text = "Damping  Ratio from Dynamic Modulus Data"
        Me.rbVMatDTPhaseDamp.UseVisualStyleBackColor = True
        Me.rbVMatDTCostDamp.AutoSize = True
        Me.rbVMatDTCostDamp.Location = New System.Drawing.Point(6, 19)
        Me.rbVMatDTCostDamp.Name = "rbVMatDTCostDamp"
        Me.rbVMatDTCostDamp.Size = New System.Drawing.Size(155, 19)
        Me.rbVMatDTCostDamp.TabIndex = 19
        Me.rbVMatDTCostDamp.TabStop = True
        Me.rbVMatDTCostDamp.Text = "Constant Damping Ratio"
        Me.rbVMatDTCostDamp.UseVisualStyleBackColor = True
        Me.tpVMatDTAsBProp.Controls.Add(Me.lblVMatDTAsBPNote)
        Me.tpVMatDTAsBProp.Controls.Add(Me.gbVMatDTAsBPPenG)
        Me.tpVMatDTAsBProp.Controls.Add(Me.gbVMatDTAsBPACG)
        Me.tpVMatDTAsBProp.Controls.Add(Me.gbVMatDTAsBPCTestD)
        Me.tpVMatDTAsBProp.Controls.Add(Me.gbVMatDTAsBPSuperG)
        Me.tpVMatDTAsBProp.Controls.Add(Me.rtxtVMatDTNote)
        Me.tpVMatDTAsBProp.Controls.Add(Me.zchtVMatDtL11)
        Me.tpVMatDTAsBProp.Controls.Add(Me.lblVMatWMAsBPBNote)
        Me.tpVMatDTAsBProp.Controls.Add(Me.gbVmatDTAsBPILevel)
        Me.tpVMatDTAsBProp.Controls.Add(Me.gbVMatDTAsBPSuperBTD)
        Me.tpVMatDTAsBProp.Controls.Add(Me.gbVMatDTAsBPType)
        Me.tpVMatDTAsBProp.Controls.Add(Me.gbVMatDTAsBPAVTS)
        Me.tpVMatDTAsBProp.Location = New System.Drawing.Point(4, 24)
        Me.tpVMatDTAsBProp.Name = "tpVMatDTAsBProp"
        Me.tpVMatDTAsBProp.Padding = New System.Windows.Forms.Padding(3)
        Me.tpVMatDTAsBProp.Size = New System.Drawing.Size(782, 462)
        Me.tpVMatDTAsBProp.TabIndex = 1
        Me.tpVMatDTAsBProp.Text = "Asphalt Binder Properties"
        Me.tpVMatDTAsBProp.UseVisualStyleBackColor = True
        Me.lblVMatDTAsBPNote.AutoSize = True
        Me.lblVMatDTAsBPNote.Location = New System.Drawing.Point(376, 29)
        Me.lblVMatDTAsBPNote.Name = "lblVMatDTAsBPNote"
        Me.lblVMatDTAsBPNote.Size = New System.Drawing.Size(39, 15)
        Me.lblVMatDTAsBPNote.TabIndex = 1151
        Me.lblVMatDTAsBPNote.Text = "Note :"
        Me.gbVMatDTAsBPACG.Controls.Add(Me.rbVMatDTAsBPACG40)
        Me.gbVMatDTAsBPACG.Controls.Add(Me.rbVMatDTAsBPACG30)
        Me.gbVMatDTAsBPACG.Controls.Add(Me.rbVMatDTAsBPACG20)
        Me.gbVMatDTAsBPACG.Controls.Add(Me.rbVMatDTAsBPACG10)
        Me.gbVMatDTAsBPACG.Controls.Add(Me.rbVMatDTAsBPACG5)
        Me.gbVMatDTAsBPACG.Controls.Add(Me.rbVMatDTAsBPACG2)
        Me.gbVMatDTAsBPACG.Location = New System.Drawing.Point(525, 250)
        Me.gbVMatDTAsBPACG.Name = "gbVMatDTAsBPACG"
        Me.gbVMatDTAsBPACG.Size = New System.Drawing.Size(206, 190)
        Me.gbVMatDTAsBPACG.TabIndex = 51
        Me.gbVMatDTAsBPACG.TabStop = False
        Me.gbVMatDTAsBPACG.Text = "Conventional AC Grading"
        Me.rbVMatDTAsBPACG40.AutoSize = True
        Me.rbVMatDTAsBPACG40.Location = New System.Drawing.Point(13, 159)
        Me.rbVMatDTAsBPACG40.Name = "rbVMatDTAsBPACG40"
        Me.rbVMatDTAsBPACG40.Size = New System.Drawing.Size(59, 19)
        Me.rbVMatDTAsBPACG40.TabIndex = 57
        Me.rbVMatDTAsBPACG40.Text = "AC 40 "
        Me.rbVMatDTAsBPACG40.UseVisualStyleBackColor = True
        Me.rbVMatDTAsBPACG30.AutoSize = True
        Me.rbVMatDTAsBPACG30.Location = New System.Drawing.Point(13, 130)
        Me.rbVMatDTAsBPACG30.Name = "rbVMatDTAsBPACG30"
        Me.rbVMatDTAsBPACG30.Size = New System.Drawing.Size(59, 19)
        Me.rbVMatDTAsBPACG30.TabIndex = 56
        Me.rbVMatDTAsBPACG30.Text = "AC 30 "
        Me.rbVMatDTAsBPACG30.UseVisualStyleBackColor = True
        Me.rbVMatDTAsBPACG20.AutoSize = True
        Me.rbVMatDTAsBPACG20.Location = New System.Drawing.Point(13, 101)
        Me.rbVMatDTAsBPACG20.Name = "rbVMatDTAsBPACG20"
        Me.rbVMatDTAsBPACG20.Size = New System.Drawing.Size(59, 19)
        Me.rbVMatDTAsBPACG20.TabIndex = 55
        Me.rbVMatDTAsBPACG20.Text = "AC 20 "
        Me.rbVMatDTAsBPACG20.UseVisualStyleBackColor = True
        Me.rbVMatDTAsBPACG10.AutoSize = True
        Me.rbVMatDTAsBPACG10.Location = New System.Drawing.Point(13, 73)
        Me.rbVMatDTAsBPACG10.Name = "rbVMatDTAsBPACG10"
        Me.rbVMatDTAsBPACG10.Size = New System.Drawing.Size(59, 19)
        Me.rbVMatDTAsBPACG10.TabIndex = 54
        Me.rbVMatDTAsBPACG10.Text = "AC 10 "
        Me.rbVMatDTAsBPACG10.UseVisualStyleBackColor = True
        Me.rbVMatDTAsBPACG5.AutoSize = True
        Me.rbVMatDTAsBPACG5.Location = New System.Drawing.Point(13, 47)
        Me.rbVMatDTAsBPACG5.Name = "rbVMatDTAsBPACG5"
        Me.rbVMatDTAsBPACG5.Size = New System.Drawing.Size(50, 19)
        Me.rbVMatDTAsBPACG5.TabIndex = 53
        Me.rbVMatDTAsBPACG5.Text = "AC 5"
        Me.rbVMatDTAsBPACG5.UseVisualStyleBackColor = True
        Me.rbVMatDTAsBPACG2.AutoSize = True
        Me.rbVMatDTAsBPACG2.Location = New System.Drawing.Point(13, 21)
        Me.rbVMatDTAsBPACG2.Name = "rbVMatDTAsBPACG2"
        Me.rbVMatDTAsBPACG2.Size = New System.Drawing.Size(59, 19)
        Me.rbVMatDTAsBPACG2.TabIndex = 52
        Me.rbVMatDTAsBPACG2.Text = "AC 2.5"
        Me.rbVMatDTAsBPACG2.UseVisualStyleBackColor = True
        Me.tpVMatDTMCurve.Controls.Add(Me.btnSolve)
        Me.tpVMatDTMCurve.Controls.Add(Me.zchtEStarCurve)
        Me.tpVMatDTMCurve.Controls.Add(Me.paVMatDtSolver)
        Me.tpVMatDTMCurve.Controls.Add(Me.zchtMasterCurve)
        Me.tpVMatDTMCurve.Location = New System.Drawing.Point(4, 24)
        Me.tpVMatDTMCurve.Name = "tpVMatDTMCurve"
        Me.tpVMatDTMCurve.Size = New System.Drawing.Size(782, 462)
        Me.tpVMatDTMCurve.TabIndex = 2
        Me.tpVMatDTMCurve.Text = "|E*| Master Curve"
        Me.tpVMatDTMCurve.UseVisualStyleBackColor = True
        Me.tpVMatDTAspGen.Controls.Add(Me.zchtAna)
        Me.tpVMatDTAspGen.Controls.Add(Me.GroupBox7)
        Me.tpVMatDTAspGen.Controls.Add(Me.gbVMatDTAspGeneral)
        Me.tpVMatDTAspGen.Location = New System.Drawing.Point(4, 24)
        Me.tpVMatDTAspGen.Name = "tpVMatDTAspGen"
        Me.tpVMatDTAspGen.Size = New System.Drawing.Size(782, 462)
        Me.tpVMatDTAspGen.TabIndex = 3
        Me.tpVMatDTAspGen.Text = "Asphalt General"
        Me.tpVMatDTAspGen.UseVisualStyleBackColor = True
        Me.tcLMat.Controls.Add(Me.TabPage2)
        Me.tcLMat.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcLMat.Location = New System.Drawing.Point(10, 1540)
        Me.tcLMat.Name = "tcLMat"
        Me.tcLMat.SelectedIndex = 0
        Me.tcLMat.Size = New System.Drawing.Size(790, 490)
        Me.tcLMat.TabIndex = 9
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.gbLMatPoiss)
        Me.TabPage2.Controls.Add(Me.gbLMatEDamp)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(782, 462)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Linear Elastic Material Properties"
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.tcVMatUser.Controls.Add(Me.TabPage7)
        Me.tcVMatUser.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcVMatUser.Location = New System.Drawing.Point(10, 1540)
        Me.tcVMatUser.Name = "tcVMatUser"
        Me.tcVMatUser.SelectedIndex = 0
        Me.tcVMatUser.Size = New System.Drawing.Size(790, 490)
        Me.tcVMatUser.TabIndex = 60
        Me.TabPage7.Controls.Add(Me.gbVMatUser)
        Me.TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(782, 462)
        Me.TabPage7.TabIndex = 1
        Me.TabPage7.Text = "User Defined Viscoelastic Material Properties"
        Me.TabPage7.UseVisualStyleBackColor = True
        Me.bgwVMatdtSolver.DelayAfterReportProgressMillisec = 10
        Me.btnPrevious.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrevious.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevious.Image = CType(resources.GetObject("btnPrevious.Image"), System.Drawing.Image)
        Me.btnPrevious.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrevious.Location = New System.Drawing.Point(553, 650)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(75, 30)
        Me.btnPrevious.TabIndex = 69
        Me.btnPrevious.Text = "     Previous"
        Me.btnPrevious.UseVisualStyleBackColor = False
        Me.btnNext.BackColor = System.Drawing.SystemColors.Control
        Me.btnNext.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Image = CType(resources.GetObject("btnNext.Image"), System.Drawing.Image)
        Me.btnNext.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNext.Location = New System.Drawing.Point(642, 650)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 30)
        Me.btnNext.TabIndex = 70
        Me.btnNext.Text = "Next"
        Me.btnNext.UseVisualStyleBackColor = False
        Me.btnOK.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(727, 650)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 30)
        Me.btnOK.TabIndex = 71
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        Me.cbtCANCEL.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtCANCEL.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCANCEL.Image = CType(resources.GetObject("cbtCANCEL.Image"), System.Drawing.Image)
        Me.cbtCANCEL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cbtCANCEL.Location = New System.Drawing.Point(463, 650)
        Me.cbtCANCEL.Name = "cbtCANCEL"
        Me.cbtCANCEL.Size = New System.Drawing.Size(75, 30)
        Me.cbtCANCEL.TabIndex = 68
        Me.cbtCANCEL.Text = "   Cancel"
        Me.cbtCANCEL.UseCompatibleTextRendering = True
        Me.cbtCANCEL.UseVisualStyleBackColor = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(806, 687)
        Me.ControlBox = False
        Me.Controls.Add(Me.tcVMatUser)
        Me.Controls.Add(Me.tcLMat)
        Me.Controls.Add(Me.tcVMatWModel)
        Me.Controls.Add(Me.tcVMatDTest)
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cbtCANCEL)
        Me.Controls.Add(Me.rtxtMatNote)
        Me.Controls.Add(Me.gbMatLaThick)
        Me.Controls.Add(Me.gbMatType)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm10AspMat"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Layer Properties - Layer 1"
        Me.gbMatType.ResumeLayout(False)
        Me.gbMatType.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbMatLaThick.ResumeLayout(False)
        Me.gbMatLaThick.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgVMatDTEStar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbVMatDTAsBPPenG.ResumeLayout(False)
        Me.gbVMatDTAsBPPenG.PerformLayout()
        Me.gbVMatDTAsBPSuperG.ResumeLayout(False)
        Me.gbVMatDTAsBPSuperG.PerformLayout()
        Me.gbVMatDTAsBPCTestD.ResumeLayout(False)
        CType(Me.dgVMatDTAsBPCTestD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbVMatDTAsBPAVTS.ResumeLayout(False)
        Me.gbVMatDTAsBPAVTS.PerformLayout()
        Me.gbVMatDTAsBPType.ResumeLayout(False)
        Me.gbVMatDTAsBPType.PerformLayout()
        Me.gbVmatDTAsBPILevel.ResumeLayout(False)
        Me.gbVmatDTAsBPILevel.PerformLayout()
        Me.gbVMatDTAsBPSuperBTD.ResumeLayout(False)
        Me.gbVMatDTAsBPSuperBTD.PerformLayout()
        CType(Me.dgVMatDTAsBPSuperBTD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.paVMatDtSolver.ResumeLayout(False)
        Me.paVMatDtSolver.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.dgEstarShift, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbEstarShifteqn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgEstarEqn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbEstarEqn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbVMatDTAspGeneral.ResumeLayout(False)
        Me.gbVMatDTAspGeneral.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.gbLMatPoiss.ResumeLayout(False)
        Me.gbLMatPoiss.PerformLayout()
        Me.gbLMatEDamp.ResumeLayout(False)
        Me.gbLMatEDamp.PerformLayout()
        Me.tcVMatWModel.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.gbVMatWMPoiss.ResumeLayout(False)
        Me.gbVMatWMPoiss.PerformLayout()
        CType(Me.dgWMFreqPoiss, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbVMatWMDamp.ResumeLayout(False)
        Me.gbVMatWMDamp.PerformLayout()
        Me.gbVmatWMEstar.ResumeLayout(False)
        Me.gbVMatWMVolProp.ResumeLayout(False)
        Me.gbVMatWMVolProp.PerformLayout()
        Me.gbVMatWMAggGrad.ResumeLayout(False)
        Me.gbVMatWMAggGrad.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        Me.gbVMatWMAsBPSuperG.ResumeLayout(False)
        Me.gbVMatWMAsBPSuperG.PerformLayout()
        Me.gbVMatWMAsBPACG.ResumeLayout(False)
        Me.gbVMatWMAsBPACG.PerformLayout()
        Me.gbVMatWMAsBPPenG.ResumeLayout(False)
        Me.gbVMatWMAsBPPenG.PerformLayout()
        Me.gbVMatWMAsBPCTestD.ResumeLayout(False)
        CType(Me.dgVMatWMAsBPCTestD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbVMatWMAsBPAVTS.ResumeLayout(False)
        Me.gbVMatWMAsBPAVTS.PerformLayout()
        Me.gbVMatWMAsBPType.ResumeLayout(False)
        Me.gbVMatWMAsBPType.PerformLayout()
        Me.gbVmatWMAsBPILevel.ResumeLayout(False)
        Me.gbVmatWMAsBPILevel.PerformLayout()
        Me.gbVMatWMAsBPSuperBTD.ResumeLayout(False)
        Me.gbVMatWMAsBPSuperBTD.PerformLayout()
        CType(Me.dgVMatWMAsBPSuperBTD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbVMatWMAspGeneral.ResumeLayout(False)
        Me.gbVMatWMAspGeneral.PerformLayout()
        Me.gbVMatUser.ResumeLayout(False)
        Me.gbVMatUser.PerformLayout()
        CType(Me.dgVMatUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.tcVMatDTest.ResumeLayout(False)
        Me.tpVMatDTAspMProp.ResumeLayout(False)
        Me.tcVMatDTEvD.ResumeLayout(False)
        Me.tpVMatdDTEStar.ResumeLayout(False)
        Me.gbVMatDTEStar.ResumeLayout(False)
        Me.gbVMatDTEStar.PerformLayout()
        Me.gbVMatDTUW.ResumeLayout(False)
        Me.gbVMatDTUW.PerformLayout()
        Me.tpVMatDTDampv.ResumeLayout(False)
        Me.gbVMatDTPoiss.ResumeLayout(False)
        Me.gbVMatDTPoiss.PerformLayout()
        CType(Me.dgFreq, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbVMatDTDamp.ResumeLayout(False)
        Me.gbVMatDTDamp.PerformLayout()
        CType(Me.dgVMatDTPhaseDamp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpVMatDTAsBProp.ResumeLayout(False)
        Me.tpVMatDTAsBProp.PerformLayout()
        Me.gbVMatDTAsBPACG.ResumeLayout(False)
        Me.gbVMatDTAsBPACG.PerformLayout()
        Me.tpVMatDTMCurve.ResumeLayout(False)
        Me.tpVMatDTAspGen.ResumeLayout(False)
        Me.tcLMat.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.tcVMatUser.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
