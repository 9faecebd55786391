<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm06UserLoadCase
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm06UserLoadCase))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gbMeshDeatils = New System.Windows.Forms.GroupBox()
        Me.lblEleSizeDYUnit = New System.Windows.Forms.Label()
        Me.lblEleSizeDXUnit = New System.Windows.Forms.Label()
        Me.txtEleSizeDY = New System.Windows.Forms.TextBox()
        Me.txtEleSizeDX = New System.Windows.Forms.TextBox()
        Me.lblEleSizeDY = New System.Windows.Forms.Label()
        Me.lblEleSizeDX = New System.Windows.Forms.Label()
        Me.gbUserContactPressDist = New System.Windows.Forms.GroupBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.dgUserContactPressDist = New MultiEditDataGridViewApplication.MultiEditDataGridView()
        Me.dgcPointNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcXCoord = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcYCoord = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSZZ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSXZ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSYZ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.txtUserLoadFile = New System.Windows.Forms.TextBox()
        Me.rbUserLoadDirect = New System.Windows.Forms.RadioButton()
        Me.rbUserLoadBrowse = New System.Windows.Forms.RadioButton()
        Me.btnUConvPress = New System.Windows.Forms.Button()
        Me.btnUConvLength = New System.Windows.Forms.Button()
        Me.btnPrevious = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.pbUserLoad = New System.Windows.Forms.PictureBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.fdlg = New System.Windows.Forms.OpenFileDialog()
        Me.gbMeshDeatils.SuspendLayout()
        Me.gbUserContactPressDist.SuspendLayout()
        CType(Me.dgUserContactPressDist, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbUserLoad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbMeshDeatils
        '
        Me.gbMeshDeatils.Controls.Add(Me.lblEleSizeDYUnit)
        Me.gbMeshDeatils.Controls.Add(Me.lblEleSizeDXUnit)
        Me.gbMeshDeatils.Controls.Add(Me.txtEleSizeDY)
        Me.gbMeshDeatils.Controls.Add(Me.txtEleSizeDX)
        Me.gbMeshDeatils.Controls.Add(Me.lblEleSizeDY)
        Me.gbMeshDeatils.Controls.Add(Me.lblEleSizeDX)
        Me.gbMeshDeatils.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbMeshDeatils.Location = New System.Drawing.Point(2, 12)
        Me.gbMeshDeatils.Name = "gbMeshDeatils"
        Me.gbMeshDeatils.Size = New System.Drawing.Size(321, 109)
        Me.gbMeshDeatils.TabIndex = 1
        Me.gbMeshDeatils.TabStop = False
        Me.gbMeshDeatils.Text = "Mesh Details for Loaded Area"
        '
        'lblEleSizeDYUnit
        '
        Me.lblEleSizeDYUnit.AutoSize = True
        Me.lblEleSizeDYUnit.Location = New System.Drawing.Point(263, 67)
        Me.lblEleSizeDYUnit.Name = "lblEleSizeDYUnit"
        Me.lblEleSizeDYUnit.Size = New System.Drawing.Size(41, 15)
        Me.lblEleSizeDYUnit.TabIndex = 13
        Me.lblEleSizeDYUnit.Text = "Label7"
        '
        'lblEleSizeDXUnit
        '
        Me.lblEleSizeDXUnit.AutoSize = True
        Me.lblEleSizeDXUnit.Location = New System.Drawing.Point(263, 24)
        Me.lblEleSizeDXUnit.Name = "lblEleSizeDXUnit"
        Me.lblEleSizeDXUnit.Size = New System.Drawing.Size(41, 15)
        Me.lblEleSizeDXUnit.TabIndex = 12
        Me.lblEleSizeDXUnit.Text = "Label4"
        '
        'txtEleSizeDY
        '
        Me.txtEleSizeDY.Location = New System.Drawing.Point(188, 64)
        Me.txtEleSizeDY.Name = "txtEleSizeDY"
        Me.txtEleSizeDY.Size = New System.Drawing.Size(69, 23)
        Me.txtEleSizeDY.TabIndex = 3
        '
        'txtEleSizeDX
        '
        Me.txtEleSizeDX.Location = New System.Drawing.Point(188, 24)
        Me.txtEleSizeDX.Name = "txtEleSizeDX"
        Me.txtEleSizeDX.Size = New System.Drawing.Size(69, 23)
        Me.txtEleSizeDX.TabIndex = 2
        '
        'lblEleSizeDY
        '
        Me.lblEleSizeDY.AutoSize = True
        Me.lblEleSizeDY.Location = New System.Drawing.Point(6, 70)
        Me.lblEleSizeDY.Name = "lblEleSizeDY"
        Me.lblEleSizeDY.Size = New System.Drawing.Size(173, 15)
        Me.lblEleSizeDY.TabIndex = 523232
        Me.lblEleSizeDY.Text = "Element Size in Y Direction (DY)"
        '
        'lblEleSizeDX
        '
        Me.lblEleSizeDX.AutoSize = True
        Me.lblEleSizeDX.Location = New System.Drawing.Point(6, 27)
        Me.lblEleSizeDX.Name = "lblEleSizeDX"
        Me.lblEleSizeDX.Size = New System.Drawing.Size(173, 15)
        Me.lblEleSizeDX.TabIndex = 423232
        Me.lblEleSizeDX.Text = "Element Size in X Direction (DX)"
        '
        'gbUserContactPressDist
        '
        Me.gbUserContactPressDist.Controls.Add(Me.btnHelp)
        Me.gbUserContactPressDist.Controls.Add(Me.dgUserContactPressDist)
        Me.gbUserContactPressDist.Controls.Add(Me.btnBrowse)
        Me.gbUserContactPressDist.Controls.Add(Me.txtUserLoadFile)
        Me.gbUserContactPressDist.Controls.Add(Me.rbUserLoadDirect)
        Me.gbUserContactPressDist.Controls.Add(Me.rbUserLoadBrowse)
        Me.gbUserContactPressDist.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbUserContactPressDist.Location = New System.Drawing.Point(2, 223)
        Me.gbUserContactPressDist.Name = "gbUserContactPressDist"
        Me.gbUserContactPressDist.Size = New System.Drawing.Size(675, 279)
        Me.gbUserContactPressDist.TabIndex = 6
        Me.gbUserContactPressDist.TabStop = False
        Me.gbUserContactPressDist.Text = "Contact Pressure "
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.White
        Me.btnHelp.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.Image = CType(resources.GetObject("btnHelp.Image"), System.Drawing.Image)
        Me.btnHelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHelp.Location = New System.Drawing.Point(588, 23)
        Me.btnHelp.Margin = New System.Windows.Forms.Padding(0)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 30)
        Me.btnHelp.TabIndex = 10
        Me.btnHelp.Text = "    Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'dgUserContactPressDist
        '
        Me.dgUserContactPressDist.AllowDrop = True
        Me.dgUserContactPressDist.AllowUserToAddRows = False
        Me.dgUserContactPressDist.AllowUserToDeleteRows = False
        Me.dgUserContactPressDist.AllowUserToResizeColumns = False
        Me.dgUserContactPressDist.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgUserContactPressDist.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgUserContactPressDist.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgUserContactPressDist.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgUserContactPressDist.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPointNo, Me.dgcXCoord, Me.dgcYCoord, Me.dgcSZZ, Me.dgcSXZ, Me.dgcSYZ})
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgUserContactPressDist.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgUserContactPressDist.Location = New System.Drawing.Point(20, 98)
        Me.dgUserContactPressDist.Name = "dgUserContactPressDist"
        Me.dgUserContactPressDist.RowHeadersVisible = False
        Me.dgUserContactPressDist.Size = New System.Drawing.Size(618, 170)
        Me.dgUserContactPressDist.TabIndex = 12
        '
        'dgcPointNo
        '
        Me.dgcPointNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcPointNo.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgcPointNo.HeaderText = "Point No"
        Me.dgcPointNo.Name = "dgcPointNo"
        Me.dgcPointNo.ReadOnly = True
        Me.dgcPointNo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcPointNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcPointNo.Width = 60
        '
        'dgcXCoord
        '
        Me.dgcXCoord.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcXCoord.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgcXCoord.HeaderText = "X - Coord"
        Me.dgcXCoord.Name = "dgcXCoord"
        Me.dgcXCoord.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcXCoord.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcXCoord.Width = 90
        '
        'dgcYCoord
        '
        Me.dgcYCoord.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcYCoord.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcYCoord.HeaderText = "Y - Coord"
        Me.dgcYCoord.Name = "dgcYCoord"
        Me.dgcYCoord.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcYCoord.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcYCoord.Width = 90
        '
        'dgcSZZ
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcSZZ.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcSZZ.HeaderText = "Normal Vertical Stress in Z Dir"
        Me.dgcSZZ.Name = "dgcSZZ"
        Me.dgcSZZ.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcSZZ.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcSZZ.Width = 125
        '
        'dgcSXZ
        '
        Me.dgcSXZ.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcSXZ.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcSXZ.HeaderText = "Shear Stress in XZ Dir"
        Me.dgcSXZ.Name = "dgcSXZ"
        Me.dgcSXZ.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcSXZ.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcSXZ.Width = 125
        '
        'dgcSYZ
        '
        Me.dgcSYZ.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgcSYZ.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgcSYZ.HeaderText = "Shear Stress in YZ Dir"
        Me.dgcSYZ.Name = "dgcSYZ"
        Me.dgcSYZ.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgcSYZ.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgcSYZ.Width = 125
        '
        'btnBrowse
        '
        Me.btnBrowse.Image = CType(resources.GetObject("btnBrowse.Image"), System.Drawing.Image)
        Me.btnBrowse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBrowse.Location = New System.Drawing.Point(510, 23)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 30)
        Me.btnBrowse.TabIndex = 9
        Me.btnBrowse.Text = "       Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'txtUserLoadFile
        '
        Me.txtUserLoadFile.Location = New System.Drawing.Point(200, 29)
        Me.txtUserLoadFile.Name = "txtUserLoadFile"
        Me.txtUserLoadFile.Size = New System.Drawing.Size(304, 23)
        Me.txtUserLoadFile.TabIndex = 8
        '
        'rbUserLoadDirect
        '
        Me.rbUserLoadDirect.AutoSize = True
        Me.rbUserLoadDirect.Location = New System.Drawing.Point(9, 68)
        Me.rbUserLoadDirect.Name = "rbUserLoadDirect"
        Me.rbUserLoadDirect.Size = New System.Drawing.Size(311, 19)
        Me.rbUserLoadDirect.TabIndex = 11
        Me.rbUserLoadDirect.TabStop = True
        Me.rbUserLoadDirect.Text = "Loading - Direct Input (Specify only Non -Zero Values)"
        Me.rbUserLoadDirect.UseVisualStyleBackColor = True
        '
        'rbUserLoadBrowse
        '
        Me.rbUserLoadBrowse.AutoSize = True
        Me.rbUserLoadBrowse.Location = New System.Drawing.Point(9, 30)
        Me.rbUserLoadBrowse.Name = "rbUserLoadBrowse"
        Me.rbUserLoadBrowse.Size = New System.Drawing.Size(185, 19)
        Me.rbUserLoadBrowse.TabIndex = 7
        Me.rbUserLoadBrowse.TabStop = True
        Me.rbUserLoadBrowse.Text = "Loading - Import from text file"
        Me.rbUserLoadBrowse.UseVisualStyleBackColor = True
        '
        'btnUConvPress
        '
        Me.btnUConvPress.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnUConvPress.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUConvPress.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUConvPress.Location = New System.Drawing.Point(152, 127)
        Me.btnUConvPress.Name = "btnUConvPress"
        Me.btnUConvPress.Size = New System.Drawing.Size(150, 42)
        Me.btnUConvPress.TabIndex = 5
        Me.btnUConvPress.Text = "Unit Converter : Pressure"
        Me.btnUConvPress.UseVisualStyleBackColor = True
        '
        'btnUConvLength
        '
        Me.btnUConvLength.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnUConvLength.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUConvLength.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUConvLength.Location = New System.Drawing.Point(2, 127)
        Me.btnUConvLength.Name = "btnUConvLength"
        Me.btnUConvLength.Size = New System.Drawing.Size(141, 42)
        Me.btnUConvLength.TabIndex = 4
        Me.btnUConvLength.Text = "Unit Converter : Length"
        Me.btnUConvLength.UseVisualStyleBackColor = True
        '
        'btnPrevious
        '
        Me.btnPrevious.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrevious.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevious.Image = CType(resources.GetObject("btnPrevious.Image"), System.Drawing.Image)
        Me.btnPrevious.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrevious.Location = New System.Drawing.Point(431, 508)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(75, 30)
        Me.btnPrevious.TabIndex = 16
        Me.btnPrevious.Text = "     Previous"
        Me.btnPrevious.UseVisualStyleBackColor = False
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.SystemColors.Control
        Me.btnNext.Enabled = False
        Me.btnNext.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Image = CType(resources.GetObject("btnNext.Image"), System.Drawing.Image)
        Me.btnNext.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNext.Location = New System.Drawing.Point(521, 508)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 30)
        Me.btnNext.TabIndex = 17
        Me.btnNext.Text = "Next"
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.SystemColors.Control
        Me.btnAdd.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Image = CType(resources.GetObject("btnAdd.Image"), System.Drawing.Image)
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.Location = New System.Drawing.Point(6, 508)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 30)
        Me.btnAdd.TabIndex = 13
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseCompatibleTextRendering = True
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.SystemColors.Control
        Me.btnDelete.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(89, 508)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 30)
        Me.btnDelete.TabIndex = 14
        Me.btnDelete.Text = " Delete"
        Me.btnDelete.UseCompatibleTextRendering = True
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'pbUserLoad
        '
        Me.pbUserLoad.Image = CType(resources.GetObject("pbUserLoad.Image"), System.Drawing.Image)
        Me.pbUserLoad.Location = New System.Drawing.Point(329, 12)
        Me.pbUserLoad.Name = "pbUserLoad"
        Me.pbUserLoad.Size = New System.Drawing.Size(340, 210)
        Me.pbUserLoad.TabIndex = 10
        Me.pbUserLoad.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(602, 508)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 30)
        Me.btnOK.TabIndex = 18
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(344, 508)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 30)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.Text = "   Cancel"
        Me.btnCancel.UseCompatibleTextRendering = True
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'fdlg
        '
        Me.fdlg.DefaultExt = "txt"
        Me.fdlg.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
        Me.fdlg.FilterIndex = 2
        Me.fdlg.InitialDirectory = "C:"
        Me.fdlg.RestoreDirectory = True
        Me.fdlg.ValidateNames = False
        '
        'frm06UserLoadCase
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(686, 541)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnUConvLength)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnUConvPress)
        Me.Controls.Add(Me.pbUserLoad)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.gbUserContactPressDist)
        Me.Controls.Add(Me.gbMeshDeatils)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm06UserLoadCase"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Option F : User-Input Tire Configuration and Contact Pressure Distribution"
        Me.gbMeshDeatils.ResumeLayout(False)
        Me.gbMeshDeatils.PerformLayout()
        Me.gbUserContactPressDist.ResumeLayout(False)
        Me.gbUserContactPressDist.PerformLayout()
        CType(Me.dgUserContactPressDist, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbUserLoad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbMeshDeatils As System.Windows.Forms.GroupBox
    Friend WithEvents lblEleSizeDY As System.Windows.Forms.Label
    Friend WithEvents lblEleSizeDX As System.Windows.Forms.Label
    Friend WithEvents gbUserContactPressDist As System.Windows.Forms.GroupBox
    Friend WithEvents txtEleSizeDY As System.Windows.Forms.TextBox
    Friend WithEvents txtEleSizeDX As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pbUserLoad As System.Windows.Forms.PictureBox
    Friend WithEvents lblEleSizeDYUnit As System.Windows.Forms.Label
    Friend WithEvents lblEleSizeDXUnit As System.Windows.Forms.Label
    Friend WithEvents btnUConvPress As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnUConvLength As System.Windows.Forms.Button
    Friend WithEvents rbUserLoadBrowse As System.Windows.Forms.RadioButton
    Friend WithEvents rbUserLoadDirect As System.Windows.Forms.RadioButton
    Friend WithEvents txtUserLoadFile As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents dgUserContactPressDist As MultiEditDataGridViewApplication.MultiEditDataGridView
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents fdlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dgcPointNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcXCoord As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcYCoord As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSZZ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSXZ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSYZ As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
