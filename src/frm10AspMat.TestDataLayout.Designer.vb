Partial Class frm10AspMat
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(154, 50)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(52, 20)
        Me.TextBox18.TabIndex = 4
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(154, 13)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(52, 20)
        Me.TextBox19.TabIndex = 3
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 53)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(120, 13)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "Reference Temperature"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(108, 13)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "Analysis Temperature"
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.GroupBox25)
        Me.GroupBox24.Controls.Add(Me.GroupBox26)
        Me.GroupBox24.Location = New System.Drawing.Point(11, 15)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(679, 474)
        Me.GroupBox24.TabIndex = 0
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Linear Elastic Material Properties"
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.TextBox35)
        Me.GroupBox25.Controls.Add(Me.Label50)
        Me.GroupBox25.Controls.Add(Me.RadioButton31)
        Me.GroupBox25.Controls.Add(Me.RadioButton32)
        Me.GroupBox25.Controls.Add(Me.TextBox36)
        Me.GroupBox25.Controls.Add(Me.TextBox37)
        Me.GroupBox25.Controls.Add(Me.Label51)
        Me.GroupBox25.Location = New System.Drawing.Point(301, 19)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(363, 110)
        Me.GroupBox25.TabIndex = 7
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "Poisson's Ratio"
        '
        'TextBox35
        '
        Me.TextBox35.Location = New System.Drawing.Point(305, 82)
        Me.TextBox35.Name = "TextBox35"
        Me.TextBox35.Size = New System.Drawing.Size(52, 20)
        Me.TextBox35.TabIndex = 8
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(221, 85)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(64, 13)
        Me.Label50.TabIndex = 7
        Me.Label50.Text = "Parameter a"
        '
        'RadioButton31
        '
        Me.RadioButton31.AutoSize = True
        Me.RadioButton31.Location = New System.Drawing.Point(6, 50)
        Me.RadioButton31.Name = "RadioButton31"
        Me.RadioButton31.Size = New System.Drawing.Size(154, 17)
        Me.RadioButton31.TabIndex = 6
        Me.RadioButton31.TabStop = True
        Me.RadioButton31.Text = "Poission's Ratio from Model"
        Me.RadioButton31.UseVisualStyleBackColor = True
        '
        'RadioButton32
        '
        Me.RadioButton32.AutoSize = True
        Me.RadioButton32.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton32.Name = "RadioButton32"
        Me.RadioButton32.Size = New System.Drawing.Size(144, 17)
        Me.RadioButton32.TabIndex = 5
        Me.RadioButton32.TabStop = True
        Me.RadioButton32.Text = "Constant Poission's Ratio"
        Me.RadioButton32.UseVisualStyleBackColor = True
        '
        'TextBox36
        '
        Me.TextBox36.Location = New System.Drawing.Point(121, 82)
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.Size = New System.Drawing.Size(52, 20)
        Me.TextBox36.TabIndex = 4
        '
        'TextBox37
        '
        Me.TextBox37.Location = New System.Drawing.Point(154, 18)
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.Size = New System.Drawing.Size(52, 20)
        Me.TextBox37.TabIndex = 3
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(26, 83)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(64, 13)
        Me.Label51.TabIndex = 2
        Me.Label51.Text = "Parameter a"
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.Label52)
        Me.GroupBox26.Controls.Add(Me.TextBox38)
        Me.GroupBox26.Controls.Add(Me.Label53)
        Me.GroupBox26.Controls.Add(Me.TextBox39)
        Me.GroupBox26.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(280, 128)
        Me.GroupBox26.TabIndex = 4
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "Young Modulus ( E ) and Damping Ratio"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(6, 28)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(103, 13)
        Me.Label52.TabIndex = 0
        Me.Label52.Text = "Young Modulus ( E )"
        '
        'TextBox38
        '
        Me.TextBox38.Location = New System.Drawing.Point(141, 58)
        Me.TextBox38.Name = "TextBox38"
        Me.TextBox38.Size = New System.Drawing.Size(114, 20)
        Me.TextBox38.TabIndex = 3
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(6, 61)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(77, 13)
        Me.Label53.TabIndex = 1
        Me.Label53.Text = "Damping Ratio"
        '
        'TextBox39
        '
        Me.TextBox39.Location = New System.Drawing.Point(141, 25)
        Me.TextBox39.Name = "TextBox39"
        Me.TextBox39.Size = New System.Drawing.Size(114, 20)
        Me.TextBox39.TabIndex = 2
        '
        'tcESTARPHASE
        '
        Me.tcESTARPHASE.Location = New System.Drawing.Point(0, 0)
        Me.tcESTARPHASE.Name = "tcESTARPHASE"
        Me.tcESTARPHASE.SelectedIndex = 0
        Me.tcESTARPHASE.Size = New System.Drawing.Size(200, 100)
        Me.tcESTARPHASE.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.TabPage3.Location = New System.Drawing.Point(0, 0)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(200, 100)
        Me.TabPage3.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TextBox3)
        Me.GroupBox4.Controls.Add(Me.TextBox4)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 350)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(289, 81)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Temperature"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(154, 50)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(52, 20)
        Me.TextBox3.TabIndex = 4
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(154, 13)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(52, 20)
        Me.TextBox4.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 53)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Reference Temperature"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(108, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Analysis Temperature"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TextBox5)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.RadioButton13)
        Me.GroupBox5.Controls.Add(Me.RadioButton14)
        Me.GroupBox5.Controls.Add(Me.TextBox6)
        Me.GroupBox5.Controls.Add(Me.TextBox7)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Location = New System.Drawing.Point(348, 350)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(363, 110)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Poisson's Ratio"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(305, 82)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(52, 20)
        Me.TextBox5.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(221, 85)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Parameter b"
        '
        'RadioButton13
        '
        Me.RadioButton13.AutoSize = True
        Me.RadioButton13.Location = New System.Drawing.Point(6, 50)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(154, 17)
        Me.RadioButton13.TabIndex = 6
        Me.RadioButton13.TabStop = True
        Me.RadioButton13.Text = "Poission's Ratio from Model"
        Me.RadioButton13.UseVisualStyleBackColor = True
        '
        'RadioButton14
        '
        Me.RadioButton14.AutoSize = True
        Me.RadioButton14.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.Size = New System.Drawing.Size(144, 17)
        Me.RadioButton14.TabIndex = 5
        Me.RadioButton14.TabStop = True
        Me.RadioButton14.Text = "Constant Poission's Ratio"
        Me.RadioButton14.UseVisualStyleBackColor = True
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(121, 82)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(52, 20)
        Me.TextBox6.TabIndex = 4
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(154, 18)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(52, 20)
        Me.TextBox7.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(26, 83)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Parameter a"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.DataGridView4)
        Me.GroupBox6.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(200, 100)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        '
        'DataGridView4
        '
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.ColumnHeadersVisible = False
        Me.DataGridView4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20})
        Me.DataGridView4.Location = New System.Drawing.Point(6, 212)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.RowHeadersVisible = False
        Me.DataGridView4.Size = New System.Drawing.Size(699, 121)
        Me.DataGridView4.TabIndex = 6
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = ""
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "25"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "10"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "5"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "1"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = "0.5"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "0.1"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        '
        'DataGridView5
        '
        Me.DataGridView5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView5.ColumnHeadersVisible = False
        Me.DataGridView5.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn24, Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn26, Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28, Me.DataGridViewTextBoxColumn29, Me.DataGridViewTextBoxColumn30})
        Me.DataGridView5.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView5.Name = "DataGridView5"
        Me.DataGridView5.Size = New System.Drawing.Size(240, 150)
        Me.DataGridView5.TabIndex = 0
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.HeaderText = ""
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.HeaderText = "25"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.HeaderText = "10"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.HeaderText = "5"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.HeaderText = "1"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.HeaderText = "0.5"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.HeaderText = "0.1"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        '
        'dgVMatDTEStar
        '
        Me.dgVMatDTEStar.AllowDrop = True
        Me.dgVMatDTEStar.AllowUserToAddRows = False
        Me.dgVMatDTEStar.AllowUserToDeleteRows = False
        Me.dgVMatDTEStar.AllowUserToResizeColumns = False
        Me.dgVMatDTEStar.AllowUserToResizeRows = False
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle62.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgVMatDTEStar.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle62
        Me.dgVMatDTEStar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgVMatDTEStar.ColumnHeadersVisible = False
        Me.dgVMatDTEStar.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.dgcXCoord, Me.dgcYCoord, Me.Column1})
        Me.dgVMatDTEStar.Cursor = System.Windows.Forms.Cursors.IBeam
        DataGridViewCellStyle63.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle63.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle63.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle63.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle63.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle63.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle63.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgVMatDTEStar.DefaultCellStyle = DataGridViewCellStyle63
        Me.dgVMatDTEStar.Location = New System.Drawing.Point(9, 47)
        Me.dgVMatDTEStar.Name = "dgVMatDTEStar"
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle60.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle60.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle60.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle60.NullValue = Nothing
        DataGridViewCellStyle60.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle60.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle60.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgVMatDTEStar.RowHeadersDefaultCellStyle = DataGridViewCellStyle60
        Me.dgVMatDTEStar.RowHeadersVisible = False
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle61.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgVMatDTEStar.RowsDefaultCellStyle = DataGridViewCellStyle61
        Me.dgVMatDTEStar.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgVMatDTEStar.Size = New System.Drawing.Size(597, 248)
        Me.dgVMatDTEStar.StandardTab = True
        Me.dgVMatDTEStar.TabIndex = 14
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn1.HeaderText = "Point No"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 60
        '
        'dgcXCoord
        '
        Me.dgcXCoord.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcXCoord.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcXCoord.HeaderText = "X - Coord"
        Me.dgcXCoord.Name = "dgcXCoord"
        Me.dgcXCoord.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcXCoord.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcXCoord.Width = 90
        '
        'dgcYCoord
        '
        Me.dgcYCoord.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcYCoord.DefaultCellStyle = DataGridViewCellStyle7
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
        'cbbVMatDTEvDNoFreq
        '
        Me.cbbVMatDTEvDNoFreq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbVMatDTEvDNoFreq.FormattingEnabled = True
        Me.cbbVMatDTEvDNoFreq.Items.AddRange(New Object() {"3", "4", "5", "6"})
        Me.cbbVMatDTEvDNoFreq.Location = New System.Drawing.Point(335, 17)
        Me.cbbVMatDTEvDNoFreq.Name = "cbbVMatDTEvDNoFreq"
        Me.cbbVMatDTEvDNoFreq.Size = New System.Drawing.Size(36, 23)
        Me.cbbVMatDTEvDNoFreq.TabIndex = 12
        '
        'lblVMatDTEvDRefTempU
        '
        Me.lblVMatDTEvDRefTempU.AutoSize = True
        Me.lblVMatDTEvDRefTempU.Location = New System.Drawing.Point(592, 21)
        Me.lblVMatDTEvDRefTempU.Name = "lblVMatDTEvDRefTempU"
        Me.lblVMatDTEvDRefTempU.Size = New System.Drawing.Size(47, 15)
        Me.lblVMatDTEvDRefTempU.TabIndex = 61111
        Me.lblVMatDTEvDRefTempU.Text = "Label76"
        '
        'txtVMatDTEvDRefTemp
        '
        Me.txtVMatDTEvDRefTemp.Location = New System.Drawing.Point(536, 17)
        Me.txtVMatDTEvDRefTemp.Name = "txtVMatDTEvDRefTemp"
        Me.txtVMatDTEvDRefTemp.Size = New System.Drawing.Size(52, 23)
        Me.txtVMatDTEvDRefTemp.TabIndex = 13
        '
        'lblVMatDTEvDNoTemp
        '
        Me.lblVMatDTEvDNoTemp.AutoSize = True
        Me.lblVMatDTEvDNoTemp.Location = New System.Drawing.Point(9, 21)
        Me.lblVMatDTEvDNoTemp.Name = "lblVMatDTEvDNoTemp"
        Me.lblVMatDTEvDNoTemp.Size = New System.Drawing.Size(113, 15)
        Me.lblVMatDTEvDNoTemp.TabIndex = 1111
        Me.lblVMatDTEvDNoTemp.Text = "No of Temperatures"
        '
        'lblVMatDTEvDRefTemp
        '
        Me.lblVMatDTEvDRefTemp.AutoSize = True
        Me.lblVMatDTEvDRefTemp.Location = New System.Drawing.Point(403, 21)
        Me.lblVMatDTEvDRefTemp.Name = "lblVMatDTEvDRefTemp"
        Me.lblVMatDTEvDRefTemp.Size = New System.Drawing.Size(130, 15)
        Me.lblVMatDTEvDRefTemp.TabIndex = 21111
        Me.lblVMatDTEvDRefTemp.Text = "Reference Temperature"
        '
        'cbbVMatDTEvDNoTemp
        '
        Me.cbbVMatDTEvDNoTemp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbVMatDTEvDNoTemp.FormattingEnabled = True
        Me.cbbVMatDTEvDNoTemp.Items.AddRange(New Object() {"3", "4", "5", "6"})
        Me.cbbVMatDTEvDNoTemp.Location = New System.Drawing.Point(125, 17)
        Me.cbbVMatDTEvDNoTemp.Name = "cbbVMatDTEvDNoTemp"
        Me.cbbVMatDTEvDNoTemp.Size = New System.Drawing.Size(36, 23)
        Me.cbbVMatDTEvDNoTemp.TabIndex = 11
        '
        'lblVMatDTEvDNoFreq
        '
        Me.lblVMatDTEvDNoFreq.AutoSize = True
        Me.lblVMatDTEvDNoFreq.Location = New System.Drawing.Point(228, 21)
        Me.lblVMatDTEvDNoFreq.Name = "lblVMatDTEvDNoFreq"
        Me.lblVMatDTEvDNoFreq.Size = New System.Drawing.Size(103, 15)
        Me.lblVMatDTEvDNoFreq.TabIndex = 2111
        Me.lblVMatDTEvDNoFreq.Text = "No of Frequencies"
        '
        'zchtVMatDtL11
        '
        Me.zchtVMatDtL11.Location = New System.Drawing.Point(377, 94)
        Me.zchtVMatDtL11.Name = "zchtVMatDtL11"
        Me.zchtVMatDtL11.ScrollGrace = 0.0R
        Me.zchtVMatDtL11.ScrollMaxX = 0.0R
        Me.zchtVMatDtL11.ScrollMaxY = 0.0R
        Me.zchtVMatDtL11.ScrollMaxY2 = 0.0R
        Me.zchtVMatDtL11.ScrollMinX = 0.0R
        Me.zchtVMatDtL11.ScrollMinY = 0.0R
        Me.zchtVMatDtL11.ScrollMinY2 = 0.0R
        Me.zchtVMatDtL11.Size = New System.Drawing.Size(394, 300)
        Me.zchtVMatDtL11.TabIndex = 1133
        Me.zchtVMatDtL11.TabStop = False
        '
        'rtxtVMatDTNote
        '
        Me.rtxtVMatDTNote.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtVMatDTNote.Location = New System.Drawing.Point(376, 45)
        Me.rtxtVMatDTNote.Name = "rtxtVMatDTNote"
        Me.rtxtVMatDTNote.ReadOnly = True
        Me.rtxtVMatDTNote.Size = New System.Drawing.Size(396, 36)
        Me.rtxtVMatDTNote.TabIndex = 8912
        Me.rtxtVMatDTNote.TabStop = False
        Me.rtxtVMatDTNote.Text = "Only the A - VTS for the short -term aged asphalt binder (RTFO -aged) " & Global.Microsoft.VisualBasic.ChrW(10) & "is Provided."
        '
        'gbVMatDTAsBPPenG
        '
        Me.gbVMatDTAsBPPenG.Controls.Add(Me.rbVMatDTAsBPPenG200300)
        Me.gbVMatDTAsBPPenG.Controls.Add(Me.rbVMatDTAsBPPenG120150)
        Me.gbVMatDTAsBPPenG.Controls.Add(Me.rbVMatDTAsBPPenG85100)
        Me.gbVMatDTAsBPPenG.Controls.Add(Me.rbVMatDTAsBPPenG6070)
        Me.gbVMatDTAsBPPenG.Controls.Add(Me.rbVMatDTAsBPPenG4050)
        Me.gbVMatDTAsBPPenG.Location = New System.Drawing.Point(639, 446)
        Me.gbVMatDTAsBPPenG.Name = "gbVMatDTAsBPPenG"
        Me.gbVMatDTAsBPPenG.Size = New System.Drawing.Size(207, 190)
        Me.gbVMatDTAsBPPenG.TabIndex = 58
        Me.gbVMatDTAsBPPenG.TabStop = False
        Me.gbVMatDTAsBPPenG.Text = "Conventional Penetration Grading"
        '
        'rbVMatDTAsBPPenG200300
        '
        Me.rbVMatDTAsBPPenG200300.AutoSize = True
        Me.rbVMatDTAsBPPenG200300.Location = New System.Drawing.Point(13, 162)
        Me.rbVMatDTAsBPPenG200300.Name = "rbVMatDTAsBPPenG200300"
        Me.rbVMatDTAsBPPenG200300.Size = New System.Drawing.Size(95, 19)
        Me.rbVMatDTAsBPPenG200300.TabIndex = 63
        Me.rbVMatDTAsBPPenG200300.Text = "Pen 200 - 300"
        Me.rbVMatDTAsBPPenG200300.UseVisualStyleBackColor = True
        '
        'rbVMatDTAsBPPenG120150
        '
        Me.rbVMatDTAsBPPenG120150.AutoSize = True
        Me.rbVMatDTAsBPPenG120150.Location = New System.Drawing.Point(13, 123)
        Me.rbVMatDTAsBPPenG120150.Name = "rbVMatDTAsBPPenG120150"
        Me.rbVMatDTAsBPPenG120150.Size = New System.Drawing.Size(95, 19)
        Me.rbVMatDTAsBPPenG120150.TabIndex = 62
        Me.rbVMatDTAsBPPenG120150.Text = "Pen 120 - 150"
        Me.rbVMatDTAsBPPenG120150.UseVisualStyleBackColor = True
        '
        'rbVMatDTAsBPPenG85100
        '
        Me.rbVMatDTAsBPPenG85100.AutoSize = True
        Me.rbVMatDTAsBPPenG85100.Location = New System.Drawing.Point(14, 86)
        Me.rbVMatDTAsBPPenG85100.Name = "rbVMatDTAsBPPenG85100"
        Me.rbVMatDTAsBPPenG85100.Size = New System.Drawing.Size(86, 19)
        Me.rbVMatDTAsBPPenG85100.TabIndex = 61
        Me.rbVMatDTAsBPPenG85100.Text = "Pen 85 -100"
        Me.rbVMatDTAsBPPenG85100.UseVisualStyleBackColor = True
        '
        'rbVMatDTAsBPPenG6070
        '
        Me.rbVMatDTAsBPPenG6070.AutoSize = True
        Me.rbVMatDTAsBPPenG6070.Location = New System.Drawing.Point(13, 53)
        Me.rbVMatDTAsBPPenG6070.Name = "rbVMatDTAsBPPenG6070"
        Me.rbVMatDTAsBPPenG6070.Size = New System.Drawing.Size(80, 19)
        Me.rbVMatDTAsBPPenG6070.TabIndex = 60
        Me.rbVMatDTAsBPPenG6070.Text = "Pen 60 -70"
        Me.rbVMatDTAsBPPenG6070.UseVisualStyleBackColor = True
        '
        'rbVMatDTAsBPPenG4050
        '
        Me.rbVMatDTAsBPPenG4050.AutoSize = True
        Me.rbVMatDTAsBPPenG4050.Location = New System.Drawing.Point(13, 19)
        Me.rbVMatDTAsBPPenG4050.Name = "rbVMatDTAsBPPenG4050"
        Me.rbVMatDTAsBPPenG4050.Size = New System.Drawing.Size(80, 19)
        Me.rbVMatDTAsBPPenG4050.TabIndex = 59
        Me.rbVMatDTAsBPPenG4050.Text = "Pen 40 -50"
        Me.rbVMatDTAsBPPenG4050.UseVisualStyleBackColor = True
        '
        'gbVMatDTAsBPSuperG
        '
        Me.gbVMatDTAsBPSuperG.Controls.Add(Me.lblVMatDTAsBPSuperGLTU)
        Me.gbVMatDTAsBPSuperG.Controls.Add(Me.lblVMatDTAsBPSuperGHTU)
        Me.gbVMatDTAsBPSuperG.Controls.Add(Me.lblVMatDTAsBPSuperG)
        Me.gbVMatDTAsBPSuperG.Controls.Add(Me.cbbVMatDTAsBPSuperGLT)
        Me.gbVMatDTAsBPSuperG.Controls.Add(Me.lblVMatDTAsBPSuperGLT)
        Me.gbVMatDTAsBPSuperG.Controls.Add(Me.lblVMatDTAsBPSuperGHT)
        Me.gbVMatDTAsBPSuperG.Controls.Add(Me.cbbVMatDTAsBPSuperGHT)
        Me.gbVMatDTAsBPSuperG.Location = New System.Drawing.Point(376, 447)
        Me.gbVMatDTAsBPSuperG.Name = "gbVMatDTAsBPSuperG"
        Me.gbVMatDTAsBPSuperG.Size = New System.Drawing.Size(234, 189)
        Me.gbVMatDTAsBPSuperG.TabIndex = 48
        Me.gbVMatDTAsBPSuperG.TabStop = False
        Me.gbVMatDTAsBPSuperG.Text = "Superpave Binder Grading"
        '
        'lblVMatDTAsBPSuperGLTU
        '
        Me.lblVMatDTAsBPSuperGLTU.AutoSize = True
        Me.lblVMatDTAsBPSuperGLTU.Location = New System.Drawing.Point(195, 99)
        Me.lblVMatDTAsBPSuperGLTU.Name = "lblVMatDTAsBPSuperGLTU"
        Me.lblVMatDTAsBPSuperGLTU.Size = New System.Drawing.Size(14, 15)
        Me.lblVMatDTAsBPSuperGLTU.TabIndex = 6565
        Me.lblVMatDTAsBPSuperGLTU.Text = "h"
        '
        'lblVMatDTAsBPSuperGHTU
        '
        Me.lblVMatDTAsBPSuperGHTU.AutoSize = True
        Me.lblVMatDTAsBPSuperGHTU.Location = New System.Drawing.Point(194, 39)
        Me.lblVMatDTAsBPSuperGHTU.Name = "lblVMatDTAsBPSuperGHTU"
        Me.lblVMatDTAsBPSuperGHTU.Size = New System.Drawing.Size(14, 15)
        Me.lblVMatDTAsBPSuperGHTU.TabIndex = 5563
        Me.lblVMatDTAsBPSuperGHTU.Text = "h"
        '
        'lblVMatDTAsBPSuperG
        '
        Me.lblVMatDTAsBPSuperG.AutoSize = True
        Me.lblVMatDTAsBPSuperG.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblVMatDTAsBPSuperG.Location = New System.Drawing.Point(9, 143)
        Me.lblVMatDTAsBPSuperG.Name = "lblVMatDTAsBPSuperG"
        Me.lblVMatDTAsBPSuperG.Size = New System.Drawing.Size(119, 15)
        Me.lblVMatDTAsBPSuperG.TabIndex = 4455
        Me.lblVMatDTAsBPSuperG.Text = "Highest Temperature"
        '
        'cbbVMatDTAsBPSuperGLT
        '
        Me.cbbVMatDTAsBPSuperGLT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbVMatDTAsBPSuperGLT.FormattingEnabled = True
        Me.cbbVMatDTAsBPSuperGLT.Items.AddRange(New Object() {"-10", "-16", "-22", "-28", "-34", "-40", "-46"})
        Me.cbbVMatDTAsBPSuperGLT.Location = New System.Drawing.Point(134, 96)
        Me.cbbVMatDTAsBPSuperGLT.Name = "cbbVMatDTAsBPSuperGLT"
        Me.cbbVMatDTAsBPSuperGLT.Size = New System.Drawing.Size(54, 23)
        Me.cbbVMatDTAsBPSuperGLT.TabIndex = 50
        '
        'lblVMatDTAsBPSuperGLT
        '
        Me.lblVMatDTAsBPSuperGLT.AutoSize = True
        Me.lblVMatDTAsBPSuperGLT.Location = New System.Drawing.Point(6, 99)
        Me.lblVMatDTAsBPSuperGLT.Name = "lblVMatDTAsBPSuperGLT"
        Me.lblVMatDTAsBPSuperGLT.Size = New System.Drawing.Size(115, 15)
        Me.lblVMatDTAsBPSuperGLT.TabIndex = 2344
        Me.lblVMatDTAsBPSuperGLT.Text = "Lowest Temperature"
        '
        'lblVMatDTAsBPSuperGHT
        '
        Me.lblVMatDTAsBPSuperGHT.AutoSize = True
        Me.lblVMatDTAsBPSuperGHT.Location = New System.Drawing.Point(6, 39)
        Me.lblVMatDTAsBPSuperGHT.Name = "lblVMatDTAsBPSuperGHT"
        Me.lblVMatDTAsBPSuperGHT.Size = New System.Drawing.Size(119, 15)
        Me.lblVMatDTAsBPSuperGHT.TabIndex = 1564
        Me.lblVMatDTAsBPSuperGHT.Text = "Highest Temperature"
        '
        'cbbVMatDTAsBPSuperGHT
        '
        Me.cbbVMatDTAsBPSuperGHT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbVMatDTAsBPSuperGHT.FormattingEnabled = True
        Me.cbbVMatDTAsBPSuperGHT.Items.AddRange(New Object() {"46", "52", "58", "64", "70", "76", "82"})
        Me.cbbVMatDTAsBPSuperGHT.Location = New System.Drawing.Point(134, 36)
        Me.cbbVMatDTAsBPSuperGHT.Name = "cbbVMatDTAsBPSuperGHT"
        Me.cbbVMatDTAsBPSuperGHT.Size = New System.Drawing.Size(54, 23)
        Me.cbbVMatDTAsBPSuperGHT.TabIndex = 49
        '
        'lblVMatWMAsBPBNote
        '
        Me.lblVMatWMAsBPBNote.AutoSize = True
        Me.lblVMatWMAsBPBNote.Location = New System.Drawing.Point(3, 4)
        Me.lblVMatWMAsBPBNote.Name = "lblVMatWMAsBPBNote"
        Me.lblVMatWMAsBPBNote.Size = New System.Drawing.Size(534, 15)
        Me.lblVMatWMAsBPBNote.TabIndex = 32
        Me.lblVMatWMAsBPBNote.Text = "Asphalt Binder Properties Used in the Development of the mixture's Dynamic Modulu" & _
            "s Master Curve"
        '
        'gbVMatDTAsBPCTestD
        '
        Me.gbVMatDTAsBPCTestD.Controls.Add(Me.dgVMatDTAsBPCTestD)
        Me.gbVMatDTAsBPCTestD.Location = New System.Drawing.Point(3, 437)
        Me.gbVMatDTAsBPCTestD.Name = "gbVMatDTAsBPCTestD"
        Me.gbVMatDTAsBPCTestD.Size = New System.Drawing.Size(357, 199)
        Me.gbVMatDTAsBPCTestD.TabIndex = 46
        Me.gbVMatDTAsBPCTestD.TabStop = False
        Me.gbVMatDTAsBPCTestD.Text = "Conventional Binder Test Data"
        '
        'dgVMatDTAsBPCTestD
        '
        Me.dgVMatDTAsBPCTestD.AllowUserToAddRows = False
        Me.dgVMatDTAsBPCTestD.AllowUserToDeleteRows = False
        Me.dgVMatDTAsBPCTestD.AllowUserToResizeColumns = False
        Me.dgVMatDTAsBPCTestD.AllowUserToResizeRows = False
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgVMatDTAsBPCTestD.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgVMatDTAsBPCTestD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgVMatDTAsBPCTestD.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn35, Me.dgcDTConvTemp, Me.DataGridViewTextBoxColumn36})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgVMatDTAsBPCTestD.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgVMatDTAsBPCTestD.Location = New System.Drawing.Point(6, 19)
        Me.dgVMatDTAsBPCTestD.Name = "dgVMatDTAsBPCTestD"
        Me.dgVMatDTAsBPCTestD.RowHeadersVisible = False
        Me.dgVMatDTAsBPCTestD.Size = New System.Drawing.Size(329, 160)
        Me.dgVMatDTAsBPCTestD.TabIndex = 47
        '
        'DataGridViewTextBoxColumn35
        '
        Me.DataGridViewTextBoxColumn35.HeaderText = "Test"
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        Me.DataGridViewTextBoxColumn35.ReadOnly = True
        Me.DataGridViewTextBoxColumn35.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn35.Width = 145
        '
        'dgcDTConvTemp
        '
        Me.dgcDTConvTemp.HeaderText = "Temperature "
        Me.dgcDTConvTemp.Name = "dgcDTConvTemp"
        Me.dgcDTConvTemp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcDTConvTemp.Width = 90
        '
        'DataGridViewTextBoxColumn36
        '
        Me.DataGridViewTextBoxColumn36.HeaderText = "Binder Property"
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn36.Width = 90
        '
        'gbVMatDTAsBPAVTS
        '
        Me.gbVMatDTAsBPAVTS.Controls.Add(Me.lblVMatDTAsBPAVTS)
        Me.gbVMatDTAsBPAVTS.Controls.Add(Me.txtVMatDTAsBPVTS)
        Me.gbVMatDTAsBPAVTS.Controls.Add(Me.lblVMatDTAsBPVTS)
        Me.gbVMatDTAsBPAVTS.Controls.Add(Me.txtVMatDTAsBPA)
        Me.gbVMatDTAsBPAVTS.Controls.Add(Me.lblVMatDTAsBPA)
        Me.gbVMatDTAsBPAVTS.Location = New System.Drawing.Point(165, 325)
        Me.gbVMatDTAsBPAVTS.Name = "gbVMatDTAsBPAVTS"
        Me.gbVMatDTAsBPAVTS.Size = New System.Drawing.Size(206, 107)
        Me.gbVMatDTAsBPAVTS.TabIndex = 64
        Me.gbVMatDTAsBPAVTS.TabStop = False
        '
        'lblVMatDTAsBPAVTS
        '
        Me.lblVMatDTAsBPAVTS.AutoSize = True
        Me.lblVMatDTAsBPAVTS.Location = New System.Drawing.Point(9, 10)
        Me.lblVMatDTAsBPAVTS.Name = "lblVMatDTAsBPAVTS"
        Me.lblVMatDTAsBPAVTS.Size = New System.Drawing.Size(151, 15)
        Me.lblVMatDTAsBPAVTS.TabIndex = 623232
        Me.lblVMatDTAsBPAVTS.Text = "Adfsdfdfsgdgdfgdfgdfgdfg"
        '
        'txtVMatDTAsBPVTS
        '
        Me.txtVMatDTAsBPVTS.Location = New System.Drawing.Point(100, 80)
        Me.txtVMatDTAsBPVTS.Name = "txtVMatDTAsBPVTS"
        Me.txtVMatDTAsBPVTS.ReadOnly = True
        Me.txtVMatDTAsBPVTS.Size = New System.Drawing.Size(52, 23)
        Me.txtVMatDTAsBPVTS.TabIndex = 5232
        Me.txtVMatDTAsBPVTS.TabStop = False
        '
        'lblVMatDTAsBPVTS
        '
        Me.lblVMatDTAsBPVTS.AutoSize = True
        Me.lblVMatDTAsBPVTS.Location = New System.Drawing.Point(52, 83)
        Me.lblVMatDTAsBPVTS.Name = "lblVMatDTAsBPVTS"
        Me.lblVMatDTAsBPVTS.Size = New System.Drawing.Size(27, 15)
        Me.lblVMatDTAsBPVTS.TabIndex = 4423
        Me.lblVMatDTAsBPVTS.Text = "VTS"
        '
        'txtVMatDTAsBPA
        '
        Me.txtVMatDTAsBPA.Location = New System.Drawing.Point(100, 46)
        Me.txtVMatDTAsBPA.Name = "txtVMatDTAsBPA"
        Me.txtVMatDTAsBPA.ReadOnly = True
        Me.txtVMatDTAsBPA.Size = New System.Drawing.Size(52, 23)
        Me.txtVMatDTAsBPA.TabIndex = 3232
        Me.txtVMatDTAsBPA.TabStop = False
        '
        'lblVMatDTAsBPA
        '
        Me.lblVMatDTAsBPA.AutoSize = True
        Me.lblVMatDTAsBPA.Location = New System.Drawing.Point(52, 49)
        Me.lblVMatDTAsBPA.Name = "lblVMatDTAsBPA"
        Me.lblVMatDTAsBPA.Size = New System.Drawing.Size(15, 15)
        Me.lblVMatDTAsBPA.TabIndex = 2232
        Me.lblVMatDTAsBPA.Text = "A"
        '
        'gbVMatDTAsBPType
        '
        Me.gbVMatDTAsBPType.Controls.Add(Me.rbVMatDTAsBPSuperBG)
        Me.gbVMatDTAsBPType.Controls.Add(Me.rbVMatDTAsBPConvBT)
        Me.gbVMatDTAsBPType.Controls.Add(Me.rbVMatDTAsBPPenG)
        Me.gbVMatDTAsBPType.Controls.Add(Me.rbVMatDTAsBPACG)
        Me.gbVMatDTAsBPType.Controls.Add(Me.rbVMatDTAsBPSuperBT)
        Me.gbVMatDTAsBPType.Location = New System.Drawing.Point(165, 23)
        Me.gbVMatDTAsBPType.Name = "gbVMatDTAsBPType"
        Me.gbVMatDTAsBPType.Size = New System.Drawing.Size(206, 92)
        Me.gbVMatDTAsBPType.TabIndex = 36
        Me.gbVMatDTAsBPType.TabStop = False
        Me.gbVMatDTAsBPType.Text = "Binder Properties"
        '
        'rbVMatDTAsBPSuperBG
        '
        Me.rbVMatDTAsBPSuperBG.AutoSize = True
        Me.rbVMatDTAsBPSuperBG.Location = New System.Drawing.Point(11, 21)
        Me.rbVMatDTAsBPSuperBG.Name = "rbVMatDTAsBPSuperBG"
        Me.rbVMatDTAsBPSuperBG.Size = New System.Drawing.Size(151, 19)
        Me.rbVMatDTAsBPSuperBG.TabIndex = 39
        Me.rbVMatDTAsBPSuperBG.TabStop = True
        Me.rbVMatDTAsBPSuperBG.Text = "Superpave Binder Grade"
        Me.rbVMatDTAsBPSuperBG.UseVisualStyleBackColor = True
        '
        'rbVMatDTAsBPConvBT
        '
        Me.rbVMatDTAsBPConvBT.AutoSize = True
        Me.rbVMatDTAsBPConvBT.Location = New System.Drawing.Point(11, 44)
        Me.rbVMatDTAsBPConvBT.Name = "rbVMatDTAsBPConvBT"
        Me.rbVMatDTAsBPConvBT.Size = New System.Drawing.Size(185, 19)
        Me.rbVMatDTAsBPConvBT.TabIndex = 38
        Me.rbVMatDTAsBPConvBT.TabStop = True
        Me.rbVMatDTAsBPConvBT.Text = "Conventional Binder Test Data"
        Me.rbVMatDTAsBPConvBT.UseVisualStyleBackColor = True
        '
        'rbVMatDTAsBPPenG
        '
        Me.rbVMatDTAsBPPenG.AutoSize = True
        Me.rbVMatDTAsBPPenG.Location = New System.Drawing.Point(11, 67)
        Me.rbVMatDTAsBPPenG.Name = "rbVMatDTAsBPPenG"
        Me.rbVMatDTAsBPPenG.Size = New System.Drawing.Size(194, 19)
        Me.rbVMatDTAsBPPenG.TabIndex = 41
        Me.rbVMatDTAsBPPenG.TabStop = True
        Me.rbVMatDTAsBPPenG.Text = "Conventional Penetration Grade"
        Me.rbVMatDTAsBPPenG.UseVisualStyleBackColor = True
        '
        'rbVMatDTAsBPACG
        '
        Me.rbVMatDTAsBPACG.AutoSize = True
        Me.rbVMatDTAsBPACG.Location = New System.Drawing.Point(11, 44)
        Me.rbVMatDTAsBPACG.Name = "rbVMatDTAsBPACG"
        Me.rbVMatDTAsBPACG.Size = New System.Drawing.Size(149, 19)
        Me.rbVMatDTAsBPACG.TabIndex = 40
        Me.rbVMatDTAsBPACG.TabStop = True
        Me.rbVMatDTAsBPACG.Text = "Conventional AC Grade"
        Me.rbVMatDTAsBPACG.UseVisualStyleBackColor = True
        '
        'rbVMatDTAsBPSuperBT
        '
        Me.rbVMatDTAsBPSuperBT.AutoSize = True
        Me.rbVMatDTAsBPSuperBT.Location = New System.Drawing.Point(11, 21)
        Me.rbVMatDTAsBPSuperBT.Name = "rbVMatDTAsBPSuperBT"
        Me.rbVMatDTAsBPSuperBT.Size = New System.Drawing.Size(172, 19)
        Me.rbVMatDTAsBPSuperBT.TabIndex = 37
        Me.rbVMatDTAsBPSuperBT.TabStop = True
        Me.rbVMatDTAsBPSuperBT.Text = "Superpave Binder  Test Data"
        Me.rbVMatDTAsBPSuperBT.UseVisualStyleBackColor = False
        '
        'gbVmatDTAsBPILevel
        '
        Me.gbVmatDTAsBPILevel.Controls.Add(Me.cbbVMatDTAsBPILevel)
        Me.gbVmatDTAsBPILevel.Controls.Add(Me.lblVMatDTAsBPILevel)
        Me.gbVmatDTAsBPILevel.Location = New System.Drawing.Point(11, 24)
        Me.gbVmatDTAsBPILevel.Name = "gbVmatDTAsBPILevel"
        Me.gbVmatDTAsBPILevel.Size = New System.Drawing.Size(141, 51)
        Me.gbVmatDTAsBPILevel.TabIndex = 34
        Me.gbVmatDTAsBPILevel.TabStop = False
        '
        'cbbVMatDTAsBPILevel
        '
        Me.cbbVMatDTAsBPILevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbVMatDTAsBPILevel.FormattingEnabled = True
        Me.cbbVMatDTAsBPILevel.Items.AddRange(New Object() {"1", "2"})
        Me.cbbVMatDTAsBPILevel.Location = New System.Drawing.Point(91, 19)
        Me.cbbVMatDTAsBPILevel.Name = "cbbVMatDTAsBPILevel"
        Me.cbbVMatDTAsBPILevel.Size = New System.Drawing.Size(45, 23)
        Me.cbbVMatDTAsBPILevel.TabIndex = 35
        '
        'lblVMatDTAsBPILevel
        '
        Me.lblVMatDTAsBPILevel.AutoSize = True
        Me.lblVMatDTAsBPILevel.Location = New System.Drawing.Point(7, 21)
        Me.lblVMatDTAsBPILevel.Name = "lblVMatDTAsBPILevel"
        Me.lblVMatDTAsBPILevel.Size = New System.Drawing.Size(65, 15)
        Me.lblVMatDTAsBPILevel.TabIndex = 0
        Me.lblVMatDTAsBPILevel.Text = "Input Level"
        '
        'gbVMatDTAsBPSuperBTD
        '
        Me.gbVMatDTAsBPSuperBTD.Controls.Add(Me.cbbVMatDTAsBPSuperBTDNoTemp)
        Me.gbVMatDTAsBPSuperBTD.Controls.Add(Me.dgVMatDTAsBPSuperBTD)
        Me.gbVMatDTAsBPSuperBTD.Controls.Add(Me.btnVMatDTAsBPSuperBTDPressUC)
        Me.gbVMatDTAsBPSuperBTD.Controls.Add(Me.lblVMatDTAsBPSuperBTDNoTemp)
        Me.gbVMatDTAsBPSuperBTD.Location = New System.Drawing.Point(15, 118)
        Me.gbVMatDTAsBPSuperBTD.Name = "gbVMatDTAsBPSuperBTD"
        Me.gbVMatDTAsBPSuperBTD.Size = New System.Drawing.Size(356, 201)
        Me.gbVMatDTAsBPSuperBTD.TabIndex = 42
        Me.gbVMatDTAsBPSuperBTD.TabStop = False
        Me.gbVMatDTAsBPSuperBTD.Text = "Superpave Binder Test Data"
        '
        'cbbVMatDTAsBPSuperBTDNoTemp
        '
        Me.cbbVMatDTAsBPSuperBTDNoTemp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbVMatDTAsBPSuperBTDNoTemp.FormattingEnabled = True
        Me.cbbVMatDTAsBPSuperBTDNoTemp.Items.AddRange(New Object() {"3", "4", "5", "6"})
        Me.cbbVMatDTAsBPSuperBTDNoTemp.Location = New System.Drawing.Point(125, 20)
        Me.cbbVMatDTAsBPSuperBTDNoTemp.Name = "cbbVMatDTAsBPSuperBTDNoTemp"
        Me.cbbVMatDTAsBPSuperBTDNoTemp.Size = New System.Drawing.Size(36, 23)
        Me.cbbVMatDTAsBPSuperBTDNoTemp.TabIndex = 43
        '
        'dgVMatDTAsBPSuperBTD
        '
        Me.dgVMatDTAsBPSuperBTD.AllowDrop = True
        Me.dgVMatDTAsBPSuperBTD.AllowUserToAddRows = False
        Me.dgVMatDTAsBPSuperBTD.AllowUserToDeleteRows = False
        Me.dgVMatDTAsBPSuperBTD.AllowUserToResizeColumns = False
        Me.dgVMatDTAsBPSuperBTD.AllowUserToResizeRows = False
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgVMatDTAsBPSuperBTD.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
    End Sub

End Class
