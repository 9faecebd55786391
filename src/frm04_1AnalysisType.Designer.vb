<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm04_1AnalysisType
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
        Me.gbAnaType = New System.Windows.Forms.GroupBox
        Me.rbStatic = New System.Windows.Forms.RadioButton
        Me.rbDynamic = New System.Windows.Forms.RadioButton
        Me.lblVSpeed = New System.Windows.Forms.Label
        Me.txtVSpeed = New System.Windows.Forms.TextBox
        Me.lblSpeedUnit = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.gbAnaType.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbAnaType
        '
        Me.gbAnaType.Controls.Add(Me.rbStatic)
        Me.gbAnaType.Controls.Add(Me.rbDynamic)
        Me.gbAnaType.Location = New System.Drawing.Point(12, 12)
        Me.gbAnaType.Name = "gbAnaType"
        Me.gbAnaType.Size = New System.Drawing.Size(250, 80)
        Me.gbAnaType.TabIndex = 0
        Me.gbAnaType.TabStop = False
        Me.gbAnaType.Text = "Analysis Type"
        '
        'rbStatic
        '
        Me.rbStatic.AutoSize = True
        Me.rbStatic.Checked = True
        Me.rbStatic.Location = New System.Drawing.Point(15, 22)
        Me.rbStatic.Name = "rbStatic"
        Me.rbStatic.Size = New System.Drawing.Size(100, 19)
        Me.rbStatic.TabIndex = 1
        Me.rbStatic.TabStop = True
        Me.rbStatic.Text = "Static Analysis"
        Me.rbStatic.UseVisualStyleBackColor = True
        '
        'rbDynamic
        '
        Me.rbDynamic.AutoSize = True
        Me.rbDynamic.Location = New System.Drawing.Point(15, 48)
        Me.rbDynamic.Name = "rbDynamic"
        Me.rbDynamic.Size = New System.Drawing.Size(115, 19)
        Me.rbDynamic.TabIndex = 2
        Me.rbDynamic.Text = "Dynamic Analysis"
        Me.rbDynamic.UseVisualStyleBackColor = True
        '
        'lblVSpeed
        '
        Me.lblVSpeed.AutoSize = True
        Me.lblVSpeed.Location = New System.Drawing.Point(12, 107)
        Me.lblVSpeed.Name = "lblVSpeed"
        Me.lblVSpeed.Size = New System.Drawing.Size(90, 15)
        Me.lblVSpeed.TabIndex = 3
        Me.lblVSpeed.Text = "Vehicle Speed"
        '
        'txtVSpeed
        '
        Me.txtVSpeed.Enabled = False
        Me.txtVSpeed.Location = New System.Drawing.Point(110, 104)
        Me.txtVSpeed.Name = "txtVSpeed"
        Me.txtVSpeed.Size = New System.Drawing.Size(90, 23)
        Me.txtVSpeed.TabIndex = 4
        '
        'lblSpeedUnit
        '
        Me.lblSpeedUnit.AutoSize = True
        Me.lblSpeedUnit.Location = New System.Drawing.Point(206, 107)
        Me.lblSpeedUnit.Name = "lblSpeedUnit"
        Me.lblSpeedUnit.Size = New System.Drawing.Size(34, 15)
        Me.lblSpeedUnit.TabIndex = 5
        Me.lblSpeedUnit.Text = "mph"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(106, 142)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 30)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(187, 142)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 30)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frm04_1AnalysisType
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(274, 184)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbAnaType)
        Me.Controls.Add(Me.lblVSpeed)
        Me.Controls.Add(Me.txtVSpeed)
        Me.Controls.Add(Me.lblSpeedUnit)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm04_1AnalysisType"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Static / Dynamic Analysis"
        Me.gbAnaType.ResumeLayout(False)
        Me.gbAnaType.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbAnaType As System.Windows.Forms.GroupBox
    Friend WithEvents rbStatic As System.Windows.Forms.RadioButton
    Friend WithEvents rbDynamic As System.Windows.Forms.RadioButton
    Friend WithEvents lblVSpeed As System.Windows.Forms.Label
    Friend WithEvents txtVSpeed As System.Windows.Forms.TextBox
    Friend WithEvents lblSpeedUnit As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
