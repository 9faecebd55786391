<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUConvertPressure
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUConvertPressure))
        Me.dgUNITPRSSURE = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgtcUNITkN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgtcUNITtons = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btOK = New System.Windows.Forms.Button()
        CType(Me.dgUNITPRSSURE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgUNITPRSSURE
        '
        Me.dgUNITPRSSURE.AllowUserToAddRows = False
        Me.dgUNITPRSSURE.AllowUserToDeleteRows = False
        Me.dgUNITPRSSURE.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgUNITPRSSURE.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgUNITPRSSURE.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgUNITPRSSURE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgUNITPRSSURE.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.dgtcUNITkN, Me.dgtcUNITtons})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgUNITPRSSURE.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgUNITPRSSURE.Location = New System.Drawing.Point(5, 9)
        Me.dgUNITPRSSURE.Name = "dgUNITPRSSURE"
        Me.dgUNITPRSSURE.ReadOnly = True
        Me.dgUNITPRSSURE.RowHeadersVisible = False
        Me.dgUNITPRSSURE.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgUNITPRSSURE.RowTemplate.ReadOnly = True
        Me.dgUNITPRSSURE.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgUNITPRSSURE.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgUNITPRSSURE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgUNITPRSSURE.Size = New System.Drawing.Size(304, 70)
        Me.dgUNITPRSSURE.StandardTab = True
        Me.dgUNITPRSSURE.TabIndex = 11
        '
        'Column1
        '
        Me.Column1.HeaderText = "Unit"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'dgtcUNITkN
        '
        Me.dgtcUNITkN.HeaderText = "kPa"
        Me.dgtcUNITkN.Name = "dgtcUNITkN"
        Me.dgtcUNITkN.ReadOnly = True
        '
        'dgtcUNITtons
        '
        Me.dgtcUNITtons.HeaderText = "psi"
        Me.dgtcUNITtons.Name = "dgtcUNITtons"
        Me.dgtcUNITtons.ReadOnly = True
        '
        'btOK
        '
        Me.btOK.BackColor = System.Drawing.Color.White
        Me.btOK.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btOK.Image = CType(resources.GetObject("btOK.Image"), System.Drawing.Image)
        Me.btOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btOK.Location = New System.Drawing.Point(233, 84)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(75, 30)
        Me.btOK.TabIndex = 12
        Me.btOK.Text = "OK"
        Me.btOK.UseVisualStyleBackColor = False
        '
        'frmUConvertPressure
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(312, 118)
        Me.ControlBox = False
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.dgUNITPRSSURE)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmUConvertPressure"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Unit Converter - Pressure"
        CType(Me.dgUNITPRSSURE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgUNITPRSSURE As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgtcUNITkN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgtcUNITtons As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btOK As System.Windows.Forms.Button

End Class
