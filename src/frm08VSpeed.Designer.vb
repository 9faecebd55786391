<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm08VSpeed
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm08VSpeed))
        Me.btnOK = New System.Windows.Forms.Button
        Me.cbtCANCEL = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbbVSUSPENSION = New System.Windows.Forms.ComboBox
        Me.cbbROADROUGH = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.paTable = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.txtxDLCTable = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbbSourceData = New System.Windows.Forms.ComboBox
        Me.pbSuspension = New System.Windows.Forms.PictureBox
        Me.rbRegressionEq = New System.Windows.Forms.RadioButton
        Me.rbDataBase = New System.Windows.Forms.RadioButton
        Me.Button1 = New System.Windows.Forms.Button
        Me.paRegEqn = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbbAxleType = New System.Windows.Forms.ComboBox
        Me.txtDLCEq = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtRoadRough = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cbbVSuspensionr = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.paTable.SuspendLayout()
        CType(Me.pbSuspension, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.paRegEqn.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(545, 355)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 30)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'cbtCANCEL
        '
        Me.cbtCANCEL.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbtCANCEL.Image = CType(resources.GetObject("cbtCANCEL.Image"), System.Drawing.Image)
        Me.cbtCANCEL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cbtCANCEL.Location = New System.Drawing.Point(448, 355)
        Me.cbtCANCEL.Name = "cbtCANCEL"
        Me.cbtCANCEL.Size = New System.Drawing.Size(75, 30)
        Me.cbtCANCEL.TabIndex = 7
        Me.cbtCANCEL.Text = "   Cancel"
        Me.cbtCANCEL.UseCompatibleTextRendering = True
        Me.cbtCANCEL.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(137, 15)
        Me.Label1.TabIndex = 3212
        Me.Label1.Text = "Vehicle Suspension Type"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 15)
        Me.Label2.TabIndex = 3422
        Me.Label2.Text = "Road Roughness"
        '
        'cbbVSUSPENSION
        '
        Me.cbbVSUSPENSION.BackColor = System.Drawing.SystemColors.Window
        Me.cbbVSUSPENSION.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbVSUSPENSION.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbbVSUSPENSION.FormattingEnabled = True
        Me.cbbVSUSPENSION.Items.AddRange(New Object() {"Default (DLC = 0.0)", "Air Bag", "Four Spring ( Leaf Spring )", "Rubber spring Walking Beam", "Dynalastic"})
        Me.cbbVSUSPENSION.Location = New System.Drawing.Point(145, 15)
        Me.cbbVSUSPENSION.Name = "cbbVSUSPENSION"
        Me.cbbVSUSPENSION.Size = New System.Drawing.Size(214, 23)
        Me.cbbVSUSPENSION.TabIndex = 4
        '
        'cbbROADROUGH
        '
        Me.cbbROADROUGH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbROADROUGH.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbbROADROUGH.FormattingEnabled = True
        Me.cbbROADROUGH.Location = New System.Drawing.Point(145, 90)
        Me.cbbROADROUGH.Name = "cbbROADROUGH"
        Me.cbbROADROUGH.Size = New System.Drawing.Size(214, 23)
        Me.cbbROADROUGH.TabIndex = 6
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.paTable)
        Me.GroupBox1.Controls.Add(Me.pbSuspension)
        Me.GroupBox1.Controls.Add(Me.rbRegressionEq)
        Me.GroupBox1.Controls.Add(Me.rbDataBase)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(4, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(616, 347)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'paTable
        '
        Me.paTable.Controls.Add(Me.Label6)
        Me.paTable.Controls.Add(Me.RichTextBox1)
        Me.paTable.Controls.Add(Me.txtxDLCTable)
        Me.paTable.Controls.Add(Me.Label5)
        Me.paTable.Controls.Add(Me.Label2)
        Me.paTable.Controls.Add(Me.cbbROADROUGH)
        Me.paTable.Controls.Add(Me.Label1)
        Me.paTable.Controls.Add(Me.Label3)
        Me.paTable.Controls.Add(Me.cbbVSUSPENSION)
        Me.paTable.Controls.Add(Me.cbbSourceData)
        Me.paTable.Location = New System.Drawing.Point(12, 69)
        Me.paTable.Name = "paTable"
        Me.paTable.Size = New System.Drawing.Size(371, 258)
        Me.paTable.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 158)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 15)
        Me.Label6.TabIndex = 4722
        Me.Label6.Text = "Note:"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Location = New System.Drawing.Point(6, 174)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(362, 81)
        Me.RichTextBox1.TabIndex = 4622
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        '
        'txtxDLCTable
        '
        Me.txtxDLCTable.Location = New System.Drawing.Point(144, 124)
        Me.txtxDLCTable.Name = "txtxDLCTable"
        Me.txtxDLCTable.ReadOnly = True
        Me.txtxDLCTable.Size = New System.Drawing.Size(102, 23)
        Me.txtxDLCTable.TabIndex = 4522
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 127)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 15)
        Me.Label5.TabIndex = 4422
        Me.Label5.Text = "DLC"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 15)
        Me.Label3.TabIndex = 3823
        Me.Label3.Text = "Source of Data"
        '
        'cbbSourceData
        '
        Me.cbbSourceData.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbSourceData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbbSourceData.FormattingEnabled = True
        Me.cbbSourceData.Items.AddRange(New Object() {"Database 1", "Database 2", "Database 3"})
        Me.cbbSourceData.Location = New System.Drawing.Point(145, 54)
        Me.cbbSourceData.Name = "cbbSourceData"
        Me.cbbSourceData.Size = New System.Drawing.Size(214, 23)
        Me.cbbSourceData.TabIndex = 5
        '
        'pbSuspension
        '
        Me.pbSuspension.Location = New System.Drawing.Point(389, 72)
        Me.pbSuspension.Name = "pbSuspension"
        Me.pbSuspension.Size = New System.Drawing.Size(221, 221)
        Me.pbSuspension.TabIndex = 42
        Me.pbSuspension.TabStop = False
        '
        'rbRegressionEq
        '
        Me.rbRegressionEq.AutoSize = True
        Me.rbRegressionEq.Location = New System.Drawing.Point(12, 42)
        Me.rbRegressionEq.Name = "rbRegressionEq"
        Me.rbRegressionEq.Size = New System.Drawing.Size(303, 19)
        Me.rbRegressionEq.TabIndex = 2
        Me.rbRegressionEq.TabStop = True
        Me.rbRegressionEq.Text = "DLC  from Regression Equations by Sweatman (1983)"
        Me.rbRegressionEq.UseVisualStyleBackColor = True
        '
        'rbDataBase
        '
        Me.rbDataBase.AutoSize = True
        Me.rbDataBase.Location = New System.Drawing.Point(12, 19)
        Me.rbDataBase.Name = "rbDataBase"
        Me.rbDataBase.Size = New System.Drawing.Size(130, 19)
        Me.rbDataBase.TabIndex = 1
        Me.rbDataBase.TabStop = True
        Me.rbDataBase.Text = "DLC  from Database"
        Me.rbDataBase.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(653, 139)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(110, 39)
        Me.Button1.TabIndex = 41
        Me.Button1.Text = "Click to see the Table"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'paRegEqn
        '
        Me.paRegEqn.Controls.Add(Me.Label7)
        Me.paRegEqn.Controls.Add(Me.RichTextBox2)
        Me.paRegEqn.Controls.Add(Me.Label4)
        Me.paRegEqn.Controls.Add(Me.cbbAxleType)
        Me.paRegEqn.Controls.Add(Me.txtDLCEq)
        Me.paRegEqn.Controls.Add(Me.Label9)
        Me.paRegEqn.Controls.Add(Me.Label11)
        Me.paRegEqn.Controls.Add(Me.txtRoadRough)
        Me.paRegEqn.Controls.Add(Me.Label8)
        Me.paRegEqn.Controls.Add(Me.cbbVSuspensionr)
        Me.paRegEqn.Controls.Add(Me.Label10)
        Me.paRegEqn.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.paRegEqn.Location = New System.Drawing.Point(16, 413)
        Me.paRegEqn.Name = "paRegEqn"
        Me.paRegEqn.Size = New System.Drawing.Size(371, 258)
        Me.paRegEqn.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 154)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 15)
        Me.Label7.TabIndex = 49432
        Me.Label7.Text = "Note:"
        '
        'RichTextBox2
        '
        Me.RichTextBox2.BackColor = System.Drawing.SystemColors.Control
        Me.RichTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox2.Location = New System.Drawing.Point(6, 170)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.ReadOnly = True
        Me.RichTextBox2.Size = New System.Drawing.Size(353, 85)
        Me.RichTextBox2.TabIndex = 4823
        Me.RichTextBox2.TabStop = False
        Me.RichTextBox2.Text = resources.GetString("RichTextBox2.Text")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 15)
        Me.Label4.TabIndex = 4411
        Me.Label4.Text = "Axle Type"
        '
        'cbbAxleType
        '
        Me.cbbAxleType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbAxleType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbbAxleType.FormattingEnabled = True
        Me.cbbAxleType.Items.AddRange(New Object() {"Tandem Drive Axle", "Tandem Trailer Axle"})
        Me.cbbAxleType.Location = New System.Drawing.Point(146, 15)
        Me.cbbAxleType.Name = "cbbAxleType"
        Me.cbbAxleType.Size = New System.Drawing.Size(214, 23)
        Me.cbbAxleType.TabIndex = 4
        '
        'txtDLCEq
        '
        Me.txtDLCEq.Location = New System.Drawing.Point(146, 124)
        Me.txtDLCEq.Name = "txtDLCEq"
        Me.txtDLCEq.ReadOnly = True
        Me.txtDLCEq.Size = New System.Drawing.Size(102, 23)
        Me.txtDLCEq.TabIndex = 2232
        Me.txtDLCEq.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 127)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 15)
        Me.Label9.TabIndex = 4242
        Me.Label9.Text = "DLC"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(254, 93)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 15)
        Me.Label11.TabIndex = 41
        Me.Label11.Text = "counts/km"
        '
        'txtRoadRough
        '
        Me.txtRoadRough.Location = New System.Drawing.Point(146, 90)
        Me.txtRoadRough.Name = "txtRoadRough"
        Me.txtRoadRough.Size = New System.Drawing.Size(102, 23)
        Me.txtRoadRough.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 53)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(137, 15)
        Me.Label8.TabIndex = 3232
        Me.Label8.Text = "Vehicle Suspension Type"
        '
        'cbbVSuspensionr
        '
        Me.cbbVSuspensionr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbVSuspensionr.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbbVSuspensionr.FormattingEnabled = True
        Me.cbbVSuspensionr.Location = New System.Drawing.Point(146, 50)
        Me.cbbVSuspensionr.Name = "cbbVSuspensionr"
        Me.cbbVSuspensionr.Size = New System.Drawing.Size(214, 23)
        Me.cbbVSuspensionr.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 93)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(95, 15)
        Me.Label10.TabIndex = 3433
        Me.Label10.Text = "Road Roughness"
        '
        'frm08VSpeed
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(623, 389)
        Me.ControlBox = False
        Me.Controls.Add(Me.paRegEqn)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cbtCANCEL)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm08VSpeed"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Vehicle  Suspension and Road Roughness"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.paTable.ResumeLayout(False)
        Me.paTable.PerformLayout()
        CType(Me.pbSuspension, System.ComponentModel.ISupportInitialize).EndInit()
        Me.paRegEqn.ResumeLayout(False)
        Me.paRegEqn.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents cbtCANCEL As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbbVSUSPENSION As System.Windows.Forms.ComboBox
    Friend WithEvents cbbROADROUGH As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbbSourceData As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents pbSuspension As System.Windows.Forms.PictureBox
    Friend WithEvents rbRegressionEq As System.Windows.Forms.RadioButton
    Friend WithEvents rbDataBase As System.Windows.Forms.RadioButton
    Friend WithEvents paTable As System.Windows.Forms.Panel
    Friend WithEvents paRegEqn As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbbVSuspensionr As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtRoadRough As System.Windows.Forms.TextBox
    Friend WithEvents txtDLCEq As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbbAxleType As System.Windows.Forms.ComboBox
    Friend WithEvents txtxDLCTable As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
End Class
