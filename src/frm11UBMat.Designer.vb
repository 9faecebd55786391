<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm11UBMat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm11UBMat))
        Me.lblUMatLName = New System.Windows.Forms.Label
        Me.txtUMatPoiss = New System.Windows.Forms.TextBox
        Me.lblUMatPoiss = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblUMatEU = New System.Windows.Forms.Label
        Me.gbUMatType = New System.Windows.Forms.GroupBox
        Me.rtxtUMatNote = New System.Windows.Forms.RichTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbbUMatStandardMat = New System.Windows.Forms.ComboBox
        Me.lblUMatUWu = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtUMatUW = New System.Windows.Forms.TextBox
        Me.lblUMatLThick = New System.Windows.Forms.Label
        Me.txtUMatLThick = New System.Windows.Forms.TextBox
        Me.lblUMatLThickU = New System.Windows.Forms.Label
        Me.gbUMatStrength = New System.Windows.Forms.GroupBox
        Me.lblrel = New System.Windows.Forms.Label
        Me.PB1 = New System.Windows.Forms.PictureBox
        Me.txtUMatR = New System.Windows.Forms.TextBox
        Me.rbUMatE = New System.Windows.Forms.RadioButton
        Me.txtUMatCBR = New System.Windows.Forms.TextBox
        Me.txtUMatE = New System.Windows.Forms.TextBox
        Me.rbUMatR = New System.Windows.Forms.RadioButton
        Me.rbUMatCBR = New System.Windows.Forms.RadioButton
        Me.btnUMatECal = New System.Windows.Forms.Button
        Me.txtUMatDamp = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.gbUMatType.SuspendLayout()
        Me.gbUMatStrength.SuspendLayout()
        CType(Me.PB1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblUMatLName
        '
        Me.lblUMatLName.AutoSize = True
        Me.lblUMatLName.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUMatLName.Location = New System.Drawing.Point(8, 9)
        Me.lblUMatLName.Name = "lblUMatLName"
        Me.lblUMatLName.Size = New System.Drawing.Size(79, 15)
        Me.lblUMatLName.TabIndex = 3433
        Me.lblUMatLName.Text = "Layer 2 - Base"
        '
        'txtUMatPoiss
        '
        Me.txtUMatPoiss.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUMatPoiss.Location = New System.Drawing.Point(152, 303)
        Me.txtUMatPoiss.Name = "txtUMatPoiss"
        Me.txtUMatPoiss.Size = New System.Drawing.Size(68, 23)
        Me.txtUMatPoiss.TabIndex = 10
        '
        'lblUMatPoiss
        '
        Me.lblUMatPoiss.AutoSize = True
        Me.lblUMatPoiss.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUMatPoiss.Location = New System.Drawing.Point(15, 306)
        Me.lblUMatPoiss.Name = "lblUMatPoiss"
        Me.lblUMatPoiss.Size = New System.Drawing.Size(86, 15)
        Me.lblUMatPoiss.TabIndex = 1224
        Me.lblUMatPoiss.Text = "Poisson's Ratio"
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(227, 390)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 30)
        Me.btnOK.TabIndex = 14
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(143, 390)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 30)
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.Text = "   Cancel"
        Me.btnCancel.UseCompatibleTextRendering = True
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblUMatEU
        '
        Me.lblUMatEU.AutoSize = True
        Me.lblUMatEU.Location = New System.Drawing.Point(217, 37)
        Me.lblUMatEU.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lblUMatEU.Name = "lblUMatEU"
        Me.lblUMatEU.Size = New System.Drawing.Size(26, 15)
        Me.lblUMatEU.TabIndex = 20
        Me.lblUMatEU.Text = "kPa"
        '
        'gbUMatType
        '
        Me.gbUMatType.Controls.Add(Me.rtxtUMatNote)
        Me.gbUMatType.Controls.Add(Me.Label1)
        Me.gbUMatType.Controls.Add(Me.cbbUMatStandardMat)
        Me.gbUMatType.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbUMatType.Location = New System.Drawing.Point(7, 30)
        Me.gbUMatType.Name = "gbUMatType"
        Me.gbUMatType.Size = New System.Drawing.Size(295, 81)
        Me.gbUMatType.TabIndex = 1
        Me.gbUMatType.TabStop = False
        Me.gbUMatType.Text = "Material"
        '
        'rtxtUMatNote
        '
        Me.rtxtUMatNote.BackColor = System.Drawing.SystemColors.Control
        Me.rtxtUMatNote.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtUMatNote.Location = New System.Drawing.Point(6, 46)
        Me.rtxtUMatNote.Name = "rtxtUMatNote"
        Me.rtxtUMatNote.ReadOnly = True
        Me.rtxtUMatNote.Size = New System.Drawing.Size(277, 32)
        Me.rtxtUMatNote.TabIndex = 26234
        Me.rtxtUMatNote.TabStop = False
        Me.rtxtUMatNote.Text = "Range of Mr value is between 34000 - 34500." & Global.Microsoft.VisualBasic.ChrW(10) & " Typical " & _
            "Value of E is 32889."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(129, 15)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Standard Material Type"
        '
        'cbbUMatStandardMat
        '
        Me.cbbUMatStandardMat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbUMatStandardMat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbbUMatStandardMat.FormattingEnabled = True
        Me.cbbUMatStandardMat.Items.AddRange(New Object() {"A-1-a ", "A-1-b", "A-2-4", "A-2-5", "A-2-6", "A-2-7", "A-3", "A-4", "A-5", "A-6", "A-7-5", "A-7-6", "CH", "MH", "CL", "ML", "SW", "SP", "SW-SC", "SW-SM", "SP-SC", "SP-SM", "SC", "SM", "GW", "GP", "GW-GC", "GW-GM", "GP-GC", "GP-GM", "GC", "GM"})
        Me.cbbUMatStandardMat.Location = New System.Drawing.Point(145, 21)
        Me.cbbUMatStandardMat.Name = "cbbUMatStandardMat"
        Me.cbbUMatStandardMat.Size = New System.Drawing.Size(100, 23)
        Me.cbbUMatStandardMat.TabIndex = 2
        '
        'lblUMatUWu
        '
        Me.lblUMatUWu.AutoSize = True
        Me.lblUMatUWu.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUMatUWu.Location = New System.Drawing.Point(257, 361)
        Me.lblUMatUWu.Name = "lblUMatUWu"
        Me.lblUMatUWu.Size = New System.Drawing.Size(42, 15)
        Me.lblUMatUWu.TabIndex = 2323
        Me.lblUMatUWu.Text = "kn/m3"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 361)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 15)
        Me.Label2.TabIndex = 2823
        Me.Label2.Text = "Unit Weight"
        '
        'txtUMatUW
        '
        Me.txtUMatUW.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUMatUW.Location = New System.Drawing.Point(152, 358)
        Me.txtUMatUW.Name = "txtUMatUW"
        Me.txtUMatUW.Size = New System.Drawing.Size(100, 23)
        Me.txtUMatUW.TabIndex = 12
        '
        'lblUMatLThick
        '
        Me.lblUMatLThick.AutoSize = True
        Me.lblUMatLThick.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUMatLThick.Location = New System.Drawing.Point(147, 9)
        Me.lblUMatLThick.Name = "lblUMatLThick"
        Me.lblUMatLThick.Size = New System.Drawing.Size(59, 15)
        Me.lblUMatLThick.TabIndex = 2223423
        Me.lblUMatLThick.Text = "Thickness"
        '
        'txtUMatLThick
        '
        Me.txtUMatLThick.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUMatLThick.Location = New System.Drawing.Point(217, 6)
        Me.txtUMatLThick.Name = "txtUMatLThick"
        Me.txtUMatLThick.Size = New System.Drawing.Size(58, 23)
        Me.txtUMatLThick.TabIndex = 0
        '
        'lblUMatLThickU
        '
        Me.lblUMatLThickU.AutoSize = True
        Me.lblUMatLThickU.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUMatLThickU.Location = New System.Drawing.Point(280, 9)
        Me.lblUMatLThickU.Name = "lblUMatLThickU"
        Me.lblUMatLThickU.Size = New System.Drawing.Size(18, 15)
        Me.lblUMatLThickU.TabIndex = 2423432
        Me.lblUMatLThickU.Text = "m"
        '
        'gbUMatStrength
        '
        Me.gbUMatStrength.Controls.Add(Me.lblrel)
        Me.gbUMatStrength.Controls.Add(Me.PB1)
        Me.gbUMatStrength.Controls.Add(Me.txtUMatR)
        Me.gbUMatStrength.Controls.Add(Me.rbUMatE)
        Me.gbUMatStrength.Controls.Add(Me.txtUMatCBR)
        Me.gbUMatStrength.Controls.Add(Me.lblUMatEU)
        Me.gbUMatStrength.Controls.Add(Me.txtUMatE)
        Me.gbUMatStrength.Controls.Add(Me.rbUMatR)
        Me.gbUMatStrength.Controls.Add(Me.rbUMatCBR)
        Me.gbUMatStrength.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbUMatStrength.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbUMatStrength.Location = New System.Drawing.Point(7, 117)
        Me.gbUMatStrength.Name = "gbUMatStrength"
        Me.gbUMatStrength.Size = New System.Drawing.Size(296, 180)
        Me.gbUMatStrength.TabIndex = 3
        Me.gbUMatStrength.TabStop = False
        Me.gbUMatStrength.Text = "Young's Modulus , E"
        '
        'lblrel
        '
        Me.lblrel.AutoSize = True
        Me.lblrel.Location = New System.Drawing.Point(9, 138)
        Me.lblrel.Name = "lblrel"
        Me.lblrel.Size = New System.Drawing.Size(70, 15)
        Me.lblrel.TabIndex = 29234
        Me.lblrel.Text = "Unit Weight"
        '
        'PB1
        '
        Me.PB1.Image = CType(resources.GetObject("PB1.Image"), System.Drawing.Image)
        Me.PB1.Location = New System.Drawing.Point(9, 154)
        Me.PB1.Name = "PB1"
        Me.PB1.Size = New System.Drawing.Size(104, 20)
        Me.PB1.TabIndex = 23
        Me.PB1.TabStop = False
        '
        'txtUMatR
        '
        Me.txtUMatR.Location = New System.Drawing.Point(145, 106)
        Me.txtUMatR.Name = "txtUMatR"
        Me.txtUMatR.Size = New System.Drawing.Size(68, 23)
        Me.txtUMatR.TabIndex = 9
        '
        'rbUMatE
        '
        Me.rbUMatE.AutoSize = True
        Me.rbUMatE.Location = New System.Drawing.Point(9, 35)
        Me.rbUMatE.Name = "rbUMatE"
        Me.rbUMatE.Size = New System.Drawing.Size(128, 19)
        Me.rbUMatE.TabIndex = 4
        Me.rbUMatE.TabStop = True
        Me.rbUMatE.Text = "Young  Modulus , E"
        Me.rbUMatE.UseVisualStyleBackColor = True
        '
        'txtUMatCBR
        '
        Me.txtUMatCBR.Location = New System.Drawing.Point(145, 70)
        Me.txtUMatCBR.Name = "txtUMatCBR"
        Me.txtUMatCBR.Size = New System.Drawing.Size(68, 23)
        Me.txtUMatCBR.TabIndex = 7
        '
        'txtUMatE
        '
        Me.txtUMatE.Location = New System.Drawing.Point(145, 34)
        Me.txtUMatE.Name = "txtUMatE"
        Me.txtUMatE.Size = New System.Drawing.Size(68, 23)
        Me.txtUMatE.TabIndex = 5
        '
        'rbUMatR
        '
        Me.rbUMatR.AutoSize = True
        Me.rbUMatR.Location = New System.Drawing.Point(9, 107)
        Me.rbUMatR.Name = "rbUMatR"
        Me.rbUMatR.Size = New System.Drawing.Size(64, 19)
        Me.rbUMatR.TabIndex = 8
        Me.rbUMatR.TabStop = True
        Me.rbUMatR.Text = "R Value"
        Me.rbUMatR.UseVisualStyleBackColor = True
        '
        'rbUMatCBR
        '
        Me.rbUMatCBR.AutoSize = True
        Me.rbUMatCBR.Location = New System.Drawing.Point(8, 71)
        Me.rbUMatCBR.Name = "rbUMatCBR"
        Me.rbUMatCBR.Size = New System.Drawing.Size(47, 19)
        Me.rbUMatCBR.TabIndex = 6
        Me.rbUMatCBR.TabStop = True
        Me.rbUMatCBR.Text = "CBR"
        Me.rbUMatCBR.UseVisualStyleBackColor = True
        '
        'btnUMatECal
        '
        Me.btnUMatECal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUMatECal.Location = New System.Drawing.Point(343, 173)
        Me.btnUMatECal.Name = "btnUMatECal"
        Me.btnUMatECal.Size = New System.Drawing.Size(155, 40)
        Me.btnUMatECal.TabIndex = 22
        Me.btnUMatECal.Text = "Click to see E vs R Relationship"
        Me.btnUMatECal.UseVisualStyleBackColor = True
        '
        'txtUMatDamp
        '
        Me.txtUMatDamp.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUMatDamp.Location = New System.Drawing.Point(152, 332)
        Me.txtUMatDamp.Name = "txtUMatDamp"
        Me.txtUMatDamp.Size = New System.Drawing.Size(68, 23)
        Me.txtUMatDamp.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 332)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 15)
        Me.Label3.TabIndex = 31324
        Me.Label3.Text = "Damping Ratio"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(229, 335)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 15)
        Me.Label4.TabIndex = 3232
        Me.Label4.Text = "%"
        '
        'frm11UBMat
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(309, 426)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtUMatDamp)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblUMatUWu)
        Me.Controls.Add(Me.gbUMatStrength)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnUMatECal)
        Me.Controls.Add(Me.txtUMatUW)
        Me.Controls.Add(Me.lblUMatLThickU)
        Me.Controls.Add(Me.txtUMatLThick)
        Me.Controls.Add(Me.lblUMatLThick)
        Me.Controls.Add(Me.gbUMatType)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.txtUMatPoiss)
        Me.Controls.Add(Me.lblUMatPoiss)
        Me.Controls.Add(Me.lblUMatLName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm11UBMat"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pavement Layer Properties - Layer 2"
        Me.gbUMatType.ResumeLayout(False)
        Me.gbUMatType.PerformLayout()
        Me.gbUMatStrength.ResumeLayout(False)
        Me.gbUMatStrength.PerformLayout()
        CType(Me.PB1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblUMatLName As System.Windows.Forms.Label
    Friend WithEvents txtUMatPoiss As System.Windows.Forms.TextBox
    Friend WithEvents lblUMatPoiss As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblUMatEU As System.Windows.Forms.Label
    Friend WithEvents gbUMatType As System.Windows.Forms.GroupBox
    Friend WithEvents cbbUMatStandardMat As System.Windows.Forms.ComboBox
    Friend WithEvents lblUMatLThick As System.Windows.Forms.Label
    Friend WithEvents txtUMatLThick As System.Windows.Forms.TextBox
    Friend WithEvents lblUMatLThickU As System.Windows.Forms.Label
    Friend WithEvents gbUMatStrength As System.Windows.Forms.GroupBox
    Friend WithEvents txtUMatE As System.Windows.Forms.TextBox
    Friend WithEvents rbUMatR As System.Windows.Forms.RadioButton
    Friend WithEvents rbUMatCBR As System.Windows.Forms.RadioButton
    Friend WithEvents txtUMatCBR As System.Windows.Forms.TextBox
    Friend WithEvents txtUMatR As System.Windows.Forms.TextBox
    Friend WithEvents rbUMatE As System.Windows.Forms.RadioButton
    Friend WithEvents btnUMatECal As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rtxtUMatNote As System.Windows.Forms.RichTextBox
    Friend WithEvents lblUMatUWu As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtUMatUW As System.Windows.Forms.TextBox
    Friend WithEvents PB1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblrel As System.Windows.Forms.Label
    Friend WithEvents txtUMatDamp As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
