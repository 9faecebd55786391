<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm07_1Userdataload
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control is declared WithEvents so that handlers with a Handles clause can attach to
    ''' it; each one is created, sized and nested in InitializeComponent, so it is Nothing until New
    ''' has called that method.
    ''' </summary>
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents gbTirePressure As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' This list sits inside gbTirePressure, which is itself nested in gbTire, so moving or hiding
    ''' either group box also moves or hides it.
    ''' </summary>
    Friend WithEvents lbTirePressure As System.Windows.Forms.ListBox
    Friend WithEvents gbTire As System.Windows.Forms.GroupBox
    Friend WithEvents lbTireConfig As System.Windows.Forms.ListBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' This is the only list filled at design time, with eight tire names; the configuration,
    ''' pressure, speed and load lists start empty.
    ''' </summary>
    Friend WithEvents lbTireType As System.Windows.Forms.ListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gbTireLoad As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents lbSpeed As System.Windows.Forms.ListBox
    Friend WithEvents gbSpeed As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The check box, the text box and the unit label are grouped in gbTireLoadd, and the unit
    ''' label shows "kN" until something changes its text.
    ''' </summary>
    Friend WithEvents chbInterLoad As System.Windows.Forms.CheckBox
    Friend WithEvents lblInterLoadUnit As System.Windows.Forms.Label
    Friend WithEvents txtInterLoad As System.Windows.Forms.TextBox
    Friend WithEvents lbTireLoad As System.Windows.Forms.ListBox
    Friend WithEvents gbTireLoadd As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' These are CheckBox controls rather than radio buttons, so checking one never clears another
    ''' by itself; chbRollFricD and chbRollFricV are placed at x 27, indented under chbRollFri at x
    ''' 6.
    ''' </summary>
    Friend WithEvents chbRollFricD As System.Windows.Forms.CheckBox
    Friend WithEvents txtRollFri As System.Windows.Forms.TextBox
    Friend WithEvents txtBrakeFri As System.Windows.Forms.TextBox
    Friend WithEvents chbBrackFri As System.Windows.Forms.CheckBox
    Friend WithEvents chbRollFri As System.Windows.Forms.CheckBox
    Friend WithEvents chbRollFricV As System.Windows.Forms.CheckBox
    Friend WithEvents gbFriction As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The tab indexes 19 to 22 run Cancel, Previous, Next, OK, matching their left-to-right
    ''' positions at x 249, 339, 429 and 519.
    ''' </summary>
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    ''' <summary>
    ''' This is created with the components container, so it is released through that container when
    ''' the form is disposed.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' These indexes start at 0, which is the first entry of a list.
    ''' </summary>
    Private tireindex As Integer = 0 ' index of tire type
    ''' <summary>
    ''' Each of these index fields starts at 0, so the first list entry is assumed until something
    ''' sets it.
    ''' </summary>
    Private tireconfig As Integer = 0 ' index of tire config
    Private tirepressureindex As Integer = 0 ' index of tire pressure
    Private selectedtireconfig As Integer = 0 ' selected tire config from the tirelist
    Private selectedspeed As Integer = 0                      ' index of selected speed
    Private selectedload As Integer = 0                      ' index of selected load
    Private selectedpressure As Integer = 0                  ' Selected Tire Pressure
    ''' <summary>
    ''' Neither load limit has an initializer, so both are 0.0 until set.
    ''' </summary>
    Private maxload As Double                                ' maximum tire load
    Private minload As Double                                ' minimum tire load
    Private loadunit As Integer = 0                          ' unit of tire load
    Private s_measurementdevice As String = ""               ' Measurement Device
    Private s_database As String = "" ' name database
    Private s_tiretypeno As String = ""
    ''' <summary>
    ''' These three factors also start at 0.0, so any product taken with them before they are set
    ''' gives 0.
    ''' </summary>
    Private d_loadfactor As Double ' tire load factor
    Private d_pressurefactor As Double ' pressure factor
    Private d_speedfactor As Double ' speed factor
    ''' <summary>
    ''' These unit strings have no initializer and start as Nothing, unlike the other string fields,
    ''' which start as "".
    ''' </summary>
    Private s_loadunit As String ' Load Unit
    Private s_pressureunit As String ' Pressure Unit
    Private s_speedunit As String
    Private i_pressuredigit As Integer = 0

    Private s_tireload As String = ""

    ''' <summary>
    ''' Starts at 0, so the intermediate-load case is assumed until something sets it.
    ''' </summary>
    Private loadtype As Integer = 0 ' 0 intermediate load,   1 tire load

    Private intertireload As Double = 0

    ''' <summary>
    ''' This coefficient starts at 0 rather than being left unset.
    ''' </summary>
    Private d_friccoef As Double = 0
    ''' <summary>
    ''' A field initializer runs once, as the form is constructed, so later changes to the global
    ''' folder setting are not seen by this instance.
    ''' </summary>
    Private s_dataBaseFolder As String = GlobVar_frm01_1.sDATALOADFOLDER
    Private s_file As String = ""
    ''' <summary>
    ''' These two fields start at different values, 0 and 1.
    ''' </summary>
    Private i_signal1 As Integer = 0
    Private i_signal2 As Integer = 1

    ''' <summary>
    ''' Field initializers run before InitializeComponent, so they must not use any control.
    ''' Controls exist only after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form is always disposed, even if disposing the
        ' component container throws.
        Try
            ' The container is only touched when called from Dispose(), not from the finalizer,
            ' and only if it was created.
            If disposing AndAlso components IsNot Nothing Then
                ' ToolTip1 was created with this container, so it is disposed here.
                components.Dispose()
            End If
        Finally
            ' The base call disposes the form's own resources and runs even when the container's
            ' Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm07_1Userdataload))
        Me.Label7 = New System.Windows.Forms.Label()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.gbTirePressure = New System.Windows.Forms.GroupBox()
        Me.lbTirePressure = New System.Windows.Forms.ListBox()
        Me.gbTire = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbTireConfig = New System.Windows.Forms.ListBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbTireType = New System.Windows.Forms.ListBox()
        Me.gbTireLoad = New System.Windows.Forms.GroupBox()
        Me.gbTireLoadd = New System.Windows.Forms.GroupBox()
        Me.lblInterLoadUnit = New System.Windows.Forms.Label()
        Me.chbInterLoad = New System.Windows.Forms.CheckBox()
        Me.txtInterLoad = New System.Windows.Forms.TextBox()
        Me.lbTireLoad = New System.Windows.Forms.ListBox()
        Me.gbSpeed = New System.Windows.Forms.GroupBox()
        Me.lbSpeed = New System.Windows.Forms.ListBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.gbFriction = New System.Windows.Forms.GroupBox()
        Me.txtRollFri = New System.Windows.Forms.TextBox()
        Me.chbRollFri = New System.Windows.Forms.CheckBox()
        Me.txtBrakeFri = New System.Windows.Forms.TextBox()
        Me.chbRollFricD = New System.Windows.Forms.CheckBox()
        Me.chbBrackFri = New System.Windows.Forms.CheckBox()
        Me.chbRollFricV = New System.Windows.Forms.CheckBox()
        Me.btnPrevious = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbTirePressure.SuspendLayout()
        Me.gbTire.SuspendLayout()
        Me.gbTireLoad.SuspendLayout()
        Me.gbTireLoadd.SuspendLayout()
        Me.gbSpeed.SuspendLayout()
        Me.gbFriction.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(256, 126)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 15)
        Me.Label7.TabIndex = 43545
        Me.Label7.Text = "Note :"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Location = New System.Drawing.Point(256, 144)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(323, 98)
        Me.RichTextBox1.TabIndex = 34223423
        Me.RichTextBox1.TabStop = False
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        '
        'gbTirePressure
        '
        Me.gbTirePressure.Controls.Add(Me.lbTirePressure)
        Me.gbTirePressure.Location = New System.Drawing.Point(6, 125)
        Me.gbTirePressure.Name = "gbTirePressure"
        Me.gbTirePressure.Size = New System.Drawing.Size(244, 125)
        Me.gbTirePressure.TabIndex = 3
        Me.gbTirePressure.TabStop = False
        Me.gbTirePressure.Text = "Available Tire Pressures  for Selected Tire"
        '
        'lbTirePressure
        '
        Me.lbTirePressure.FormattingEnabled = True
        Me.lbTirePressure.ItemHeight = 15
        Me.lbTirePressure.Location = New System.Drawing.Point(5, 19)
        Me.lbTirePressure.Name = "lbTirePressure"
        Me.lbTirePressure.Size = New System.Drawing.Size(209, 94)
        Me.lbTirePressure.TabIndex = 4
        '
        'gbTire
        '
        Me.gbTire.Controls.Add(Me.Label7)
        Me.gbTire.Controls.Add(Me.Label4)
        Me.gbTire.Controls.Add(Me.RichTextBox1)
        Me.gbTire.Controls.Add(Me.Label2)
        Me.gbTire.Controls.Add(Me.gbTirePressure)
        Me.gbTire.Controls.Add(Me.lbTireConfig)
        Me.gbTire.Controls.Add(Me.Label5)
        Me.gbTire.Controls.Add(Me.lbTireType)
        Me.gbTire.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTire.Location = New System.Drawing.Point(5, 2)
        Me.gbTire.Name = "gbTire"
        Me.gbTire.Size = New System.Drawing.Size(589, 254)
        Me.gbTire.TabIndex = 0
        Me.gbTire.TabStop = False
        Me.gbTire.Text = "Available Tire Types and Configurations"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(285, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 15)
        Me.Label4.TabIndex = 21
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(295, 15)
        Me.Label2.TabIndex = 353453
        Me.Label2.Text = "Select from the List of available Tire Types given below"
        '
        'lbTireConfig
        '
        Me.lbTireConfig.FormattingEnabled = True
        Me.lbTireConfig.ItemHeight = 15
        Me.lbTireConfig.Location = New System.Drawing.Point(320, 49)
        Me.lbTireConfig.Name = "lbTireConfig"
        Me.lbTireConfig.Size = New System.Drawing.Size(213, 49)
        Me.lbTireConfig.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(317, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(118, 15)
        Me.Label5.TabIndex = 1835353
        Me.Label5.Text = "Measurement Device"
        '
        'lbTireType
        '
        Me.lbTireType.FormattingEnabled = True
        Me.lbTireType.ItemHeight = 15
        Me.lbTireType.Items.AddRange(New Object() {"GoodYear 10.00*20 Bias Ply Tire", "GoodYear G159 A,11R22.5 Tire", "GoodRich Aircraft Tire", "GoodYear 385/65R22.5 G178 Tire", "GoodYear 295/75R22.5 Tire", "GoodYear 425/65R22.5 Wide Base Tire", "Continental 11X R22.5 Radial", "Michelin  495/45R22.5 Wide Base Tire "})
        Me.lbTireType.Location = New System.Drawing.Point(6, 32)
        Me.lbTireType.Name = "lbTireType"
        Me.lbTireType.Size = New System.Drawing.Size(272, 79)
        Me.lbTireType.TabIndex = 1
        '
        'gbTireLoad
        '
        Me.gbTireLoad.Controls.Add(Me.gbTireLoadd)
        Me.gbTireLoad.Controls.Add(Me.gbSpeed)
        Me.gbTireLoad.Controls.Add(Me.Label9)
        Me.gbTireLoad.Controls.Add(Me.RichTextBox2)
        Me.gbTireLoad.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTireLoad.Location = New System.Drawing.Point(5, 262)
        Me.gbTireLoad.Name = "gbTireLoad"
        Me.gbTireLoad.Size = New System.Drawing.Size(360, 253)
        Me.gbTireLoad.TabIndex = 5
        Me.gbTireLoad.TabStop = False
        Me.gbTireLoad.Text = "Available Speeds and  Tire Loads for the selected Tire"
        '
        'gbTireLoadd
        '
        Me.gbTireLoadd.Controls.Add(Me.lblInterLoadUnit)
        Me.gbTireLoadd.Controls.Add(Me.chbInterLoad)
        Me.gbTireLoadd.Controls.Add(Me.txtInterLoad)
        Me.gbTireLoadd.Controls.Add(Me.lbTireLoad)
        Me.gbTireLoadd.Location = New System.Drawing.Point(113, 19)
        Me.gbTireLoadd.Name = "gbTireLoadd"
        Me.gbTireLoadd.Size = New System.Drawing.Size(241, 163)
        Me.gbTireLoadd.TabIndex = 8
        Me.gbTireLoadd.TabStop = False
        Me.gbTireLoadd.Text = "Tire Load "
        '
        'lblInterLoadUnit
        '
        Me.lblInterLoadUnit.AutoSize = True
        Me.lblInterLoadUnit.Location = New System.Drawing.Point(213, 119)
        Me.lblInterLoadUnit.Name = "lblInterLoadUnit"
        Me.lblInterLoadUnit.Size = New System.Drawing.Size(22, 15)
        Me.lblInterLoadUnit.TabIndex = 41222
        Me.lblInterLoadUnit.Text = "kN"
        '
        'chbInterLoad
        '
        Me.chbInterLoad.AutoSize = True
        Me.chbInterLoad.Location = New System.Drawing.Point(5, 119)
        Me.chbInterLoad.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.chbInterLoad.Name = "chbInterLoad"
        Me.chbInterLoad.Size = New System.Drawing.Size(145, 19)
        Me.chbInterLoad.TabIndex = 10
        Me.chbInterLoad.Text = "Intermediate Tire Load"
        Me.chbInterLoad.UseVisualStyleBackColor = True
        '
        'txtInterLoad
        '
        Me.txtInterLoad.Location = New System.Drawing.Point(154, 117)
        Me.txtInterLoad.Name = "txtInterLoad"
        Me.txtInterLoad.Size = New System.Drawing.Size(55, 23)
        Me.txtInterLoad.TabIndex = 11
        '
        'lbTireLoad
        '
        Me.lbTireLoad.FormattingEnabled = True
        Me.lbTireLoad.ItemHeight = 15
        Me.lbTireLoad.Location = New System.Drawing.Point(6, 19)
        Me.lbTireLoad.Name = "lbTireLoad"
        Me.lbTireLoad.Size = New System.Drawing.Size(103, 94)
        Me.lbTireLoad.TabIndex = 9
        '
        'gbSpeed
        '
        Me.gbSpeed.Controls.Add(Me.lbSpeed)
        Me.gbSpeed.Location = New System.Drawing.Point(6, 19)
        Me.gbSpeed.Name = "gbSpeed"
        Me.gbSpeed.Size = New System.Drawing.Size(104, 134)
        Me.gbSpeed.TabIndex = 6
        Me.gbSpeed.TabStop = False
        Me.gbSpeed.Text = "Average Speed"
        '
        'lbSpeed
        '
        Me.lbSpeed.FormattingEnabled = True
        Me.lbSpeed.ItemHeight = 15
        Me.lbSpeed.Location = New System.Drawing.Point(6, 19)
        Me.lbSpeed.Name = "lbSpeed"
        Me.lbSpeed.Size = New System.Drawing.Size(74, 94)
        Me.lbSpeed.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 184)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 15)
        Me.Label9.TabIndex = 435345
        Me.Label9.Text = "Note :"
        '
        'RichTextBox2
        '
        Me.RichTextBox2.BackColor = System.Drawing.SystemColors.Control
        Me.RichTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox2.Location = New System.Drawing.Point(6, 200)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.ReadOnly = True
        Me.RichTextBox2.Size = New System.Drawing.Size(342, 47)
        Me.RichTextBox2.TabIndex = 29343242
        Me.RichTextBox2.TabStop = False
        Me.RichTextBox2.Text = "User can select an existing combination of tire load and vehicle speed from the l" & _
            "ist. An intermediate tire load can also be selected for available vehicle speed."
        '
        'gbFriction
        '
        Me.gbFriction.Controls.Add(Me.txtRollFri)
        Me.gbFriction.Controls.Add(Me.chbRollFri)
        Me.gbFriction.Controls.Add(Me.txtBrakeFri)
        Me.gbFriction.Controls.Add(Me.chbRollFricD)
        Me.gbFriction.Controls.Add(Me.chbBrackFri)
        Me.gbFriction.Controls.Add(Me.chbRollFricV)
        Me.gbFriction.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFriction.Location = New System.Drawing.Point(365, 264)
        Me.gbFriction.Name = "gbFriction"
        Me.gbFriction.Size = New System.Drawing.Size(229, 117)
        Me.gbFriction.TabIndex = 12
        Me.gbFriction.TabStop = False
        Me.gbFriction.Text = "Friction Coefficient"
        '
        'txtRollFri
        '
        Me.txtRollFri.Location = New System.Drawing.Point(183, 63)
        Me.txtRollFri.Name = "txtRollFri"
        Me.txtRollFri.Size = New System.Drawing.Size(40, 23)
        Me.txtRollFri.TabIndex = 16
        '
        'chbRollFri
        '
        Me.chbRollFri.AutoSize = True
        Me.chbRollFri.Location = New System.Drawing.Point(6, 19)
        Me.chbRollFri.Name = "chbRollFri"
        Me.chbRollFri.Size = New System.Drawing.Size(167, 19)
        Me.chbRollFri.TabIndex = 13
        Me.chbRollFri.Text = "Rolling Friction Coefficient"
        Me.chbRollFri.UseVisualStyleBackColor = True
        '
        'txtBrakeFri
        '
        Me.txtBrakeFri.Location = New System.Drawing.Point(183, 89)
        Me.txtBrakeFri.Name = "txtBrakeFri"
        Me.txtBrakeFri.Size = New System.Drawing.Size(40, 23)
        Me.txtBrakeFri.TabIndex = 18
        '
        'chbRollFricD
        '
        Me.chbRollFricD.AutoSize = True
        Me.chbRollFricD.Location = New System.Drawing.Point(27, 42)
        Me.chbRollFricD.Name = "chbRollFricD"
        Me.chbRollFricD.Size = New System.Drawing.Size(170, 19)
        Me.chbRollFricD.TabIndex = 14
        Me.chbRollFricD.Text = "Use Existing Measured Data"
        Me.chbRollFricD.UseVisualStyleBackColor = True
        '
        'chbBrackFri
        '
        Me.chbBrackFri.AutoSize = True
        Me.chbBrackFri.Location = New System.Drawing.Point(6, 90)
        Me.chbBrackFri.Name = "chbBrackFri"
        Me.chbBrackFri.Size = New System.Drawing.Size(176, 19)
        Me.chbBrackFri.TabIndex = 17
        Me.chbBrackFri.Text = "Bracking Friction Coefficient"
        Me.chbBrackFri.UseVisualStyleBackColor = True
        '
        'chbRollFricV
        '
        Me.chbRollFricV.AutoSize = True
        Me.chbRollFricV.Location = New System.Drawing.Point(27, 65)
        Me.chbRollFricV.Name = "chbRollFricV"
        Me.chbRollFricV.Size = New System.Drawing.Size(105, 19)
        Me.chbRollFricV.TabIndex = 15
        Me.chbRollFricV.Text = "Specify a Value"
        Me.chbRollFricV.UseVisualStyleBackColor = True
        '
        'btnPrevious
        '
        Me.btnPrevious.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrevious.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevious.Image = CType(resources.GetObject("btnPrevious.Image"), System.Drawing.Image)
        Me.btnPrevious.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrevious.Location = New System.Drawing.Point(339, 520)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(75, 30)
        Me.btnPrevious.TabIndex = 20
        Me.btnPrevious.Text = "     Previous"
        Me.btnPrevious.UseVisualStyleBackColor = False
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.SystemColors.Control
        Me.btnNext.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Image = CType(resources.GetObject("btnNext.Image"), System.Drawing.Image)
        Me.btnNext.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNext.Location = New System.Drawing.Point(429, 520)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 30)
        Me.btnNext.TabIndex = 21
        Me.btnNext.Text = "Next"
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(249, 520)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 30)
        Me.btnCancel.TabIndex = 19
        Me.btnCancel.Text = "      Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(519, 520)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 30)
        Me.btnOK.TabIndex = 22
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 1
        '
        'frm07_1Userdataload
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(597, 555)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbFriction)
        Me.Controls.Add(Me.btnPrevious)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.gbTireLoad)
        Me.Controls.Add(Me.gbTire)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm07_1Userdataload"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Option C : User-Selected Tire Configuration and Contact Pressure Distribution fr" & _
            "om Database"
        Me.gbTirePressure.ResumeLayout(False)
        Me.gbTire.ResumeLayout(False)
        Me.gbTire.PerformLayout()
        Me.gbTireLoad.ResumeLayout(False)
        Me.gbTireLoad.PerformLayout()
        Me.gbTireLoadd.ResumeLayout(False)
        Me.gbTireLoadd.PerformLayout()
        Me.gbSpeed.ResumeLayout(False)
        Me.gbFriction.ResumeLayout(False)
        Me.gbFriction.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
