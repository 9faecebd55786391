<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm03SiteInfo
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
        Me.lblProLocation = New System.Windows.Forms.Label
        Me.txtProLocation = New System.Windows.Forms.TextBox
        Me.lblProID = New System.Windows.Forms.Label
        Me.txtProID = New System.Windows.Forms.TextBox
        Me.lblSecID = New System.Windows.Forms.Label
        Me.txtSecID = New System.Windows.Forms.TextBox
        Me.lblProDate = New System.Windows.Forms.Label
        Me.dtpProDate = New System.Windows.Forms.DateTimePicker
        Me.lblStmpFormat = New System.Windows.Forms.Label
        Me.txtStmpFormat = New System.Windows.Forms.TextBox
        Me.lblStmpBegin = New System.Windows.Forms.Label
        Me.txtStmpBegin = New System.Windows.Forms.TextBox
        Me.lblStmpEnd = New System.Windows.Forms.Label
        Me.txtStmpEnd = New System.Windows.Forms.TextBox
        Me.lblTrafficDir = New System.Windows.Forms.Label
        Me.txtTrafficDir = New System.Windows.Forms.TextBox
        Me.lblProDescript = New System.Windows.Forms.Label
        Me.txtProDescript = New System.Windows.Forms.TextBox
        Me.btOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblProLocation
        '
        Me.lblProLocation.AutoSize = True
        Me.lblProLocation.Location = New System.Drawing.Point(12, 18)
        Me.lblProLocation.Name = "lblProLocation"
        Me.lblProLocation.Size = New System.Drawing.Size(100, 15)
        Me.lblProLocation.TabIndex = 0
        Me.lblProLocation.Text = "Location"
        '
        'txtProLocation
        '
        Me.txtProLocation.Location = New System.Drawing.Point(125, 15)
        Me.txtProLocation.Name = "txtProLocation"
        Me.txtProLocation.Size = New System.Drawing.Size(220, 23)
        Me.txtProLocation.TabIndex = 1
        '
        'lblProID
        '
        Me.lblProID.AutoSize = True
        Me.lblProID.Location = New System.Drawing.Point(12, 48)
        Me.lblProID.Name = "lblProID"
        Me.lblProID.Size = New System.Drawing.Size(100, 15)
        Me.lblProID.TabIndex = 2
        Me.lblProID.Text = "Project ID"
        '
        'txtProID
        '
        Me.txtProID.Location = New System.Drawing.Point(125, 45)
        Me.txtProID.Name = "txtProID"
        Me.txtProID.Size = New System.Drawing.Size(220, 23)
        Me.txtProID.TabIndex = 3
        '
        'lblSecID
        '
        Me.lblSecID.AutoSize = True
        Me.lblSecID.Location = New System.Drawing.Point(12, 78)
        Me.lblSecID.Name = "lblSecID"
        Me.lblSecID.Size = New System.Drawing.Size(100, 15)
        Me.lblSecID.TabIndex = 4
        Me.lblSecID.Text = "Section ID"
        '
        'txtSecID
        '
        Me.txtSecID.Location = New System.Drawing.Point(125, 75)
        Me.txtSecID.Name = "txtSecID"
        Me.txtSecID.Size = New System.Drawing.Size(220, 23)
        Me.txtSecID.TabIndex = 5
        '
        'lblProDate
        '
        Me.lblProDate.AutoSize = True
        Me.lblProDate.Location = New System.Drawing.Point(12, 108)
        Me.lblProDate.Name = "lblProDate"
        Me.lblProDate.Size = New System.Drawing.Size(100, 15)
        Me.lblProDate.TabIndex = 6
        Me.lblProDate.Text = "Date"
        '
        'dtpProDate
        '
        Me.dtpProDate.Location = New System.Drawing.Point(125, 105)
        Me.dtpProDate.Name = "dtpProDate"
        Me.dtpProDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpProDate.Size = New System.Drawing.Size(220, 23)
        Me.dtpProDate.TabIndex = 7
        '
        'lblStmpFormat
        '
        Me.lblStmpFormat.AutoSize = True
        Me.lblStmpFormat.Location = New System.Drawing.Point(12, 138)
        Me.lblStmpFormat.Name = "lblStmpFormat"
        Me.lblStmpFormat.Size = New System.Drawing.Size(100, 15)
        Me.lblStmpFormat.TabIndex = 8
        Me.lblStmpFormat.Text = "Station Format"
        '
        'txtStmpFormat
        '
        Me.txtStmpFormat.Location = New System.Drawing.Point(125, 135)
        Me.txtStmpFormat.Name = "txtStmpFormat"
        Me.txtStmpFormat.Size = New System.Drawing.Size(220, 23)
        Me.txtStmpFormat.TabIndex = 9
        '
        'lblStmpBegin
        '
        Me.lblStmpBegin.AutoSize = True
        Me.lblStmpBegin.Location = New System.Drawing.Point(12, 168)
        Me.lblStmpBegin.Name = "lblStmpBegin"
        Me.lblStmpBegin.Size = New System.Drawing.Size(100, 15)
        Me.lblStmpBegin.TabIndex = 10
        Me.lblStmpBegin.Text = "Station Begin"
        '
        'txtStmpBegin
        '
        Me.txtStmpBegin.Location = New System.Drawing.Point(125, 165)
        Me.txtStmpBegin.Name = "txtStmpBegin"
        Me.txtStmpBegin.Size = New System.Drawing.Size(220, 23)
        Me.txtStmpBegin.TabIndex = 11
        '
        'lblStmpEnd
        '
        Me.lblStmpEnd.AutoSize = True
        Me.lblStmpEnd.Location = New System.Drawing.Point(12, 198)
        Me.lblStmpEnd.Name = "lblStmpEnd"
        Me.lblStmpEnd.Size = New System.Drawing.Size(100, 15)
        Me.lblStmpEnd.TabIndex = 12
        Me.lblStmpEnd.Text = "Station End"
        '
        'txtStmpEnd
        '
        Me.txtStmpEnd.Location = New System.Drawing.Point(125, 195)
        Me.txtStmpEnd.Name = "txtStmpEnd"
        Me.txtStmpEnd.Size = New System.Drawing.Size(220, 23)
        Me.txtStmpEnd.TabIndex = 13
        '
        'lblTrafficDir
        '
        Me.lblTrafficDir.AutoSize = True
        Me.lblTrafficDir.Location = New System.Drawing.Point(12, 228)
        Me.lblTrafficDir.Name = "lblTrafficDir"
        Me.lblTrafficDir.Size = New System.Drawing.Size(100, 15)
        Me.lblTrafficDir.TabIndex = 14
        Me.lblTrafficDir.Text = "Traffic Direction"
        '
        'txtTrafficDir
        '
        Me.txtTrafficDir.Location = New System.Drawing.Point(125, 225)
        Me.txtTrafficDir.Name = "txtTrafficDir"
        Me.txtTrafficDir.Size = New System.Drawing.Size(220, 23)
        Me.txtTrafficDir.TabIndex = 15
        '
        'lblProDescript
        '
        Me.lblProDescript.AutoSize = True
        Me.lblProDescript.Location = New System.Drawing.Point(12, 258)
        Me.lblProDescript.Name = "lblProDescript"
        Me.lblProDescript.Size = New System.Drawing.Size(100, 15)
        Me.lblProDescript.TabIndex = 16
        Me.lblProDescript.Text = "Description"
        '
        'txtProDescript
        '
        Me.txtProDescript.Location = New System.Drawing.Point(125, 255)
        Me.txtProDescript.Name = "txtProDescript"
        Me.txtProDescript.Size = New System.Drawing.Size(220, 23)
        Me.txtProDescript.TabIndex = 17
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(189, 290)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(75, 30)
        Me.btOK.TabIndex = 18
        Me.btOK.Text = "OK"
        Me.btOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(270, 290)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 30)
        Me.btnCancel.TabIndex = 19
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frm03SiteInfo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(357, 332)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblProLocation)
        Me.Controls.Add(Me.txtProLocation)
        Me.Controls.Add(Me.lblProID)
        Me.Controls.Add(Me.txtProID)
        Me.Controls.Add(Me.lblSecID)
        Me.Controls.Add(Me.txtSecID)
        Me.Controls.Add(Me.lblProDate)
        Me.Controls.Add(Me.dtpProDate)
        Me.Controls.Add(Me.lblStmpFormat)
        Me.Controls.Add(Me.txtStmpFormat)
        Me.Controls.Add(Me.lblStmpBegin)
        Me.Controls.Add(Me.txtStmpBegin)
        Me.Controls.Add(Me.lblStmpEnd)
        Me.Controls.Add(Me.txtStmpEnd)
        Me.Controls.Add(Me.lblTrafficDir)
        Me.Controls.Add(Me.txtTrafficDir)
        Me.Controls.Add(Me.lblProDescript)
        Me.Controls.Add(Me.txtProDescript)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm03SiteInfo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Site / Project Identification"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblProLocation As System.Windows.Forms.Label
    Friend WithEvents txtProLocation As System.Windows.Forms.TextBox
    Friend WithEvents lblProID As System.Windows.Forms.Label
    Friend WithEvents txtProID As System.Windows.Forms.TextBox
    Friend WithEvents lblSecID As System.Windows.Forms.Label
    Friend WithEvents txtSecID As System.Windows.Forms.TextBox
    Friend WithEvents lblProDate As System.Windows.Forms.Label
    Friend WithEvents dtpProDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblStmpFormat As System.Windows.Forms.Label
    Friend WithEvents txtStmpFormat As System.Windows.Forms.TextBox
    Friend WithEvents lblStmpBegin As System.Windows.Forms.Label
    Friend WithEvents txtStmpBegin As System.Windows.Forms.TextBox
    Friend WithEvents lblStmpEnd As System.Windows.Forms.Label
    Friend WithEvents txtStmpEnd As System.Windows.Forms.TextBox
    Friend WithEvents lblTrafficDir As System.Windows.Forms.Label
    Friend WithEvents txtTrafficDir As System.Windows.Forms.TextBox
    Friend WithEvents lblProDescript As System.Windows.Forms.Label
    Friend WithEvents txtProDescript As System.Windows.Forms.TextBox
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
