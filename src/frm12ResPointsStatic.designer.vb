Partial Class frm12ResPointsStatic
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm12ResPointsStatic))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.tcResponseStatic = New System.Windows.Forms.TabControl
        Me.tpRESSTATICINDI = New System.Windows.Forms.TabPage
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.lblL11 = New System.Windows.Forms.Label
        Me.lblYe1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblXc1 = New System.Windows.Forms.Label
        Me.dgResStaticIPThickNote = New System.Windows.Forms.DataGridView
        Me.dgcTHICKVAR = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgcTHICKVALUE = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblXe1 = New System.Windows.Forms.Label
        Me.lblL21 = New System.Windows.Forms.Label
        Me.lblYc1 = New System.Windows.Forms.Label
        Me.lblS11 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.dgResStaticIndi = New MultiEditDataGridViewApplication.MultiEditDataGridView
        Me.No = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Xc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Yc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Zc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Layerno = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblResponsePoints = New System.Windows.Forms.Label
        Me.btnResStaDelete = New System.Windows.Forms.Button
        Me.btnResStaticConvLen = New System.Windows.Forms.Button
        Me.btnResStaAdd = New System.Windows.Forms.Button
        Me.rtxtResStaticNote = New System.Windows.Forms.RichTextBox
        Me.lblResStaticVSpeed = New System.Windows.Forms.Label
        Me.pbResStaticPic = New System.Windows.Forms.PictureBox
        Me.tpRESSTATICARRAY = New System.Windows.Forms.TabPage
        Me.gbResStaticDArray = New System.Windows.Forms.GroupBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblS12 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.lblYe2 = New System.Windows.Forms.Label
        Me.dgResStaticDAThickNote = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblL22 = New System.Windows.Forms.Label
        Me.lblXe2 = New System.Windows.Forms.Label
        Me.lblL12 = New System.Windows.Forms.Label
        Me.lblYc2 = New System.Windows.Forms.Label
        Me.lblXc2 = New System.Windows.Forms.Label
        Me.rtxtResStaticDANote = New System.Windows.Forms.RichTextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.gbResStaticDArrayLoc = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblResStaticDArrayGeoN = New System.Windows.Forms.Label
        Me.txtResStaticDArrayGeoM = New System.Windows.Forms.TextBox
        Me.lblResStaticDArrayGeoM = New System.Windows.Forms.Label
        Me.txtResStaticDArrayGeoN = New System.Windows.Forms.TextBox
        Me.btnResStaticDArrayConvLen = New System.Windows.Forms.Button
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblResStaticDArrayOriginZmax = New System.Windows.Forms.Label
        Me.lblResStaticDArrayOffset = New System.Windows.Forms.Label
        Me.lblResStaticDArrayOffsetU = New System.Windows.Forms.Label
        Me.txtResStaticDArrayOffset = New System.Windows.Forms.TextBox
        Me.lblResStaticDArrayOriginZmin = New System.Windows.Forms.Label
        Me.lblResStaticDArrayOriginZmaxU = New System.Windows.Forms.Label
        Me.lblResStaticDArrayOriginZminU = New System.Windows.Forms.Label
        Me.lblResStaticDArrayOriginYmaxU = New System.Windows.Forms.Label
        Me.lblResStaticDArrayOriginYminU = New System.Windows.Forms.Label
        Me.lblResStaticDArrayOriginYmax = New System.Windows.Forms.Label
        Me.lblResStaticDArrayOriginYmin = New System.Windows.Forms.Label
        Me.txtResStaticDArrayOriginYmax = New System.Windows.Forms.TextBox
        Me.txtResStaticDArrayOriginZmax = New System.Windows.Forms.TextBox
        Me.lblResStaticDArrayEPoint = New System.Windows.Forms.Label
        Me.txtResStaticDArrayOriginYmin = New System.Windows.Forms.TextBox
        Me.txtResStaticDArrayOriginZmin = New System.Windows.Forms.TextBox
        Me.lblResStaticDArrayOrigin = New System.Windows.Forms.Label
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Label18 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lsbResStaArrayList = New System.Windows.Forms.ListBox
        Me.btnResDArrayAdd = New System.Windows.Forms.Button
        Me.btnResDArrayDelete = New System.Windows.Forms.Button
        Me.pbResStaicDAPic = New System.Windows.Forms.PictureBox
        Me.cmsAdd = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsmAddRow = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsmAddRows = New System.Windows.Forms.ToolStripMenuItem
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.tcResponseStatic.SuspendLayout()
        Me.tpRESSTATICINDI.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgResStaticIPThickNote, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.dgResStaticIndi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbResStaticPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpRESSTATICARRAY.SuspendLayout()
        Me.gbResStaticDArray.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgResStaticDAThickNote, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.gbResStaticDArrayLoc.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.pbResStaicDAPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsAdd.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcResponseStatic
        '
        Me.tcResponseStatic.Controls.Add(Me.tpRESSTATICINDI)
        Me.tcResponseStatic.Controls.Add(Me.tpRESSTATICARRAY)
        Me.tcResponseStatic.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcResponseStatic.Location = New System.Drawing.Point(1, 2)
        Me.tcResponseStatic.Name = "tcResponseStatic"
        Me.tcResponseStatic.SelectedIndex = 0
        Me.tcResponseStatic.Size = New System.Drawing.Size(932, 623)
        Me.tcResponseStatic.TabIndex = 0
        '
        'tpRESSTATICINDI
        '
        Me.tpRESSTATICINDI.Controls.Add(Me.Panel5)
        Me.tpRESSTATICINDI.Controls.Add(Me.Panel4)
        Me.tpRESSTATICINDI.Controls.Add(Me.lblResStaticVSpeed)
        Me.tpRESSTATICINDI.Controls.Add(Me.pbResStaticPic)
        Me.tpRESSTATICINDI.Location = New System.Drawing.Point(4, 24)
        Me.tpRESSTATICINDI.Name = "tpRESSTATICINDI"
        Me.tpRESSTATICINDI.Padding = New System.Windows.Forms.Padding(3)
        Me.tpRESSTATICINDI.Size = New System.Drawing.Size(924, 595)
        Me.tpRESSTATICINDI.TabIndex = 0
        Me.tpRESSTATICINDI.Text = "Individual Response Points"
        Me.tpRESSTATICINDI.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.lblL11)
        Me.Panel5.Controls.Add(Me.lblYe1)
        Me.Panel5.Controls.Add(Me.PictureBox1)
        Me.Panel5.Controls.Add(Me.lblXc1)
        Me.Panel5.Controls.Add(Me.dgResStaticIPThickNote)
        Me.Panel5.Controls.Add(Me.lblXe1)
        Me.Panel5.Controls.Add(Me.lblL21)
        Me.Panel5.Controls.Add(Me.lblYc1)
        Me.Panel5.Controls.Add(Me.lblS11)
        Me.Panel5.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Panel5.Location = New System.Drawing.Point(389, 392)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(512, 197)
        Me.Panel5.TabIndex = 76
        '
        'lblL11
        '
        Me.lblL11.AutoSize = True
        Me.lblL11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblL11.Location = New System.Drawing.Point(3, 129)
        Me.lblL11.Name = "lblL11"
        Me.lblL11.Size = New System.Drawing.Size(65, 15)
        Me.lblL11.TabIndex = 6932
        Me.lblL11.Text = "L1 =1.22 m"
        '
        'lblYe1
        '
        Me.lblYe1.AutoSize = True
        Me.lblYe1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblYe1.Location = New System.Drawing.Point(185, 155)
        Me.lblYe1.Name = "lblYe1"
        Me.lblYe1.Size = New System.Drawing.Size(67, 15)
        Me.lblYe1.TabIndex = 73232
        Me.lblYe1.Text = "Cy = 0.12m"
        '
        'PictureBox1
        '
        Me.PictureBox1.ErrorImage = CType(resources.GetObject("PictureBox1.ErrorImage"), System.Drawing.Image)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(254, 123)
        Me.PictureBox1.TabIndex = 59
        Me.PictureBox1.TabStop = False
        '
        'lblXc1
        '
        Me.lblXc1.AutoSize = True
        Me.lblXc1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblXc1.Location = New System.Drawing.Point(88, 132)
        Me.lblXc1.Name = "lblXc1"
        Me.lblXc1.Size = New System.Drawing.Size(69, 15)
        Me.lblXc1.TabIndex = 67232
        Me.lblXc1.Text = "Cx = 0.08 m"
        '
        'dgResStaticIPThickNote
        '
        Me.dgResStaticIPThickNote.AllowUserToAddRows = False
        Me.dgResStaticIPThickNote.AllowUserToDeleteRows = False
        Me.dgResStaticIPThickNote.AllowUserToResizeColumns = False
        Me.dgResStaticIPThickNote.AllowUserToResizeRows = False
        Me.dgResStaticIPThickNote.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgResStaticIPThickNote.ColumnHeadersHeight = 25
        Me.dgResStaticIPThickNote.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgResStaticIPThickNote.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcTHICKVAR, Me.dgcTHICKVALUE})
        Me.dgResStaticIPThickNote.Location = New System.Drawing.Point(263, 3)
        Me.dgResStaticIPThickNote.Name = "dgResStaticIPThickNote"
        Me.dgResStaticIPThickNote.ReadOnly = True
        Me.dgResStaticIPThickNote.RowHeadersVisible = False
        Me.dgResStaticIPThickNote.Size = New System.Drawing.Size(244, 123)
        Me.dgResStaticIPThickNote.TabIndex = 43232
        Me.dgResStaticIPThickNote.TabStop = False
        '
        'dgcTHICKVAR
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.dgcTHICKVAR.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgcTHICKVAR.HeaderText = "Variable"
        Me.dgcTHICKVAR.Name = "dgcTHICKVAR"
        Me.dgcTHICKVAR.ReadOnly = True
        Me.dgcTHICKVAR.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcTHICKVAR.Width = 140
        '
        'dgcTHICKVALUE
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.dgcTHICKVALUE.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgcTHICKVALUE.HeaderText = "Value"
        Me.dgcTHICKVALUE.Name = "dgcTHICKVALUE"
        Me.dgcTHICKVALUE.ReadOnly = True
        Me.dgcTHICKVALUE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'lblXe1
        '
        Me.lblXe1.AutoSize = True
        Me.lblXe1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblXe1.Location = New System.Drawing.Point(184, 131)
        Me.lblXe1.Name = "lblXe1"
        Me.lblXe1.Size = New System.Drawing.Size(69, 15)
        Me.lblXe1.TabIndex = 72232
        Me.lblXe1.Text = "Cx = 0.08 m"
        '
        'lblL21
        '
        Me.lblL21.AutoSize = True
        Me.lblL21.BackColor = System.Drawing.Color.Transparent
        Me.lblL21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblL21.Location = New System.Drawing.Point(3, 150)
        Me.lblL21.Name = "lblL21"
        Me.lblL21.Size = New System.Drawing.Size(68, 15)
        Me.lblL21.TabIndex = 70232
        Me.lblL21.Text = "L2 = 0.37 m"
        '
        'lblYc1
        '
        Me.lblYc1.AutoSize = True
        Me.lblYc1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblYc1.Location = New System.Drawing.Point(89, 156)
        Me.lblYc1.Name = "lblYc1"
        Me.lblYc1.Size = New System.Drawing.Size(67, 15)
        Me.lblYc1.TabIndex = 68232
        Me.lblYc1.Text = "Cy = 0.12m"
        '
        'lblS11
        '
        Me.lblS11.AutoSize = True
        Me.lblS11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblS11.Location = New System.Drawing.Point(3, 172)
        Me.lblS11.Name = "lblS11"
        Me.lblS11.Size = New System.Drawing.Size(68, 15)
        Me.lblS11.TabIndex = 71232
        Me.lblS11.Text = "L2 = 0.37 m"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.dgResStaticIndi)
        Me.Panel4.Controls.Add(Me.lblResponsePoints)
        Me.Panel4.Controls.Add(Me.btnResStaDelete)
        Me.Panel4.Controls.Add(Me.btnResStaticConvLen)
        Me.Panel4.Controls.Add(Me.btnResStaAdd)
        Me.Panel4.Controls.Add(Me.rtxtResStaticNote)
        Me.Panel4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel4.Location = New System.Drawing.Point(3, 5)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(380, 586)
        Me.Panel4.TabIndex = 0
        '
        'dgResStaticIndi
        '
        Me.dgResStaticIndi.AllowDrop = True
        Me.dgResStaticIndi.AllowUserToAddRows = False
        Me.dgResStaticIndi.AllowUserToDeleteRows = False
        Me.dgResStaticIndi.AllowUserToResizeColumns = False
        Me.dgResStaticIndi.AllowUserToResizeRows = False
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgResStaticIndi.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgResStaticIndi.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgResStaticIndi.ColumnHeadersHeight = 41
        Me.dgResStaticIndi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgResStaticIndi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.No, Me.Xc, Me.Yc, Me.Zc, Me.Layerno})
        Me.dgResStaticIndi.Cursor = System.Windows.Forms.Cursors.IBeam
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgResStaticIndi.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgResStaticIndi.Location = New System.Drawing.Point(3, 46)
        Me.dgResStaticIndi.Name = "dgResStaticIndi"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgResStaticIndi.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgResStaticIndi.RowHeadersVisible = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgResStaticIndi.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgResStaticIndi.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgResStaticIndi.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgResStaticIndi.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgResStaticIndi.Size = New System.Drawing.Size(370, 294)
        Me.dgResStaticIndi.StandardTab = True
        Me.dgResStaticIndi.TabIndex = 2
        '
        'No
        '
        Me.No.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.No.DefaultCellStyle = DataGridViewCellStyle12
        Me.No.HeaderText = "No"
        Me.No.Name = "No"
        Me.No.ReadOnly = True
        Me.No.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.No.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.No.Width = 50
        '
        'Xc
        '
        Me.Xc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Xc.DefaultCellStyle = DataGridViewCellStyle13
        Me.Xc.HeaderText = "X-Coordinate (m)"
        Me.Xc.Name = "Xc"
        Me.Xc.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Xc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Xc.Width = 80
        '
        'Yc
        '
        Me.Yc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Yc.DefaultCellStyle = DataGridViewCellStyle14
        Me.Yc.HeaderText = "Y-Coordinate (m)"
        Me.Yc.Name = "Yc"
        Me.Yc.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Yc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Yc.Width = 80
        '
        'Zc
        '
        Me.Zc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Zc.DefaultCellStyle = DataGridViewCellStyle15
        Me.Zc.HeaderText = "Z-Coordinate (m)"
        Me.Zc.Name = "Zc"
        Me.Zc.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Zc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Zc.Width = 80
        '
        'Layerno
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Layerno.DefaultCellStyle = DataGridViewCellStyle16
        Me.Layerno.HeaderText = "Layer No"
        Me.Layerno.Name = "Layerno"
        Me.Layerno.ReadOnly = True
        Me.Layerno.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Layerno.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Layerno.Width = 75
        '
        'lblResponsePoints
        '
        Me.lblResponsePoints.AutoSize = True
        Me.lblResponsePoints.Location = New System.Drawing.Point(13, 19)
        Me.lblResponsePoints.Name = "lblResponsePoints"
        Me.lblResponsePoints.Size = New System.Drawing.Size(93, 15)
        Me.lblResponsePoints.TabIndex = 413434
        Me.lblResponsePoints.Text = "Response Points"
        '
        'btnResStaDelete
        '
        Me.btnResStaDelete.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnResStaDelete.Image = CType(resources.GetObject("btnResStaDelete.Image"), System.Drawing.Image)
        Me.btnResStaDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnResStaDelete.Location = New System.Drawing.Point(184, 359)
        Me.btnResStaDelete.Name = "btnResStaDelete"
        Me.btnResStaDelete.Size = New System.Drawing.Size(75, 30)
        Me.btnResStaDelete.TabIndex = 4
        Me.btnResStaDelete.Text = "   Delete"
        Me.btnResStaDelete.UseVisualStyleBackColor = True
        '
        'btnResStaticConvLen
        '
        Me.btnResStaticConvLen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnResStaticConvLen.Location = New System.Drawing.Point(138, 10)
        Me.btnResStaticConvLen.Name = "btnResStaticConvLen"
        Me.btnResStaticConvLen.Size = New System.Drawing.Size(155, 30)
        Me.btnResStaticConvLen.TabIndex = 1
        Me.btnResStaticConvLen.Text = "Unit Converter : Length"
        Me.btnResStaticConvLen.UseVisualStyleBackColor = True
        '
        'btnResStaAdd
        '
        Me.btnResStaAdd.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnResStaAdd.Image = CType(resources.GetObject("btnResStaAdd.Image"), System.Drawing.Image)
        Me.btnResStaAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnResStaAdd.Location = New System.Drawing.Point(25, 359)
        Me.btnResStaAdd.Name = "btnResStaAdd"
        Me.btnResStaAdd.Size = New System.Drawing.Size(75, 30)
        Me.btnResStaAdd.TabIndex = 3
        Me.btnResStaAdd.Text = "Add"
        Me.btnResStaAdd.UseVisualStyleBackColor = True
        '
        'rtxtResStaticNote
        '
        Me.rtxtResStaticNote.BackColor = System.Drawing.Color.WhiteSmoke
        Me.rtxtResStaticNote.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtResStaticNote.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtxtResStaticNote.Location = New System.Drawing.Point(3, 419)
        Me.rtxtResStaticNote.Name = "rtxtResStaticNote"
        Me.rtxtResStaticNote.ReadOnly = True
        Me.rtxtResStaticNote.Size = New System.Drawing.Size(342, 74)
        Me.rtxtResStaticNote.TabIndex = 56232
        Me.rtxtResStaticNote.TabStop = False
        Me.rtxtResStaticNote.Text = "In case where a response is needed at an interface :" & Global.Microsoft.VisualBasic.ChrW(10) & "For the top layer " & Global.Microsoft.VisualBasic.ChrW(9) & "             " & Global.Microsoft.VisualBasic.ChrW(9) & "     : z " & _
            " = Depth of layer " & Global.Microsoft.VisualBasic.ChrW(10) & "For the top of bottom layer     : z  = Depth " & _
            "of layer +   0.0001 m"
        '
        'lblResStaticVSpeed
        '
        Me.lblResStaticVSpeed.AutoSize = True
        Me.lblResStaticVSpeed.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResStaticVSpeed.Location = New System.Drawing.Point(393, 5)
        Me.lblResStaticVSpeed.Name = "lblResStaticVSpeed"
        Me.lblResStaticVSpeed.Size = New System.Drawing.Size(215, 17)
        Me.lblResStaticVSpeed.TabIndex = 232
        Me.lblResStaticVSpeed.Text = "Vehicle Speed = 0 km/h  ( Static )"
        '
        'pbResStaticPic
        '
        Me.pbResStaticPic.Image = My.Resources.Resources.ResSTIR
        Me.pbResStaticPic.Location = New System.Drawing.Point(396, 24)
        Me.pbResStaticPic.Name = "pbResStaticPic"
        Me.pbResStaticPic.Size = New System.Drawing.Size(495, 352)
        Me.pbResStaticPic.TabIndex = 40
        Me.pbResStaticPic.TabStop = False
        '
        'tpRESSTATICARRAY
        '
        Me.tpRESSTATICARRAY.Controls.Add(Me.gbResStaticDArray)
        Me.tpRESSTATICARRAY.Location = New System.Drawing.Point(4, 24)
        Me.tpRESSTATICARRAY.Name = "tpRESSTATICARRAY"
        Me.tpRESSTATICARRAY.Padding = New System.Windows.Forms.Padding(3)
        Me.tpRESSTATICARRAY.Size = New System.Drawing.Size(924, 595)
        Me.tpRESSTATICARRAY.TabIndex = 1
        Me.tpRESSTATICARRAY.Text = "Response Data Array"
        Me.tpRESSTATICARRAY.UseVisualStyleBackColor = True
        '
        'gbResStaticDArray
        '
        Me.gbResStaticDArray.Controls.Add(Me.Panel3)
        Me.gbResStaticDArray.Controls.Add(Me.rtxtResStaticDANote)
        Me.gbResStaticDArray.Controls.Add(Me.Panel2)
        Me.gbResStaticDArray.Controls.Add(Me.Label18)
        Me.gbResStaticDArray.Controls.Add(Me.Panel1)
        Me.gbResStaticDArray.Controls.Add(Me.pbResStaicDAPic)
        Me.gbResStaticDArray.Location = New System.Drawing.Point(3, 3)
        Me.gbResStaticDArray.Name = "gbResStaticDArray"
        Me.gbResStaticDArray.Size = New System.Drawing.Size(917, 585)
        Me.gbResStaticDArray.TabIndex = 1
        Me.gbResStaticDArray.TabStop = False
        Me.gbResStaticDArray.Text = "Response Points Data Array"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.lblS12)
        Me.Panel3.Controls.Add(Me.PictureBox2)
        Me.Panel3.Controls.Add(Me.lblYe2)
        Me.Panel3.Controls.Add(Me.dgResStaticDAThickNote)
        Me.Panel3.Controls.Add(Me.lblL22)
        Me.Panel3.Controls.Add(Me.lblXe2)
        Me.Panel3.Controls.Add(Me.lblL12)
        Me.Panel3.Controls.Add(Me.lblYc2)
        Me.Panel3.Controls.Add(Me.lblXc2)
        Me.Panel3.Location = New System.Drawing.Point(412, 380)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(499, 191)
        Me.Panel3.TabIndex = 2313
        '
        'lblS12
        '
        Me.lblS12.AutoSize = True
        Me.lblS12.Location = New System.Drawing.Point(3, 172)
        Me.lblS12.Name = "lblS12"
        Me.lblS12.Size = New System.Drawing.Size(68, 15)
        Me.lblS12.TabIndex = 78232
        Me.lblS12.Text = "L2 = 0.37 m"
        '
        'PictureBox2
        '
        Me.PictureBox2.ErrorImage = CType(resources.GetObject("PictureBox2.ErrorImage"), System.Drawing.Image)
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(3, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(254, 120)
        Me.PictureBox2.TabIndex = 60
        Me.PictureBox2.TabStop = False
        '
        'lblYe2
        '
        Me.lblYe2.AutoSize = True
        Me.lblYe2.Location = New System.Drawing.Point(165, 152)
        Me.lblYe2.Name = "lblYe2"
        Me.lblYe2.Size = New System.Drawing.Size(67, 15)
        Me.lblYe2.TabIndex = 23232
        Me.lblYe2.Text = "Cy = 0.12m"
        '
        'dgResStaticDAThickNote
        '
        Me.dgResStaticDAThickNote.AllowUserToAddRows = False
        Me.dgResStaticDAThickNote.AllowUserToDeleteRows = False
        Me.dgResStaticDAThickNote.AllowUserToResizeColumns = False
        Me.dgResStaticDAThickNote.AllowUserToResizeRows = False
        Me.dgResStaticDAThickNote.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgResStaticDAThickNote.ColumnHeadersHeight = 25
        Me.dgResStaticDAThickNote.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgResStaticDAThickNote.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4})
        Me.dgResStaticDAThickNote.Location = New System.Drawing.Point(259, 4)
        Me.dgResStaticDAThickNote.Name = "dgResStaticDAThickNote"
        Me.dgResStaticDAThickNote.ReadOnly = True
        Me.dgResStaticDAThickNote.RowHeadersVisible = False
        Me.dgResStaticDAThickNote.Size = New System.Drawing.Size(235, 120)
        Me.dgResStaticDAThickNote.TabIndex = 502323
        Me.dgResStaticDAThickNote.TabStop = False
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn3.HeaderText = "Variable"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 142
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn4.HeaderText = "Value"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 90
        '
        'lblL22
        '
        Me.lblL22.AutoSize = True
        Me.lblL22.Location = New System.Drawing.Point(3, 152)
        Me.lblL22.Name = "lblL22"
        Me.lblL22.Size = New System.Drawing.Size(68, 15)
        Me.lblL22.TabIndex = 77232
        Me.lblL22.Text = "L2 = 0.37 m"
        '
        'lblXe2
        '
        Me.lblXe2.AutoSize = True
        Me.lblXe2.Location = New System.Drawing.Point(165, 131)
        Me.lblXe2.Name = "lblXe2"
        Me.lblXe2.Size = New System.Drawing.Size(69, 15)
        Me.lblXe2.TabIndex = 792323
        Me.lblXe2.Text = "Cx = 0.08 m"
        '
        'lblL12
        '
        Me.lblL12.AutoSize = True
        Me.lblL12.Location = New System.Drawing.Point(3, 131)
        Me.lblL12.Name = "lblL12"
        Me.lblL12.Size = New System.Drawing.Size(65, 15)
        Me.lblL12.TabIndex = 76232
        Me.lblL12.Text = "L1 =1.22 m"
        '
        'lblYc2
        '
        Me.lblYc2.AutoSize = True
        Me.lblYc2.Location = New System.Drawing.Point(86, 152)
        Me.lblYc2.Name = "lblYc2"
        Me.lblYc2.Size = New System.Drawing.Size(67, 15)
        Me.lblYc2.TabIndex = 75232
        Me.lblYc2.Text = "Cy = 0.12m"
        '
        'lblXc2
        '
        Me.lblXc2.AutoSize = True
        Me.lblXc2.Location = New System.Drawing.Point(86, 131)
        Me.lblXc2.Name = "lblXc2"
        Me.lblXc2.Size = New System.Drawing.Size(69, 15)
        Me.lblXc2.TabIndex = 74232
        Me.lblXc2.Text = "Cx = 0.08 m"
        '
        'rtxtResStaticDANote
        '
        Me.rtxtResStaticDANote.BackColor = System.Drawing.Color.WhiteSmoke
        Me.rtxtResStaticDANote.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtResStaticDANote.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtxtResStaticDANote.Location = New System.Drawing.Point(6, 380)
        Me.rtxtResStaticDANote.Name = "rtxtResStaticDANote"
        Me.rtxtResStaticDANote.ReadOnly = True
        Me.rtxtResStaticDANote.Size = New System.Drawing.Size(400, 205)
        Me.rtxtResStaticDANote.TabIndex = 83232
        Me.rtxtResStaticDANote.TabStop = False
        Me.rtxtResStaticDANote.Text = resources.GetString("rtxtResStaticDANote.Text")
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.gbResStaticDArrayLoc)
        Me.Panel2.Location = New System.Drawing.Point(91, 18)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(320, 343)
        Me.Panel2.TabIndex = 9
        Me.Panel2.TabStop = True
        '
        'gbResStaticDArrayLoc
        '
        Me.gbResStaticDArrayLoc.Controls.Add(Me.Button1)
        Me.gbResStaticDArrayLoc.Controls.Add(Me.Label1)
        Me.gbResStaticDArrayLoc.Controls.Add(Me.lblResStaticDArrayGeoN)
        Me.gbResStaticDArrayLoc.Controls.Add(Me.txtResStaticDArrayGeoM)
        Me.gbResStaticDArrayLoc.Controls.Add(Me.lblResStaticDArrayGeoM)
        Me.gbResStaticDArrayLoc.Controls.Add(Me.txtResStaticDArrayGeoN)
        Me.gbResStaticDArrayLoc.Controls.Add(Me.btnResStaticDArrayConvLen)
        Me.gbResStaticDArrayLoc.Controls.Add(Me.Label23)
        Me.gbResStaticDArrayLoc.Controls.Add(Me.lblResStaticDArrayOriginZmax)
        Me.gbResStaticDArrayLoc.Controls.Add(Me.lblResStaticDArrayOffset)
        Me.gbResStaticDArrayLoc.Controls.Add(Me.lblResStaticDArrayOffsetU)
        Me.gbResStaticDArrayLoc.Controls.Add(Me.txtResStaticDArrayOffset)
        Me.gbResStaticDArrayLoc.Controls.Add(Me.lblResStaticDArrayOriginZmin)
        Me.gbResStaticDArrayLoc.Controls.Add(Me.lblResStaticDArrayOriginZmaxU)
        Me.gbResStaticDArrayLoc.Controls.Add(Me.lblResStaticDArrayOriginZminU)
        Me.gbResStaticDArrayLoc.Controls.Add(Me.lblResStaticDArrayOriginYmaxU)
        Me.gbResStaticDArrayLoc.Controls.Add(Me.lblResStaticDArrayOriginYminU)
        Me.gbResStaticDArrayLoc.Controls.Add(Me.lblResStaticDArrayOriginYmax)
        Me.gbResStaticDArrayLoc.Controls.Add(Me.lblResStaticDArrayOriginYmin)
        Me.gbResStaticDArrayLoc.Controls.Add(Me.txtResStaticDArrayOriginYmax)
        Me.gbResStaticDArrayLoc.Controls.Add(Me.txtResStaticDArrayOriginZmax)
        Me.gbResStaticDArrayLoc.Controls.Add(Me.lblResStaticDArrayEPoint)
        Me.gbResStaticDArrayLoc.Controls.Add(Me.txtResStaticDArrayOriginYmin)
        Me.gbResStaticDArrayLoc.Controls.Add(Me.txtResStaticDArrayOriginZmin)
        Me.gbResStaticDArrayLoc.Controls.Add(Me.lblResStaticDArrayOrigin)
        Me.gbResStaticDArrayLoc.Controls.Add(Me.ShapeContainer1)
        Me.gbResStaticDArrayLoc.Location = New System.Drawing.Point(3, 6)
        Me.gbResStaticDArrayLoc.Name = "gbResStaticDArrayLoc"
        Me.gbResStaticDArrayLoc.Size = New System.Drawing.Size(302, 303)
        Me.gbResStaticDArrayLoc.TabIndex = 10
        Me.gbResStaticDArrayLoc.TabStop = False
        Me.gbResStaticDArrayLoc.Text = "Location of Data Array"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(167, 144)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(121, 29)
        Me.Button1.TabIndex = 3623233
        Me.Button1.Text = "Help"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 231)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(131, 15)
        Me.Label1.TabIndex = 402323
        Me.Label1.Text = "Geometry of Data Array"
        '
        'lblResStaticDArrayGeoN
        '
        Me.lblResStaticDArrayGeoN.AutoSize = True
        Me.lblResStaticDArrayGeoN.Location = New System.Drawing.Point(6, 251)
        Me.lblResStaticDArrayGeoN.Name = "lblResStaticDArrayGeoN"
        Me.lblResStaticDArrayGeoN.Size = New System.Drawing.Size(195, 15)
        Me.lblResStaticDArrayGeoN.TabIndex = 14232
        Me.lblResStaticDArrayGeoN.Text = "No of Segments in Z Direction ( N ) "
        '
        'txtResStaticDArrayGeoM
        '
        Me.txtResStaticDArrayGeoM.Location = New System.Drawing.Point(204, 276)
        Me.txtResStaticDArrayGeoM.Name = "txtResStaticDArrayGeoM"
        Me.txtResStaticDArrayGeoM.Size = New System.Drawing.Size(65, 23)
        Me.txtResStaticDArrayGeoM.TabIndex = 18
        Me.txtResStaticDArrayGeoM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblResStaticDArrayGeoM
        '
        Me.lblResStaticDArrayGeoM.AutoSize = True
        Me.lblResStaticDArrayGeoM.Location = New System.Drawing.Point(6, 280)
        Me.lblResStaticDArrayGeoM.Name = "lblResStaticDArrayGeoM"
        Me.lblResStaticDArrayGeoM.Size = New System.Drawing.Size(194, 15)
        Me.lblResStaticDArrayGeoM.TabIndex = 112323
        Me.lblResStaticDArrayGeoM.Text = "No of Segments in Y Direction ( M )"
        '
        'txtResStaticDArrayGeoN
        '
        Me.txtResStaticDArrayGeoN.Location = New System.Drawing.Point(204, 247)
        Me.txtResStaticDArrayGeoN.Name = "txtResStaticDArrayGeoN"
        Me.txtResStaticDArrayGeoN.Size = New System.Drawing.Size(65, 23)
        Me.txtResStaticDArrayGeoN.TabIndex = 17
        Me.txtResStaticDArrayGeoN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnResStaticDArrayConvLen
        '
        Me.btnResStaticDArrayConvLen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnResStaticDArrayConvLen.Location = New System.Drawing.Point(139, 37)
        Me.btnResStaticDArrayConvLen.Name = "btnResStaticDArrayConvLen"
        Me.btnResStaticDArrayConvLen.Size = New System.Drawing.Size(149, 30)
        Me.btnResStaticDArrayConvLen.TabIndex = 13
        Me.btnResStaticDArrayConvLen.Text = "Unit Converter : Length"
        Me.btnResStaticDArrayConvLen.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Image = CType(resources.GetObject("Label23.Image"), System.Drawing.Image)
        Me.Label23.Location = New System.Drawing.Point(103, 200)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(34, 15)
        Me.Label23.TabIndex = 38
        Me.Label23.Text = "         "
        '
        'lblResStaticDArrayOriginZmax
        '
        Me.lblResStaticDArrayOriginZmax.AutoSize = True
        Me.lblResStaticDArrayOriginZmax.Image = CType(resources.GetObject("lblResStaticDArrayOriginZmax.Image"), System.Drawing.Image)
        Me.lblResStaticDArrayOriginZmax.Location = New System.Drawing.Point(9, 171)
        Me.lblResStaticDArrayOriginZmax.Name = "lblResStaticDArrayOriginZmax"
        Me.lblResStaticDArrayOriginZmax.Size = New System.Drawing.Size(34, 15)
        Me.lblResStaticDArrayOriginZmax.TabIndex = 3623232
        Me.lblResStaticDArrayOriginZmax.Text = "         "
        '
        'lblResStaticDArrayOffset
        '
        Me.lblResStaticDArrayOffset.AutoSize = True
        Me.lblResStaticDArrayOffset.Location = New System.Drawing.Point(3, 200)
        Me.lblResStaticDArrayOffset.Name = "lblResStaticDArrayOffset"
        Me.lblResStaticDArrayOffset.Size = New System.Drawing.Size(110, 15)
        Me.lblResStaticDArrayOffset.TabIndex = 332323
        Me.lblResStaticDArrayOffset.Text = "Offset from Origin ,"
        '
        'lblResStaticDArrayOffsetU
        '
        Me.lblResStaticDArrayOffsetU.AutoSize = True
        Me.lblResStaticDArrayOffsetU.Location = New System.Drawing.Point(214, 200)
        Me.lblResStaticDArrayOffsetU.Name = "lblResStaticDArrayOffsetU"
        Me.lblResStaticDArrayOffsetU.Size = New System.Drawing.Size(18, 15)
        Me.lblResStaticDArrayOffsetU.TabIndex = 32
        Me.lblResStaticDArrayOffsetU.Text = "m"
        '
        'txtResStaticDArrayOffset
        '
        Me.txtResStaticDArrayOffset.Location = New System.Drawing.Point(149, 197)
        Me.txtResStaticDArrayOffset.Name = "txtResStaticDArrayOffset"
        Me.txtResStaticDArrayOffset.Size = New System.Drawing.Size(55, 23)
        Me.txtResStaticDArrayOffset.TabIndex = 16
        Me.txtResStaticDArrayOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblResStaticDArrayOriginZmin
        '
        Me.lblResStaticDArrayOriginZmin.AutoSize = True
        Me.lblResStaticDArrayOriginZmin.Image = CType(resources.GetObject("lblResStaticDArrayOriginZmin.Image"), System.Drawing.Image)
        Me.lblResStaticDArrayOriginZmin.Location = New System.Drawing.Point(3, 76)
        Me.lblResStaticDArrayOriginZmin.Name = "lblResStaticDArrayOriginZmin"
        Me.lblResStaticDArrayOriginZmin.Size = New System.Drawing.Size(40, 15)
        Me.lblResStaticDArrayOriginZmin.TabIndex = 352323
        Me.lblResStaticDArrayOriginZmin.Text = "           "
        '
        'lblResStaticDArrayOriginZmaxU
        '
        Me.lblResStaticDArrayOriginZmaxU.AutoSize = True
        Me.lblResStaticDArrayOriginZmaxU.Location = New System.Drawing.Point(109, 171)
        Me.lblResStaticDArrayOriginZmaxU.Name = "lblResStaticDArrayOriginZmaxU"
        Me.lblResStaticDArrayOriginZmaxU.Size = New System.Drawing.Size(18, 15)
        Me.lblResStaticDArrayOriginZmaxU.TabIndex = 30
        Me.lblResStaticDArrayOriginZmaxU.Text = "m"
        '
        'lblResStaticDArrayOriginZminU
        '
        Me.lblResStaticDArrayOriginZminU.AutoSize = True
        Me.lblResStaticDArrayOriginZminU.Location = New System.Drawing.Point(109, 76)
        Me.lblResStaticDArrayOriginZminU.Name = "lblResStaticDArrayOriginZminU"
        Me.lblResStaticDArrayOriginZminU.Size = New System.Drawing.Size(45, 15)
        Me.lblResStaticDArrayOriginZminU.TabIndex = 2922
        Me.lblResStaticDArrayOriginZminU.Text = "m         "
        '
        'lblResStaticDArrayOriginYmaxU
        '
        Me.lblResStaticDArrayOriginYmaxU.AutoSize = True
        Me.lblResStaticDArrayOriginYmaxU.Location = New System.Drawing.Point(110, 144)
        Me.lblResStaticDArrayOriginYmaxU.Name = "lblResStaticDArrayOriginYmaxU"
        Me.lblResStaticDArrayOriginYmaxU.Size = New System.Drawing.Size(18, 15)
        Me.lblResStaticDArrayOriginYmaxU.TabIndex = 28
        Me.lblResStaticDArrayOriginYmaxU.Text = "m"
        '
        'lblResStaticDArrayOriginYminU
        '
        Me.lblResStaticDArrayOriginYminU.AutoSize = True
        Me.lblResStaticDArrayOriginYminU.Location = New System.Drawing.Point(109, 50)
        Me.lblResStaticDArrayOriginYminU.Name = "lblResStaticDArrayOriginYminU"
        Me.lblResStaticDArrayOriginYminU.Size = New System.Drawing.Size(18, 15)
        Me.lblResStaticDArrayOriginYminU.TabIndex = 2712
        Me.lblResStaticDArrayOriginYminU.Text = "m"
        '
        'lblResStaticDArrayOriginYmax
        '
        Me.lblResStaticDArrayOriginYmax.AutoSize = True
        Me.lblResStaticDArrayOriginYmax.Image = CType(resources.GetObject("lblResStaticDArrayOriginYmax.Image"), System.Drawing.Image)
        Me.lblResStaticDArrayOriginYmax.Location = New System.Drawing.Point(9, 144)
        Me.lblResStaticDArrayOriginYmax.Name = "lblResStaticDArrayOriginYmax"
        Me.lblResStaticDArrayOriginYmax.Size = New System.Drawing.Size(34, 15)
        Me.lblResStaticDArrayOriginYmax.TabIndex = 25232
        Me.lblResStaticDArrayOriginYmax.Text = "         "
        '
        'lblResStaticDArrayOriginYmin
        '
        Me.lblResStaticDArrayOriginYmin.AutoSize = True
        Me.lblResStaticDArrayOriginYmin.Image = CType(resources.GetObject("lblResStaticDArrayOriginYmin.Image"), System.Drawing.Image)
        Me.lblResStaticDArrayOriginYmin.Location = New System.Drawing.Point(9, 50)
        Me.lblResStaticDArrayOriginYmin.Name = "lblResStaticDArrayOriginYmin"
        Me.lblResStaticDArrayOriginYmin.Size = New System.Drawing.Size(31, 15)
        Me.lblResStaticDArrayOriginYmin.TabIndex = 222323
        Me.lblResStaticDArrayOriginYmin.Text = "        "
        '
        'txtResStaticDArrayOriginYmax
        '
        Me.txtResStaticDArrayOriginYmax.Location = New System.Drawing.Point(49, 141)
        Me.txtResStaticDArrayOriginYmax.Name = "txtResStaticDArrayOriginYmax"
        Me.txtResStaticDArrayOriginYmax.Size = New System.Drawing.Size(55, 23)
        Me.txtResStaticDArrayOriginYmax.TabIndex = 14
        Me.txtResStaticDArrayOriginYmax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtResStaticDArrayOriginZmax
        '
        Me.txtResStaticDArrayOriginZmax.Location = New System.Drawing.Point(49, 168)
        Me.txtResStaticDArrayOriginZmax.Name = "txtResStaticDArrayOriginZmax"
        Me.txtResStaticDArrayOriginZmax.Size = New System.Drawing.Size(55, 23)
        Me.txtResStaticDArrayOriginZmax.TabIndex = 15
        Me.txtResStaticDArrayOriginZmax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblResStaticDArrayEPoint
        '
        Me.lblResStaticDArrayEPoint.AutoSize = True
        Me.lblResStaticDArrayEPoint.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResStaticDArrayEPoint.Location = New System.Drawing.Point(4, 108)
        Me.lblResStaticDArrayEPoint.Name = "lblResStaticDArrayEPoint"
        Me.lblResStaticDArrayEPoint.Size = New System.Drawing.Size(263, 30)
        Me.lblResStaticDArrayEPoint.TabIndex = 18232
        Me.lblResStaticDArrayEPoint.Text = "Global Coordinates of the End Point of Response" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Data Array"
        '
        'txtResStaticDArrayOriginYmin
        '
        Me.txtResStaticDArrayOriginYmin.Location = New System.Drawing.Point(49, 47)
        Me.txtResStaticDArrayOriginYmin.Name = "txtResStaticDArrayOriginYmin"
        Me.txtResStaticDArrayOriginYmin.Size = New System.Drawing.Size(55, 23)
        Me.txtResStaticDArrayOriginYmin.TabIndex = 11
        Me.txtResStaticDArrayOriginYmin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtResStaticDArrayOriginZmin
        '
        Me.txtResStaticDArrayOriginZmin.Location = New System.Drawing.Point(49, 73)
        Me.txtResStaticDArrayOriginZmin.Name = "txtResStaticDArrayOriginZmin"
        Me.txtResStaticDArrayOriginZmin.Size = New System.Drawing.Size(54, 23)
        Me.txtResStaticDArrayOriginZmin.TabIndex = 12
        Me.txtResStaticDArrayOriginZmin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblResStaticDArrayOrigin
        '
        Me.lblResStaticDArrayOrigin.AutoSize = True
        Me.lblResStaticDArrayOrigin.Location = New System.Drawing.Point(6, 21)
        Me.lblResStaticDArrayOrigin.Name = "lblResStaticDArrayOrigin"
        Me.lblResStaticDArrayOrigin.Size = New System.Drawing.Size(224, 15)
        Me.lblResStaticDArrayOrigin.TabIndex = 323232
        Me.lblResStaticDArrayOrigin.Text = "Global Coordinates of the Local Origin O'"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 19)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(296, 281)
        Me.ShapeContainer1.TabIndex = 39
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 3
        Me.LineShape1.X2 = 290
        Me.LineShape1.Y1 = 209
        Me.LineShape1.Y2 = 209
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 364)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(39, 15)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "Note :"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lsbResStaArrayList)
        Me.Panel1.Controls.Add(Me.btnResDArrayAdd)
        Me.Panel1.Controls.Add(Me.btnResDArrayDelete)
        Me.Panel1.Location = New System.Drawing.Point(6, 18)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(79, 343)
        Me.Panel1.TabIndex = 5
        '
        'lsbResStaArrayList
        '
        Me.lsbResStaArrayList.FormattingEnabled = True
        Me.lsbResStaArrayList.ItemHeight = 15
        Me.lsbResStaArrayList.Location = New System.Drawing.Point(3, 6)
        Me.lsbResStaArrayList.Name = "lsbResStaArrayList"
        Me.lsbResStaArrayList.Size = New System.Drawing.Size(66, 124)
        Me.lsbResStaArrayList.TabIndex = 6
        '
        'btnResDArrayAdd
        '
        Me.btnResDArrayAdd.FlatAppearance.BorderSize = 0
        Me.btnResDArrayAdd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnResDArrayAdd.Image = CType(resources.GetObject("btnResDArrayAdd.Image"), System.Drawing.Image)
        Me.btnResDArrayAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnResDArrayAdd.Location = New System.Drawing.Point(3, 147)
        Me.btnResDArrayAdd.Name = "btnResDArrayAdd"
        Me.btnResDArrayAdd.Size = New System.Drawing.Size(66, 32)
        Me.btnResDArrayAdd.TabIndex = 7
        Me.btnResDArrayAdd.Text = "Add"
        Me.btnResDArrayAdd.UseVisualStyleBackColor = True
        '
        'btnResDArrayDelete
        '
        Me.btnResDArrayDelete.FlatAppearance.BorderSize = 0
        Me.btnResDArrayDelete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnResDArrayDelete.Image = CType(resources.GetObject("btnResDArrayDelete.Image"), System.Drawing.Image)
        Me.btnResDArrayDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnResDArrayDelete.Location = New System.Drawing.Point(3, 187)
        Me.btnResDArrayDelete.Name = "btnResDArrayDelete"
        Me.btnResDArrayDelete.Size = New System.Drawing.Size(66, 32)
        Me.btnResDArrayDelete.TabIndex = 8
        Me.btnResDArrayDelete.Text = "     Delete"
        Me.btnResDArrayDelete.UseVisualStyleBackColor = True
        '
        'pbResStaicDAPic
        '
        Me.pbResStaicDAPic.Image = My.Resources.Resources.ResSTDP
        Me.pbResStaicDAPic.Location = New System.Drawing.Point(416, 18)
        Me.pbResStaicDAPic.Name = "pbResStaicDAPic"
        Me.pbResStaicDAPic.Size = New System.Drawing.Size(468, 343)
        Me.pbResStaicDAPic.TabIndex = 3
        Me.pbResStaicDAPic.TabStop = False
        '
        'cmsAdd
        '
        Me.cmsAdd.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsmAddRow, Me.cmsmAddRows})
        Me.cmsAdd.Name = "cmsAdd"
        Me.cmsAdd.Size = New System.Drawing.Size(128, 48)
        '
        'cmsmAddRow
        '
        Me.cmsmAddRow.Name = "cmsmAddRow"
        Me.cmsmAddRow.Size = New System.Drawing.Size(127, 22)
        Me.cmsmAddRow.Text = "Add Row"
        '
        'cmsmAddRows
        '
        Me.cmsmAddRows.Name = "cmsmAddRows"
        Me.cmsmAddRows.Size = New System.Drawing.Size(127, 22)
        Me.cmsmAddRows.Text = "Add Rows"
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(840, 631)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 30)
        Me.btnOK.TabIndex = 20
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(759, 631)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 30)
        Me.btnCancel.TabIndex = 19
        Me.btnCancel.Text = "   Cancel"
        Me.btnCancel.UseCompatibleTextRendering = True
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frm12ResPointsStatic
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(937, 666)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.tcResponseStatic)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm12ResPointsStatic"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Response Points - Static"
        Me.tcResponseStatic.ResumeLayout(False)
        Me.tpRESSTATICINDI.ResumeLayout(False)
        Me.tpRESSTATICINDI.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgResStaticIPThickNote, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.dgResStaticIndi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbResStaticPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpRESSTATICARRAY.ResumeLayout(False)
        Me.gbResStaticDArray.ResumeLayout(False)
        Me.gbResStaticDArray.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgResStaticDAThickNote, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.gbResStaticDArrayLoc.ResumeLayout(False)
        Me.gbResStaticDArrayLoc.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.pbResStaicDAPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsAdd.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
