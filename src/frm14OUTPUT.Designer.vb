<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm14OUTPUT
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
        Me.gbOutput = New System.Windows.Forms.GroupBox
        Me.chkPStress = New System.Windows.Forms.CheckBox
        Me.chkPStrain = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.gbOutput.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbOutput
        '
        Me.gbOutput.Controls.Add(Me.chkPStress)
        Me.gbOutput.Controls.Add(Me.chkPStrain)
        Me.gbOutput.Location = New System.Drawing.Point(12, 12)
        Me.gbOutput.Name = "gbOutput"
        Me.gbOutput.Size = New System.Drawing.Size(220, 80)
        Me.gbOutput.TabIndex = 0
        Me.gbOutput.TabStop = False
        Me.gbOutput.Text = "Output Responses"
        '
        'chkPStress
        '
        Me.chkPStress.AutoSize = True
        Me.chkPStress.Location = New System.Drawing.Point(15, 22)
        Me.chkPStress.Name = "chkPStress"
        Me.chkPStress.Size = New System.Drawing.Size(120, 19)
        Me.chkPStress.TabIndex = 1
        Me.chkPStress.Text = "Principal Stresses"
        Me.chkPStress.UseVisualStyleBackColor = True
        '
        'chkPStrain
        '
        Me.chkPStrain.AutoSize = True
        Me.chkPStrain.Location = New System.Drawing.Point(15, 48)
        Me.chkPStrain.Name = "chkPStrain"
        Me.chkPStrain.Size = New System.Drawing.Size(115, 19)
        Me.chkPStrain.TabIndex = 2
        Me.chkPStrain.Text = "Principal Strains"
        Me.chkPStrain.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(76, 104)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 30)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(157, 104)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 30)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frm14OUTPUT
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(244, 146)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbOutput)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm14OUTPUT"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Output"
        Me.gbOutput.ResumeLayout(False)
        Me.gbOutput.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbOutput As System.Windows.Forms.GroupBox
    Friend WithEvents chkPStress As System.Windows.Forms.CheckBox
    Friend WithEvents chkPStrain As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
