Partial Class frm13ResPointsDynamic
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm13ResPointsDynamic))
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tcResponseDynamic = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.dgResDynamicIPThickNote = New System.Windows.Forms.DataGridView()
        Me.dgcTHICKVAR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTHICKVALUE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblL11 = New System.Windows.Forms.Label()
        Me.lblYe1 = New System.Windows.Forms.Label()
        Me.lblXc1 = New System.Windows.Forms.Label()
        Me.lblXe1 = New System.Windows.Forms.Label()
        Me.lblYc1 = New System.Windows.Forms.Label()
        Me.lblS11 = New System.Windows.Forms.Label()
        Me.lblL21 = New System.Windows.Forms.Label()
        Me.lblResDynamicVSpeed = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dgResDynamicIndi = New MultiEditDataGridViewApplication.MultiEditDataGridView()
        Me.ResDyNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Y1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Z1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LayerNo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblResponsePoints = New System.Windows.Forms.Label()
        Me.btnResDynamicConvLen = New System.Windows.Forms.Button()
        Me.rtxtResDynamicNote = New System.Windows.Forms.RichTextBox()
        Me.btnResDyAdd = New System.Windows.Forms.Button()
        Me.btnResDyDelete = New System.Windows.Forms.Button()
        Me.pbResDynamicIPPic = New System.Windows.Forms.PictureBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.gbResDynamicDArray = New System.Windows.Forms.GroupBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblYe2 = New System.Windows.Forms.Label()
        Me.dgResDynamicDAThickNote = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblXe2 = New System.Windows.Forms.Label()
        Me.lblL12 = New System.Windows.Forms.Label()
        Me.lblS12 = New System.Windows.Forms.Label()
        Me.lblXc2 = New System.Windows.Forms.Label()
        Me.lblL22 = New System.Windows.Forms.Label()
        Me.lblYc2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.gbResDynamicDArrayLoc = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtResDynamicDArrayM = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtResDynamicDArrayN = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblResDynamicDArrayOriginZmin = New System.Windows.Forms.Label()
        Me.btnResDynamicDArrayConvLen = New System.Windows.Forms.Button()
        Me.lblResDynamicDArrayOriginZmaxU = New System.Windows.Forms.Label()
        Me.lblResDynamicDArrayOriginZminU = New System.Windows.Forms.Label()
        Me.lblResDynamicDArrayOriginYmaxU = New System.Windows.Forms.Label()
        Me.lblResDynamicDArrayOriginYminU = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblResDynamicDArrayOriginYmin = New System.Windows.Forms.Label()
        Me.txtResDynamicDArrayOriginYmax = New System.Windows.Forms.TextBox()
        Me.txtResDynamicDArrayOriginZmax = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtResDynamicDArrayOriginYmin = New System.Windows.Forms.TextBox()
        Me.txtResDynamicDArrayOriginZmin = New System.Windows.Forms.TextBox()
        Me.lblResDynamicDArrayOrigin = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.rtxtResDynamicDANote = New System.Windows.Forms.RichTextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lsbArrayList = New System.Windows.Forms.ListBox()
        Me.btnResDArrayAdd = New System.Windows.Forms.Button()
        Me.btnResDArrayDelete = New System.Windows.Forms.Button()
        Me.lblResDynamicDANote = New System.Windows.Forms.Label()
        Me.lblDRPVSPEED = New System.Windows.Forms.Label()
        Me.pbResDynamicDAPic = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmsAdd = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsmAddRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsmAddRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCANCEL = New System.Windows.Forms.Button()
        Me.tcResponseDynamic.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgResDynamicIPThickNote, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.dgResDynamicIndi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbResDynamicIPPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.gbResDynamicDArray.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgResDynamicDAThickNote, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.gbResDynamicDArrayLoc.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.pbResDynamicDAPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsAdd.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcResponseDynamic
        '
        Me.tcResponseDynamic.Controls.Add(Me.TabPage1)
        Me.tcResponseDynamic.Controls.Add(Me.TabPage2)
        Me.tcResponseDynamic.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcResponseDynamic.Location = New System.Drawing.Point(4, 4)
        Me.tcResponseDynamic.Name = "tcResponseDynamic"
        Me.tcResponseDynamic.SelectedIndex = 0
        Me.tcResponseDynamic.Size = New System.Drawing.Size(884, 617)
        Me.tcResponseDynamic.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.Panel4)
        Me.TabPage1.Controls.Add(Me.lblResDynamicVSpeed)
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Controls.Add(Me.pbResDynamicIPPic)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(876, 589)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Individual Response Points"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.PictureBox2)
        Me.Panel4.Controls.Add(Me.dgResDynamicIPThickNote)
        Me.Panel4.Controls.Add(Me.lblL11)
        Me.Panel4.Controls.Add(Me.lblYe1)
        Me.Panel4.Controls.Add(Me.lblXc1)
        Me.Panel4.Controls.Add(Me.lblXe1)
        Me.Panel4.Controls.Add(Me.lblYc1)
        Me.Panel4.Controls.Add(Me.lblS11)
        Me.Panel4.Controls.Add(Me.lblL21)
        Me.Panel4.Location = New System.Drawing.Point(346, 397)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(524, 186)
        Me.Panel4.TabIndex = 82
        '
        'PictureBox2
        '
        Me.PictureBox2.ErrorImage = CType(resources.GetObject("PictureBox2.ErrorImage"), System.Drawing.Image)
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(254, 121)
        Me.PictureBox2.TabIndex = 61
        Me.PictureBox2.TabStop = False
        '
        'dgResDynamicIPThickNote
        '
        Me.dgResDynamicIPThickNote.AllowUserToAddRows = False
        Me.dgResDynamicIPThickNote.AllowUserToDeleteRows = False
        Me.dgResDynamicIPThickNote.AllowUserToResizeColumns = False
        Me.dgResDynamicIPThickNote.AllowUserToResizeRows = False
        Me.dgResDynamicIPThickNote.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgResDynamicIPThickNote.ColumnHeadersHeight = 25
        Me.dgResDynamicIPThickNote.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgResDynamicIPThickNote.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcTHICKVAR, Me.dgcTHICKVALUE})
        Me.dgResDynamicIPThickNote.Location = New System.Drawing.Point(263, 3)
        Me.dgResDynamicIPThickNote.Name = "dgResDynamicIPThickNote"
        Me.dgResDynamicIPThickNote.ReadOnly = True
        Me.dgResDynamicIPThickNote.RowHeadersVisible = False
        Me.dgResDynamicIPThickNote.Size = New System.Drawing.Size(244, 111)
        Me.dgResDynamicIPThickNote.TabIndex = 43232
        Me.dgResDynamicIPThickNote.TabStop = False
        '
        'dgcTHICKVAR
        '
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.dgcTHICKVAR.DefaultCellStyle = DataGridViewCellStyle23
        Me.dgcTHICKVAR.HeaderText = "Variable"
        Me.dgcTHICKVAR.Name = "dgcTHICKVAR"
        Me.dgcTHICKVAR.ReadOnly = True
        Me.dgcTHICKVAR.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcTHICKVAR.Width = 140
        '
        'dgcTHICKVALUE
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.dgcTHICKVALUE.DefaultCellStyle = DataGridViewCellStyle26
        Me.dgcTHICKVALUE.HeaderText = "Value"
        Me.dgcTHICKVALUE.Name = "dgcTHICKVALUE"
        Me.dgcTHICKVALUE.ReadOnly = True
        Me.dgcTHICKVALUE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'lblL11
        '
        Me.lblL11.AutoSize = True
        Me.lblL11.Location = New System.Drawing.Point(3, 127)
        Me.lblL11.Name = "lblL11"
        Me.lblL11.Size = New System.Drawing.Size(65, 15)
        Me.lblL11.TabIndex = 762132
        Me.lblL11.Text = "L1 =1.22 m"
        '
        'lblYe1
        '
        Me.lblYe1.AutoSize = True
        Me.lblYe1.Location = New System.Drawing.Point(167, 148)
        Me.lblYe1.Name = "lblYe1"
        Me.lblYe1.Size = New System.Drawing.Size(67, 15)
        Me.lblYe1.TabIndex = 80232
        Me.lblYe1.Text = "Cy = 0.12m"
        '
        'lblXc1
        '
        Me.lblXc1.AutoSize = True
        Me.lblXc1.Location = New System.Drawing.Point(86, 127)
        Me.lblXc1.Name = "lblXc1"
        Me.lblXc1.Size = New System.Drawing.Size(69, 15)
        Me.lblXc1.TabIndex = 74232
        Me.lblXc1.Text = "Cx = 0.08 m"
        '
        'lblXe1
        '
        Me.lblXe1.AutoSize = True
        Me.lblXe1.Location = New System.Drawing.Point(167, 127)
        Me.lblXe1.Name = "lblXe1"
        Me.lblXe1.Size = New System.Drawing.Size(69, 15)
        Me.lblXe1.TabIndex = 79232
        Me.lblXe1.Text = "Cx = 0.08 m"
        '
        'lblYc1
        '
        Me.lblYc1.AutoSize = True
        Me.lblYc1.Location = New System.Drawing.Point(86, 148)
        Me.lblYc1.Name = "lblYc1"
        Me.lblYc1.Size = New System.Drawing.Size(67, 15)
        Me.lblYc1.TabIndex = 75232
        Me.lblYc1.Text = "Cy = 0.12m"
        '
        'lblS11
        '
        Me.lblS11.AutoSize = True
        Me.lblS11.Location = New System.Drawing.Point(3, 168)
        Me.lblS11.Name = "lblS11"
        Me.lblS11.Size = New System.Drawing.Size(68, 15)
        Me.lblS11.TabIndex = 78232
        Me.lblS11.Text = "L2 = 0.37 m"
        '
        'lblL21
        '
        Me.lblL21.AutoSize = True
        Me.lblL21.Location = New System.Drawing.Point(3, 148)
        Me.lblL21.Name = "lblL21"
        Me.lblL21.Size = New System.Drawing.Size(68, 15)
        Me.lblL21.TabIndex = 77232
        Me.lblL21.Text = "L2 = 0.37 m"
        '
        'lblResDynamicVSpeed
        '
        Me.lblResDynamicVSpeed.AutoSize = True
        Me.lblResDynamicVSpeed.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResDynamicVSpeed.Location = New System.Drawing.Point(346, 9)
        Me.lblResDynamicVSpeed.Name = "lblResDynamicVSpeed"
        Me.lblResDynamicVSpeed.Size = New System.Drawing.Size(151, 17)
        Me.lblResDynamicVSpeed.TabIndex = 4523232
        Me.lblResDynamicVSpeed.Text = "Vehicle Speed = 0 km/h"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.dgResDynamicIndi)
        Me.Panel3.Controls.Add(Me.lblResponsePoints)
        Me.Panel3.Controls.Add(Me.btnResDynamicConvLen)
        Me.Panel3.Controls.Add(Me.rtxtResDynamicNote)
        Me.Panel3.Controls.Add(Me.btnResDyAdd)
        Me.Panel3.Controls.Add(Me.btnResDyDelete)
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(337, 582)
        Me.Panel3.TabIndex = 1
        '
        'dgResDynamicIndi
        '
        Me.dgResDynamicIndi.AllowDrop = True
        Me.dgResDynamicIndi.AllowUserToAddRows = False
        Me.dgResDynamicIndi.AllowUserToDeleteRows = False
        Me.dgResDynamicIndi.AllowUserToResizeColumns = False
        Me.dgResDynamicIndi.AllowUserToResizeRows = False
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgResDynamicIndi.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle27
        Me.dgResDynamicIndi.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgResDynamicIndi.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.dgResDynamicIndi.ColumnHeadersHeight = 40
        Me.dgResDynamicIndi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgResDynamicIndi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ResDyNo, Me.Y1, Me.Z1, Me.LayerNo1})
        Me.dgResDynamicIndi.Cursor = System.Windows.Forms.Cursors.Arrow
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgResDynamicIndi.DefaultCellStyle = DataGridViewCellStyle29
        Me.dgResDynamicIndi.Location = New System.Drawing.Point(3, 41)
        Me.dgResDynamicIndi.Name = "dgResDynamicIndi"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgResDynamicIndi.RowHeadersDefaultCellStyle = DataGridViewCellStyle24
        Me.dgResDynamicIndi.RowHeadersVisible = False
        Me.dgResDynamicIndi.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgResDynamicIndi.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgResDynamicIndi.Size = New System.Drawing.Size(304, 340)
        Me.dgResDynamicIndi.StandardTab = True
        Me.dgResDynamicIndi.TabIndex = 2
        '
        'ResDyNo
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ResDyNo.DefaultCellStyle = DataGridViewCellStyle30
        Me.ResDyNo.HeaderText = "No"
        Me.ResDyNo.Name = "ResDyNo"
        Me.ResDyNo.ReadOnly = True
        Me.ResDyNo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ResDyNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ResDyNo.Width = 45
        '
        'Y1
        '
        Me.Y1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Y1.DefaultCellStyle = DataGridViewCellStyle31
        Me.Y1.HeaderText = "Y-Coordinate (m)"
        Me.Y1.Name = "Y1"
        Me.Y1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Y1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Y1.Width = 90
        '
        'Z1
        '
        Me.Z1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Z1.DefaultCellStyle = DataGridViewCellStyle32
        Me.Z1.HeaderText = "Z- Coordinate  (m)"
        Me.Z1.Name = "Z1"
        Me.Z1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Z1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Z1.Width = 90
        '
        'LayerNo1
        '
        Me.LayerNo1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.LayerNo1.DefaultCellStyle = DataGridViewCellStyle33
        Me.LayerNo1.HeaderText = "Layer No"
        Me.LayerNo1.Name = "LayerNo1"
        Me.LayerNo1.ReadOnly = True
        Me.LayerNo1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.LayerNo1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LayerNo1.Width = 75
        '
        'lblResponsePoints
        '
        Me.lblResponsePoints.AutoSize = True
        Me.lblResponsePoints.Location = New System.Drawing.Point(13, 14)
        Me.lblResponsePoints.Name = "lblResponsePoints"
        Me.lblResponsePoints.Size = New System.Drawing.Size(93, 15)
        Me.lblResponsePoints.TabIndex = 412323
        Me.lblResponsePoints.Text = "Response Points"
        '
        'btnResDynamicConvLen
        '
        Me.btnResDynamicConvLen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnResDynamicConvLen.Location = New System.Drawing.Point(156, 5)
        Me.btnResDynamicConvLen.Name = "btnResDynamicConvLen"
        Me.btnResDynamicConvLen.Size = New System.Drawing.Size(155, 30)
        Me.btnResDynamicConvLen.TabIndex = 1
        Me.btnResDynamicConvLen.Text = "Unit Converter : Length"
        Me.btnResDynamicConvLen.UseVisualStyleBackColor = True
        '
        'rtxtResDynamicNote
        '
        Me.rtxtResDynamicNote.BackColor = System.Drawing.Color.WhiteSmoke
        Me.rtxtResDynamicNote.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtResDynamicNote.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtxtResDynamicNote.Location = New System.Drawing.Point(0, 474)
        Me.rtxtResDynamicNote.Name = "rtxtResDynamicNote"
        Me.rtxtResDynamicNote.ReadOnly = True
        Me.rtxtResDynamicNote.Size = New System.Drawing.Size(332, 85)
        Me.rtxtResDynamicNote.TabIndex = 57232
        Me.rtxtResDynamicNote.TabStop = False
        Me.rtxtResDynamicNote.Text = "In case where a response is needed at an interface :" & Global.Microsoft.VisualBasic.ChrW(10) & "For the top layer                   " & _
            "  : z  = Depth of layer " & Global.Microsoft.VisualBasic.ChrW(10) & "For the top of bottom layer  : z  = Depth of layer +   0.00" & _
            "01 m"
        '
        'btnResDyAdd
        '
        Me.btnResDyAdd.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnResDyAdd.Image = CType(resources.GetObject("btnResDyAdd.Image"), System.Drawing.Image)
        Me.btnResDyAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnResDyAdd.Location = New System.Drawing.Point(8, 408)
        Me.btnResDyAdd.Name = "btnResDyAdd"
        Me.btnResDyAdd.Size = New System.Drawing.Size(75, 30)
        Me.btnResDyAdd.TabIndex = 3
        Me.btnResDyAdd.Text = "Add"
        Me.btnResDyAdd.UseVisualStyleBackColor = True
        '
        'btnResDyDelete
        '
        Me.btnResDyDelete.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnResDyDelete.Image = CType(resources.GetObject("btnResDyDelete.Image"), System.Drawing.Image)
        Me.btnResDyDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnResDyDelete.Location = New System.Drawing.Point(100, 408)
        Me.btnResDyDelete.Name = "btnResDyDelete"
        Me.btnResDyDelete.Size = New System.Drawing.Size(75, 30)
        Me.btnResDyDelete.TabIndex = 4
        Me.btnResDyDelete.Text = "  Delete"
        Me.btnResDyDelete.UseVisualStyleBackColor = True
        '
        'pbResDynamicIPPic
        '
        Me.pbResDynamicIPPic.Image = My.Resources.Resources.ResDYIR1
        Me.pbResDynamicIPPic.Location = New System.Drawing.Point(346, 35)
        Me.pbResDynamicIPPic.Name = "pbResDynamicIPPic"
        Me.pbResDynamicIPPic.Size = New System.Drawing.Size(410, 361)
        Me.pbResDynamicIPPic.TabIndex = 40
        Me.pbResDynamicIPPic.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.gbResDynamicDArray)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(876, 589)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Response Data Array"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'gbResDynamicDArray
        '
        Me.gbResDynamicDArray.BackColor = System.Drawing.Color.Transparent
        Me.gbResDynamicDArray.Controls.Add(Me.RichTextBox1)
        Me.gbResDynamicDArray.Controls.Add(Me.Panel5)
        Me.gbResDynamicDArray.Controls.Add(Me.Panel2)
        Me.gbResDynamicDArray.Controls.Add(Me.rtxtResDynamicDANote)
        Me.gbResDynamicDArray.Controls.Add(Me.Panel1)
        Me.gbResDynamicDArray.Controls.Add(Me.lblResDynamicDANote)
        Me.gbResDynamicDArray.Controls.Add(Me.lblDRPVSPEED)
        Me.gbResDynamicDArray.Controls.Add(Me.pbResDynamicDAPic)
        Me.gbResDynamicDArray.Location = New System.Drawing.Point(3, 3)
        Me.gbResDynamicDArray.Name = "gbResDynamicDArray"
        Me.gbResDynamicDArray.Size = New System.Drawing.Size(867, 582)
        Me.gbResDynamicDArray.TabIndex = 1
        Me.gbResDynamicDArray.TabStop = False
        Me.gbResDynamicDArray.Text = "Response Points Data Array"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Location = New System.Drawing.Point(2, 505)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(386, 77)
        Me.RichTextBox1.TabIndex = 53
        Me.RichTextBox1.TabStop = False
        Me.RichTextBox1.Text = "C  = Center of Loaded Area" & Global.Microsoft.VisualBasic.ChrW(10) & "E  = Edge of Loaded Area" & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(10) & "Yc + Ye = Edge to" & _
            " Edge Contact Area Width" & Global.Microsoft.VisualBasic.ChrW(10) & "Xc + Xe =  Edge to Edge Contact Area Length"
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.PictureBox1)
        Me.Panel5.Controls.Add(Me.lblYe2)
        Me.Panel5.Controls.Add(Me.dgResDynamicDAThickNote)
        Me.Panel5.Controls.Add(Me.lblXe2)
        Me.Panel5.Controls.Add(Me.lblL12)
        Me.Panel5.Controls.Add(Me.lblS12)
        Me.Panel5.Controls.Add(Me.lblXc2)
        Me.Panel5.Controls.Add(Me.lblL22)
        Me.Panel5.Controls.Add(Me.lblYc2)
        Me.Panel5.Location = New System.Drawing.Point(394, 398)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(470, 178)
        Me.Panel5.TabIndex = 88
        '
        'PictureBox1
        '
        Me.PictureBox1.ErrorImage = CType(resources.GetObject("PictureBox1.ErrorImage"), System.Drawing.Image)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(254, 133)
        Me.PictureBox1.TabIndex = 48
        Me.PictureBox1.TabStop = False
        '
        'lblYe2
        '
        Me.lblYe2.AutoSize = True
        Me.lblYe2.Location = New System.Drawing.Point(238, 158)
        Me.lblYe2.Name = "lblYe2"
        Me.lblYe2.Size = New System.Drawing.Size(67, 15)
        Me.lblYe2.TabIndex = 87232
        Me.lblYe2.Text = "Cy = 0.12m"
        '
        'dgResDynamicDAThickNote
        '
        Me.dgResDynamicDAThickNote.AllowUserToAddRows = False
        Me.dgResDynamicDAThickNote.AllowUserToDeleteRows = False
        Me.dgResDynamicDAThickNote.AllowUserToResizeColumns = False
        Me.dgResDynamicDAThickNote.AllowUserToResizeRows = False
        Me.dgResDynamicDAThickNote.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgResDynamicDAThickNote.ColumnHeadersHeight = 25
        Me.dgResDynamicDAThickNote.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgResDynamicDAThickNote.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4})
        Me.dgResDynamicDAThickNote.Location = New System.Drawing.Point(260, 6)
        Me.dgResDynamicDAThickNote.Name = "dgResDynamicDAThickNote"
        Me.dgResDynamicDAThickNote.ReadOnly = True
        Me.dgResDynamicDAThickNote.RowHeadersVisible = False
        Me.dgResDynamicDAThickNote.Size = New System.Drawing.Size(205, 125)
        Me.dgResDynamicDAThickNote.StandardTab = True
        Me.dgResDynamicDAThickNote.TabIndex = 234324
        Me.dgResDynamicDAThickNote.TabStop = False
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle25
        Me.DataGridViewTextBoxColumn3.HeaderText = "Variable"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle34
        Me.DataGridViewTextBoxColumn4.HeaderText = "Value"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'lblXe2
        '
        Me.lblXe2.AutoSize = True
        Me.lblXe2.Location = New System.Drawing.Point(238, 137)
        Me.lblXe2.Name = "lblXe2"
        Me.lblXe2.Size = New System.Drawing.Size(69, 15)
        Me.lblXe2.TabIndex = 86232
        Me.lblXe2.Text = "Cx = 0.08 m"
        '
        'lblL12
        '
        Me.lblL12.AutoSize = True
        Me.lblL12.Location = New System.Drawing.Point(3, 137)
        Me.lblL12.Name = "lblL12"
        Me.lblL12.Size = New System.Drawing.Size(65, 15)
        Me.lblL12.TabIndex = 83232
        Me.lblL12.Text = "L1 =1.22 m"
        '
        'lblS12
        '
        Me.lblS12.AutoSize = True
        Me.lblS12.Location = New System.Drawing.Point(80, 137)
        Me.lblS12.Name = "lblS12"
        Me.lblS12.Size = New System.Drawing.Size(68, 15)
        Me.lblS12.TabIndex = 2232
        Me.lblS12.Text = "L2 = 0.37 m"
        '
        'lblXc2
        '
        Me.lblXc2.AutoSize = True
        Me.lblXc2.Location = New System.Drawing.Point(161, 137)
        Me.lblXc2.Name = "lblXc2"
        Me.lblXc2.Size = New System.Drawing.Size(69, 15)
        Me.lblXc2.TabIndex = 81213
        Me.lblXc2.Text = "Cx = 0.08 m"
        '
        'lblL22
        '
        Me.lblL22.AutoSize = True
        Me.lblL22.Location = New System.Drawing.Point(3, 158)
        Me.lblL22.Name = "lblL22"
        Me.lblL22.Size = New System.Drawing.Size(68, 15)
        Me.lblL22.TabIndex = 84232
        Me.lblL22.Text = "L2 = 0.37 m"
        '
        'lblYc2
        '
        Me.lblYc2.AutoSize = True
        Me.lblYc2.Location = New System.Drawing.Point(161, 158)
        Me.lblYc2.Name = "lblYc2"
        Me.lblYc2.Size = New System.Drawing.Size(67, 15)
        Me.lblYc2.TabIndex = 82323
        Me.lblYc2.Text = "Cy = 0.12m"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.gbResDynamicDArrayLoc)
        Me.Panel2.Location = New System.Drawing.Point(91, 15)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(297, 293)
        Me.Panel2.TabIndex = 6
        '
        'gbResDynamicDArrayLoc
        '
        Me.gbResDynamicDArrayLoc.Controls.Add(Me.Button1)
        Me.gbResDynamicDArrayLoc.Controls.Add(Me.Label1)
        Me.gbResDynamicDArrayLoc.Controls.Add(Me.txtResDynamicDArrayM)
        Me.gbResDynamicDArrayLoc.Controls.Add(Me.Label17)
        Me.gbResDynamicDArrayLoc.Controls.Add(Me.txtResDynamicDArrayN)
        Me.gbResDynamicDArrayLoc.Controls.Add(Me.Label9)
        Me.gbResDynamicDArrayLoc.Controls.Add(Me.Label2)
        Me.gbResDynamicDArrayLoc.Controls.Add(Me.lblResDynamicDArrayOriginZmin)
        Me.gbResDynamicDArrayLoc.Controls.Add(Me.btnResDynamicDArrayConvLen)
        Me.gbResDynamicDArrayLoc.Controls.Add(Me.lblResDynamicDArrayOriginZmaxU)
        Me.gbResDynamicDArrayLoc.Controls.Add(Me.lblResDynamicDArrayOriginZminU)
        Me.gbResDynamicDArrayLoc.Controls.Add(Me.lblResDynamicDArrayOriginYmaxU)
        Me.gbResDynamicDArrayLoc.Controls.Add(Me.lblResDynamicDArrayOriginYminU)
        Me.gbResDynamicDArrayLoc.Controls.Add(Me.Label7)
        Me.gbResDynamicDArrayLoc.Controls.Add(Me.lblResDynamicDArrayOriginYmin)
        Me.gbResDynamicDArrayLoc.Controls.Add(Me.txtResDynamicDArrayOriginYmax)
        Me.gbResDynamicDArrayLoc.Controls.Add(Me.txtResDynamicDArrayOriginZmax)
        Me.gbResDynamicDArrayLoc.Controls.Add(Me.Label12)
        Me.gbResDynamicDArrayLoc.Controls.Add(Me.txtResDynamicDArrayOriginYmin)
        Me.gbResDynamicDArrayLoc.Controls.Add(Me.txtResDynamicDArrayOriginZmin)
        Me.gbResDynamicDArrayLoc.Controls.Add(Me.lblResDynamicDArrayOrigin)
        Me.gbResDynamicDArrayLoc.Controls.Add(Me.ShapeContainer1)
        Me.gbResDynamicDArrayLoc.Location = New System.Drawing.Point(3, 6)
        Me.gbResDynamicDArrayLoc.Name = "gbResDynamicDArrayLoc"
        Me.gbResDynamicDArrayLoc.Size = New System.Drawing.Size(283, 277)
        Me.gbResDynamicDArrayLoc.TabIndex = 7
        Me.gbResDynamicDArrayLoc.TabStop = False
        Me.gbResDynamicDArrayLoc.Text = "Data Array"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(145, 131)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(121, 29)
        Me.Button1.TabIndex = 40214
        Me.Button1.Text = "Help"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 191)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(131, 15)
        Me.Label1.TabIndex = 40213
        Me.Label1.Text = "Geometry of Data Array"
        '
        'txtResDynamicDArrayM
        '
        Me.txtResDynamicDArrayM.Location = New System.Drawing.Point(205, 245)
        Me.txtResDynamicDArrayM.Name = "txtResDynamicDArrayM"
        Me.txtResDynamicDArrayM.Size = New System.Drawing.Size(65, 23)
        Me.txtResDynamicDArrayM.TabIndex = 14
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 219)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(195, 15)
        Me.Label17.TabIndex = 14123
        Me.Label17.Text = "No of Segments in Z Direction ( N ) "
        '
        'txtResDynamicDArrayN
        '
        Me.txtResDynamicDArrayN.Location = New System.Drawing.Point(205, 216)
        Me.txtResDynamicDArrayN.Name = "txtResDynamicDArrayN"
        Me.txtResDynamicDArrayN.Size = New System.Drawing.Size(65, 23)
        Me.txtResDynamicDArrayN.TabIndex = 13
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Image = CType(resources.GetObject("Label9.Image"), System.Drawing.Image)
        Me.Label9.Location = New System.Drawing.Point(3, 160)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 15)
        Me.Label9.TabIndex = 38123
        Me.Label9.Text = "         "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 248)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(194, 15)
        Me.Label2.TabIndex = 11213
        Me.Label2.Text = "No of Segments in Y Direction ( M )"
        '
        'lblResDynamicDArrayOriginZmin
        '
        Me.lblResDynamicDArrayOriginZmin.AutoSize = True
        Me.lblResDynamicDArrayOriginZmin.Image = CType(resources.GetObject("lblResDynamicDArrayOriginZmin.Image"), System.Drawing.Image)
        Me.lblResDynamicDArrayOriginZmin.Location = New System.Drawing.Point(2, 71)
        Me.lblResDynamicDArrayOriginZmin.Name = "lblResDynamicDArrayOriginZmin"
        Me.lblResDynamicDArrayOriginZmin.Size = New System.Drawing.Size(40, 15)
        Me.lblResDynamicDArrayOriginZmin.TabIndex = 37213
        Me.lblResDynamicDArrayOriginZmin.Text = "           "
        '
        'btnResDynamicDArrayConvLen
        '
        Me.btnResDynamicDArrayConvLen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnResDynamicDArrayConvLen.Location = New System.Drawing.Point(125, 45)
        Me.btnResDynamicDArrayConvLen.Name = "btnResDynamicDArrayConvLen"
        Me.btnResDynamicDArrayConvLen.Size = New System.Drawing.Size(142, 30)
        Me.btnResDynamicDArrayConvLen.TabIndex = 8
        Me.btnResDynamicDArrayConvLen.Text = "Unit Converter : Length"
        Me.btnResDynamicDArrayConvLen.UseVisualStyleBackColor = True
        '
        'lblResDynamicDArrayOriginZmaxU
        '
        Me.lblResDynamicDArrayOriginZmaxU.AutoSize = True
        Me.lblResDynamicDArrayOriginZmaxU.Location = New System.Drawing.Point(104, 160)
        Me.lblResDynamicDArrayOriginZmaxU.Name = "lblResDynamicDArrayOriginZmaxU"
        Me.lblResDynamicDArrayOriginZmaxU.Size = New System.Drawing.Size(18, 15)
        Me.lblResDynamicDArrayOriginZmaxU.TabIndex = 30213
        Me.lblResDynamicDArrayOriginZmaxU.Text = "m"
        '
        'lblResDynamicDArrayOriginZminU
        '
        Me.lblResDynamicDArrayOriginZminU.AutoSize = True
        Me.lblResDynamicDArrayOriginZminU.Location = New System.Drawing.Point(104, 71)
        Me.lblResDynamicDArrayOriginZminU.Name = "lblResDynamicDArrayOriginZminU"
        Me.lblResDynamicDArrayOriginZminU.Size = New System.Drawing.Size(18, 15)
        Me.lblResDynamicDArrayOriginZminU.TabIndex = 2923
        Me.lblResDynamicDArrayOriginZminU.Text = "m"
        '
        'lblResDynamicDArrayOriginYmaxU
        '
        Me.lblResDynamicDArrayOriginYmaxU.AutoSize = True
        Me.lblResDynamicDArrayOriginYmaxU.Location = New System.Drawing.Point(104, 134)
        Me.lblResDynamicDArrayOriginYmaxU.Name = "lblResDynamicDArrayOriginYmaxU"
        Me.lblResDynamicDArrayOriginYmaxU.Size = New System.Drawing.Size(18, 15)
        Me.lblResDynamicDArrayOriginYmaxU.TabIndex = 28213
        Me.lblResDynamicDArrayOriginYmaxU.Text = "m"
        '
        'lblResDynamicDArrayOriginYminU
        '
        Me.lblResDynamicDArrayOriginYminU.AutoSize = True
        Me.lblResDynamicDArrayOriginYminU.Location = New System.Drawing.Point(103, 45)
        Me.lblResDynamicDArrayOriginYminU.Name = "lblResDynamicDArrayOriginYminU"
        Me.lblResDynamicDArrayOriginYminU.Size = New System.Drawing.Size(18, 15)
        Me.lblResDynamicDArrayOriginYminU.TabIndex = 27213
        Me.lblResDynamicDArrayOriginYminU.Text = "m"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Image = CType(resources.GetObject("Label7.Image"), System.Drawing.Image)
        Me.Label7.Location = New System.Drawing.Point(6, 134)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 15)
        Me.Label7.TabIndex = 25213
        Me.Label7.Text = "         "
        '
        'lblResDynamicDArrayOriginYmin
        '
        Me.lblResDynamicDArrayOriginYmin.AutoSize = True
        Me.lblResDynamicDArrayOriginYmin.Image = CType(resources.GetObject("lblResDynamicDArrayOriginYmin.Image"), System.Drawing.Image)
        Me.lblResDynamicDArrayOriginYmin.Location = New System.Drawing.Point(6, 45)
        Me.lblResDynamicDArrayOriginYmin.Name = "lblResDynamicDArrayOriginYmin"
        Me.lblResDynamicDArrayOriginYmin.Size = New System.Drawing.Size(31, 15)
        Me.lblResDynamicDArrayOriginYmin.TabIndex = 22213
        Me.lblResDynamicDArrayOriginYmin.Text = "        "
        '
        'txtResDynamicDArrayOriginYmax
        '
        Me.txtResDynamicDArrayOriginYmax.Location = New System.Drawing.Point(43, 131)
        Me.txtResDynamicDArrayOriginYmax.Name = "txtResDynamicDArrayOriginYmax"
        Me.txtResDynamicDArrayOriginYmax.Size = New System.Drawing.Size(55, 23)
        Me.txtResDynamicDArrayOriginYmax.TabIndex = 11
        '
        'txtResDynamicDArrayOriginZmax
        '
        Me.txtResDynamicDArrayOriginZmax.Location = New System.Drawing.Point(43, 157)
        Me.txtResDynamicDArrayOriginZmax.Name = "txtResDynamicDArrayOriginZmax"
        Me.txtResDynamicDArrayOriginZmax.Size = New System.Drawing.Size(55, 23)
        Me.txtResDynamicDArrayOriginZmax.TabIndex = 12
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 92)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(210, 30)
        Me.Label12.TabIndex = 18213
        Me.Label12.Text = "Global Coordinates of the End Point of" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Response Data Array"
        '
        'txtResDynamicDArrayOriginYmin
        '
        Me.txtResDynamicDArrayOriginYmin.Location = New System.Drawing.Point(43, 42)
        Me.txtResDynamicDArrayOriginYmin.Name = "txtResDynamicDArrayOriginYmin"
        Me.txtResDynamicDArrayOriginYmin.Size = New System.Drawing.Size(55, 23)
        Me.txtResDynamicDArrayOriginYmin.TabIndex = 9
        '
        'txtResDynamicDArrayOriginZmin
        '
        Me.txtResDynamicDArrayOriginZmin.Location = New System.Drawing.Point(43, 68)
        Me.txtResDynamicDArrayOriginZmin.Name = "txtResDynamicDArrayOriginZmin"
        Me.txtResDynamicDArrayOriginZmin.Size = New System.Drawing.Size(55, 23)
        Me.txtResDynamicDArrayOriginZmin.TabIndex = 10
        '
        'lblResDynamicDArrayOrigin
        '
        Me.lblResDynamicDArrayOrigin.AutoSize = True
        Me.lblResDynamicDArrayOrigin.Location = New System.Drawing.Point(3, 16)
        Me.lblResDynamicDArrayOrigin.Name = "lblResDynamicDArrayOrigin"
        Me.lblResDynamicDArrayOrigin.Size = New System.Drawing.Size(224, 15)
        Me.lblResDynamicDArrayOrigin.TabIndex = 3213
        Me.lblResDynamicDArrayOrigin.Text = "Global Coordinates of the Local Origin O'"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 19)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(277, 255)
        Me.ShapeContainer1.TabIndex = 39
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 2
        Me.LineShape1.X2 = 240
        Me.LineShape1.Y1 = 167
        Me.LineShape1.Y2 = 167
        '
        'rtxtResDynamicDANote
        '
        Me.rtxtResDynamicDANote.BackColor = System.Drawing.Color.WhiteSmoke
        Me.rtxtResDynamicDANote.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtResDynamicDANote.Location = New System.Drawing.Point(2, 327)
        Me.rtxtResDynamicDANote.Name = "rtxtResDynamicDANote"
        Me.rtxtResDynamicDANote.ReadOnly = True
        Me.rtxtResDynamicDANote.Size = New System.Drawing.Size(386, 172)
        Me.rtxtResDynamicDANote.TabIndex = 8
        Me.rtxtResDynamicDANote.TabStop = False
        Me.rtxtResDynamicDANote.Text = resources.GetString("rtxtResDynamicDANote.Text")
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lsbArrayList)
        Me.Panel1.Controls.Add(Me.btnResDArrayAdd)
        Me.Panel1.Controls.Add(Me.btnResDArrayDelete)
        Me.Panel1.Location = New System.Drawing.Point(6, 15)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(79, 293)
        Me.Panel1.TabIndex = 2
        '
        'lsbArrayList
        '
        Me.lsbArrayList.FormattingEnabled = True
        Me.lsbArrayList.ItemHeight = 15
        Me.lsbArrayList.Location = New System.Drawing.Point(3, 6)
        Me.lsbArrayList.Name = "lsbArrayList"
        Me.lsbArrayList.Size = New System.Drawing.Size(66, 124)
        Me.lsbArrayList.TabIndex = 3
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
        Me.btnResDArrayAdd.TabIndex = 4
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
        Me.btnResDArrayDelete.TabIndex = 5
        Me.btnResDArrayDelete.Text = "   Delete"
        Me.btnResDArrayDelete.UseVisualStyleBackColor = True
        '
        'lblResDynamicDANote
        '
        Me.lblResDynamicDANote.AutoSize = True
        Me.lblResDynamicDANote.Location = New System.Drawing.Point(6, 311)
        Me.lblResDynamicDANote.Name = "lblResDynamicDANote"
        Me.lblResDynamicDANote.Size = New System.Drawing.Size(39, 15)
        Me.lblResDynamicDANote.TabIndex = 9
        Me.lblResDynamicDANote.Text = "Note :"
        '
        'lblDRPVSPEED
        '
        Me.lblDRPVSPEED.AutoSize = True
        Me.lblDRPVSPEED.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDRPVSPEED.Location = New System.Drawing.Point(398, 9)
        Me.lblDRPVSPEED.Name = "lblDRPVSPEED"
        Me.lblDRPVSPEED.Size = New System.Drawing.Size(151, 17)
        Me.lblDRPVSPEED.TabIndex = 47213
        Me.lblDRPVSPEED.Text = "Vehicle Speed = 0 km/h"
        '
        'pbResDynamicDAPic
        '
        Me.pbResDynamicDAPic.Image = My.Resources.Resources.ResDYDP
        Me.pbResDynamicDAPic.Location = New System.Drawing.Point(394, 29)
        Me.pbResDynamicDAPic.Name = "pbResDynamicDAPic"
        Me.pbResDynamicDAPic.Size = New System.Drawing.Size(410, 365)
        Me.pbResDynamicDAPic.TabIndex = 3
        Me.pbResDynamicDAPic.TabStop = False
        '
        'cmsAdd
        '
        Me.cmsAdd.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsmAddRow, Me.cmsmAddRows})
        Me.cmsAdd.Name = "cmsAdd"
        Me.cmsAdd.Size = New System.Drawing.Size(103, 48)
        Me.cmsAdd.Text = "Add"
        '
        'cmsmAddRow
        '
        Me.cmsmAddRow.Name = "cmsmAddRow"
        Me.cmsmAddRow.Size = New System.Drawing.Size(102, 22)
        Me.cmsmAddRow.Text = "Row"
        '
        'cmsmAddRows
        '
        Me.cmsmAddRows.Name = "cmsmAddRows"
        Me.cmsmAddRows.Size = New System.Drawing.Size(102, 22)
        Me.cmsmAddRows.Text = "Rows"
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(809, 624)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 30)
        Me.btnOK.TabIndex = 16
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCANCEL
        '
        Me.btnCANCEL.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCEL.Image = CType(resources.GetObject("btnCANCEL.Image"), System.Drawing.Image)
        Me.btnCANCEL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCANCEL.Location = New System.Drawing.Point(714, 624)
        Me.btnCANCEL.Name = "btnCANCEL"
        Me.btnCANCEL.Size = New System.Drawing.Size(75, 30)
        Me.btnCANCEL.TabIndex = 15
        Me.btnCANCEL.Text = "   Cancel"
        Me.btnCANCEL.UseCompatibleTextRendering = True
        Me.btnCANCEL.UseVisualStyleBackColor = True
        '
        'frm13ResPointsDynamic
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(899, 659)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCANCEL)
        Me.Controls.Add(Me.tcResponseDynamic)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm13ResPointsDynamic"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Response Points - Dynamic"
        Me.tcResponseDynamic.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgResDynamicIPThickNote, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.dgResDynamicIndi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbResDynamicIPPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.gbResDynamicDArray.ResumeLayout(False)
        Me.gbResDynamicDArray.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgResDynamicDAThickNote, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.gbResDynamicDArrayLoc.ResumeLayout(False)
        Me.gbResDynamicDArrayLoc.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.pbResDynamicDAPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsAdd.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
