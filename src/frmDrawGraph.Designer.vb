<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDrawGraph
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
        Me.lblLayer = New System.Windows.Forms.Label
        Me.cbbLayer = New System.Windows.Forms.ComboBox
        Me.lblY = New System.Windows.Forms.Label
        Me.cbbY = New System.Windows.Forms.ComboBox
        Me.lblZ = New System.Windows.Forms.Label
        Me.cbbZ = New System.Windows.Forms.ComboBox
        Me.lblResponse = New System.Windows.Forms.Label
        Me.cbbResponse = New System.Windows.Forms.ComboBox
        Me.lblPointNo = New System.Windows.Forms.Label
        Me.btnDraw = New System.Windows.Forms.Button
        Me.btnFormat = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.pbGraph = New System.Windows.Forms.PictureBox
        CType(Me.pbGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblLayer
        '
        Me.lblLayer.AutoSize = True
        Me.lblLayer.Location = New System.Drawing.Point(12, 15)
        Me.lblLayer.Name = "lblLayer"
        Me.lblLayer.Size = New System.Drawing.Size(33, 13)
        Me.lblLayer.TabIndex = 0
        Me.lblLayer.Text = "Layer"
        '
        'cbbLayer
        '
        Me.cbbLayer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbLayer.Location = New System.Drawing.Point(60, 12)
        Me.cbbLayer.Name = "cbbLayer"
        Me.cbbLayer.Size = New System.Drawing.Size(160, 21)
        Me.cbbLayer.TabIndex = 1
        '
        'lblY
        '
        Me.lblY.AutoSize = True
        Me.lblY.Location = New System.Drawing.Point(235, 15)
        Me.lblY.Name = "lblY"
        Me.lblY.Size = New System.Drawing.Size(14, 13)
        Me.lblY.TabIndex = 2
        Me.lblY.Text = "Y"
        '
        'cbbY
        '
        Me.cbbY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbY.Location = New System.Drawing.Point(255, 12)
        Me.cbbY.Name = "cbbY"
        Me.cbbY.Size = New System.Drawing.Size(90, 21)
        Me.cbbY.TabIndex = 3
        '
        'lblZ
        '
        Me.lblZ.AutoSize = True
        Me.lblZ.Location = New System.Drawing.Point(360, 15)
        Me.lblZ.Name = "lblZ"
        Me.lblZ.Size = New System.Drawing.Size(14, 13)
        Me.lblZ.TabIndex = 4
        Me.lblZ.Text = "Z"
        '
        'cbbZ
        '
        Me.cbbZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbZ.Location = New System.Drawing.Point(380, 12)
        Me.cbbZ.Name = "cbbZ"
        Me.cbbZ.Size = New System.Drawing.Size(90, 21)
        Me.cbbZ.TabIndex = 5
        '
        'lblResponse
        '
        Me.lblResponse.AutoSize = True
        Me.lblResponse.Location = New System.Drawing.Point(12, 48)
        Me.lblResponse.Name = "lblResponse"
        Me.lblResponse.Size = New System.Drawing.Size(55, 13)
        Me.lblResponse.TabIndex = 6
        Me.lblResponse.Text = "Response"
        '
        'cbbResponse
        '
        Me.cbbResponse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbResponse.Items.AddRange(New Object() {"Normal Stress X-X", "Normal Stress Y-Y", "Normal Stress Z-Z", "Normal Strain X-X", "Normal Strain Y-Y", "Normal Strain Z-Z", "Shear Stress XY", "Shear Stress XZ", "Shear Stress YZ", "Shear Strain XY", "Shear Strain XZ", "Shear Strain YZ", "Displacement X", "Displacement Y", "Displacement Z"})
        Me.cbbResponse.Location = New System.Drawing.Point(80, 45)
        Me.cbbResponse.Name = "cbbResponse"
        Me.cbbResponse.Size = New System.Drawing.Size(160, 21)
        Me.cbbResponse.TabIndex = 7
        '
        'lblPointNo
        '
        Me.lblPointNo.AutoSize = True
        Me.lblPointNo.Location = New System.Drawing.Point(255, 48)
        Me.lblPointNo.Name = "lblPointNo"
        Me.lblPointNo.Size = New System.Drawing.Size(57, 13)
        Me.lblPointNo.TabIndex = 8
        Me.lblPointNo.Text = "Point No ="
        '
        'btnDraw
        '
        Me.btnDraw.Location = New System.Drawing.Point(490, 40)
        Me.btnDraw.Name = "btnDraw"
        Me.btnDraw.Size = New System.Drawing.Size(75, 30)
        Me.btnDraw.TabIndex = 9
        Me.btnDraw.Text = "Draw"
        Me.btnDraw.UseVisualStyleBackColor = True
        '
        'btnFormat
        '
        Me.btnFormat.Enabled = False
        Me.btnFormat.Location = New System.Drawing.Point(575, 40)
        Me.btnFormat.Name = "btnFormat"
        Me.btnFormat.Size = New System.Drawing.Size(90, 30)
        Me.btnFormat.TabIndex = 10
        Me.btnFormat.Text = "Format Chart"
        Me.btnFormat.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(675, 40)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 30)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'pbGraph
        '
        Me.pbGraph.BackColor = System.Drawing.Color.White
        Me.pbGraph.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbGraph.Location = New System.Drawing.Point(12, 80)
        Me.pbGraph.Name = "pbGraph"
        Me.pbGraph.Size = New System.Drawing.Size(738, 440)
        Me.pbGraph.TabIndex = 12
        Me.pbGraph.TabStop = False
        '
        'frmDrawGraph
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(762, 532)
        Me.Controls.Add(Me.lblLayer)
        Me.Controls.Add(Me.cbbLayer)
        Me.Controls.Add(Me.lblY)
        Me.Controls.Add(Me.cbbY)
        Me.Controls.Add(Me.lblZ)
        Me.Controls.Add(Me.cbbZ)
        Me.Controls.Add(Me.lblResponse)
        Me.Controls.Add(Me.cbbResponse)
        Me.Controls.Add(Me.lblPointNo)
        Me.Controls.Add(Me.btnDraw)
        Me.Controls.Add(Me.btnFormat)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.pbGraph)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmDrawGraph"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Graphical Results"
        CType(Me.pbGraph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblLayer As System.Windows.Forms.Label
    Friend WithEvents cbbLayer As System.Windows.Forms.ComboBox
    Friend WithEvents lblY As System.Windows.Forms.Label
    Friend WithEvents cbbY As System.Windows.Forms.ComboBox
    Friend WithEvents lblZ As System.Windows.Forms.Label
    Friend WithEvents cbbZ As System.Windows.Forms.ComboBox
    Friend WithEvents lblResponse As System.Windows.Forms.Label
    Friend WithEvents cbbResponse As System.Windows.Forms.ComboBox
    Friend WithEvents lblPointNo As System.Windows.Forms.Label
    Friend WithEvents btnDraw As System.Windows.Forms.Button
    Friend WithEvents btnFormat As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pbGraph As System.Windows.Forms.PictureBox
End Class
