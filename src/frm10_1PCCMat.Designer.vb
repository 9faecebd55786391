<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm10_1PCCMat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm10_1PCCMat))
        Me.gbUMatStrength = New System.Windows.Forms.GroupBox()
        Me.lblPCCMatUWu = New System.Windows.Forms.Label()
        Me.txtPCCMatUW = New System.Windows.Forms.TextBox()
        Me.lblPCCMatUW = New System.Windows.Forms.Label()
        Me.lblPCCMatEU = New System.Windows.Forms.Label()
        Me.lblPCCMatE = New System.Windows.Forms.Label()
        Me.txtPCCMatE = New System.Windows.Forms.TextBox()
        Me.txtPCCMatPoiss = New System.Windows.Forms.TextBox()
        Me.lblPCCMatPoiss = New System.Windows.Forms.Label()
        Me.lblPCCMatLThickU = New System.Windows.Forms.Label()
        Me.txtPCCMatLThick = New System.Windows.Forms.TextBox()
        Me.lblPCCMatLThick = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblPCCMatLayer = New System.Windows.Forms.Label()
        Me.gbUMatStrength.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbUMatStrength
        '
        Me.gbUMatStrength.Controls.Add(Me.lblPCCMatUWu)
        Me.gbUMatStrength.Controls.Add(Me.txtPCCMatUW)
        Me.gbUMatStrength.Controls.Add(Me.lblPCCMatUW)
        Me.gbUMatStrength.Controls.Add(Me.lblPCCMatEU)
        Me.gbUMatStrength.Controls.Add(Me.lblPCCMatE)
        Me.gbUMatStrength.Controls.Add(Me.txtPCCMatE)
        Me.gbUMatStrength.Controls.Add(Me.txtPCCMatPoiss)
        Me.gbUMatStrength.Controls.Add(Me.lblPCCMatPoiss)
        Me.gbUMatStrength.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbUMatStrength.Location = New System.Drawing.Point(6, 32)
        Me.gbUMatStrength.Name = "gbUMatStrength"
        Me.gbUMatStrength.Size = New System.Drawing.Size(261, 104)
        Me.gbUMatStrength.TabIndex = 2
        Me.gbUMatStrength.TabStop = False
        '
        'lblPCCMatUWu
        '
        Me.lblPCCMatUWu.AutoSize = True
        Me.lblPCCMatUWu.Location = New System.Drawing.Point(222, 78)
        Me.lblPCCMatUWu.Name = "lblPCCMatUWu"
        Me.lblPCCMatUWu.Size = New System.Drawing.Size(15, 13)
        Me.lblPCCMatUWu.TabIndex = 38
        Me.lblPCCMatUWu.Text = "m"
        '
        'txtPCCMatUW
        '
        Me.txtPCCMatUW.Location = New System.Drawing.Point(148, 75)
        Me.txtPCCMatUW.Name = "txtPCCMatUW"
        Me.txtPCCMatUW.Size = New System.Drawing.Size(68, 20)
        Me.txtPCCMatUW.TabIndex = 5
        '
        'lblPCCMatUW
        '
        Me.lblPCCMatUW.AutoSize = True
        Me.lblPCCMatUW.Location = New System.Drawing.Point(8, 78)
        Me.lblPCCMatUW.Name = "lblPCCMatUW"
        Me.lblPCCMatUW.Size = New System.Drawing.Size(63, 13)
        Me.lblPCCMatUW.TabIndex = 36
        Me.lblPCCMatUW.Text = "Unit Weight"
        '
        'lblPCCMatEU
        '
        Me.lblPCCMatEU.AutoSize = True
        Me.lblPCCMatEU.Location = New System.Drawing.Point(222, 16)
        Me.lblPCCMatEU.Name = "lblPCCMatEU"
        Me.lblPCCMatEU.Size = New System.Drawing.Size(15, 13)
        Me.lblPCCMatEU.TabIndex = 35
        Me.lblPCCMatEU.Text = "m"
        '
        'lblPCCMatE
        '
        Me.lblPCCMatE.AutoSize = True
        Me.lblPCCMatE.Location = New System.Drawing.Point(8, 16)
        Me.lblPCCMatE.Name = "lblPCCMatE"
        Me.lblPCCMatE.Size = New System.Drawing.Size(98, 13)
        Me.lblPCCMatE.TabIndex = 29
        Me.lblPCCMatE.Text = "Young's Modulus,E"
        '
        'txtPCCMatE
        '
        Me.txtPCCMatE.Location = New System.Drawing.Point(148, 13)
        Me.txtPCCMatE.Name = "txtPCCMatE"
        Me.txtPCCMatE.Size = New System.Drawing.Size(68, 20)
        Me.txtPCCMatE.TabIndex = 3
        '
        'txtPCCMatPoiss
        '
        Me.txtPCCMatPoiss.Location = New System.Drawing.Point(148, 45)
        Me.txtPCCMatPoiss.Name = "txtPCCMatPoiss"
        Me.txtPCCMatPoiss.Size = New System.Drawing.Size(68, 20)
        Me.txtPCCMatPoiss.TabIndex = 4
        '
        'lblPCCMatPoiss
        '
        Me.lblPCCMatPoiss.AutoSize = True
        Me.lblPCCMatPoiss.Location = New System.Drawing.Point(8, 48)
        Me.lblPCCMatPoiss.Name = "lblPCCMatPoiss"
        Me.lblPCCMatPoiss.Size = New System.Drawing.Size(81, 13)
        Me.lblPCCMatPoiss.TabIndex = 27
        Me.lblPCCMatPoiss.Text = "Poission's Ratio"
        '
        'lblPCCMatLThickU
        '
        Me.lblPCCMatLThickU.AutoSize = True
        Me.lblPCCMatLThickU.Location = New System.Drawing.Point(229, 9)
        Me.lblPCCMatLThickU.Name = "lblPCCMatLThickU"
        Me.lblPCCMatLThickU.Size = New System.Drawing.Size(15, 13)
        Me.lblPCCMatLThickU.TabIndex = 34
        Me.lblPCCMatLThickU.Text = "m"
        '
        'txtPCCMatLThick
        '
        Me.txtPCCMatLThick.Location = New System.Drawing.Point(164, 6)
        Me.txtPCCMatLThick.Name = "txtPCCMatLThick"
        Me.txtPCCMatLThick.Size = New System.Drawing.Size(58, 20)
        Me.txtPCCMatLThick.TabIndex = 1
        '
        'lblPCCMatLThick
        '
        Me.lblPCCMatLThick.AutoSize = True
        Me.lblPCCMatLThick.Location = New System.Drawing.Point(99, 9)
        Me.lblPCCMatLThick.Name = "lblPCCMatLThick"
        Me.lblPCCMatLThick.Size = New System.Drawing.Size(56, 13)
        Me.lblPCCMatLThick.TabIndex = 32
        Me.lblPCCMatLThick.Text = "Thickness"
        '
        'btnOK
        '
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(192, 142)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 30)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(108, 142)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 30)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "   Cancel"
        Me.btnCancel.UseCompatibleTextRendering = True
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblPCCMatLayer
        '
        Me.lblPCCMatLayer.AutoSize = True
        Me.lblPCCMatLayer.Location = New System.Drawing.Point(12, 9)
        Me.lblPCCMatLayer.Name = "lblPCCMatLayer"
        Me.lblPCCMatLayer.Size = New System.Drawing.Size(75, 13)
        Me.lblPCCMatLayer.TabIndex = 26
        Me.lblPCCMatLayer.Text = "Layer 2 - Base"
        '
        'frm10_1PCCMat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(271, 175)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbUMatStrength)
        Me.Controls.Add(Me.lblPCCMatLThickU)
        Me.Controls.Add(Me.txtPCCMatLThick)
        Me.Controls.Add(Me.lblPCCMatLThick)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblPCCMatLayer)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm10_1PCCMat"
        Me.ShowInTaskbar = False
        Me.Text = "Pavement Layer Proeperties - Layer 2"
        Me.gbUMatStrength.ResumeLayout(False)
        Me.gbUMatStrength.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbUMatStrength As System.Windows.Forms.GroupBox
    Friend WithEvents txtPCCMatE As System.Windows.Forms.TextBox
    Friend WithEvents lblPCCMatLThickU As System.Windows.Forms.Label
    Friend WithEvents txtPCCMatLThick As System.Windows.Forms.TextBox
    Friend WithEvents lblPCCMatLThick As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtPCCMatPoiss As System.Windows.Forms.TextBox
    Friend WithEvents lblPCCMatPoiss As System.Windows.Forms.Label
    Friend WithEvents lblPCCMatLayer As System.Windows.Forms.Label
    Friend WithEvents lblPCCMatE As System.Windows.Forms.Label
    Friend WithEvents lblPCCMatEU As System.Windows.Forms.Label
    Friend WithEvents txtPCCMatUW As System.Windows.Forms.TextBox
    Friend WithEvents lblPCCMatUW As System.Windows.Forms.Label
    Friend WithEvents lblPCCMatUWu As System.Windows.Forms.Label
End Class
