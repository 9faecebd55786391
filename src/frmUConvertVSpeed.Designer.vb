<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUConvertVSpeed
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUConvertVSpeed))
        Me.dgUNITSPEED = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgtcUNITkN = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgtcUNITtons = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgtcUNITlbf = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btOK = New System.Windows.Forms.Button
        CType(Me.dgUNITSPEED, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgUNITSPEED
        '
        Me.dgUNITSPEED.AllowUserToAddRows = False
        Me.dgUNITSPEED.AllowUserToDeleteRows = False
        Me.dgUNITSPEED.AllowUserToResizeRows = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgUNITSPEED.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgUNITSPEED.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgUNITSPEED.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgUNITSPEED.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.dgtcUNITkN, Me.dgtcUNITtons, Me.dgtcUNITlbf})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgUNITSPEED.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgUNITSPEED.Location = New System.Drawing.Point(6, 9)
        Me.dgUNITSPEED.Name = "dgUNITSPEED"
        Me.dgUNITSPEED.ReadOnly = True
        Me.dgUNITSPEED.RowHeadersVisible = False
        Me.dgUNITSPEED.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgUNITSPEED.RowTemplate.ReadOnly = True
        Me.dgUNITSPEED.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgUNITSPEED.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgUNITSPEED.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgUNITSPEED.Size = New System.Drawing.Size(405, 92)
        Me.dgUNITSPEED.StandardTab = True
        Me.dgUNITSPEED.TabIndex = 1
        '
        'Column1
        '
        Me.Column1.HeaderText = "Unit"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dgtcUNITkN
        '
        Me.dgtcUNITkN.HeaderText = "km/h"
        Me.dgtcUNITkN.Name = "dgtcUNITkN"
        Me.dgtcUNITkN.ReadOnly = True
        Me.dgtcUNITkN.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgtcUNITkN.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dgtcUNITtons
        '
        Me.dgtcUNITtons.HeaderText = "mph"
        Me.dgtcUNITtons.Name = "dgtcUNITtons"
        Me.dgtcUNITtons.ReadOnly = True
        Me.dgtcUNITtons.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgtcUNITtons.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dgtcUNITlbf
        '
        Me.dgtcUNITlbf.HeaderText = "m/s"
        Me.dgtcUNITlbf.Name = "dgtcUNITlbf"
        Me.dgtcUNITlbf.ReadOnly = True
        Me.dgtcUNITlbf.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgtcUNITlbf.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'btOK
        '
        Me.btOK.BackColor = System.Drawing.Color.White
        Me.btOK.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btOK.Image = CType(resources.GetObject("btOK.Image"), System.Drawing.Image)
        Me.btOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btOK.Location = New System.Drawing.Point(335, 106)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(75, 30)
        Me.btOK.TabIndex = 2
        Me.btOK.Text = "OK"
        Me.btOK.UseVisualStyleBackColor = False
        '
        'frmUConvertVSpeed
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(415, 136)
        Me.ControlBox = False
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.dgUNITSPEED)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmUConvertVSpeed"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Unit Converter - Speed"
        CType(Me.dgUNITSPEED, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgUNITSPEED As System.Windows.Forms.DataGridView
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgtcUNITkN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgtcUNITtons As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgtcUNITlbf As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
