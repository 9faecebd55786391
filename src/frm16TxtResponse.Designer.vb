<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm16TxtResponse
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm16TxtResponse))
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnAcc = New System.Windows.Forms.Button
        Me.btnVel = New System.Windows.Forms.Button
        Me.btnDisp = New System.Windows.Forms.Button
        Me.btnSStrain = New System.Windows.Forms.Button
        Me.btnNStrain = New System.Windows.Forms.Button
        Me.btnSStress = New System.Windows.Forms.Button
        Me.btnNStress = New System.Windows.Forms.Button
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(377, 156)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 30)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "      Close"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.btnAcc)
        Me.GroupBox2.Controls.Add(Me.btnVel)
        Me.GroupBox2.Controls.Add(Me.btnDisp)
        Me.GroupBox2.Controls.Add(Me.btnSStrain)
        Me.GroupBox2.Controls.Add(Me.btnNStrain)
        Me.GroupBox2.Controls.Add(Me.btnSStress)
        Me.GroupBox2.Controls.Add(Me.btnNStress)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(3, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(449, 138)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(166, 99)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(112, 29)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "Principal Strain"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(17, 99)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 29)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Principal Stresses"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnAcc
        '
        Me.btnAcc.Location = New System.Drawing.Point(318, 99)
        Me.btnAcc.Name = "btnAcc"
        Me.btnAcc.Size = New System.Drawing.Size(112, 29)
        Me.btnAcc.TabIndex = 6
        Me.btnAcc.Text = "Acceleration"
        Me.btnAcc.UseVisualStyleBackColor = True
        '
        'btnVel
        '
        Me.btnVel.Location = New System.Drawing.Point(318, 58)
        Me.btnVel.Name = "btnVel"
        Me.btnVel.Size = New System.Drawing.Size(112, 29)
        Me.btnVel.TabIndex = 5
        Me.btnVel.Text = "Velocity"
        Me.btnVel.UseVisualStyleBackColor = True
        '
        'btnDisp
        '
        Me.btnDisp.Location = New System.Drawing.Point(318, 19)
        Me.btnDisp.Name = "btnDisp"
        Me.btnDisp.Size = New System.Drawing.Size(112, 29)
        Me.btnDisp.TabIndex = 4
        Me.btnDisp.Text = "Displacement"
        Me.btnDisp.UseVisualStyleBackColor = True
        '
        'btnSStrain
        '
        Me.btnSStrain.Location = New System.Drawing.Point(166, 58)
        Me.btnSStrain.Name = "btnSStrain"
        Me.btnSStrain.Size = New System.Drawing.Size(112, 29)
        Me.btnSStrain.TabIndex = 3
        Me.btnSStrain.Text = "Shear Strain"
        Me.btnSStrain.UseVisualStyleBackColor = True
        '
        'btnNStrain
        '
        Me.btnNStrain.Location = New System.Drawing.Point(166, 19)
        Me.btnNStrain.Name = "btnNStrain"
        Me.btnNStrain.Size = New System.Drawing.Size(112, 29)
        Me.btnNStrain.TabIndex = 2
        Me.btnNStrain.Text = "Normal Strain"
        Me.btnNStrain.UseVisualStyleBackColor = True
        '
        'btnSStress
        '
        Me.btnSStress.Location = New System.Drawing.Point(17, 58)
        Me.btnSStress.Name = "btnSStress"
        Me.btnSStress.Size = New System.Drawing.Size(112, 29)
        Me.btnSStress.TabIndex = 1
        Me.btnSStress.Text = "Shear Stresses"
        Me.btnSStress.UseVisualStyleBackColor = True
        '
        'btnNStress
        '
        Me.btnNStress.Location = New System.Drawing.Point(17, 19)
        Me.btnNStress.Name = "btnNStress"
        Me.btnNStress.Size = New System.Drawing.Size(112, 29)
        Me.btnNStress.TabIndex = 0
        Me.btnNStress.Text = "Normal Stresses"
        Me.btnNStress.UseVisualStyleBackColor = True
        '
        'frm16TxtResponse
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(460, 191)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm16TxtResponse"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Dynamic Response - Text Mode"
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAcc As System.Windows.Forms.Button
    Friend WithEvents btnVel As System.Windows.Forms.Button
    Friend WithEvents btnDisp As System.Windows.Forms.Button
    Friend WithEvents btnSStrain As System.Windows.Forms.Button
    Friend WithEvents btnNStrain As System.Windows.Forms.Button
    Friend WithEvents btnSStress As System.Windows.Forms.Button
    Friend WithEvents btnNStress As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
