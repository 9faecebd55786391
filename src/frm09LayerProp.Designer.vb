<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm09LayerProp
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
        Me.dgPavement = New System.Windows.Forms.DataGridView()
        Me.dgchLayerNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgchLayerType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.dgchLayerModel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgchLayerThick = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btPAVADD = New System.Windows.Forms.Button()
        Me.btPAVDELETE = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cbtOK = New System.Windows.Forms.Button()
        Me.cbtCANCEL = New System.Windows.Forms.Button()
        CType(Me.dgPavement, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgPavement
        '
        Me.dgPavement.AllowUserToAddRows = False
        Me.dgPavement.AllowUserToDeleteRows = False
        Me.dgPavement.AllowUserToResizeRows = False
        Me.dgPavement.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPavement.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgchLayerNo, Me.dgchLayerType, Me.dgchLayerModel, Me.dgchLayerThick})
        Me.dgPavement.Location = New System.Drawing.Point(12, 12)
        Me.dgPavement.MultiSelect = False
        Me.dgPavement.Name = "dgPavement"
        Me.dgPavement.RowHeadersVisible = False
        Me.dgPavement.Size = New System.Drawing.Size(520, 262)
        Me.dgPavement.TabIndex = 0
        '
        'dgchLayerNo
        '
        Me.dgchLayerNo.HeaderText = "Layer No"
        Me.dgchLayerNo.Name = "dgchLayerNo"
        Me.dgchLayerNo.ReadOnly = True
        Me.dgchLayerNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgchLayerNo.Width = 70
        '
        'dgchLayerType
        '
        Me.dgchLayerType.HeaderText = "Layer Type"
        Me.dgchLayerType.Items.AddRange(New Object() {"Asphalt", "Base", "Subbase", "Subgrade", "PCC"})
        Me.dgchLayerType.Name = "dgchLayerType"
        Me.dgchLayerType.Width = 120
        '
        'dgchLayerModel
        '
        Me.dgchLayerModel.HeaderText = "Material Model"
        Me.dgchLayerModel.Name = "dgchLayerModel"
        Me.dgchLayerModel.ReadOnly = True
        Me.dgchLayerModel.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgchLayerModel.Width = 200
        '
        'dgchLayerThick
        '
        Me.dgchLayerThick.HeaderText = "Thickness"
        Me.dgchLayerThick.Name = "dgchLayerThick"
        Me.dgchLayerThick.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dgchLayerThick.Width = 110
        '
        'btPAVADD
        '
        Me.btPAVADD.Location = New System.Drawing.Point(12, 284)
        Me.btPAVADD.Name = "btPAVADD"
        Me.btPAVADD.Size = New System.Drawing.Size(75, 30)
        Me.btPAVADD.TabIndex = 1
        Me.btPAVADD.Text = "Add"
        Me.btPAVADD.UseVisualStyleBackColor = True
        '
        'btPAVDELETE
        '
        Me.btPAVDELETE.Location = New System.Drawing.Point(97, 284)
        Me.btPAVDELETE.Name = "btPAVDELETE"
        Me.btPAVDELETE.Size = New System.Drawing.Size(75, 30)
        Me.btPAVDELETE.TabIndex = 2
        Me.btPAVDELETE.Text = "Delete"
        Me.btPAVDELETE.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(182, 284)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(158, 30)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Unit Converter : Length"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cbtOK
        '
        Me.cbtOK.Enabled = False
        Me.cbtOK.Location = New System.Drawing.Point(457, 326)
        Me.cbtOK.Name = "cbtOK"
        Me.cbtOK.Size = New System.Drawing.Size(75, 30)
        Me.cbtOK.TabIndex = 5
        Me.cbtOK.Text = "OK"
        Me.cbtOK.UseVisualStyleBackColor = True
        '
        'cbtCANCEL
        '
        Me.cbtCANCEL.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cbtCANCEL.Location = New System.Drawing.Point(372, 326)
        Me.cbtCANCEL.Name = "cbtCANCEL"
        Me.cbtCANCEL.Size = New System.Drawing.Size(75, 30)
        Me.cbtCANCEL.TabIndex = 4
        Me.cbtCANCEL.Text = "Cancel"
        Me.cbtCANCEL.UseVisualStyleBackColor = True
        '
        'frm09LayerProp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 366)
        Me.ControlBox = False
        Me.Controls.Add(Me.cbtCANCEL)
        Me.Controls.Add(Me.cbtOK)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btPAVDELETE)
        Me.Controls.Add(Me.btPAVADD)
        Me.Controls.Add(Me.dgPavement)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm09LayerProp"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pavement Structure"
        CType(Me.dgPavement, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgchLayerNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgchLayerType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents dgchLayerModel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgchLayerThick As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btPAVADD As System.Windows.Forms.Button
    Friend WithEvents btPAVDELETE As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cbtCANCEL As System.Windows.Forms.Button
End Class
