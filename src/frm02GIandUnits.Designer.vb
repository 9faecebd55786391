<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm02GIandUnits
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
        Me.gbUnits = New System.Windows.Forms.GroupBox
        Me.rbUS = New System.Windows.Forms.RadioButton
        Me.rbSI = New System.Windows.Forms.RadioButton
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.gbUnits.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbUnits
        '
        Me.gbUnits.Controls.Add(Me.rbUS)
        Me.gbUnits.Controls.Add(Me.rbSI)
        Me.gbUnits.Location = New System.Drawing.Point(12, 12)
        Me.gbUnits.Name = "gbUnits"
        Me.gbUnits.Size = New System.Drawing.Size(220, 80)
        Me.gbUnits.TabIndex = 0
        Me.gbUnits.TabStop = False
        Me.gbUnits.Text = "System of Units"
        '
        'rbUS
        '
        Me.rbUS.AutoSize = True
        Me.rbUS.Checked = True
        Me.rbUS.Location = New System.Drawing.Point(15, 22)
        Me.rbUS.Name = "rbUS"
        Me.rbUS.Size = New System.Drawing.Size(130, 19)
        Me.rbUS.TabIndex = 1
        Me.rbUS.TabStop = True
        Me.rbUS.Text = "US Customary Units"
        Me.rbUS.UseVisualStyleBackColor = True
        '
        'rbSI
        '
        Me.rbSI.AutoSize = True
        Me.rbSI.Location = New System.Drawing.Point(15, 48)
        Me.rbSI.Name = "rbSI"
        Me.rbSI.Size = New System.Drawing.Size(70, 19)
        Me.rbSI.TabIndex = 2
        Me.rbSI.Text = "SI Units"
        Me.rbSI.UseVisualStyleBackColor = True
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
        'frm02GIandUnits
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(244, 146)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbUnits)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm02GIandUnits"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Units"
        Me.gbUnits.ResumeLayout(False)
        Me.gbUnits.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbUnits As System.Windows.Forms.GroupBox
    Friend WithEvents rbUS As System.Windows.Forms.RadioButton
    Friend WithEvents rbSI As System.Windows.Forms.RadioButton
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
