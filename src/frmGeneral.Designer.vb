<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGeneral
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGeneral))
        Me.gbMainTitle = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtMTDeltaY = New System.Windows.Forms.TextBox
        Me.cbbMTFONTSTYLE = New System.Windows.Forms.ComboBox
        Me.txtMTDeltaX = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.lblMTDeltaY = New System.Windows.Forms.Label
        Me.cbbMTFONTCOLOR = New System.Windows.Forms.ComboBox
        Me.lblMTDeltaX = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.cbbMTFONTSIZE = New System.Windows.Forms.ComboBox
        Me.cbbMTFONT = New System.Windows.Forms.ComboBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.gbFill = New System.Windows.Forms.GroupBox
        Me.cbbFillColor = New System.Windows.Forms.ComboBox
        Me.lblFillColor = New System.Windows.Forms.Label
        Me.rbFill = New System.Windows.Forms.RadioButton
        Me.rbNofill = New System.Windows.Forms.RadioButton
        Me.gbBorder = New System.Windows.Forms.GroupBox
        Me.cbbBLINECOLOR = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.rbLineBorder = New System.Windows.Forms.RadioButton
        Me.rbNoBorder = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbbBLINETHICK = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbbBLineStyle = New System.Windows.Forms.ComboBox
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape4 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCANCEL = New System.Windows.Forms.Button
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.gbMargin = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtBottom = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtTop = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtRight = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtLeft = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnGraphLine = New System.Windows.Forms.Button
        Me.btnTitle = New System.Windows.Forms.Button
        Me.btnFill = New System.Windows.Forms.Button
        Me.btnMargin = New System.Windows.Forms.Button
        Me.btnBorder = New System.Windows.Forms.Button
        Me.gbGraphLine = New System.Windows.Forms.GroupBox
        Me.lblGLineColor = New System.Windows.Forms.Label
        Me.cbbGLineColor = New System.Windows.Forms.ComboBox
        Me.lblGLineThick = New System.Windows.Forms.Label
        Me.cbbGLineThick = New System.Windows.Forms.ComboBox
        Me.lblGLineStyle = New System.Windows.Forms.Label
        Me.cbbGLineStyle = New System.Windows.Forms.ComboBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.gbMainTitle.SuspendLayout()
        Me.gbFill.SuspendLayout()
        Me.gbBorder.SuspendLayout()
        Me.gbMargin.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.gbGraphLine.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbMainTitle
        '
        Me.gbMainTitle.Controls.Add(Me.Label9)
        Me.gbMainTitle.Controls.Add(Me.Label4)
        Me.gbMainTitle.Controls.Add(Me.txtMTDeltaY)
        Me.gbMainTitle.Controls.Add(Me.cbbMTFONTSTYLE)
        Me.gbMainTitle.Controls.Add(Me.txtMTDeltaX)
        Me.gbMainTitle.Controls.Add(Me.Label41)
        Me.gbMainTitle.Controls.Add(Me.lblMTDeltaY)
        Me.gbMainTitle.Controls.Add(Me.cbbMTFONTCOLOR)
        Me.gbMainTitle.Controls.Add(Me.lblMTDeltaX)
        Me.gbMainTitle.Controls.Add(Me.Label42)
        Me.gbMainTitle.Controls.Add(Me.cbbMTFONTSIZE)
        Me.gbMainTitle.Controls.Add(Me.cbbMTFONT)
        Me.gbMainTitle.Controls.Add(Me.Label43)
        Me.gbMainTitle.Controls.Add(Me.Label44)
        Me.gbMainTitle.Controls.Add(Me.ShapeContainer2)
        Me.gbMainTitle.Location = New System.Drawing.Point(8, 2)
        Me.gbMainTitle.Name = "gbMainTitle"
        Me.gbMainTitle.Size = New System.Drawing.Size(220, 261)
        Me.gbMainTitle.TabIndex = 21
        Me.gbMainTitle.TabStop = False
        Me.gbMainTitle.Text = "Main Title"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 158)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(97, 13)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = "Main Title Location"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 13)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "Main Title Font"
        '
        'txtMTDeltaY
        '
        Me.txtMTDeltaY.Location = New System.Drawing.Point(91, 202)
        Me.txtMTDeltaY.Name = "txtMTDeltaY"
        Me.txtMTDeltaY.Size = New System.Drawing.Size(51, 20)
        Me.txtMTDeltaY.TabIndex = 41
        '
        'cbbMTFONTSTYLE
        '
        Me.cbbMTFONTSTYLE.FormattingEnabled = True
        Me.cbbMTFONTSTYLE.Items.AddRange(New Object() {"Regular", "Bold", "Italic", "Strikeout", "Underline"})
        Me.cbbMTFONTSTYLE.Location = New System.Drawing.Point(91, 59)
        Me.cbbMTFONTSTYLE.Name = "cbbMTFONTSTYLE"
        Me.cbbMTFONTSTYLE.Size = New System.Drawing.Size(118, 21)
        Me.cbbMTFONTSTYLE.TabIndex = 39
        '
        'txtMTDeltaX
        '
        Me.txtMTDeltaX.Location = New System.Drawing.Point(91, 174)
        Me.txtMTDeltaX.Name = "txtMTDeltaX"
        Me.txtMTDeltaX.Size = New System.Drawing.Size(51, 20)
        Me.txtMTDeltaX.TabIndex = 40
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(8, 62)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(54, 13)
        Me.Label41.TabIndex = 38
        Me.Label41.Text = "Font Style"
        '
        'lblMTDeltaY
        '
        Me.lblMTDeltaY.AutoSize = True
        Me.lblMTDeltaY.Location = New System.Drawing.Point(12, 205)
        Me.lblMTDeltaY.Name = "lblMTDeltaY"
        Me.lblMTDeltaY.Size = New System.Drawing.Size(42, 13)
        Me.lblMTDeltaY.TabIndex = 39
        Me.lblMTDeltaY.Text = "Delta Y"
        '
        'cbbMTFONTCOLOR
        '
        Me.cbbMTFONTCOLOR.FormattingEnabled = True
        Me.cbbMTFONTCOLOR.Items.AddRange(New Object() {"Black", "Blue", "Yellow", "Green", "Red", "Brown", "Cyan", "Gray", "DarkGray"})
        Me.cbbMTFONTCOLOR.Location = New System.Drawing.Point(91, 87)
        Me.cbbMTFONTCOLOR.Name = "cbbMTFONTCOLOR"
        Me.cbbMTFONTCOLOR.Size = New System.Drawing.Size(118, 21)
        Me.cbbMTFONTCOLOR.TabIndex = 37
        '
        'lblMTDeltaX
        '
        Me.lblMTDeltaX.AutoSize = True
        Me.lblMTDeltaX.Location = New System.Drawing.Point(12, 179)
        Me.lblMTDeltaX.Name = "lblMTDeltaX"
        Me.lblMTDeltaX.Size = New System.Drawing.Size(42, 13)
        Me.lblMTDeltaX.TabIndex = 38
        Me.lblMTDeltaX.Text = "Delta X"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(9, 90)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(55, 13)
        Me.Label42.TabIndex = 36
        Me.Label42.Text = "Font Color"
        '
        'cbbMTFONTSIZE
        '
        Me.cbbMTFONTSIZE.FormattingEnabled = True
        Me.cbbMTFONTSIZE.Items.AddRange(New Object() {"6", "7", "8", "9", "10", "11", "12", "14", "16", "18", "20", "22"})
        Me.cbbMTFONTSIZE.Location = New System.Drawing.Point(91, 114)
        Me.cbbMTFONTSIZE.Name = "cbbMTFONTSIZE"
        Me.cbbMTFONTSIZE.Size = New System.Drawing.Size(118, 21)
        Me.cbbMTFONTSIZE.TabIndex = 35
        '
        'cbbMTFONT
        '
        Me.cbbMTFONT.FormattingEnabled = True
        Me.cbbMTFONT.Items.AddRange(New Object() {"Arial", "Calibri", "Centaur", "Comic Sans MS", "Courier New", "MS Sans Serif", "Stylus BT", "Tahoma", "Times New Roman", "Verdana"})
        Me.cbbMTFONT.Location = New System.Drawing.Point(91, 29)
        Me.cbbMTFONT.Name = "cbbMTFONT"
        Me.cbbMTFONT.Size = New System.Drawing.Size(118, 21)
        Me.cbbMTFONT.TabIndex = 34
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(9, 37)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(28, 13)
        Me.Label43.TabIndex = 32
        Me.Label43.Text = "Font"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(9, 117)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(51, 13)
        Me.Label44.TabIndex = 33
        Me.Label44.Text = "Font Size"
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer2.Size = New System.Drawing.Size(214, 242)
        Me.ShapeContainer2.TabIndex = 42
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 6
        Me.LineShape1.X2 = 201
        Me.LineShape1.Y1 = 132
        Me.LineShape1.Y2 = 132
        '
        'gbFill
        '
        Me.gbFill.Controls.Add(Me.cbbFillColor)
        Me.gbFill.Controls.Add(Me.lblFillColor)
        Me.gbFill.Controls.Add(Me.rbFill)
        Me.gbFill.Controls.Add(Me.rbNofill)
        Me.gbFill.Location = New System.Drawing.Point(280, 18)
        Me.gbFill.Name = "gbFill"
        Me.gbFill.Size = New System.Drawing.Size(220, 129)
        Me.gbFill.TabIndex = 3
        Me.gbFill.TabStop = False
        Me.gbFill.Text = "Fill "
        '
        'cbbFillColor
        '
        Me.cbbFillColor.FormattingEnabled = True
        Me.cbbFillColor.Items.AddRange(New Object() {"Black", "Blue"})
        Me.cbbFillColor.Location = New System.Drawing.Point(56, 59)
        Me.cbbFillColor.Name = "cbbFillColor"
        Me.cbbFillColor.Size = New System.Drawing.Size(69, 21)
        Me.cbbFillColor.TabIndex = 7
        '
        'lblFillColor
        '
        Me.lblFillColor.AutoSize = True
        Me.lblFillColor.Location = New System.Drawing.Point(6, 62)
        Me.lblFillColor.Name = "lblFillColor"
        Me.lblFillColor.Size = New System.Drawing.Size(46, 13)
        Me.lblFillColor.TabIndex = 4
        Me.lblFillColor.Text = "Fill Color"
        '
        'rbFill
        '
        Me.rbFill.AutoSize = True
        Me.rbFill.Location = New System.Drawing.Point(6, 42)
        Me.rbFill.Name = "rbFill"
        Me.rbFill.Size = New System.Drawing.Size(37, 17)
        Me.rbFill.TabIndex = 2
        Me.rbFill.TabStop = True
        Me.rbFill.Text = "Fill"
        Me.rbFill.UseVisualStyleBackColor = True
        '
        'rbNofill
        '
        Me.rbNofill.AutoSize = True
        Me.rbNofill.Location = New System.Drawing.Point(6, 19)
        Me.rbNofill.Name = "rbNofill"
        Me.rbNofill.Size = New System.Drawing.Size(54, 17)
        Me.rbNofill.TabIndex = 1
        Me.rbNofill.TabStop = True
        Me.rbNofill.Text = "No Fill"
        Me.rbNofill.UseVisualStyleBackColor = True
        '
        'gbBorder
        '
        Me.gbBorder.Controls.Add(Me.cbbBLINECOLOR)
        Me.gbBorder.Controls.Add(Me.Label3)
        Me.gbBorder.Controls.Add(Me.rbLineBorder)
        Me.gbBorder.Controls.Add(Me.rbNoBorder)
        Me.gbBorder.Controls.Add(Me.Label2)
        Me.gbBorder.Controls.Add(Me.cbbBLINETHICK)
        Me.gbBorder.Controls.Add(Me.Label1)
        Me.gbBorder.Controls.Add(Me.cbbBLineStyle)
        Me.gbBorder.Controls.Add(Me.ShapeContainer1)
        Me.gbBorder.Location = New System.Drawing.Point(277, 153)
        Me.gbBorder.Name = "gbBorder"
        Me.gbBorder.Size = New System.Drawing.Size(220, 168)
        Me.gbBorder.TabIndex = 2
        Me.gbBorder.TabStop = False
        Me.gbBorder.Text = "Border "
        '
        'cbbBLINECOLOR
        '
        Me.cbbBLINECOLOR.FormattingEnabled = True
        Me.cbbBLINECOLOR.Items.AddRange(New Object() {"Black", "Blue", "Yellow", "Green", "Red", "Brown", "Cyan", "Gray", "DarkGray"})
        Me.cbbBLINECOLOR.Location = New System.Drawing.Point(91, 96)
        Me.cbbBLINECOLOR.Name = "cbbBLINECOLOR"
        Me.cbbBLINECOLOR.Size = New System.Drawing.Size(118, 21)
        Me.cbbBLINECOLOR.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Line Color"
        '
        'rbLineBorder
        '
        Me.rbLineBorder.AutoSize = True
        Me.rbLineBorder.Location = New System.Drawing.Point(11, 38)
        Me.rbLineBorder.Name = "rbLineBorder"
        Me.rbLineBorder.Size = New System.Drawing.Size(45, 17)
        Me.rbLineBorder.TabIndex = 2
        Me.rbLineBorder.TabStop = True
        Me.rbLineBorder.Text = "Line"
        Me.rbLineBorder.UseVisualStyleBackColor = True
        '
        'rbNoBorder
        '
        Me.rbNoBorder.AutoSize = True
        Me.rbNoBorder.Location = New System.Drawing.Point(11, 15)
        Me.rbNoBorder.Name = "rbNoBorder"
        Me.rbNoBorder.Size = New System.Drawing.Size(73, 17)
        Me.rbNoBorder.TabIndex = 1
        Me.rbNoBorder.TabStop = True
        Me.rbNoBorder.Text = "No Border"
        Me.rbNoBorder.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 126)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Line Thickness"
        '
        'cbbBLINETHICK
        '
        Me.cbbBLINETHICK.FormattingEnabled = True
        Me.cbbBLINETHICK.Items.AddRange(New Object() {"1", "2", "3"})
        Me.cbbBLINETHICK.Location = New System.Drawing.Point(91, 123)
        Me.cbbBLINETHICK.Name = "cbbBLINETHICK"
        Me.cbbBLINETHICK.Size = New System.Drawing.Size(118, 21)
        Me.cbbBLINETHICK.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Line Style"
        '
        'cbbBLineStyle
        '
        Me.cbbBLineStyle.FormattingEnabled = True
        Me.cbbBLineStyle.Items.AddRange(New Object() {"Solid", "Dot", "Dash", "DashDot", "DashDotDot"})
        Me.cbbBLineStyle.Location = New System.Drawing.Point(91, 66)
        Me.cbbBLineStyle.Name = "cbbBLineStyle"
        Me.cbbBLineStyle.Size = New System.Drawing.Size(118, 21)
        Me.cbbBLineStyle.TabIndex = 1
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape4})
        Me.ShapeContainer1.Size = New System.Drawing.Size(214, 149)
        Me.ShapeContainer1.TabIndex = 8
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape4
        '
        Me.LineShape4.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.LineShape4.Name = "LineShape4"
        Me.LineShape4.X1 = 5
        Me.LineShape4.X2 = 200
        Me.LineShape4.Y1 = 41
        Me.LineShape4.Y2 = 41
        '
        'btnOK
        '
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(284, 287)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 30)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCANCEL
        '
        Me.btnCANCEL.Image = CType(resources.GetObject("btnCANCEL.Image"), System.Drawing.Image)
        Me.btnCANCEL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCANCEL.Location = New System.Drawing.Point(203, 287)
        Me.btnCANCEL.Name = "btnCANCEL"
        Me.btnCANCEL.Size = New System.Drawing.Size(75, 30)
        Me.btnCANCEL.TabIndex = 3
        Me.btnCANCEL.Text = "   Cancel"
        Me.btnCANCEL.UseCompatibleTextRendering = True
        Me.btnCANCEL.UseVisualStyleBackColor = True
        '
        'gbMargin
        '
        Me.gbMargin.Controls.Add(Me.Label6)
        Me.gbMargin.Controls.Add(Me.txtBottom)
        Me.gbMargin.Controls.Add(Me.Label8)
        Me.gbMargin.Controls.Add(Me.txtTop)
        Me.gbMargin.Controls.Add(Me.Label7)
        Me.gbMargin.Controls.Add(Me.txtRight)
        Me.gbMargin.Controls.Add(Me.Label5)
        Me.gbMargin.Controls.Add(Me.txtLeft)
        Me.gbMargin.Location = New System.Drawing.Point(277, 332)
        Me.gbMargin.Name = "gbMargin"
        Me.gbMargin.Size = New System.Drawing.Size(220, 121)
        Me.gbMargin.TabIndex = 22
        Me.gbMargin.TabStop = False
        Me.gbMargin.Text = "Margin"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Bottom"
        '
        'txtBottom
        '
        Me.txtBottom.Location = New System.Drawing.Point(93, 93)
        Me.txtBottom.Name = "txtBottom"
        Me.txtBottom.Size = New System.Drawing.Size(66, 20)
        Me.txtBottom.TabIndex = 30
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 70)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(26, 13)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "Top"
        '
        'txtTop
        '
        Me.txtTop.Location = New System.Drawing.Point(92, 67)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(67, 20)
        Me.txtTop.TabIndex = 28
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 45)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 13)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "Right"
        '
        'txtRight
        '
        Me.txtRight.Location = New System.Drawing.Point(92, 42)
        Me.txtRight.Name = "txtRight"
        Me.txtRight.Size = New System.Drawing.Size(67, 20)
        Me.txtRight.TabIndex = 26
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(25, 13)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Left"
        '
        'txtLeft
        '
        Me.txtLeft.Location = New System.Drawing.Point(91, 16)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(68, 20)
        Me.txtLeft.TabIndex = 23
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnGraphLine)
        Me.Panel1.Controls.Add(Me.btnTitle)
        Me.Panel1.Controls.Add(Me.btnFill)
        Me.Panel1.Controls.Add(Me.btnMargin)
        Me.Panel1.Controls.Add(Me.btnBorder)
        Me.Panel1.Location = New System.Drawing.Point(3, 7)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(111, 276)
        Me.Panel1.TabIndex = 23
        '
        'btnGraphLine
        '
        Me.btnGraphLine.FlatAppearance.BorderSize = 0
        Me.btnGraphLine.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnGraphLine.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnGraphLine.Location = New System.Drawing.Point(5, 130)
        Me.btnGraphLine.Name = "btnGraphLine"
        Me.btnGraphLine.Size = New System.Drawing.Size(100, 32)
        Me.btnGraphLine.TabIndex = 29
        Me.btnGraphLine.Text = "Graph Line"
        Me.btnGraphLine.UseVisualStyleBackColor = True
        '
        'btnTitle
        '
        Me.btnTitle.FlatAppearance.BorderSize = 0
        Me.btnTitle.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnTitle.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnTitle.Location = New System.Drawing.Point(5, 100)
        Me.btnTitle.Name = "btnTitle"
        Me.btnTitle.Size = New System.Drawing.Size(100, 32)
        Me.btnTitle.TabIndex = 28
        Me.btnTitle.Text = "Main Title"
        Me.btnTitle.UseVisualStyleBackColor = True
        '
        'btnFill
        '
        Me.btnFill.FlatAppearance.BorderSize = 0
        Me.btnFill.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnFill.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnFill.Location = New System.Drawing.Point(5, 69)
        Me.btnFill.Name = "btnFill"
        Me.btnFill.Size = New System.Drawing.Size(100, 32)
        Me.btnFill.TabIndex = 27
        Me.btnFill.Text = "Fill"
        Me.btnFill.UseVisualStyleBackColor = True
        '
        'btnMargin
        '
        Me.btnMargin.FlatAppearance.BorderSize = 0
        Me.btnMargin.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnMargin.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnMargin.Location = New System.Drawing.Point(5, 8)
        Me.btnMargin.Name = "btnMargin"
        Me.btnMargin.Size = New System.Drawing.Size(100, 32)
        Me.btnMargin.TabIndex = 26
        Me.btnMargin.Text = "Margin"
        Me.btnMargin.UseVisualStyleBackColor = True
        '
        'btnBorder
        '
        Me.btnBorder.FlatAppearance.BorderSize = 0
        Me.btnBorder.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnBorder.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnBorder.Location = New System.Drawing.Point(5, 39)
        Me.btnBorder.Name = "btnBorder"
        Me.btnBorder.Size = New System.Drawing.Size(100, 32)
        Me.btnBorder.TabIndex = 25
        Me.btnBorder.Text = "Border"
        Me.btnBorder.UseVisualStyleBackColor = True
        '
        'gbGraphLine
        '
        Me.gbGraphLine.Controls.Add(Me.lblGLineColor)
        Me.gbGraphLine.Controls.Add(Me.cbbGLineColor)
        Me.gbGraphLine.Controls.Add(Me.lblGLineThick)
        Me.gbGraphLine.Controls.Add(Me.cbbGLineThick)
        Me.gbGraphLine.Controls.Add(Me.lblGLineStyle)
        Me.gbGraphLine.Controls.Add(Me.cbbGLineStyle)
        Me.gbGraphLine.Location = New System.Drawing.Point(3, 329)
        Me.gbGraphLine.Name = "gbGraphLine"
        Me.gbGraphLine.Size = New System.Drawing.Size(220, 124)
        Me.gbGraphLine.TabIndex = 24
        Me.gbGraphLine.TabStop = False
        Me.gbGraphLine.Text = "Graph Line"
        '
        'lblGLineColor
        '
        Me.lblGLineColor.AutoSize = True
        Me.lblGLineColor.Location = New System.Drawing.Point(7, 49)
        Me.lblGLineColor.Name = "lblGLineColor"
        Me.lblGLineColor.Size = New System.Drawing.Size(54, 13)
        Me.lblGLineColor.TabIndex = 7
        Me.lblGLineColor.Text = "Line Color"
        '
        'cbbGLineColor
        '
        Me.cbbGLineColor.FormattingEnabled = True
        Me.cbbGLineColor.Items.AddRange(New Object() {"Black", "Blue", "Yellow", "Green", "Red", "Brown", "Cyan", "Gray", "DarkGray"})
        Me.cbbGLineColor.Location = New System.Drawing.Point(92, 46)
        Me.cbbGLineColor.Name = "cbbGLineColor"
        Me.cbbGLineColor.Size = New System.Drawing.Size(118, 21)
        Me.cbbGLineColor.TabIndex = 6
        '
        'lblGLineThick
        '
        Me.lblGLineThick.AutoSize = True
        Me.lblGLineThick.Location = New System.Drawing.Point(7, 80)
        Me.lblGLineThick.Name = "lblGLineThick"
        Me.lblGLineThick.Size = New System.Drawing.Size(79, 13)
        Me.lblGLineThick.TabIndex = 5
        Me.lblGLineThick.Text = "Line Thickness"
        '
        'cbbGLineThick
        '
        Me.cbbGLineThick.FormattingEnabled = True
        Me.cbbGLineThick.Items.AddRange(New Object() {"1", "2", "3"})
        Me.cbbGLineThick.Location = New System.Drawing.Point(92, 77)
        Me.cbbGLineThick.Name = "cbbGLineThick"
        Me.cbbGLineThick.Size = New System.Drawing.Size(118, 21)
        Me.cbbGLineThick.TabIndex = 4
        '
        'lblGLineStyle
        '
        Me.lblGLineStyle.AutoSize = True
        Me.lblGLineStyle.Location = New System.Drawing.Point(7, 22)
        Me.lblGLineStyle.Name = "lblGLineStyle"
        Me.lblGLineStyle.Size = New System.Drawing.Size(53, 13)
        Me.lblGLineStyle.TabIndex = 3
        Me.lblGLineStyle.Text = "Line Style"
        '
        'cbbGLineStyle
        '
        Me.cbbGLineStyle.FormattingEnabled = True
        Me.cbbGLineStyle.Items.AddRange(New Object() {"Solid", "Dot", "Dash", "DashDot", "DashDotDot"})
        Me.cbbGLineStyle.Location = New System.Drawing.Point(92, 19)
        Me.cbbGLineStyle.Name = "cbbGLineStyle"
        Me.cbbGLineStyle.Size = New System.Drawing.Size(118, 21)
        Me.cbbGLineStyle.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.gbMainTitle)
        Me.Panel2.Controls.Add(Me.gbGraphLine)
        Me.Panel2.Controls.Add(Me.gbMargin)
        Me.Panel2.Controls.Add(Me.gbFill)
        Me.Panel2.Controls.Add(Me.gbBorder)
        Me.Panel2.Location = New System.Drawing.Point(120, 7)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(239, 276)
        Me.Panel2.TabIndex = 25
        '
        'frmGeneral
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(361, 324)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCANCEL)
        Me.Name = "frmGeneral"
        Me.Text = " Format Chart"
        Me.gbMainTitle.ResumeLayout(False)
        Me.gbMainTitle.PerformLayout()
        Me.gbFill.ResumeLayout(False)
        Me.gbFill.PerformLayout()
        Me.gbBorder.ResumeLayout(False)
        Me.gbBorder.PerformLayout()
        Me.gbMargin.ResumeLayout(False)
        Me.gbMargin.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.gbGraphLine.ResumeLayout(False)
        Me.gbGraphLine.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cbbBLineStyle As System.Windows.Forms.ComboBox
    Friend WithEvents rbLineBorder As System.Windows.Forms.RadioButton
    Friend WithEvents rbNoBorder As System.Windows.Forms.RadioButton
    Friend WithEvents gbBorder As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbbBLINECOLOR As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbbBLINETHICK As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbFill As System.Windows.Forms.GroupBox
    Friend WithEvents rbFill As System.Windows.Forms.RadioButton
    Friend WithEvents rbNofill As System.Windows.Forms.RadioButton
    Friend WithEvents lblFillColor As System.Windows.Forms.Label
    Friend WithEvents gbMainTitle As System.Windows.Forms.GroupBox
    Friend WithEvents cbbMTFONTSTYLE As System.Windows.Forms.ComboBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents cbbMTFONTCOLOR As System.Windows.Forms.ComboBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents cbbMTFONTSIZE As System.Windows.Forms.ComboBox
    Friend WithEvents cbbMTFONT As System.Windows.Forms.ComboBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCANCEL As System.Windows.Forms.Button
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents gbMargin As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtLeft As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtBottom As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtTop As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtRight As System.Windows.Forms.TextBox
    Friend WithEvents cbbFillColor As System.Windows.Forms.ComboBox
    Friend WithEvents txtMTDeltaY As System.Windows.Forms.TextBox
    Friend WithEvents txtMTDeltaX As System.Windows.Forms.TextBox
    Friend WithEvents lblMTDeltaY As System.Windows.Forms.Label
    Friend WithEvents lblMTDeltaX As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnBorder As System.Windows.Forms.Button
    Friend WithEvents btnTitle As System.Windows.Forms.Button
    Friend WithEvents btnFill As System.Windows.Forms.Button
    Friend WithEvents btnMargin As System.Windows.Forms.Button
    Friend WithEvents btnGraphLine As System.Windows.Forms.Button
    Friend WithEvents gbGraphLine As System.Windows.Forms.GroupBox
    Friend WithEvents lblGLineColor As System.Windows.Forms.Label
    Friend WithEvents cbbGLineColor As System.Windows.Forms.ComboBox
    Friend WithEvents lblGLineThick As System.Windows.Forms.Label
    Friend WithEvents cbbGLineThick As System.Windows.Forms.ComboBox
    Friend WithEvents lblGLineStyle As System.Windows.Forms.Label
    Friend WithEvents cbbGLineStyle As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
End Class
