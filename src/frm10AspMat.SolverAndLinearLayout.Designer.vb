Partial Class frm10AspMat
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm10AspMat))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgVMatDTAsBPSuperBTD.ColumnHeadersHeight = 38
        Me.dgVMatDTAsBPSuperBTD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgVMatDTAsBPSuperBTD.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgchVMatdtSbtTemp, Me.dgchVMatdtSbtG, Me.dgchVMatdtSbtPAngle})
        Me.dgVMatDTAsBPSuperBTD.Location = New System.Drawing.Point(7, 50)
        Me.dgVMatDTAsBPSuperBTD.Name = "dgVMatDTAsBPSuperBTD"
        Me.dgVMatDTAsBPSuperBTD.RowHeadersVisible = False
        Me.dgVMatDTAsBPSuperBTD.RowTemplate.Height = 25
        Me.dgVMatDTAsBPSuperBTD.Size = New System.Drawing.Size(272, 139)
        Me.dgVMatDTAsBPSuperBTD.TabIndex = 45
        Me.dgVMatDTAsBPSuperBTD.TabStop = False
        '
        'dgchVMatdtSbtTemp
        '
        Me.dgchVMatdtSbtTemp.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgchVMatdtSbtTemp.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgchVMatdtSbtTemp.HeaderText = "Temperature"
        Me.dgchVMatdtSbtTemp.Name = "dgchVMatdtSbtTemp"
        Me.dgchVMatdtSbtTemp.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgchVMatdtSbtTemp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgchVMatdtSbtTemp.Width = 90
        '
        'dgchVMatdtSbtG
        '
        Me.dgchVMatdtSbtG.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgchVMatdtSbtG.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgchVMatdtSbtG.HeaderText = "G*"
        Me.dgchVMatdtSbtG.Name = "dgchVMatdtSbtG"
        Me.dgchVMatdtSbtG.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgchVMatdtSbtG.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgchVMatdtSbtG.Width = 88
        '
        'dgchVMatdtSbtPAngle
        '
        Me.dgchVMatdtSbtPAngle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgchVMatdtSbtPAngle.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgchVMatdtSbtPAngle.HeaderText = "Phase Angle (deg)"
        Me.dgchVMatdtSbtPAngle.Name = "dgchVMatdtSbtPAngle"
        Me.dgchVMatdtSbtPAngle.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgchVMatdtSbtPAngle.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgchVMatdtSbtPAngle.Width = 88
        '
        'btnVMatDTAsBPSuperBTDPressUC
        '
        Me.btnVMatDTAsBPSuperBTDPressUC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnVMatDTAsBPSuperBTDPressUC.Location = New System.Drawing.Point(175, 14)
        Me.btnVMatDTAsBPSuperBTDPressUC.Name = "btnVMatDTAsBPSuperBTDPressUC"
        Me.btnVMatDTAsBPSuperBTDPressUC.Size = New System.Drawing.Size(158, 30)
        Me.btnVMatDTAsBPSuperBTDPressUC.TabIndex = 44
        Me.btnVMatDTAsBPSuperBTDPressUC.Text = "Unit Converter : Pressure"
        Me.btnVMatDTAsBPSuperBTDPressUC.UseVisualStyleBackColor = True
        '
        'lblVMatDTAsBPSuperBTDNoTemp
        '
        Me.lblVMatDTAsBPSuperBTDNoTemp.AutoSize = True
        Me.lblVMatDTAsBPSuperBTDNoTemp.Location = New System.Drawing.Point(9, 23)
        Me.lblVMatDTAsBPSuperBTDNoTemp.Name = "lblVMatDTAsBPSuperBTDNoTemp"
        Me.lblVMatDTAsBPSuperBTDNoTemp.Size = New System.Drawing.Size(113, 15)
        Me.lblVMatDTAsBPSuperBTDNoTemp.TabIndex = 8232
        Me.lblVMatDTAsBPSuperBTDNoTemp.Text = "No of Temperatures"
        '
        'paVMatDtSolver
        '
        Me.paVMatDtSolver.Controls.Add(Me.lblVMatDTSolPer)
        Me.paVMatDtSolver.Controls.Add(Me.pgbVMatDTSolPer)
        Me.paVMatDtSolver.Location = New System.Drawing.Point(481, 192)
        Me.paVMatDtSolver.Name = "paVMatDtSolver"
        Me.paVMatDtSolver.Size = New System.Drawing.Size(227, 87)
        Me.paVMatDtSolver.TabIndex = 1142
        '
        'lblVMatDTSolPer
        '
        Me.lblVMatDTSolPer.AutoSize = True
        Me.lblVMatDTSolPer.Location = New System.Drawing.Point(29, 11)
        Me.lblVMatDTSolPer.Name = "lblVMatDTSolPer"
        Me.lblVMatDTSolPer.Size = New System.Drawing.Size(41, 15)
        Me.lblVMatDTSolPer.TabIndex = 1243
        Me.lblVMatDTSolPer.Text = "Label4"
        '
        'pgbVMatDTSolPer
        '
        Me.pgbVMatDTSolPer.Location = New System.Drawing.Point(21, 31)
        Me.pgbVMatDTSolPer.Name = "pgbVMatDTSolPer"
        Me.pgbVMatDTSolPer.Size = New System.Drawing.Size(193, 27)
        Me.pgbVMatDTSolPer.Step = 1
        Me.pgbVMatDTSolPer.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pgbVMatDTSolPer.TabIndex = 222
        '
        'btnSolve
        '
        Me.btnSolve.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSolve.Location = New System.Drawing.Point(551, 399)
        Me.btnSolve.Name = "btnSolve"
        Me.btnSolve.Size = New System.Drawing.Size(98, 41)
        Me.btnSolve.TabIndex = 64
        Me.btnSolve.Text = "Update Graph"
        Me.btnSolve.UseVisualStyleBackColor = True
        '
        'zchtMasterCurve
        '
        Me.zchtMasterCurve.Location = New System.Drawing.Point(398, 41)
        Me.zchtMasterCurve.Name = "zchtMasterCurve"
        Me.zchtMasterCurve.ScrollGrace = 0
        Me.zchtMasterCurve.ScrollMaxX = 0
        Me.zchtMasterCurve.ScrollMaxY = 0
        Me.zchtMasterCurve.ScrollMaxY2 = 0
        Me.zchtMasterCurve.ScrollMinX = 0
        Me.zchtMasterCurve.ScrollMinY = 0
        Me.zchtMasterCurve.ScrollMinY2 = 0
        Me.zchtMasterCurve.Size = New System.Drawing.Size(374, 352)
        Me.zchtMasterCurve.TabIndex = 1133
        Me.zchtMasterCurve.TabStop = False
        '
        'zchtEStarCurve
        '
        Me.zchtEStarCurve.Location = New System.Drawing.Point(8, 41)
        Me.zchtEStarCurve.Name = "zchtEStarCurve"
        Me.zchtEStarCurve.ScrollGrace = 0
        Me.zchtEStarCurve.ScrollMaxX = 0
        Me.zchtEStarCurve.ScrollMaxY = 0
        Me.zchtEStarCurve.ScrollMaxY2 = 0
        Me.zchtEStarCurve.ScrollMinX = 0
        Me.zchtEStarCurve.ScrollMinY = 0
        Me.zchtEStarCurve.ScrollMinY2 = 0
        Me.zchtEStarCurve.Size = New System.Drawing.Size(373, 352)
        Me.zchtEStarCurve.TabIndex = 1123
        Me.zchtEStarCurve.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label13)
        Me.GroupBox7.Controls.Add(Me.dgEstarShift)
        Me.GroupBox7.Controls.Add(Me.Label12)
        Me.GroupBox7.Controls.Add(Me.pbEstarShifteqn)
        Me.GroupBox7.Controls.Add(Me.Label10)
        Me.GroupBox7.Controls.Add(Me.dgEstarEqn)
        Me.GroupBox7.Controls.Add(Me.Label1)
        Me.GroupBox7.Controls.Add(Me.pbEstarEqn)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 116)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(375, 330)
        Me.GroupBox7.TabIndex = 1153
        Me.GroupBox7.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(188, 146)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(110, 15)
        Me.Label13.TabIndex = 8532
        Me.Label13.Text = "Shifting Parameters"
        '
        'dgEstarShift
        '
        Me.dgEstarShift.AllowUserToAddRows = False
        Me.dgEstarShift.AllowUserToDeleteRows = False
        Me.dgEstarShift.AllowUserToResizeColumns = False
        Me.dgEstarShift.AllowUserToResizeRows = False
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgEstarShift.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgEstarShift.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgEstarShift.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgEstarShift.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgEstarShift.Location = New System.Drawing.Point(191, 169)
        Me.dgEstarShift.Name = "dgEstarShift"
        Me.dgEstarShift.ReadOnly = True
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgEstarShift.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgEstarShift.RowHeadersVisible = False
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgEstarShift.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgEstarShift.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgEstarShift.Size = New System.Drawing.Size(180, 101)
        Me.dgEstarShift.TabIndex = 7343
        Me.dgEstarShift.TabStop = False
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn2.HeaderText = "Parameter"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 75
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn3.HeaderText = "Value"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 146)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(103, 15)
        Me.Label12.TabIndex = 6333
        Me.Label12.Text = "Fitting Parameters"
        '
        'pbEstarShifteqn
        '
        Me.pbEstarShifteqn.Image = My.Resources.Resources.ShiftEqn3
        Me.pbEstarShifteqn.Location = New System.Drawing.Point(4, 106)
        Me.pbEstarShifteqn.Name = "pbEstarShifteqn"
        Me.pbEstarShifteqn.Size = New System.Drawing.Size(195, 24)
        Me.pbEstarShifteqn.TabIndex = 5
        Me.pbEstarShifteqn.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(5, 88)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(98, 15)
        Me.Label10.TabIndex = 4343
        Me.Label10.Text = "Shifting equation"
        '
        'dgEstarEqn
        '
        Me.dgEstarEqn.AllowUserToAddRows = False
        Me.dgEstarEqn.AllowUserToDeleteRows = False
        Me.dgEstarEqn.AllowUserToResizeColumns = False
        Me.dgEstarEqn.AllowUserToResizeRows = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgEstarEqn.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgEstarEqn.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgEstarEqn.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6, Me.Column7})
        Me.dgEstarEqn.Location = New System.Drawing.Point(5, 169)
        Me.dgEstarEqn.Name = "dgEstarEqn"
        Me.dgEstarEqn.ReadOnly = True
        Me.dgEstarEqn.RowHeadersVisible = False
        Me.dgEstarEqn.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgEstarEqn.Size = New System.Drawing.Size(179, 151)
        Me.dgEstarEqn.TabIndex = 2343
        Me.dgEstarEqn.TabStop = False
        '
        'Column6
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column6.HeaderText = "Parameter"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 75
        '
        'Column7
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column7.HeaderText = "Value"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 15)
        Me.Label1.TabIndex = 134234
        Me.Label1.Text = "Master Curve equation"
        '
        'pbEstarEqn
        '
        Me.pbEstarEqn.Image = My.Resources.Resources.Estareqn
        Me.pbEstarEqn.Location = New System.Drawing.Point(5, 32)
        Me.pbEstarEqn.Name = "pbEstarEqn"
        Me.pbEstarEqn.Size = New System.Drawing.Size(346, 45)
        Me.pbEstarEqn.TabIndex = 0
        Me.pbEstarEqn.TabStop = False
        '
        'zchtAna
        '
        Me.zchtAna.Location = New System.Drawing.Point(387, 18)
        Me.zchtAna.Name = "zchtAna"
        Me.zchtAna.ScrollGrace = 0
        Me.zchtAna.ScrollMaxX = 0
        Me.zchtAna.ScrollMaxY = 0
        Me.zchtAna.ScrollMaxY2 = 0
        Me.zchtAna.ScrollMinX = 0
        Me.zchtAna.ScrollMinY = 0
        Me.zchtAna.ScrollMinY2 = 0
        Me.zchtAna.Size = New System.Drawing.Size(374, 383)
        Me.zchtAna.TabIndex = 1143
        Me.zchtAna.TabStop = False
        '
        'gbVMatDTAspGeneral
        '
        Me.gbVMatDTAspGeneral.Controls.Add(Me.lblVMatDTAsGenAnaViscoU)
        Me.gbVMatDTAspGeneral.Controls.Add(Me.lblVMatDTAsGenAnaTempU)
        Me.gbVMatDTAspGeneral.Controls.Add(Me.txtVMatDTAsGenAnaVisco)
        Me.gbVMatDTAspGeneral.Controls.Add(Me.lblVMatDTAsGenAnaVisco)
        Me.gbVMatDTAspGeneral.Controls.Add(Me.txtVMatDTAsGenAnaTemp)
        Me.gbVMatDTAspGeneral.Controls.Add(Me.lblVMatDTAsGenAnaTemp)
        Me.gbVMatDTAspGeneral.Location = New System.Drawing.Point(6, 8)
        Me.gbVMatDTAspGeneral.Name = "gbVMatDTAspGeneral"
        Me.gbVMatDTAspGeneral.Size = New System.Drawing.Size(375, 102)
        Me.gbVMatDTAspGeneral.TabIndex = 65
        Me.gbVMatDTAspGeneral.TabStop = False
        '
        'lblVMatDTAsGenAnaViscoU
        '
        Me.lblVMatDTAsGenAnaViscoU.AutoSize = True
        Me.lblVMatDTAsGenAnaViscoU.Location = New System.Drawing.Point(324, 92)
        Me.lblVMatDTAsGenAnaViscoU.Name = "lblVMatDTAsGenAnaViscoU"
        Me.lblVMatDTAsGenAnaViscoU.Size = New System.Drawing.Size(20, 15)
        Me.lblVMatDTAsGenAnaViscoU.TabIndex = 53434
        Me.lblVMatDTAsGenAnaViscoU.Text = "cP"
        Me.lblVMatDTAsGenAnaViscoU.Visible = False
        '
        'lblVMatDTAsGenAnaTempU
        '
        Me.lblVMatDTAsGenAnaTempU.AutoSize = True
        Me.lblVMatDTAsGenAnaTempU.Location = New System.Drawing.Point(319, 47)
        Me.lblVMatDTAsGenAnaTempU.Name = "lblVMatDTAsGenAnaTempU"
        Me.lblVMatDTAsGenAnaTempU.Size = New System.Drawing.Size(20, 15)
        Me.lblVMatDTAsGenAnaTempU.TabIndex = 4342
        Me.lblVMatDTAsGenAnaTempU.Text = "Te"
        '
        'txtVMatDTAsGenAnaVisco
        '
        Me.txtVMatDTAsGenAnaVisco.Location = New System.Drawing.Point(249, 88)
        Me.txtVMatDTAsGenAnaVisco.Name = "txtVMatDTAsGenAnaVisco"
        Me.txtVMatDTAsGenAnaVisco.Size = New System.Drawing.Size(69, 23)
        Me.txtVMatDTAsGenAnaVisco.TabIndex = 67
        Me.txtVMatDTAsGenAnaVisco.Visible = False
        '
        'lblVMatDTAsGenAnaVisco
        '
        Me.lblVMatDTAsGenAnaVisco.AutoSize = True
        Me.lblVMatDTAsGenAnaVisco.Location = New System.Drawing.Point(72, 84)
        Me.lblVMatDTAsGenAnaVisco.Name = "lblVMatDTAsGenAnaVisco"
        Me.lblVMatDTAsGenAnaVisco.Size = New System.Drawing.Size(152, 30)
        Me.lblVMatDTAsGenAnaVisco.TabIndex = 2343
        Me.lblVMatDTAsGenAnaVisco.Text = "Analysis Binder Viscosity at " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Analysis Temperature"
        Me.lblVMatDTAsGenAnaVisco.Visible = False
        '
        'txtVMatDTAsGenAnaTemp
        '
        Me.txtVMatDTAsGenAnaTemp.Location = New System.Drawing.Point(249, 42)
        Me.txtVMatDTAsGenAnaTemp.Name = "txtVMatDTAsGenAnaTemp"
        Me.txtVMatDTAsGenAnaTemp.Size = New System.Drawing.Size(69, 23)
        Me.txtVMatDTAsGenAnaTemp.TabIndex = 66
        '
        'lblVMatDTAsGenAnaTemp
        '
        Me.lblVMatDTAsGenAnaTemp.AutoSize = True
        Me.lblVMatDTAsGenAnaTemp.Location = New System.Drawing.Point(75, 49)
        Me.lblVMatDTAsGenAnaTemp.Name = "lblVMatDTAsGenAnaTemp"
        Me.lblVMatDTAsGenAnaTemp.Size = New System.Drawing.Size(121, 15)
        Me.lblVMatDTAsGenAnaTemp.TabIndex = 3433
        Me.lblVMatDTAsGenAnaTemp.Text = "Analysis Temperature"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblLMatUWu)
        Me.GroupBox2.Controls.Add(Me.lblLMatUW)
        Me.GroupBox2.Controls.Add(Me.txtLMatUW)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 117)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(280, 63)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        '
        'lblLMatUWu
        '
        Me.lblLMatUWu.AutoSize = True
        Me.lblLMatUWu.Location = New System.Drawing.Point(235, 22)
        Me.lblLMatUWu.Name = "lblLMatUWu"
        Me.lblLMatUWu.Size = New System.Drawing.Size(17, 15)
        Me.lblLMatUWu.TabIndex = 5323
        Me.lblLMatUWu.Text = "%"
        '
        'lblLMatUW
        '
        Me.lblLMatUW.AutoSize = True
        Me.lblLMatUW.Location = New System.Drawing.Point(40, 22)
        Me.lblLMatUW.Name = "lblLMatUW"
        Me.lblLMatUW.Size = New System.Drawing.Size(70, 15)
        Me.lblLMatUW.TabIndex = 2322
        Me.lblLMatUW.Text = "Unit Weight"
        '
        'txtLMatUW
        '
        Me.txtLMatUW.Location = New System.Drawing.Point(113, 19)
        Me.txtLMatUW.Name = "txtLMatUW"
        Me.txtLMatUW.Size = New System.Drawing.Size(114, 23)
        Me.txtLMatUW.TabIndex = 14
        '
        'lblLMatEU
        '
        Me.lblLMatEU.AutoSize = True
        Me.lblLMatEU.Location = New System.Drawing.Point(235, 28)
        Me.lblLMatEU.Name = "lblLMatEU"
        Me.lblLMatEU.Size = New System.Drawing.Size(26, 15)
        Me.lblLMatEU.TabIndex = 4232
        Me.lblLMatEU.Text = "kPa"
        '
        'gbLMatPoiss
        '
        Me.gbLMatPoiss.Controls.Add(Me.RichTextBox1)
        Me.gbLMatPoiss.Controls.Add(Me.txtLMatModelPoissCalPoiss)
        Me.gbLMatPoiss.Controls.Add(Me.lblLMatModelPoissCalPoiss)
        Me.gbLMatPoiss.Controls.Add(Me.btnLMatModelPoissEqn)
        Me.gbLMatPoiss.Controls.Add(Me.txtLMatModelPoissEqnb)
        Me.gbLMatPoiss.Controls.Add(Me.lblLMatModelPoissEqnb)
        Me.gbLMatPoiss.Controls.Add(Me.rbLMatModelPoiss)
        Me.gbLMatPoiss.Controls.Add(Me.rbLMatConstPoiss)
        Me.gbLMatPoiss.Controls.Add(Me.txtLMatModelPoissEqna)
        Me.gbLMatPoiss.Controls.Add(Me.txtLMatConstPoiss)
        Me.gbLMatPoiss.Controls.Add(Me.lblLMatModelPoissEqna)
        Me.gbLMatPoiss.Location = New System.Drawing.Point(293, 18)
        Me.gbLMatPoiss.Name = "gbLMatPoiss"
        Me.gbLMatPoiss.Size = New System.Drawing.Size(396, 187)
        Me.gbLMatPoiss.TabIndex = 15
        Me.gbLMatPoiss.TabStop = False
        Me.gbLMatPoiss.Text = "Poisson's Ratio"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.White
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Location = New System.Drawing.Point(10, 141)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(374, 38)
        Me.RichTextBox1.TabIndex = 2323
        Me.RichTextBox1.TabStop = False
        Me.RichTextBox1.Text = "Note :" & Global.Microsoft.VisualBasic.ChrW(10) & "a and b are constants.Typical Values : a = -1.63  and  b =  3.84E-6"
        '
        'txtLMatModelPoissCalPoiss
        '
        Me.txtLMatModelPoissCalPoiss.Location = New System.Drawing.Point(283, 115)
        Me.txtLMatModelPoissCalPoiss.Name = "txtLMatModelPoissCalPoiss"
        Me.txtLMatModelPoissCalPoiss.ReadOnly = True
        Me.txtLMatModelPoissCalPoiss.Size = New System.Drawing.Size(52, 23)
        Me.txtLMatModelPoissCalPoiss.TabIndex = 11
        '
        'lblLMatModelPoissCalPoiss
        '
        Me.lblLMatModelPoissCalPoiss.AutoSize = True
        Me.lblLMatModelPoissCalPoiss.Location = New System.Drawing.Point(55, 118)
        Me.lblLMatModelPoissCalPoiss.Name = "lblLMatModelPoissCalPoiss"
        Me.lblLMatModelPoissCalPoiss.Size = New System.Drawing.Size(211, 15)
        Me.lblLMatModelPoissCalPoiss.TabIndex = 1034
        Me.lblLMatModelPoissCalPoiss.Text = "Calculated Poisson's Ratio from Model"
        '
        'btnLMatModelPoissEqn
        '
        Me.btnLMatModelPoissEqn.Location = New System.Drawing.Point(178, 44)
        Me.btnLMatModelPoissEqn.Name = "btnLMatModelPoissEqn"
        Me.btnLMatModelPoissEqn.Size = New System.Drawing.Size(212, 28)
        Me.btnLMatModelPoissEqn.TabIndex = 19
        Me.btnLMatModelPoissEqn.Text = "Click to see the Poisson's Ratio Model"
        Me.btnLMatModelPoissEqn.UseVisualStyleBackColor = True
        '
        'txtLMatModelPoissEqnb
        '
        Me.txtLMatModelPoissEqnb.Location = New System.Drawing.Point(283, 80)
        Me.txtLMatModelPoissEqnb.Name = "txtLMatModelPoissEqnb"
        Me.txtLMatModelPoissEqnb.Size = New System.Drawing.Size(52, 23)
        Me.txtLMatModelPoissEqnb.TabIndex = 21
        '
        'lblLMatModelPoissEqnb
        '
        Me.lblLMatModelPoissEqnb.AutoSize = True
        Me.lblLMatModelPoissEqnb.Location = New System.Drawing.Point(208, 83)
        Me.lblLMatModelPoissEqnb.Name = "lblLMatModelPoissEqnb"
        Me.lblLMatModelPoissEqnb.Size = New System.Drawing.Size(71, 15)
        Me.lblLMatModelPoissEqnb.TabIndex = 7432
        Me.lblLMatModelPoissEqnb.Text = "Parameter b"
        '
        'rbLMatModelPoiss
        '
        Me.rbLMatModelPoiss.AutoSize = True
        Me.rbLMatModelPoiss.Location = New System.Drawing.Point(6, 50)
        Me.rbLMatModelPoiss.Name = "rbLMatModelPoiss"
        Me.rbLMatModelPoiss.Size = New System.Drawing.Size(170, 19)
        Me.rbLMatModelPoiss.TabIndex = 17
        Me.rbLMatModelPoiss.TabStop = True
        Me.rbLMatModelPoiss.Text = "Poisson's Ratio from Model"
        Me.rbLMatModelPoiss.UseVisualStyleBackColor = True
        '
        'rbLMatConstPoiss
        '
        Me.rbLMatConstPoiss.AutoSize = True
        Me.rbLMatConstPoiss.Location = New System.Drawing.Point(6, 19)
        Me.rbLMatConstPoiss.Name = "rbLMatConstPoiss"
        Me.rbLMatConstPoiss.Size = New System.Drawing.Size(155, 19)
        Me.rbLMatConstPoiss.TabIndex = 16
        Me.rbLMatConstPoiss.TabStop = True
        Me.rbLMatConstPoiss.Text = "Constant Poisson's Ratio"
        Me.rbLMatConstPoiss.UseVisualStyleBackColor = True
        '
        'txtLMatModelPoissEqna
        '
        Me.txtLMatModelPoissEqna.Location = New System.Drawing.Point(102, 80)
        Me.txtLMatModelPoissEqna.Name = "txtLMatModelPoissEqna"
        Me.txtLMatModelPoissEqna.Size = New System.Drawing.Size(52, 23)
        Me.txtLMatModelPoissEqna.TabIndex = 20
        '
        'txtLMatConstPoiss
        '
        Me.txtLMatConstPoiss.Location = New System.Drawing.Point(173, 15)
        Me.txtLMatConstPoiss.Name = "txtLMatConstPoiss"
        Me.txtLMatConstPoiss.Size = New System.Drawing.Size(52, 23)
        Me.txtLMatConstPoiss.TabIndex = 16
        '
        'lblLMatModelPoissEqna
        '
        Me.lblLMatModelPoissEqna.AutoSize = True
        Me.lblLMatModelPoissEqna.Location = New System.Drawing.Point(26, 83)
        Me.lblLMatModelPoissEqna.Name = "lblLMatModelPoissEqna"
        Me.lblLMatModelPoissEqna.Size = New System.Drawing.Size(70, 15)
        Me.lblLMatModelPoissEqna.TabIndex = 2232
        Me.lblLMatModelPoissEqna.Text = "Parameter a"
        '
        'gbLMatEDamp
        '
        Me.gbLMatEDamp.Controls.Add(Me.lblLMatEU)
        Me.gbLMatEDamp.Controls.Add(Me.txtLMatDampU)
        Me.gbLMatEDamp.Controls.Add(Me.lblLMatE)
        Me.gbLMatEDamp.Controls.Add(Me.txtLMatDamp)
        Me.gbLMatEDamp.Controls.Add(Me.lblLMatDamp)
        Me.gbLMatEDamp.Controls.Add(Me.txtLMatE)
        Me.gbLMatEDamp.Location = New System.Drawing.Point(7, 14)
        Me.gbLMatEDamp.Name = "gbLMatEDamp"
        Me.gbLMatEDamp.Size = New System.Drawing.Size(280, 89)
        Me.gbLMatEDamp.TabIndex = 10
        Me.gbLMatEDamp.TabStop = False
        Me.gbLMatEDamp.Text = "Young Modulus ( E ) and Damping Ratio"
        '
        'txtLMatDampU
        '
        Me.txtLMatDampU.AutoSize = True
        Me.txtLMatDampU.Location = New System.Drawing.Point(235, 61)
        Me.txtLMatDampU.Name = "txtLMatDampU"
        Me.txtLMatDampU.Size = New System.Drawing.Size(17, 15)
        Me.txtLMatDampU.TabIndex = 5321
        Me.txtLMatDampU.Text = "%"
        '
        'lblLMatE
        '
        Me.lblLMatE.AutoSize = True
        Me.lblLMatE.Location = New System.Drawing.Point(6, 28)
        Me.lblLMatE.Name = "lblLMatE"
        Me.lblLMatE.Size = New System.Drawing.Size(115, 15)
        Me.lblLMatE.TabIndex = 1231
        Me.lblLMatE.Text = "Young Modulus ( E )"
        '
        'txtLMatDamp
        '
        Me.txtLMatDamp.Location = New System.Drawing.Point(127, 58)
        Me.txtLMatDamp.Name = "txtLMatDamp"
        Me.txtLMatDamp.Size = New System.Drawing.Size(102, 23)
        Me.txtLMatDamp.TabIndex = 12
        '
        'lblLMatDamp
        '
        Me.lblLMatDamp.AutoSize = True
        Me.lblLMatDamp.Location = New System.Drawing.Point(6, 61)
        Me.lblLMatDamp.Name = "lblLMatDamp"
        Me.lblLMatDamp.Size = New System.Drawing.Size(86, 15)
        Me.lblLMatDamp.TabIndex = 1321
        Me.lblLMatDamp.Text = "Damping Ratio"
        '
        'txtLMatE
        '
        Me.txtLMatE.Location = New System.Drawing.Point(127, 25)
        Me.txtLMatE.Name = "txtLMatE"
        Me.txtLMatE.Size = New System.Drawing.Size(102, 23)
        Me.txtLMatE.TabIndex = 11
        '
        'tcVMatWModel
        '
        Me.tcVMatWModel.Controls.Add(Me.TabPage9)
        Me.tcVMatWModel.Controls.Add(Me.TabPage10)
        Me.tcVMatWModel.Controls.Add(Me.TabPage8)
        Me.tcVMatWModel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcVMatWModel.Location = New System.Drawing.Point(12, 154)
        Me.tcVMatWModel.Name = "tcVMatWModel"
        Me.tcVMatWModel.SelectedIndex = 0
        Me.tcVMatWModel.Size = New System.Drawing.Size(790, 490)
        Me.tcVMatWModel.TabIndex = 9
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.Color.Transparent
        Me.TabPage9.Controls.Add(Me.gbVMatWMPoiss)
        Me.TabPage9.Controls.Add(Me.gbVMatWMDamp)
        Me.TabPage9.Controls.Add(Me.gbVmatWMEstar)
        Me.TabPage9.Location = New System.Drawing.Point(4, 24)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(782, 462)
        Me.TabPage9.TabIndex = 0
        Me.TabPage9.Text = "Asphalt Mix Properties"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'gbVMatWMPoiss
        '
        Me.gbVMatWMPoiss.Controls.Add(Me.btnWMAdd)
        Me.gbVMatWMPoiss.Controls.Add(Me.btnWMDelete)
        Me.gbVMatWMPoiss.Controls.Add(Me.dgWMFreqPoiss)
        Me.gbVMatWMPoiss.Controls.Add(Me.rbVmatWMFreqPoiss)
        Me.gbVMatWMPoiss.Controls.Add(Me.RichTextBox2)
        Me.gbVMatWMPoiss.Controls.Add(Me.txtVMatWMPoissModelb)
        Me.gbVMatWMPoiss.Controls.Add(Me.btnVMatWMPoissModelEqn)
        Me.gbVMatWMPoiss.Controls.Add(Me.lblVMatWMPoissModelb)
        Me.gbVMatWMPoiss.Controls.Add(Me.rbVMatWMPoissModel)
        Me.gbVMatWMPoiss.Controls.Add(Me.rbVMatWMConstPoiss)
        Me.gbVMatWMPoiss.Controls.Add(Me.txtVMatWMPoissModela)
        Me.gbVMatWMPoiss.Controls.Add(Me.txtVMatWMConstPoiss)
        Me.gbVMatWMPoiss.Controls.Add(Me.lblVMatWMPoissModela)
        Me.gbVMatWMPoiss.Location = New System.Drawing.Point(6, 210)
        Me.gbVMatWMPoiss.Name = "gbVMatWMPoiss"
        Me.gbVMatWMPoiss.Size = New System.Drawing.Size(711, 195)
        Me.gbVMatWMPoiss.TabIndex = 21
        Me.gbVMatWMPoiss.TabStop = False
        Me.gbVMatWMPoiss.Text = "Poisson's Ratio"
        '
        'btnWMAdd
        '
        Me.btnWMAdd.BackColor = System.Drawing.SystemColors.Control
        Me.btnWMAdd.Image = CType(resources.GetObject("btnWMAdd.Image"), System.Drawing.Image)
        Me.btnWMAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnWMAdd.Location = New System.Drawing.Point(6, 109)
        Me.btnWMAdd.Name = "btnWMAdd"
        Me.btnWMAdd.Size = New System.Drawing.Size(75, 30)
        Me.btnWMAdd.TabIndex = 29
        Me.btnWMAdd.Text = "Add"
        Me.btnWMAdd.UseCompatibleTextRendering = True
        Me.btnWMAdd.UseVisualStyleBackColor = False
        '
        'btnWMDelete
        '
        Me.btnWMDelete.BackColor = System.Drawing.SystemColors.Control
        Me.btnWMDelete.Image = CType(resources.GetObject("btnWMDelete.Image"), System.Drawing.Image)
        Me.btnWMDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnWMDelete.Location = New System.Drawing.Point(6, 147)
        Me.btnWMDelete.Name = "btnWMDelete"
        Me.btnWMDelete.Size = New System.Drawing.Size(75, 30)
        Me.btnWMDelete.TabIndex = 30
        Me.btnWMDelete.Text = "Delete"
        Me.btnWMDelete.UseCompatibleTextRendering = True
        Me.btnWMDelete.UseVisualStyleBackColor = False
        '
        'dgWMFreqPoiss
        '
        Me.dgWMFreqPoiss.AllowDrop = True
        Me.dgWMFreqPoiss.AllowUserToAddRows = False
        Me.dgWMFreqPoiss.AllowUserToDeleteRows = False
        Me.dgWMFreqPoiss.AllowUserToResizeColumns = False
        Me.dgWMFreqPoiss.AllowUserToResizeRows = False
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgWMFreqPoiss.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle15
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgWMFreqPoiss.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.dgWMFreqPoiss.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgWMFreqPoiss.ColumnHeadersVisible = False
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgWMFreqPoiss.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgWMFreqPoiss.Location = New System.Drawing.Point(87, 112)
        Me.dgWMFreqPoiss.Name = "dgWMFreqPoiss"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgWMFreqPoiss.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgWMFreqPoiss.RowHeadersVisible = False
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgWMFreqPoiss.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgWMFreqPoiss.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgWMFreqPoiss.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgWMFreqPoiss.Size = New System.Drawing.Size(604, 74)
        Me.dgWMFreqPoiss.TabIndex = 31
        '
        'rbVmatWMFreqPoiss
        '
        Me.rbVmatWMFreqPoiss.AutoSize = True
        Me.rbVmatWMFreqPoiss.Location = New System.Drawing.Point(8, 80)
        Me.rbVmatWMFreqPoiss.Name = "rbVmatWMFreqPoiss"
        Me.rbVmatWMFreqPoiss.Size = New System.Drawing.Size(177, 19)
        Me.rbVmatWMFreqPoiss.TabIndex = 28
        Me.rbVmatWMFreqPoiss.TabStop = True
        Me.rbVmatWMFreqPoiss.Text = "Poisson's Ratio Vs Frequency"
        Me.rbVmatWMFreqPoiss.UseVisualStyleBackColor = True
        '
        'RichTextBox2
        '
        Me.RichTextBox2.BackColor = System.Drawing.Color.White
        Me.RichTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox2.Location = New System.Drawing.Point(296, 72)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.ReadOnly = True
        Me.RichTextBox2.Size = New System.Drawing.Size(381, 38)
        Me.RichTextBox2.TabIndex = 2434
        Me.RichTextBox2.TabStop = False
        Me.RichTextBox2.Text = "Note :" & Global.Microsoft.VisualBasic.ChrW(10) & "a and b are constants.  Typical Values : a = -1.63  and  b =  3.84E-6"
        '
        'txtVMatWMPoissModelb
        '
        Me.txtVMatWMPoissModelb.Location = New System.Drawing.Point(591, 48)
        Me.txtVMatWMPoissModelb.Name = "txtVMatWMPoissModelb"
        Me.txtVMatWMPoissModelb.Size = New System.Drawing.Size(52, 23)
        Me.txtVMatWMPoissModelb.TabIndex = 27
        '
        'btnVMatWMPoissModelEqn
        '
        Me.btnVMatWMPoissModelEqn.Location = New System.Drawing.Point(471, 16)
        Me.btnVMatWMPoissModelEqn.Name = "btnVMatWMPoissModelEqn"
        Me.btnVMatWMPoissModelEqn.Size = New System.Drawing.Size(228, 24)
        Me.btnVMatWMPoissModelEqn.TabIndex = 25
        Me.btnVMatWMPoissModelEqn.Text = "Click to see the Poisson's Ratio Model"
        Me.btnVMatWMPoissModelEqn.UseVisualStyleBackColor = True
        '
        'lblVMatWMPoissModelb
        '
        Me.lblVMatWMPoissModelb.AutoSize = True
        Me.lblVMatWMPoissModelb.Location = New System.Drawing.Point(508, 53)
        Me.lblVMatWMPoissModelb.Name = "lblVMatWMPoissModelb"
        Me.lblVMatWMPoissModelb.Size = New System.Drawing.Size(71, 15)
        Me.lblVMatWMPoissModelb.TabIndex = 7232
        Me.lblVMatWMPoissModelb.Text = "Parameter b"
        '
        'rbVMatWMPoissModel
        '
        Me.rbVMatWMPoissModel.AutoSize = True
        Me.rbVMatWMPoissModel.Location = New System.Drawing.Point(293, 18)
        Me.rbVMatWMPoissModel.Name = "rbVMatWMPoissModel"
        Me.rbVMatWMPoissModel.Size = New System.Drawing.Size(170, 19)
        Me.rbVMatWMPoissModel.TabIndex = 24
        Me.rbVMatWMPoissModel.TabStop = True
        Me.rbVMatWMPoissModel.Text = "Poisson's Ratio from Model"
        Me.rbVMatWMPoissModel.UseVisualStyleBackColor = True
        '
        'rbVMatWMConstPoiss
        '
        Me.rbVMatWMConstPoiss.AutoSize = True
        Me.rbVMatWMConstPoiss.Location = New System.Drawing.Point(6, 19)
        Me.rbVMatWMConstPoiss.Name = "rbVMatWMConstPoiss"
        Me.rbVMatWMConstPoiss.Size = New System.Drawing.Size(155, 19)
        Me.rbVMatWMConstPoiss.TabIndex = 22
        Me.rbVMatWMConstPoiss.TabStop = True
        Me.rbVMatWMConstPoiss.Text = "Constant Poisson's Ratio"
        Me.rbVMatWMConstPoiss.UseVisualStyleBackColor = True
        '
        'txtVMatWMPoissModela
        '
        Me.txtVMatWMPoissModela.Location = New System.Drawing.Point(397, 48)
        Me.txtVMatWMPoissModela.Name = "txtVMatWMPoissModela"
        Me.txtVMatWMPoissModela.Size = New System.Drawing.Size(52, 23)
        Me.txtVMatWMPoissModela.TabIndex = 26
        '
        'txtVMatWMConstPoiss
        '
        Me.txtVMatWMConstPoiss.Location = New System.Drawing.Point(166, 18)
        Me.txtVMatWMConstPoiss.Name = "txtVMatWMConstPoiss"
        Me.txtVMatWMConstPoiss.Size = New System.Drawing.Size(52, 23)
        Me.txtVMatWMConstPoiss.TabIndex = 23
        '
        'lblVMatWMPoissModela
        '
        Me.lblVMatWMPoissModela.AutoSize = True
        Me.lblVMatWMPoissModela.Location = New System.Drawing.Point(313, 51)
        Me.lblVMatWMPoissModela.Name = "lblVMatWMPoissModela"
        Me.lblVMatWMPoissModela.Size = New System.Drawing.Size(70, 15)
        Me.lblVMatWMPoissModela.TabIndex = 2322
        Me.lblVMatWMPoissModela.Text = "Parameter a"
        '
        'gbVMatWMDamp
        '
        Me.gbVMatWMDamp.Controls.Add(Me.lblVMatWMDampU)
        Me.gbVMatWMDamp.Controls.Add(Me.lblVMatWMDamp)
        Me.gbVMatWMDamp.Controls.Add(Me.txtVMatWMDamp)
        Me.gbVMatWMDamp.Location = New System.Drawing.Point(6, 403)
        Me.gbVMatWMDamp.Name = "gbVMatWMDamp"
        Me.gbVMatWMDamp.Size = New System.Drawing.Size(370, 55)
        Me.gbVMatWMDamp.TabIndex = 32
        Me.gbVMatWMDamp.TabStop = False
        '
        'lblVMatWMDampU
        '
        Me.lblVMatWMDampU.AutoSize = True
        Me.lblVMatWMDampU.Location = New System.Drawing.Point(183, 28)
        Me.lblVMatWMDampU.Name = "lblVMatWMDampU"
        Me.lblVMatWMDampU.Size = New System.Drawing.Size(17, 15)
        Me.lblVMatWMDampU.TabIndex = 9432
        Me.lblVMatWMDampU.Text = "%"
        '
        'lblVMatWMDamp
        '
        Me.lblVMatWMDamp.AutoSize = True
        Me.lblVMatWMDamp.Location = New System.Drawing.Point(18, 28)
        Me.lblVMatWMDamp.Name = "lblVMatWMDamp"
        Me.lblVMatWMDamp.Size = New System.Drawing.Size(86, 15)
        Me.lblVMatWMDamp.TabIndex = 4232
        Me.lblVMatWMDamp.Text = "Damping Ratio"
        '
        'txtVMatWMDamp
        '
        Me.txtVMatWMDamp.Location = New System.Drawing.Point(123, 25)
        Me.txtVMatWMDamp.Name = "txtVMatWMDamp"
        Me.txtVMatWMDamp.Size = New System.Drawing.Size(52, 23)
        Me.txtVMatWMDamp.TabIndex = 33
        '
        'gbVmatWMEstar
        '
        Me.gbVmatWMEstar.Controls.Add(Me.gbVMatWMVolProp)
        Me.gbVmatWMEstar.Controls.Add(Me.gbVMatWMAggGrad)
        Me.gbVmatWMEstar.Location = New System.Drawing.Point(6, 6)
        Me.gbVmatWMEstar.Name = "gbVmatWMEstar"
        Me.gbVmatWMEstar.Size = New System.Drawing.Size(711, 191)
        Me.gbVmatWMEstar.TabIndex = 10
        Me.gbVmatWMEstar.TabStop = False
        Me.gbVmatWMEstar.Text = "Dynamic Modulus |E*|  from Witczak Equation"
        '
        'gbVMatWMVolProp
        '
        Me.gbVMatWMVolProp.Controls.Add(Me.Label2)
        Me.gbVMatWMVolProp.Controls.Add(Me.lblVMatWMVPUwU)
        Me.gbVMatWMVolProp.Controls.Add(Me.lblVMatWMVPVaU)
        Me.gbVMatWMVolProp.Controls.Add(Me.lblVMatWMVPVbeffU)
        Me.gbVMatWMVolProp.Controls.Add(Me.txtVMatWMVPUw)
        Me.gbVMatWMVolProp.Controls.Add(Me.lblVMatWMVPUw)
        Me.gbVMatWMVolProp.Controls.Add(Me.txtVMatWMVPVa)
        Me.gbVMatWMVolProp.Controls.Add(Me.txtVMatWMVPVbeff)
        Me.gbVMatWMVolProp.Controls.Add(Me.lblVMatWMVPVa)
        Me.gbVMatWMVolProp.Controls.Add(Me.lblVMatWMVPVbeff)
        Me.gbVMatWMVolProp.Location = New System.Drawing.Point(332, 21)
        Me.gbVMatWMVolProp.Name = "gbVMatWMVolProp"
        Me.gbVMatWMVolProp.Size = New System.Drawing.Size(265, 130)
        Me.gbVMatWMVolProp.TabIndex = 16
        Me.gbVMatWMVolProp.TabStop = False
        Me.gbVMatWMVolProp.Text = "Volumetric Properties"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 15)
        Me.Label2.TabIndex = 14343
        Me.Label2.Text = "(By Volume)"
        '
        'lblVMatWMVPUwU
        '
        Me.lblVMatWMVPUwU.AutoSize = True
        Me.lblVMatWMVPUwU.Location = New System.Drawing.Point(212, 94)
        Me.lblVMatWMVPUwU.Name = "lblVMatWMVPUwU"
        Me.lblVMatWMVPUwU.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblVMatWMVPUwU.Size = New System.Drawing.Size(29, 15)
        Me.lblVMatWMVPUwU.TabIndex = 1323
        Me.lblVMatWMVPUwU.Text = "fgfg"
        '
        'lblVMatWMVPVaU
        '
        Me.lblVMatWMVPVaU.AutoSize = True
        Me.lblVMatWMVPVaU.Location = New System.Drawing.Point(209, 59)
        Me.lblVMatWMVPVaU.Name = "lblVMatWMVPVaU"
        Me.lblVMatWMVPVaU.Size = New System.Drawing.Size(17, 15)
        Me.lblVMatWMVPVaU.TabIndex = 1223
        Me.lblVMatWMVPVaU.Text = "%"
        '
        'lblVMatWMVPVbeffU
        '
        Me.lblVMatWMVPVbeffU.AutoSize = True
        Me.lblVMatWMVPVbeffU.Location = New System.Drawing.Point(211, 25)
    End Sub

End Class
