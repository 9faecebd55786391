<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm05PreLoadCase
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm05PreLoadCase))
        Me.tcPreLoadCase = New System.Windows.Forms.TabControl
        Me.tpLCase1to4 = New System.Windows.Forms.TabPage
        Me.paPreLoadCase4 = New System.Windows.Forms.Panel
        Me.rtxtPreLoadCase4 = New System.Windows.Forms.RichTextBox
        Me.btnPreLoadCase4 = New System.Windows.Forms.Button
        Me.lblPreLoadCase4 = New System.Windows.Forms.Label
        Me.paPreLoadCase3 = New System.Windows.Forms.Panel
        Me.rtxtPreLoadCase3 = New System.Windows.Forms.RichTextBox
        Me.btnPreLoadCase3 = New System.Windows.Forms.Button
        Me.lblPreLoadCase3 = New System.Windows.Forms.Label
        Me.paPreLoadCase2 = New System.Windows.Forms.Panel
        Me.rtxtPreLoadCase2 = New System.Windows.Forms.RichTextBox
        Me.btnPreLoadCase2 = New System.Windows.Forms.Button
        Me.lblPreLoadCase2 = New System.Windows.Forms.Label
        Me.paPreLoadCase1 = New System.Windows.Forms.Panel
        Me.rtxtPreLoadCase1 = New System.Windows.Forms.RichTextBox
        Me.btnPreLoadCase1 = New System.Windows.Forms.Button
        Me.lblPreLoad1 = New System.Windows.Forms.Label
        Me.tpLCase5to8 = New System.Windows.Forms.TabPage
        Me.paPreLoadCase8 = New System.Windows.Forms.Panel
        Me.rtxtPreLoadCase8 = New System.Windows.Forms.RichTextBox
        Me.btnPreLoadCase8 = New System.Windows.Forms.Button
        Me.lblPreLoadCase8 = New System.Windows.Forms.Label
        Me.paPreLoadCase7 = New System.Windows.Forms.Panel
        Me.rtxtPreLoadCase7 = New System.Windows.Forms.RichTextBox
        Me.btnPreLoadCase7 = New System.Windows.Forms.Button
        Me.lblPreLoadCase7 = New System.Windows.Forms.Label
        Me.paPreLoadCase6 = New System.Windows.Forms.Panel
        Me.rtxtPreLoadCase6 = New System.Windows.Forms.RichTextBox
        Me.btnPreLoadCase6 = New System.Windows.Forms.Button
        Me.lblPreLoadCase6 = New System.Windows.Forms.Label
        Me.paPreLoadCase5 = New System.Windows.Forms.Panel
        Me.rtxtPreLoadCase5 = New System.Windows.Forms.RichTextBox
        Me.btnPreLoadCase5 = New System.Windows.Forms.Button
        Me.lblPreLoadCase5 = New System.Windows.Forms.Label
        Me.tpLCase9 = New System.Windows.Forms.TabPage
        Me.paPreLoadCase9 = New System.Windows.Forms.Panel
        Me.rtxtPreLoadCase9 = New System.Windows.Forms.RichTextBox
        Me.btnPreLoadCase9 = New System.Windows.Forms.Button
        Me.lblPreLoadCase9 = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnPrevious = New System.Windows.Forms.Button
        Me.lblSelLoadCase = New System.Windows.Forms.Label
        Me.lblNote = New System.Windows.Forms.Label
        Me.tcPreLoadCase.SuspendLayout()
        Me.tpLCase1to4.SuspendLayout()
        Me.paPreLoadCase4.SuspendLayout()
        Me.paPreLoadCase3.SuspendLayout()
        Me.paPreLoadCase2.SuspendLayout()
        Me.paPreLoadCase1.SuspendLayout()
        Me.tpLCase5to8.SuspendLayout()
        Me.paPreLoadCase8.SuspendLayout()
        Me.paPreLoadCase7.SuspendLayout()
        Me.paPreLoadCase6.SuspendLayout()
        Me.paPreLoadCase5.SuspendLayout()
        Me.tpLCase9.SuspendLayout()
        Me.paPreLoadCase9.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcPreLoadCase
        '
        Me.tcPreLoadCase.Controls.Add(Me.tpLCase1to4)
        Me.tcPreLoadCase.Controls.Add(Me.tpLCase5to8)
        Me.tcPreLoadCase.Controls.Add(Me.tpLCase9)
        Me.tcPreLoadCase.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcPreLoadCase.ItemSize = New System.Drawing.Size(84, 18)
        Me.tcPreLoadCase.Location = New System.Drawing.Point(6, 5)
        Me.tcPreLoadCase.Name = "tcPreLoadCase"
        Me.tcPreLoadCase.SelectedIndex = 0
        Me.tcPreLoadCase.Size = New System.Drawing.Size(716, 602)
        Me.tcPreLoadCase.TabIndex = 0
        '
        'tpLCase1to4
        '
        Me.tpLCase1to4.Controls.Add(Me.paPreLoadCase4)
        Me.tpLCase1to4.Controls.Add(Me.paPreLoadCase3)
        Me.tpLCase1to4.Controls.Add(Me.paPreLoadCase2)
        Me.tpLCase1to4.Controls.Add(Me.paPreLoadCase1)
        Me.tpLCase1to4.Location = New System.Drawing.Point(4, 22)
        Me.tpLCase1to4.Name = "tpLCase1to4"
        Me.tpLCase1to4.Padding = New System.Windows.Forms.Padding(3)
        Me.tpLCase1to4.Size = New System.Drawing.Size(708, 576)
        Me.tpLCase1to4.TabIndex = 0
        Me.tpLCase1to4.Text = "Load Case 1 -4"
        Me.tpLCase1to4.UseVisualStyleBackColor = True
        '
        'paPreLoadCase4
        '
        Me.paPreLoadCase4.Controls.Add(Me.rtxtPreLoadCase4)
        Me.paPreLoadCase4.Controls.Add(Me.btnPreLoadCase4)
        Me.paPreLoadCase4.Controls.Add(Me.lblPreLoadCase4)
        Me.paPreLoadCase4.Location = New System.Drawing.Point(363, 281)
        Me.paPreLoadCase4.Name = "paPreLoadCase4"
        Me.paPreLoadCase4.Size = New System.Drawing.Size(341, 287)
        Me.paPreLoadCase4.TabIndex = 3
        '
        'rtxtPreLoadCase4
        '
        Me.rtxtPreLoadCase4.BackColor = System.Drawing.Color.White
        Me.rtxtPreLoadCase4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtPreLoadCase4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtxtPreLoadCase4.Location = New System.Drawing.Point(1, 184)
        Me.rtxtPreLoadCase4.Name = "rtxtPreLoadCase4"
        Me.rtxtPreLoadCase4.ReadOnly = True
        Me.rtxtPreLoadCase4.ShowSelectionMargin = True
        Me.rtxtPreLoadCase4.Size = New System.Drawing.Size(335, 94)
        Me.rtxtPreLoadCase4.TabIndex = 12
        Me.rtxtPreLoadCase4.TabStop = False
        Me.rtxtPreLoadCase4.Text = resources.GetString("rtxtPreLoadCase4.Text")
        '
        'btnPreLoadCase4
        '
        Me.btnPreLoadCase4.BackColor = System.Drawing.Color.Transparent
        Me.btnPreLoadCase4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnPreLoadCase4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnPreLoadCase4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreLoadCase4.Image = CType(resources.GetObject("btnPreLoadCase4.Image"), System.Drawing.Image)
        Me.btnPreLoadCase4.Location = New System.Drawing.Point(6, 27)
        Me.btnPreLoadCase4.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPreLoadCase4.Name = "btnPreLoadCase4"
        Me.btnPreLoadCase4.Size = New System.Drawing.Size(322, 150)
        Me.btnPreLoadCase4.TabIndex = 4
        Me.btnPreLoadCase4.Text = " "
        Me.btnPreLoadCase4.UseVisualStyleBackColor = False
        '
        'lblPreLoadCase4
        '
        Me.lblPreLoadCase4.AutoSize = True
        Me.lblPreLoadCase4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreLoadCase4.Location = New System.Drawing.Point(5, 4)
        Me.lblPreLoadCase4.Name = "lblPreLoadCase4"
        Me.lblPreLoadCase4.Size = New System.Drawing.Size(227, 15)
        Me.lblPreLoadCase4.TabIndex = 7
        Me.lblPreLoadCase4.Text = "Load Case 4 : Dual Tire Tandem Axle Load"
        '
        'paPreLoadCase3
        '
        Me.paPreLoadCase3.Controls.Add(Me.rtxtPreLoadCase3)
        Me.paPreLoadCase3.Controls.Add(Me.btnPreLoadCase3)
        Me.paPreLoadCase3.Controls.Add(Me.lblPreLoadCase3)
        Me.paPreLoadCase3.Location = New System.Drawing.Point(0, 281)
        Me.paPreLoadCase3.Name = "paPreLoadCase3"
        Me.paPreLoadCase3.Size = New System.Drawing.Size(349, 288)
        Me.paPreLoadCase3.TabIndex = 2
        '
        'rtxtPreLoadCase3
        '
        Me.rtxtPreLoadCase3.BackColor = System.Drawing.Color.White
        Me.rtxtPreLoadCase3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtPreLoadCase3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtxtPreLoadCase3.Location = New System.Drawing.Point(4, 183)
        Me.rtxtPreLoadCase3.Name = "rtxtPreLoadCase3"
        Me.rtxtPreLoadCase3.ReadOnly = True
        Me.rtxtPreLoadCase3.Size = New System.Drawing.Size(339, 66)
        Me.rtxtPreLoadCase3.TabIndex = 11
        Me.rtxtPreLoadCase3.TabStop = False
        Me.rtxtPreLoadCase3.Text = resources.GetString("rtxtPreLoadCase3.Text")
        '
        'btnPreLoadCase3
        '
        Me.btnPreLoadCase3.BackColor = System.Drawing.Color.Transparent
        Me.btnPreLoadCase3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.btnPreLoadCase3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnPreLoadCase3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreLoadCase3.Image = CType(resources.GetObject("btnPreLoadCase3.Image"), System.Drawing.Image)
        Me.btnPreLoadCase3.Location = New System.Drawing.Point(4, 27)
        Me.btnPreLoadCase3.Name = "btnPreLoadCase3"
        Me.btnPreLoadCase3.Size = New System.Drawing.Size(322, 150)
        Me.btnPreLoadCase3.TabIndex = 3
        Me.btnPreLoadCase3.Text = " "
        Me.btnPreLoadCase3.UseVisualStyleBackColor = False
        '
        'lblPreLoadCase3
        '
        Me.lblPreLoadCase3.AutoSize = True
        Me.lblPreLoadCase3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreLoadCase3.Location = New System.Drawing.Point(-1, 4)
        Me.lblPreLoadCase3.Name = "lblPreLoadCase3"
        Me.lblPreLoadCase3.Size = New System.Drawing.Size(347, 15)
        Me.lblPreLoadCase3.TabIndex = 7
        Me.lblPreLoadCase3.Text = "Load Case 3 : Dual Tire Tandem Axle Load with Uniform Pressure"
        '
        'paPreLoadCase2
        '
        Me.paPreLoadCase2.Controls.Add(Me.rtxtPreLoadCase2)
        Me.paPreLoadCase2.Controls.Add(Me.btnPreLoadCase2)
        Me.paPreLoadCase2.Controls.Add(Me.lblPreLoadCase2)
        Me.paPreLoadCase2.Location = New System.Drawing.Point(363, 0)
        Me.paPreLoadCase2.Name = "paPreLoadCase2"
        Me.paPreLoadCase2.Size = New System.Drawing.Size(341, 281)
        Me.paPreLoadCase2.TabIndex = 1
        '
        'rtxtPreLoadCase2
        '
        Me.rtxtPreLoadCase2.BackColor = System.Drawing.Color.White
        Me.rtxtPreLoadCase2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtPreLoadCase2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtxtPreLoadCase2.Location = New System.Drawing.Point(6, 188)
        Me.rtxtPreLoadCase2.Name = "rtxtPreLoadCase2"
        Me.rtxtPreLoadCase2.ReadOnly = True
        Me.rtxtPreLoadCase2.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtxtPreLoadCase2.Size = New System.Drawing.Size(330, 87)
        Me.rtxtPreLoadCase2.TabIndex = 10
        Me.rtxtPreLoadCase2.TabStop = False
        Me.rtxtPreLoadCase2.Text = resources.GetString("rtxtPreLoadCase2.Text")
        '
        'btnPreLoadCase2
        '
        Me.btnPreLoadCase2.BackColor = System.Drawing.Color.Transparent
        Me.btnPreLoadCase2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnPreLoadCase2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnPreLoadCase2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreLoadCase2.Image = CType(resources.GetObject("btnPreLoadCase2.Image"), System.Drawing.Image)
        Me.btnPreLoadCase2.Location = New System.Drawing.Point(6, 34)
        Me.btnPreLoadCase2.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPreLoadCase2.Name = "btnPreLoadCase2"
        Me.btnPreLoadCase2.Size = New System.Drawing.Size(322, 149)
        Me.btnPreLoadCase2.TabIndex = 2
        Me.btnPreLoadCase2.Text = " "
        Me.btnPreLoadCase2.UseVisualStyleBackColor = False
        '
        'lblPreLoadCase2
        '
        Me.lblPreLoadCase2.AutoSize = True
        Me.lblPreLoadCase2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreLoadCase2.Location = New System.Drawing.Point(3, 6)
        Me.lblPreLoadCase2.Name = "lblPreLoadCase2"
        Me.lblPreLoadCase2.Size = New System.Drawing.Size(335, 15)
        Me.lblPreLoadCase2.TabIndex = 6
        Me.lblPreLoadCase2.Text = "Load Case 2 : Dual Tire Single Axle Load with Uniform Pressure"
        '
        'paPreLoadCase1
        '
        Me.paPreLoadCase1.AutoSize = True
        Me.paPreLoadCase1.Controls.Add(Me.rtxtPreLoadCase1)
        Me.paPreLoadCase1.Controls.Add(Me.btnPreLoadCase1)
        Me.paPreLoadCase1.Controls.Add(Me.lblPreLoad1)
        Me.paPreLoadCase1.Location = New System.Drawing.Point(0, 0)
        Me.paPreLoadCase1.Name = "paPreLoadCase1"
        Me.paPreLoadCase1.Size = New System.Drawing.Size(349, 281)
        Me.paPreLoadCase1.TabIndex = 0
        '
        'rtxtPreLoadCase1
        '
        Me.rtxtPreLoadCase1.BackColor = System.Drawing.Color.White
        Me.rtxtPreLoadCase1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtPreLoadCase1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.rtxtPreLoadCase1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtxtPreLoadCase1.Location = New System.Drawing.Point(5, 191)
        Me.rtxtPreLoadCase1.Name = "rtxtPreLoadCase1"
        Me.rtxtPreLoadCase1.ReadOnly = True
        Me.rtxtPreLoadCase1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtxtPreLoadCase1.Size = New System.Drawing.Size(341, 61)
        Me.rtxtPreLoadCase1.TabIndex = 7
        Me.rtxtPreLoadCase1.TabStop = False
        Me.rtxtPreLoadCase1.Text = resources.GetString("rtxtPreLoadCase1.Text")
        '
        'btnPreLoadCase1
        '
        Me.btnPreLoadCase1.BackColor = System.Drawing.Color.Transparent
        Me.btnPreLoadCase1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnPreLoadCase1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnPreLoadCase1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreLoadCase1.Image = CType(resources.GetObject("btnPreLoadCase1.Image"), System.Drawing.Image)
        Me.btnPreLoadCase1.Location = New System.Drawing.Point(5, 35)
        Me.btnPreLoadCase1.Name = "btnPreLoadCase1"
        Me.btnPreLoadCase1.Size = New System.Drawing.Size(322, 150)
        Me.btnPreLoadCase1.TabIndex = 1
        Me.btnPreLoadCase1.Text = " "
        Me.btnPreLoadCase1.UseVisualStyleBackColor = False
        '
        'lblPreLoad1
        '
        Me.lblPreLoad1.AutoSize = True
        Me.lblPreLoad1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreLoad1.Location = New System.Drawing.Point(4, 4)
        Me.lblPreLoad1.Name = "lblPreLoad1"
        Me.lblPreLoad1.Size = New System.Drawing.Size(339, 30)
        Me.lblPreLoad1.TabIndex = 5
        Me.lblPreLoad1.Text = "Load Case 1 : Circular Shaped Dual Tire Tandem Axle Load with" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                        Uniform Pressure"
        '
        'tpLCase5to8
        '
        Me.tpLCase5to8.Controls.Add(Me.paPreLoadCase8)
        Me.tpLCase5to8.Controls.Add(Me.paPreLoadCase7)
        Me.tpLCase5to8.Controls.Add(Me.paPreLoadCase6)
        Me.tpLCase5to8.Controls.Add(Me.paPreLoadCase5)
        Me.tpLCase5to8.Location = New System.Drawing.Point(4, 22)
        Me.tpLCase5to8.Name = "tpLCase5to8"
        Me.tpLCase5to8.Padding = New System.Windows.Forms.Padding(3)
        Me.tpLCase5to8.Size = New System.Drawing.Size(708, 576)
        Me.tpLCase5to8.TabIndex = 1
        Me.tpLCase5to8.Text = "Load Case 5 -8"
        Me.tpLCase5to8.UseVisualStyleBackColor = True
        '
        'paPreLoadCase8
        '
        Me.paPreLoadCase8.Controls.Add(Me.rtxtPreLoadCase8)
        Me.paPreLoadCase8.Controls.Add(Me.btnPreLoadCase8)
        Me.paPreLoadCase8.Controls.Add(Me.lblPreLoadCase8)
        Me.paPreLoadCase8.Location = New System.Drawing.Point(342, 311)
        Me.paPreLoadCase8.Name = "paPreLoadCase8"
        Me.paPreLoadCase8.Size = New System.Drawing.Size(340, 262)
        Me.paPreLoadCase8.TabIndex = 7
        '
        'rtxtPreLoadCase8
        '
        Me.rtxtPreLoadCase8.BackColor = System.Drawing.Color.White
        Me.rtxtPreLoadCase8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtPreLoadCase8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtxtPreLoadCase8.HideSelection = False
        Me.rtxtPreLoadCase8.Location = New System.Drawing.Point(7, 181)
        Me.rtxtPreLoadCase8.Name = "rtxtPreLoadCase8"
        Me.rtxtPreLoadCase8.ReadOnly = True
        Me.rtxtPreLoadCase8.Size = New System.Drawing.Size(325, 75)
        Me.rtxtPreLoadCase8.TabIndex = 15
        Me.rtxtPreLoadCase8.TabStop = False
        Me.rtxtPreLoadCase8.Text = resources.GetString("rtxtPreLoadCase8.Text")
        '
        'btnPreLoadCase8
        '
        Me.btnPreLoadCase8.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.btnPreLoadCase8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreLoadCase8.Image = CType(resources.GetObject("btnPreLoadCase8.Image"), System.Drawing.Image)
        Me.btnPreLoadCase8.Location = New System.Drawing.Point(8, 25)
        Me.btnPreLoadCase8.Name = "btnPreLoadCase8"
        Me.btnPreLoadCase8.Size = New System.Drawing.Size(322, 150)
        Me.btnPreLoadCase8.TabIndex = 4
        Me.btnPreLoadCase8.Text = " "
        Me.btnPreLoadCase8.UseVisualStyleBackColor = True
        '
        'lblPreLoadCase8
        '
        Me.lblPreLoadCase8.AutoSize = True
        Me.lblPreLoadCase8.Location = New System.Drawing.Point(3, 7)
        Me.lblPreLoadCase8.Name = "lblPreLoadCase8"
        Me.lblPreLoadCase8.Size = New System.Drawing.Size(265, 15)
        Me.lblPreLoadCase8.TabIndex = 3
        Me.lblPreLoadCase8.Text = "Load Case 8 : Super Single tire Tandem Axle Load"
        '
        'paPreLoadCase7
        '
        Me.paPreLoadCase7.Controls.Add(Me.rtxtPreLoadCase7)
        Me.paPreLoadCase7.Controls.Add(Me.btnPreLoadCase7)
        Me.paPreLoadCase7.Controls.Add(Me.lblPreLoadCase7)
        Me.paPreLoadCase7.Location = New System.Drawing.Point(2, 311)
        Me.paPreLoadCase7.Name = "paPreLoadCase7"
        Me.paPreLoadCase7.Size = New System.Drawing.Size(340, 262)
        Me.paPreLoadCase7.TabIndex = 6
        '
        'rtxtPreLoadCase7
        '
        Me.rtxtPreLoadCase7.BackColor = System.Drawing.Color.White
        Me.rtxtPreLoadCase7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtPreLoadCase7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtxtPreLoadCase7.HideSelection = False
        Me.rtxtPreLoadCase7.Location = New System.Drawing.Point(4, 181)
        Me.rtxtPreLoadCase7.Name = "rtxtPreLoadCase7"
        Me.rtxtPreLoadCase7.ReadOnly = True
        Me.rtxtPreLoadCase7.Size = New System.Drawing.Size(325, 75)
        Me.rtxtPreLoadCase7.TabIndex = 14
        Me.rtxtPreLoadCase7.TabStop = False
        Me.rtxtPreLoadCase7.Text = resources.GetString("rtxtPreLoadCase7.Text")
        '
        'btnPreLoadCase7
        '
        Me.btnPreLoadCase7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.btnPreLoadCase7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnPreLoadCase7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreLoadCase7.Image = CType(resources.GetObject("btnPreLoadCase7.Image"), System.Drawing.Image)
        Me.btnPreLoadCase7.Location = New System.Drawing.Point(6, 25)
        Me.btnPreLoadCase7.Name = "btnPreLoadCase7"
        Me.btnPreLoadCase7.Size = New System.Drawing.Size(322, 150)
        Me.btnPreLoadCase7.TabIndex = 3
        Me.btnPreLoadCase7.Text = " "
        Me.btnPreLoadCase7.UseVisualStyleBackColor = True
        '
        'lblPreLoadCase7
        '
        Me.lblPreLoadCase7.AutoSize = True
        Me.lblPreLoadCase7.Location = New System.Drawing.Point(5, 7)
        Me.lblPreLoadCase7.Name = "lblPreLoadCase7"
        Me.lblPreLoadCase7.Size = New System.Drawing.Size(265, 15)
        Me.lblPreLoadCase7.TabIndex = 3
        Me.lblPreLoadCase7.Text = "Load Case 7 : Super Single tire Tandem Axle Load"
        '
        'paPreLoadCase6
        '
        Me.paPreLoadCase6.Controls.Add(Me.rtxtPreLoadCase6)
        Me.paPreLoadCase6.Controls.Add(Me.btnPreLoadCase6)
        Me.paPreLoadCase6.Controls.Add(Me.lblPreLoadCase6)
        Me.paPreLoadCase6.Location = New System.Drawing.Point(342, 2)
        Me.paPreLoadCase6.Name = "paPreLoadCase6"
        Me.paPreLoadCase6.Size = New System.Drawing.Size(340, 303)
        Me.paPreLoadCase6.TabIndex = 5
        '
        'rtxtPreLoadCase6
        '
        Me.rtxtPreLoadCase6.BackColor = System.Drawing.Color.White
        Me.rtxtPreLoadCase6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtPreLoadCase6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtxtPreLoadCase6.HideSelection = False
        Me.rtxtPreLoadCase6.Location = New System.Drawing.Point(8, 178)
        Me.rtxtPreLoadCase6.Name = "rtxtPreLoadCase6"
        Me.rtxtPreLoadCase6.ReadOnly = True
        Me.rtxtPreLoadCase6.Size = New System.Drawing.Size(325, 115)
        Me.rtxtPreLoadCase6.TabIndex = 14
        Me.rtxtPreLoadCase6.TabStop = False
        Me.rtxtPreLoadCase6.Text = resources.GetString("rtxtPreLoadCase6.Text")
        '
        'btnPreLoadCase6
        '
        Me.btnPreLoadCase6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.btnPreLoadCase6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreLoadCase6.Image = CType(resources.GetObject("btnPreLoadCase6.Image"), System.Drawing.Image)
        Me.btnPreLoadCase6.Location = New System.Drawing.Point(8, 24)
        Me.btnPreLoadCase6.Name = "btnPreLoadCase6"
        Me.btnPreLoadCase6.Size = New System.Drawing.Size(322, 150)
        Me.btnPreLoadCase6.TabIndex = 2
        Me.btnPreLoadCase6.Text = " "
        Me.btnPreLoadCase6.UseVisualStyleBackColor = True
        '
        'lblPreLoadCase6
        '
        Me.lblPreLoadCase6.AutoSize = True
        Me.lblPreLoadCase6.Location = New System.Drawing.Point(6, 5)
        Me.lblPreLoadCase6.Name = "lblPreLoadCase6"
        Me.lblPreLoadCase6.Size = New System.Drawing.Size(215, 15)
        Me.lblPreLoadCase6.TabIndex = 3
        Me.lblPreLoadCase6.Text = "Load Case 6 : Dual Tire Single Axle Load"
        '
        'paPreLoadCase5
        '
        Me.paPreLoadCase5.Controls.Add(Me.rtxtPreLoadCase5)
        Me.paPreLoadCase5.Controls.Add(Me.btnPreLoadCase5)
        Me.paPreLoadCase5.Controls.Add(Me.lblPreLoadCase5)
        Me.paPreLoadCase5.Location = New System.Drawing.Point(2, 2)
        Me.paPreLoadCase5.Name = "paPreLoadCase5"
        Me.paPreLoadCase5.Size = New System.Drawing.Size(340, 303)
        Me.paPreLoadCase5.TabIndex = 4
        '
        'rtxtPreLoadCase5
        '
        Me.rtxtPreLoadCase5.BackColor = System.Drawing.Color.White
        Me.rtxtPreLoadCase5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtPreLoadCase5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtxtPreLoadCase5.HideSelection = False
        Me.rtxtPreLoadCase5.Location = New System.Drawing.Point(6, 179)
        Me.rtxtPreLoadCase5.Name = "rtxtPreLoadCase5"
        Me.rtxtPreLoadCase5.ReadOnly = True
        Me.rtxtPreLoadCase5.Size = New System.Drawing.Size(325, 121)
        Me.rtxtPreLoadCase5.TabIndex = 13
        Me.rtxtPreLoadCase5.TabStop = False
        Me.rtxtPreLoadCase5.Text = resources.GetString("rtxtPreLoadCase5.Text")
        '
        'btnPreLoadCase5
        '
        Me.btnPreLoadCase5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.btnPreLoadCase5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreLoadCase5.Image = CType(resources.GetObject("btnPreLoadCase5.Image"), System.Drawing.Image)
        Me.btnPreLoadCase5.Location = New System.Drawing.Point(4, 25)
        Me.btnPreLoadCase5.Name = "btnPreLoadCase5"
        Me.btnPreLoadCase5.Size = New System.Drawing.Size(322, 150)
        Me.btnPreLoadCase5.TabIndex = 1
        Me.btnPreLoadCase5.Text = " "
        Me.btnPreLoadCase5.UseVisualStyleBackColor = True
        '
        'lblPreLoadCase5
        '
        Me.lblPreLoadCase5.AutoSize = True
        Me.lblPreLoadCase5.Location = New System.Drawing.Point(3, 5)
        Me.lblPreLoadCase5.Name = "lblPreLoadCase5"
        Me.lblPreLoadCase5.Size = New System.Drawing.Size(230, 15)
        Me.lblPreLoadCase5.TabIndex = 1
        Me.lblPreLoadCase5.Text = "Load Case 5 :  Dual Tire Tandem Axle Load"
        '
        'tpLCase9
        '
        Me.tpLCase9.Controls.Add(Me.paPreLoadCase9)
        Me.tpLCase9.Location = New System.Drawing.Point(4, 22)
        Me.tpLCase9.Name = "tpLCase9"
        Me.tpLCase9.Padding = New System.Windows.Forms.Padding(3)
        Me.tpLCase9.Size = New System.Drawing.Size(708, 576)
        Me.tpLCase9.TabIndex = 2
        Me.tpLCase9.Text = "Load Case 9"
        Me.tpLCase9.UseVisualStyleBackColor = True
        '
        'paPreLoadCase9
        '
        Me.paPreLoadCase9.Controls.Add(Me.rtxtPreLoadCase9)
        Me.paPreLoadCase9.Controls.Add(Me.btnPreLoadCase9)
        Me.paPreLoadCase9.Controls.Add(Me.lblPreLoadCase9)
        Me.paPreLoadCase9.Location = New System.Drawing.Point(8, 6)
        Me.paPreLoadCase9.Name = "paPreLoadCase9"
        Me.paPreLoadCase9.Size = New System.Drawing.Size(360, 285)
        Me.paPreLoadCase9.TabIndex = 8
        '
        'rtxtPreLoadCase9
        '
        Me.rtxtPreLoadCase9.BackColor = System.Drawing.Color.White
        Me.rtxtPreLoadCase9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtPreLoadCase9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtxtPreLoadCase9.HideSelection = False
        Me.rtxtPreLoadCase9.Location = New System.Drawing.Point(6, 177)
        Me.rtxtPreLoadCase9.Name = "rtxtPreLoadCase9"
        Me.rtxtPreLoadCase9.ReadOnly = True
        Me.rtxtPreLoadCase9.Size = New System.Drawing.Size(325, 79)
        Me.rtxtPreLoadCase9.TabIndex = 15
        Me.rtxtPreLoadCase9.Text = resources.GetString("rtxtPreLoadCase9.Text")
        '
        'btnPreLoadCase9
        '
        Me.btnPreLoadCase9.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.btnPreLoadCase9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreLoadCase9.Image = CType(resources.GetObject("btnPreLoadCase9.Image"), System.Drawing.Image)
        Me.btnPreLoadCase9.Location = New System.Drawing.Point(6, 22)
        Me.btnPreLoadCase9.Name = "btnPreLoadCase9"
        Me.btnPreLoadCase9.Size = New System.Drawing.Size(322, 150)
        Me.btnPreLoadCase9.TabIndex = 1
        Me.btnPreLoadCase9.Text = " "
        Me.btnPreLoadCase9.UseVisualStyleBackColor = True
        '
        'lblPreLoadCase9
        '
        Me.lblPreLoadCase9.AutoSize = True
        Me.lblPreLoadCase9.Location = New System.Drawing.Point(4, 4)
        Me.lblPreLoadCase9.Name = "lblPreLoadCase9"
        Me.lblPreLoadCase9.Size = New System.Drawing.Size(265, 15)
        Me.lblPreLoadCase9.TabIndex = 3
        Me.lblPreLoadCase9.Text = "Load Case 9 : Super Single tire Tandem Axle Load"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(382, 615)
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
        Me.btnOK.Location = New System.Drawing.Point(647, 615)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 30)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.SystemColors.Control
        Me.btnNext.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Image = CType(resources.GetObject("btnNext.Image"), System.Drawing.Image)
        Me.btnNext.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNext.Location = New System.Drawing.Point(557, 615)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 30)
        Me.btnNext.TabIndex = 7
        Me.btnNext.Text = "Next"
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnPrevious
        '
        Me.btnPrevious.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrevious.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevious.Image = CType(resources.GetObject("btnPrevious.Image"), System.Drawing.Image)
        Me.btnPrevious.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrevious.Location = New System.Drawing.Point(467, 615)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(75, 30)
        Me.btnPrevious.TabIndex = 6
        Me.btnPrevious.Text = "     Previous"
        Me.btnPrevious.UseVisualStyleBackColor = False
        '
        'lblSelLoadCase
        '
        Me.lblSelLoadCase.AutoSize = True
        Me.lblSelLoadCase.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelLoadCase.ForeColor = System.Drawing.Color.Red
        Me.lblSelLoadCase.Location = New System.Drawing.Point(9, 631)
        Me.lblSelLoadCase.Name = "lblSelLoadCase"
        Me.lblSelLoadCase.Size = New System.Drawing.Size(111, 15)
        Me.lblSelLoadCase.TabIndex = 14232
        Me.lblSelLoadCase.Text = "Selected Load Case:"
        '
        'lblNote
        '
        Me.lblNote.AutoSize = True
        Me.lblNote.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote.ForeColor = System.Drawing.Color.Black
        Me.lblNote.Location = New System.Drawing.Point(9, 610)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(280, 15)
        Me.lblNote.TabIndex = 152323
        Me.lblNote.Text = "Click on the load case image  to select the load case"
        '
        'frm05PreLoadCase
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(726, 648)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.lblSelLoadCase)
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.tcPreLoadCase)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm05PreLoadCase"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Option A : Pre-Defined Load Cases"
        Me.tcPreLoadCase.ResumeLayout(False)
        Me.tpLCase1to4.ResumeLayout(False)
        Me.tpLCase1to4.PerformLayout()
        Me.paPreLoadCase4.ResumeLayout(False)
        Me.paPreLoadCase4.PerformLayout()
        Me.paPreLoadCase3.ResumeLayout(False)
        Me.paPreLoadCase3.PerformLayout()
        Me.paPreLoadCase2.ResumeLayout(False)
        Me.paPreLoadCase2.PerformLayout()
        Me.paPreLoadCase1.ResumeLayout(False)
        Me.paPreLoadCase1.PerformLayout()
        Me.tpLCase5to8.ResumeLayout(False)
        Me.paPreLoadCase8.ResumeLayout(False)
        Me.paPreLoadCase8.PerformLayout()
        Me.paPreLoadCase7.ResumeLayout(False)
        Me.paPreLoadCase7.PerformLayout()
        Me.paPreLoadCase6.ResumeLayout(False)
        Me.paPreLoadCase6.PerformLayout()
        Me.paPreLoadCase5.ResumeLayout(False)
        Me.paPreLoadCase5.PerformLayout()
        Me.tpLCase9.ResumeLayout(False)
        Me.paPreLoadCase9.ResumeLayout(False)
        Me.paPreLoadCase9.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tcPreLoadCase As System.Windows.Forms.TabControl
    Friend WithEvents tpLCase1to4 As System.Windows.Forms.TabPage
    Friend WithEvents paPreLoadCase4 As System.Windows.Forms.Panel
    Friend WithEvents rtxtPreLoadCase4 As System.Windows.Forms.RichTextBox
    Friend WithEvents btnPreLoadCase4 As System.Windows.Forms.Button
    Friend WithEvents lblPreLoadCase4 As System.Windows.Forms.Label
    Friend WithEvents paPreLoadCase3 As System.Windows.Forms.Panel
    Private WithEvents rtxtPreLoadCase3 As System.Windows.Forms.RichTextBox
    Friend WithEvents btnPreLoadCase3 As System.Windows.Forms.Button
    Friend WithEvents lblPreLoadCase3 As System.Windows.Forms.Label
    Friend WithEvents paPreLoadCase2 As System.Windows.Forms.Panel
    Private WithEvents rtxtPreLoadCase2 As System.Windows.Forms.RichTextBox
    Friend WithEvents btnPreLoadCase2 As System.Windows.Forms.Button
    Friend WithEvents lblPreLoadCase2 As System.Windows.Forms.Label
    Friend WithEvents paPreLoadCase1 As System.Windows.Forms.Panel
    Protected WithEvents rtxtPreLoadCase1 As System.Windows.Forms.RichTextBox
    Friend WithEvents btnPreLoadCase1 As System.Windows.Forms.Button
    Friend WithEvents lblPreLoad1 As System.Windows.Forms.Label
    Friend WithEvents tpLCase5to8 As System.Windows.Forms.TabPage
    Friend WithEvents paPreLoadCase8 As System.Windows.Forms.Panel
    Friend WithEvents rtxtPreLoadCase8 As System.Windows.Forms.RichTextBox
    Friend WithEvents btnPreLoadCase8 As System.Windows.Forms.Button
    Friend WithEvents lblPreLoadCase8 As System.Windows.Forms.Label
    Friend WithEvents paPreLoadCase7 As System.Windows.Forms.Panel
    Friend WithEvents rtxtPreLoadCase7 As System.Windows.Forms.RichTextBox
    Friend WithEvents btnPreLoadCase7 As System.Windows.Forms.Button
    Friend WithEvents lblPreLoadCase7 As System.Windows.Forms.Label
    Friend WithEvents paPreLoadCase6 As System.Windows.Forms.Panel
    Friend WithEvents rtxtPreLoadCase6 As System.Windows.Forms.RichTextBox
    Friend WithEvents btnPreLoadCase6 As System.Windows.Forms.Button
    Friend WithEvents lblPreLoadCase6 As System.Windows.Forms.Label
    Friend WithEvents paPreLoadCase5 As System.Windows.Forms.Panel
    Friend WithEvents rtxtPreLoadCase5 As System.Windows.Forms.RichTextBox
    Friend WithEvents btnPreLoadCase5 As System.Windows.Forms.Button
    Friend WithEvents lblPreLoadCase5 As System.Windows.Forms.Label
    Friend WithEvents tpLCase9 As System.Windows.Forms.TabPage
    Friend WithEvents paPreLoadCase9 As System.Windows.Forms.Panel
    Friend WithEvents rtxtPreLoadCase9 As System.Windows.Forms.RichTextBox
    Friend WithEvents btnPreLoadCase9 As System.Windows.Forms.Button
    Friend WithEvents lblPreLoadCase9 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents lblSelLoadCase As System.Windows.Forms.Label
    Friend WithEvents lblNote As System.Windows.Forms.Label

End Class
