<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm07_2Userdataload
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm07_2Userdataload))
        Me.gbNote = New System.Windows.Forms.GroupBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.rtxtNote = New System.Windows.Forms.RichTextBox
        Me.gbAxleSpacing = New System.Windows.Forms.GroupBox
        Me.lblS1Units = New System.Windows.Forms.Label
        Me.lblL2Units = New System.Windows.Forms.Label
        Me.lblL1Units = New System.Windows.Forms.Label
        Me.txtS1 = New System.Windows.Forms.TextBox
        Me.lblS1 = New System.Windows.Forms.Label
        Me.txtL2 = New System.Windows.Forms.TextBox
        Me.lblL2 = New System.Windows.Forms.Label
        Me.txtL1 = New System.Windows.Forms.TextBox
        Me.lblL1 = New System.Windows.Forms.Label
        Me.pbAxleConfig = New System.Windows.Forms.PictureBox
        Me.txtAXLENAME = New System.Windows.Forms.TextBox
        Me.lblUserID = New System.Windows.Forms.Label
        Me.gbPreNote = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSelTireLoad = New System.Windows.Forms.TextBox
        Me.lblSpeed = New System.Windows.Forms.Label
        Me.lblCfric = New System.Windows.Forms.Label
        Me.txtSelFric = New System.Windows.Forms.TextBox
        Me.txtSelSpeed = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtSelTirePressure = New System.Windows.Forms.TextBox
        Me.txtSelTireConfig = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtSelTireType = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnPrevious = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.gbNote.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAxleSpacing.SuspendLayout()
        CType(Me.pbAxleConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPreNote.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbNote
        '
        Me.gbNote.Controls.Add(Me.PictureBox4)
        Me.gbNote.Controls.Add(Me.PictureBox3)
        Me.gbNote.Controls.Add(Me.PictureBox2)
        Me.gbNote.Controls.Add(Me.rtxtNote)
        Me.gbNote.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbNote.Location = New System.Drawing.Point(12, 348)
        Me.gbNote.Name = "gbNote"
        Me.gbNote.Size = New System.Drawing.Size(484, 93)
        Me.gbNote.TabIndex = 2132
        Me.gbNote.TabStop = False
        Me.gbNote.Text = "Note :"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(355, 50)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(12, 12)
        Me.PictureBox4.TabIndex = 15
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(390, 66)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(12, 12)
        Me.PictureBox3.TabIndex = 14
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(343, 65)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(12, 12)
        Me.PictureBox2.TabIndex = 13
        Me.PictureBox2.TabStop = False
        '
        'rtxtNote
        '
        Me.rtxtNote.BackColor = System.Drawing.SystemColors.Control
        Me.rtxtNote.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtNote.Location = New System.Drawing.Point(5, 19)
        Me.rtxtNote.Name = "rtxtNote"
        Me.rtxtNote.ReadOnly = True
        Me.rtxtNote.Size = New System.Drawing.Size(453, 68)
        Me.rtxtNote.TabIndex = 11
        Me.rtxtNote.TabStop = False
        Me.rtxtNote.Text = resources.GetString("rtxtNote.Text")
        '
        'gbAxleSpacing
        '
        Me.gbAxleSpacing.Controls.Add(Me.lblS1Units)
        Me.gbAxleSpacing.Controls.Add(Me.lblL2Units)
        Me.gbAxleSpacing.Controls.Add(Me.lblL1Units)
        Me.gbAxleSpacing.Controls.Add(Me.txtS1)
        Me.gbAxleSpacing.Controls.Add(Me.lblS1)
        Me.gbAxleSpacing.Controls.Add(Me.txtL2)
        Me.gbAxleSpacing.Controls.Add(Me.lblL2)
        Me.gbAxleSpacing.Controls.Add(Me.txtL1)
        Me.gbAxleSpacing.Controls.Add(Me.lblL1)
        Me.gbAxleSpacing.Controls.Add(Me.pbAxleConfig)
        Me.gbAxleSpacing.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbAxleSpacing.Location = New System.Drawing.Point(12, 189)
        Me.gbAxleSpacing.Name = "gbAxleSpacing"
        Me.gbAxleSpacing.Size = New System.Drawing.Size(484, 153)
        Me.gbAxleSpacing.TabIndex = 1
        Me.gbAxleSpacing.TabStop = False
        Me.gbAxleSpacing.Text = "Axle Spacing"
        '
        'lblS1Units
        '
        Me.lblS1Units.AutoSize = True
        Me.lblS1Units.Location = New System.Drawing.Point(94, 98)
        Me.lblS1Units.Name = "lblS1Units"
        Me.lblS1Units.Size = New System.Drawing.Size(18, 15)
        Me.lblS1Units.TabIndex = 1211
        Me.lblS1Units.Text = "m"
        '
        'lblL2Units
        '
        Me.lblL2Units.AutoSize = True
        Me.lblL2Units.Location = New System.Drawing.Point(94, 65)
        Me.lblL2Units.Name = "lblL2Units"
        Me.lblL2Units.Size = New System.Drawing.Size(18, 15)
        Me.lblL2Units.TabIndex = 1111
        Me.lblL2Units.Text = "m"
        '
        'lblL1Units
        '
        Me.lblL1Units.AutoSize = True
        Me.lblL1Units.Location = New System.Drawing.Point(94, 33)
        Me.lblL1Units.Name = "lblL1Units"
        Me.lblL1Units.Size = New System.Drawing.Size(18, 15)
        Me.lblL1Units.TabIndex = 1011
        Me.lblL1Units.Text = "m"
        '
        'txtS1
        '
        Me.txtS1.Location = New System.Drawing.Point(32, 95)
        Me.txtS1.Name = "txtS1"
        Me.txtS1.Size = New System.Drawing.Size(56, 23)
        Me.txtS1.TabIndex = 4
        '
        'lblS1
        '
        Me.lblS1.AutoSize = True
        Me.lblS1.Location = New System.Drawing.Point(6, 98)
        Me.lblS1.Name = "lblS1"
        Me.lblS1.Size = New System.Drawing.Size(19, 15)
        Me.lblS1.TabIndex = 8121
        Me.lblS1.Text = "S1"
        '
        'txtL2
        '
        Me.txtL2.Location = New System.Drawing.Point(31, 62)
        Me.txtL2.Name = "txtL2"
        Me.txtL2.Size = New System.Drawing.Size(57, 23)
        Me.txtL2.TabIndex = 3
        '
        'lblL2
        '
        Me.lblL2.AutoSize = True
        Me.lblL2.Location = New System.Drawing.Point(6, 65)
        Me.lblL2.Name = "lblL2"
        Me.lblL2.Size = New System.Drawing.Size(19, 15)
        Me.lblL2.TabIndex = 6111
        Me.lblL2.Text = "L2"
        '
        'txtL1
        '
        Me.txtL1.Location = New System.Drawing.Point(31, 30)
        Me.txtL1.Name = "txtL1"
        Me.txtL1.Size = New System.Drawing.Size(57, 23)
        Me.txtL1.TabIndex = 2
        '
        'lblL1
        '
        Me.lblL1.AutoSize = True
        Me.lblL1.Location = New System.Drawing.Point(6, 33)
        Me.lblL1.Name = "lblL1"
        Me.lblL1.Size = New System.Drawing.Size(19, 15)
        Me.lblL1.TabIndex = 4111
        Me.lblL1.Text = "L1"
        '
        'pbAxleConfig
        '
        Me.pbAxleConfig.Image = CType(resources.GetObject("pbAxleConfig.Image"), System.Drawing.Image)
        Me.pbAxleConfig.Location = New System.Drawing.Point(124, 30)
        Me.pbAxleConfig.Name = "pbAxleConfig"
        Me.pbAxleConfig.Size = New System.Drawing.Size(205, 92)
        Me.pbAxleConfig.TabIndex = 3
        Me.pbAxleConfig.TabStop = False
        '
        'txtAXLENAME
        '
        Me.txtAXLENAME.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAXLENAME.Location = New System.Drawing.Point(145, 3)
        Me.txtAXLENAME.Name = "txtAXLENAME"
        Me.txtAXLENAME.Size = New System.Drawing.Size(167, 23)
        Me.txtAXLENAME.TabIndex = 0
        '
        'lblUserID
        '
        Me.lblUserID.AutoSize = True
        Me.lblUserID.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID.Location = New System.Drawing.Point(11, 6)
        Me.lblUserID.Name = "lblUserID"
        Me.lblUserID.Size = New System.Drawing.Size(128, 15)
        Me.lblUserID.TabIndex = 13
        Me.lblUserID.Text = "Reference Title for Axle"
        '
        'gbPreNote
        '
        Me.gbPreNote.Controls.Add(Me.Label3)
        Me.gbPreNote.Controls.Add(Me.txtSelTireLoad)
        Me.gbPreNote.Controls.Add(Me.lblSpeed)
        Me.gbPreNote.Controls.Add(Me.lblCfric)
        Me.gbPreNote.Controls.Add(Me.txtSelFric)
        Me.gbPreNote.Controls.Add(Me.txtSelSpeed)
        Me.gbPreNote.Controls.Add(Me.Label10)
        Me.gbPreNote.Controls.Add(Me.txtSelTirePressure)
        Me.gbPreNote.Controls.Add(Me.txtSelTireConfig)
        Me.gbPreNote.Controls.Add(Me.Label8)
        Me.gbPreNote.Controls.Add(Me.txtSelTireType)
        Me.gbPreNote.Controls.Add(Me.Label6)
        Me.gbPreNote.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbPreNote.Location = New System.Drawing.Point(8, 32)
        Me.gbPreNote.Name = "gbPreNote"
        Me.gbPreNote.Size = New System.Drawing.Size(488, 151)
        Me.gbPreNote.TabIndex = 28233
        Me.gbPreNote.TabStop = False
        Me.gbPreNote.Text = "Selected Tire Type and Tire Pressure"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 15)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "Tire Load"
        '
        'txtSelTireLoad
        '
        Me.txtSelTireLoad.Location = New System.Drawing.Point(19, 120)
        Me.txtSelTireLoad.Name = "txtSelTireLoad"
        Me.txtSelTireLoad.ReadOnly = True
        Me.txtSelTireLoad.Size = New System.Drawing.Size(100, 23)
        Me.txtSelTireLoad.TabIndex = 36
        Me.txtSelTireLoad.TabStop = False
        '
        'lblSpeed
        '
        Me.lblSpeed.AutoSize = True
        Me.lblSpeed.Location = New System.Drawing.Point(295, 56)
        Me.lblSpeed.Name = "lblSpeed"
        Me.lblSpeed.Size = New System.Drawing.Size(39, 15)
        Me.lblSpeed.TabIndex = 34
        Me.lblSpeed.Text = "Speed"
        '
        'lblCfric
        '
        Me.lblCfric.AutoSize = True
        Me.lblCfric.Location = New System.Drawing.Point(295, 104)
        Me.lblCfric.Name = "lblCfric"
        Me.lblCfric.Size = New System.Drawing.Size(108, 15)
        Me.lblCfric.TabIndex = 32
        Me.lblCfric.Text = "Friction Coefficient"
        '
        'txtSelFric
        '
        Me.txtSelFric.Location = New System.Drawing.Point(298, 120)
        Me.txtSelFric.Name = "txtSelFric"
        Me.txtSelFric.ReadOnly = True
        Me.txtSelFric.Size = New System.Drawing.Size(157, 23)
        Me.txtSelFric.TabIndex = 33
        Me.txtSelFric.TabStop = False
        '
        'txtSelSpeed
        '
        Me.txtSelSpeed.Location = New System.Drawing.Point(298, 72)
        Me.txtSelSpeed.Name = "txtSelSpeed"
        Me.txtSelSpeed.ReadOnly = True
        Me.txtSelSpeed.Size = New System.Drawing.Size(157, 23)
        Me.txtSelSpeed.TabIndex = 31
        Me.txtSelSpeed.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 56)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 15)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "Tire Pressure"
        '
        'txtSelTirePressure
        '
        Me.txtSelTirePressure.Location = New System.Drawing.Point(19, 72)
        Me.txtSelTirePressure.Name = "txtSelTirePressure"
        Me.txtSelTirePressure.ReadOnly = True
        Me.txtSelTirePressure.Size = New System.Drawing.Size(100, 23)
        Me.txtSelTirePressure.TabIndex = 30
        Me.txtSelTirePressure.TabStop = False
        '
        'txtSelTireConfig
        '
        Me.txtSelTireConfig.Location = New System.Drawing.Point(298, 32)
        Me.txtSelTireConfig.Name = "txtSelTireConfig"
        Me.txtSelTireConfig.ReadOnly = True
        Me.txtSelTireConfig.Size = New System.Drawing.Size(157, 23)
        Me.txtSelTireConfig.TabIndex = 28
        Me.txtSelTireConfig.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(295, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 15)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Measuring Device"
        '
        'txtSelTireType
        '
        Me.txtSelTireType.Location = New System.Drawing.Point(17, 30)
        Me.txtSelTireType.Name = "txtSelTireType"
        Me.txtSelTireType.ReadOnly = True
        Me.txtSelTireType.Size = New System.Drawing.Size(255, 23)
        Me.txtSelTireType.TabIndex = 26
        Me.txtSelTireType.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 15)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Tire Type"
        '
        'btnPrevious
        '
        Me.btnPrevious.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrevious.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevious.Image = CType(resources.GetObject("btnPrevious.Image"), System.Drawing.Image)
        Me.btnPrevious.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrevious.Location = New System.Drawing.Point(241, 447)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(76, 30)
        Me.btnPrevious.TabIndex = 6
        Me.btnPrevious.Text = "     Previous"
        Me.btnPrevious.UseVisualStyleBackColor = False
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.SystemColors.Control
        Me.btnNext.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Image = CType(resources.GetObject("btnNext.Image"), System.Drawing.Image)
        Me.btnNext.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNext.Location = New System.Drawing.Point(331, 447)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 30)
        Me.btnNext.TabIndex = 7
        Me.btnNext.Text = "Next"
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(151, 447)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 30)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "      Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(421, 447)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 30)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'frm07_2Userdataload
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(502, 483)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.gbPreNote)
        Me.Controls.Add(Me.gbNote)
        Me.Controls.Add(Me.gbAxleSpacing)
        Me.Controls.Add(Me.txtAXLENAME)
        Me.Controls.Add(Me.lblUserID)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm07_2Userdataload"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Option C : User-Selected Tire Configuration and Contact Pressure Distribution f" & _
            "rom Database"
        Me.gbNote.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAxleSpacing.ResumeLayout(False)
        Me.gbAxleSpacing.PerformLayout()
        CType(Me.pbAxleConfig, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPreNote.ResumeLayout(False)
        Me.gbPreNote.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbNote As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents rtxtNote As System.Windows.Forms.RichTextBox
    Friend WithEvents gbAxleSpacing As System.Windows.Forms.GroupBox
    Friend WithEvents lblS1Units As System.Windows.Forms.Label
    Friend WithEvents lblL2Units As System.Windows.Forms.Label
    Friend WithEvents lblL1Units As System.Windows.Forms.Label
    Friend WithEvents txtS1 As System.Windows.Forms.TextBox
    Friend WithEvents lblS1 As System.Windows.Forms.Label
    Friend WithEvents txtL2 As System.Windows.Forms.TextBox
    Friend WithEvents lblL2 As System.Windows.Forms.Label
    Friend WithEvents txtL1 As System.Windows.Forms.TextBox
    Friend WithEvents lblL1 As System.Windows.Forms.Label
    Friend WithEvents pbAxleConfig As System.Windows.Forms.PictureBox
    Friend WithEvents txtAXLENAME As System.Windows.Forms.TextBox
    Friend WithEvents lblUserID As System.Windows.Forms.Label
    Friend WithEvents gbPreNote As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSelTireLoad As System.Windows.Forms.TextBox
    Friend WithEvents lblSpeed As System.Windows.Forms.Label
    Friend WithEvents lblCfric As System.Windows.Forms.Label
    Friend WithEvents txtSelFric As System.Windows.Forms.TextBox
    Friend WithEvents txtSelSpeed As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtSelTirePressure As System.Windows.Forms.TextBox
    Friend WithEvents txtSelTireConfig As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSelTireType As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button

End Class
