<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm04LoadCases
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm04LoadCases))
        Me.gbLoadCase = New System.Windows.Forms.GroupBox
        Me.rbNonHighVehiLoad = New System.Windows.Forms.RadioButton
        Me.rbUserLoadCaseData = New System.Windows.Forms.RadioButton
        Me.rbVehicleDyna = New System.Windows.Forms.RadioButton
        Me.rbUserLoadCase = New System.Windows.Forms.RadioButton
        Me.rbUserPreLoadCase = New System.Windows.Forms.RadioButton
        Me.rbPreLoadCase = New System.Windows.Forms.RadioButton
        Me.btnCANCEL = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.gbLoadCase.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbLoadCase
        '
        Me.gbLoadCase.Controls.Add(Me.rbNonHighVehiLoad)
        Me.gbLoadCase.Controls.Add(Me.rbUserLoadCaseData)
        Me.gbLoadCase.Controls.Add(Me.rbVehicleDyna)
        Me.gbLoadCase.Controls.Add(Me.rbUserLoadCase)
        Me.gbLoadCase.Controls.Add(Me.rbUserPreLoadCase)
        Me.gbLoadCase.Controls.Add(Me.rbPreLoadCase)
        Me.gbLoadCase.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbLoadCase.Location = New System.Drawing.Point(2, -1)
        Me.gbLoadCase.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.gbLoadCase.Name = "gbLoadCase"
        Me.gbLoadCase.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.gbLoadCase.Size = New System.Drawing.Size(522, 199)
        Me.gbLoadCase.TabIndex = 0
        Me.gbLoadCase.TabStop = False
        '
        'rbNonHighVehiLoad
        '
        Me.rbNonHighVehiLoad.AutoSize = True
        Me.rbNonHighVehiLoad.Location = New System.Drawing.Point(6, 138)
        Me.rbNonHighVehiLoad.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rbNonHighVehiLoad.Name = "rbNonHighVehiLoad"
        Me.rbNonHighVehiLoad.Size = New System.Drawing.Size(241, 19)
        Me.rbNonHighVehiLoad.TabIndex = 5
        Me.rbNonHighVehiLoad.Text = "Option E : Special Non-Highway Vehicles"
        Me.rbNonHighVehiLoad.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rbNonHighVehiLoad.UseVisualStyleBackColor = True
        '
        'rbUserLoadCaseData
        '
        Me.rbUserLoadCaseData.AutoSize = True
        Me.rbUserLoadCaseData.Location = New System.Drawing.Point(6, 77)
        Me.rbUserLoadCaseData.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rbUserLoadCaseData.Name = "rbUserLoadCaseData"
        Me.rbUserLoadCaseData.Size = New System.Drawing.Size(514, 19)
        Me.rbUserLoadCaseData.TabIndex = 3
        Me.rbUserLoadCaseData.Text = "Option C : User-Selected Tire Configuration and Contact Pressure Distribution fro" & _
            "m Database"
        Me.rbUserLoadCaseData.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rbUserLoadCaseData.UseVisualStyleBackColor = True
        '
        'rbVehicleDyna
        '
        Me.rbVehicleDyna.AutoSize = True
        Me.rbVehicleDyna.Location = New System.Drawing.Point(6, 108)
        Me.rbVehicleDyna.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rbVehicleDyna.Name = "rbVehicleDyna"
        Me.rbVehicleDyna.Size = New System.Drawing.Size(328, 19)
        Me.rbVehicleDyna.TabIndex = 4
        Me.rbVehicleDyna.Text = "Option D : Semi-Trailer Truck Including Vehicle Dynamics"
        Me.rbVehicleDyna.UseVisualStyleBackColor = True
        '
        'rbUserLoadCase
        '
        Me.rbUserLoadCase.AutoSize = True
        Me.rbUserLoadCase.Location = New System.Drawing.Point(6, 169)
        Me.rbUserLoadCase.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rbUserLoadCase.Name = "rbUserLoadCase"
        Me.rbUserLoadCase.Size = New System.Drawing.Size(416, 19)
        Me.rbUserLoadCase.TabIndex = 6
        Me.rbUserLoadCase.Text = "Option F : User-Input Tire Configuration and Contact Pressure Distribution"
        Me.rbUserLoadCase.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rbUserLoadCase.UseVisualStyleBackColor = True
        '
        'rbUserPreLoadCase
        '
        Me.rbUserPreLoadCase.AutoSize = True
        Me.rbUserPreLoadCase.Checked = True
        Me.rbUserPreLoadCase.Location = New System.Drawing.Point(6, 48)
        Me.rbUserPreLoadCase.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rbUserPreLoadCase.Name = "rbUserPreLoadCase"
        Me.rbUserPreLoadCase.Size = New System.Drawing.Size(451, 19)
        Me.rbUserPreLoadCase.TabIndex = 2
        Me.rbUserPreLoadCase.TabStop = True
        Me.rbUserPreLoadCase.Text = "Option B : User-Selected  Pre-Defined Axle/Tire Configuration (Uniform Pressure)"
        Me.rbUserPreLoadCase.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.rbUserPreLoadCase.UseVisualStyleBackColor = True
        '
        'rbPreLoadCase
        '
        Me.rbPreLoadCase.AutoSize = True
        Me.rbPreLoadCase.Location = New System.Drawing.Point(6, 19)
        Me.rbPreLoadCase.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rbPreLoadCase.Name = "rbPreLoadCase"
        Me.rbPreLoadCase.Size = New System.Drawing.Size(210, 19)
        Me.rbPreLoadCase.TabIndex = 1
        Me.rbPreLoadCase.TabStop = True
        Me.rbPreLoadCase.Text = "Option A : Pre-Defined Load Cases "
        Me.rbPreLoadCase.UseVisualStyleBackColor = True
        '
        'btnCANCEL
        '
        Me.btnCANCEL.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCANCEL.Image = CType(resources.GetObject("btnCANCEL.Image"), System.Drawing.Image)
        Me.btnCANCEL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCANCEL.Location = New System.Drawing.Point(368, 204)
        Me.btnCANCEL.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btnCANCEL.Name = "btnCANCEL"
        Me.btnCANCEL.Size = New System.Drawing.Size(74, 30)
        Me.btnCANCEL.TabIndex = 7
        Me.btnCANCEL.Text = "   Cancel"
        Me.btnCANCEL.UseCompatibleTextRendering = True
        Me.btnCANCEL.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnOK.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(449, 204)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(74, 30)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frm04LoadCases
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(528, 236)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCANCEL)
        Me.Controls.Add(Me.gbLoadCase)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm04LoadCases"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Axle Configuration and Contact Pressure Distribution"
        Me.gbLoadCase.ResumeLayout(False)
        Me.gbLoadCase.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbLoadCase As System.Windows.Forms.GroupBox
    Friend WithEvents rbPreLoadCase As System.Windows.Forms.RadioButton
    Friend WithEvents rbUserLoadCase As System.Windows.Forms.RadioButton
    Friend WithEvents rbUserPreLoadCase As System.Windows.Forms.RadioButton
    Friend WithEvents btnCANCEL As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents rbVehicleDyna As System.Windows.Forms.RadioButton
    Friend WithEvents rbUserLoadCaseData As System.Windows.Forms.RadioButton
    Friend WithEvents rbNonHighVehiLoad As System.Windows.Forms.RadioButton
End Class
