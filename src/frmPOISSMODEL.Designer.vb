<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPOISSMODEL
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPOISSMODEL))
        Me.lblVMAT1MODELPOISSEac = New System.Windows.Forms.Label
        Me.lblVMAT1MODELPOISS = New System.Windows.Forms.Label
        Me.pbVMAT1MODELPOISS = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        CType(Me.pbVMAT1MODELPOISS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblVMAT1MODELPOISSEac
        '
        Me.lblVMAT1MODELPOISSEac.AutoSize = True
        Me.lblVMAT1MODELPOISSEac.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVMAT1MODELPOISSEac.Location = New System.Drawing.Point(9, 103)
        Me.lblVMAT1MODELPOISSEac.Name = "lblVMAT1MODELPOISSEac"
        Me.lblVMAT1MODELPOISSEac.Size = New System.Drawing.Size(340, 15)
        Me.lblVMAT1MODELPOISSEac.TabIndex = 20
        Me.lblVMAT1MODELPOISSEac.Text = "Eac - Modulus of Asphalt Mixture at a specific temperature , psi"
        '
        'lblVMAT1MODELPOISS
        '
        Me.lblVMAT1MODELPOISS.AutoSize = True
        Me.lblVMAT1MODELPOISS.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVMAT1MODELPOISS.Location = New System.Drawing.Point(12, 9)
        Me.lblVMAT1MODELPOISS.Name = "lblVMAT1MODELPOISS"
        Me.lblVMAT1MODELPOISS.Size = New System.Drawing.Size(120, 15)
        Me.lblVMAT1MODELPOISS.TabIndex = 18
        Me.lblVMAT1MODELPOISS.Text = "Possion's ratio Model"
        '
        'pbVMAT1MODELPOISS
        '
        Me.pbVMAT1MODELPOISS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbVMAT1MODELPOISS.Image = CType(resources.GetObject("pbVMAT1MODELPOISS.Image"), System.Drawing.Image)
        Me.pbVMAT1MODELPOISS.Location = New System.Drawing.Point(12, 25)
        Me.pbVMAT1MODELPOISS.Name = "pbVMAT1MODELPOISS"
        Me.pbVMAT1MODELPOISS.Size = New System.Drawing.Size(143, 31)
        Me.pbVMAT1MODELPOISS.TabIndex = 17
        Me.pbVMAT1MODELPOISS.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 81)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "a , b - Constants"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(12, 62)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(285, 38)
        Me.RichTextBox1.TabIndex = 22
        Me.RichTextBox1.Text = "a and b are constants." & Global.Microsoft.VisualBasic.ChrW(10) & "Typical Values -:  a = -1.63  , b = 3.84E-6"
        '
        'frmPOISSMODEL
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(355, 121)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblVMAT1MODELPOISSEac)
        Me.Controls.Add(Me.lblVMAT1MODELPOISS)
        Me.Controls.Add(Me.pbVMAT1MODELPOISS)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPOISSMODEL"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Poission's ratio Model"
        CType(Me.pbVMAT1MODELPOISS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblVMAT1MODELPOISSEac As System.Windows.Forms.Label
    Friend WithEvents lblVMAT1MODELPOISS As System.Windows.Forms.Label
    Friend WithEvents pbVMAT1MODELPOISS As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
End Class
