<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserLoadHelp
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.pbUserLoadtxt = New System.Windows.Forms.PictureBox
        Me.pbUserLoadtxt1 = New System.Windows.Forms.PictureBox
        CType(Me.pbUserLoadtxt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbUserLoadtxt1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(300, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "One point a line: N, M, Szz, Sxz, Syz (comma or tab separated)"
        '
        'pbUserLoadtxt
        '
        Me.pbUserLoadtxt.Image = Global.ThreeDMoveAnalysis.My.Resources.Resources.userLoadtxt
        Me.pbUserLoadtxt.Location = New System.Drawing.Point(12, 32)
        Me.pbUserLoadtxt.Name = "pbUserLoadtxt"
        Me.pbUserLoadtxt.Size = New System.Drawing.Size(300, 200)
        Me.pbUserLoadtxt.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbUserLoadtxt.TabIndex = 1
        Me.pbUserLoadtxt.TabStop = False
        '
        'pbUserLoadtxt1
        '
        Me.pbUserLoadtxt1.Image = Global.ThreeDMoveAnalysis.My.Resources.Resources.userLoadtxt1
        Me.pbUserLoadtxt1.Location = New System.Drawing.Point(322, 32)
        Me.pbUserLoadtxt1.Name = "pbUserLoadtxt1"
        Me.pbUserLoadtxt1.Size = New System.Drawing.Size(300, 200)
        Me.pbUserLoadtxt1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbUserLoadtxt1.TabIndex = 2
        Me.pbUserLoadtxt1.TabStop = False
        '
        'UserLoadHelp
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(634, 244)
        Me.Controls.Add(Me.pbUserLoadtxt1)
        Me.Controls.Add(Me.pbUserLoadtxt)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UserLoadHelp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "User Load Text File"
        CType(Me.pbUserLoadtxt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbUserLoadtxt1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pbUserLoadtxt As System.Windows.Forms.PictureBox
    Friend WithEvents pbUserLoadtxt1 As System.Windows.Forms.PictureBox
End Class
