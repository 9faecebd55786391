' Sets up one step of a tire data wizard when the form loads: it closes the previous step's form,
' locks the main window and its tree views, and marks the first input node as the current step. It
' picks unit factors and labels from iUNITS, then resets the friction controls to "none". Next it
' either leaves every input cleared and disabled for a first visit, or refills the controls from
' shared saved values. On a refill it reads either the normal saved set or the "c"-suffixed set,
' depending on GlobVar_frm07_2.iPREClICK. SetFonts runs last and applies the shared font family to
' the form and its controls.
Partial Public Class frm07_1Userdataload
    Inherits System.Windows.Forms.Form

    Private Sub frm07_1Userdataload_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Me.BringToFront()
        ' Closes the previous wizard form once this one is in front, so only one step window stays
        ' open.
        frm04LoadCases.Close()


        ' Disables the main form and each of its tree views so the user cannot move to another
        ' step while this dialog is open.
        frm01NEW.Enabled = False
        frm01NEW.tvInput.Enabled = False
        frm01NEW.tvProInfo.Enabled = False
        frm01NEW.tvProject.Enabled = False
        frm01NEW.tvResults.Enabled = False

        ' Highlights the first child of the first input node to show which step is active in the
        ' main form's input tree.
        frm01NEW.tvInput.Nodes.Item(0).Nodes.Item(0).BackColor = Color.FromKnownColor(KnownColor.Highlight)


        ' Resets the shared load-finished flag to 0 and keeps OK disabled until the inputs are
        ' filled in.
        iFRMLOADFINISH = 0
        btnOK.Enabled = False

        btnPrevious.Enabled = True


        'defnition factor for pressure, speed
        If iUNITS = 0 Then
            ' The metric branch uses factor 1.0 for pressure and load, labelled kPa and kN, so
            ' these factors rescale those values for psi and lb; for example 100 ×
            ' 0.14503773773020923 gives about 14.5 psi. Speed works the other way: mph has factor
            ' 1 and km/h has 1.609344. If iUNITS is neither 0 nor 1, the earlier factors and
            ' labels stay in place.
            d_pressurefactor = 0.14503773773020923
            d_speedfactor = 1
            d_loadfactor = 224.8089431
            s_loadunit = "  lb"
            s_pressureunit = "  psi"
            s_speedunit = "  mph"
            i_pressuredigit = 1
        ElseIf (iUNITS = 1) Then
            d_pressurefactor = 1.0
            d_speedfactor = 1.609344
            d_loadfactor = 1.0
            s_loadunit = "  kN"
            s_pressureunit = "  kPa"
            s_speedunit = "  km/h"
            i_pressuredigit = 0
        End If

        'default setting for Friction
        chbRollFri.Enabled = True
        ' Default friction state is "none": only the two main friction checkboxes can be used, and
        ' the sub-options and coefficient boxes stay disabled and empty. The restore branches
        ' below build on this baseline.
        chbRollFri.Checked = False
        chbRollFricD.Enabled = False
        chbRollFricV.Enabled = False
        chbRollFricD.Checked = False
        chbRollFricV.Checked = False
        txtRollFri.Text = ""
        txtRollFri.Enabled = False
        chbBrackFri.Enabled = True
        chbBrackFri.Checked = False
        txtBrakeFri.Enabled = False
        txtBrakeFri.Text = ""

        txtInterLoad.Enabled = False

        ' A count of 0 means no tire data has been entered yet. Every input except tire type is
        ' disabled and Next is off, so the user has to start from tire type.
        If iFRM07_1NOOFLOAD = 0 Then ' 1ST TIME UESR CLICK TIRE DATA
            lbTireType.SelectedIndex = -1
            ' Empties the measurement-device list. Nothing in this method adds items back to it.
            lbTireConfig.Items.Clear()
            lbTireConfig.SelectedIndex = -1
            lbTireConfig.Enabled = False
            lbTirePressure.Enabled = False
            gbTireLoad.Enabled = False
            txtInterLoad.Enabled = False
            gbFriction.Enabled = False
            chbRollFricD.Enabled = False
            chbRollFricV.Enabled = False
            txtBrakeFri.Enabled = False
            txtRollFri.Enabled = False
            btnNext.Enabled = False


        ElseIf iFRM07_1NOOFLOAD > 0 Then

            ' Any iPREClICK value other than 1 restores the normal saved values.
            If (GlobVar_frm07_2.iPREClICK <> 1) Then

                'Tire Type
                lbTireType.SelectedIndex = -1 ' [20160602]
                ' Clearing the selection first makes this assignment a change from "no selection"
                ' rather than from whatever item was selected before.
                lbTireType.SelectedItem = GlobVar_frm07_1.sTIRETYPE

                'tIRE mEASUREMENT DEVICE
                lbTireConfig.SelectedItem = GlobVar_frm07_1.sMEASDEVICE

                'Tire Pressure
                lbTirePressure.SelectedItem = GlobVar_frm07_1.sTIREPRESSURE

                'Speed
                lbSpeed.SelectedItem = sSPEED

                'Load
                If (iLOADTYPE = 0) Then
                    ' Load type 0 means the load is picked from the list, so the typed
                    ' intermediate load is unchecked and emptied. Load type 1 does the opposite:
                    ' the list selection is cleared and dTIREINTERLOAD is shown in the text box.
                    ' Any other value leaves the load controls as they were.
                    lbTireLoad.SelectedItem = sTIRELOAD
                    chbInterLoad.Checked = False
                    txtInterLoad.Enabled = False
                    txtInterLoad.Text = ""

                ElseIf (iLOADTYPE = 1) Then
                    lbTireLoad.SelectedIndex = -1
                    chbInterLoad.Checked = True
                    txtInterLoad.Enabled = True
                    txtInterLoad.Text = CStr(dTIREINTERLOAD)

                End If

                'friction
                If (iTYPREFRIC = 0) Then

                ElseIf (iTYPREFRIC = 1) Then
                    ' Friction type 0 keeps the "none" defaults. Type 1 checks rolling friction
                    ' with the D option and no coefficient. Type 2 checks rolling friction with
                    ' the V option and shows dFRICCOEFF. Type 3 checks braking friction and shows
                    ' the same dFRICCOEFF in the brake box. Only one stored coefficient exists, so
                    ' types 2 and 3 share it.
                    chbRollFri.Checked = True
                    chbRollFricD.Checked = True

                ElseIf (iTYPREFRIC = 2) Then
                    chbRollFri.Checked = True
                    chbRollFricV.Checked = True
                    txtRollFri.Enabled = True
                    txtRollFri.Text = CStr(dFRICCOEFF)

                ElseIf (iTYPREFRIC = 3) Then
                    chbBrackFri.Checked = True
                    txtBrakeFri.Enabled = True
                    txtBrakeFri.Text = CStr(dFRICCOEFF)


                End If


            ElseIf (GlobVar_frm07_2.iPREClICK = 1) Then

                ' Clears the flag before restoring, so the next load of this form reads the normal
                ' saved set unless iPREClICK is set to 1 again.
                GlobVar_frm07_2.iPREClICK = 0

                'Tire Type
                lbTireType.SelectedIndex = -1 ' [20160602]
                ' Same restore sequence as the branch above, but it reads the "c"-suffixed saved
                ' values: tire type, device, pressure, speed, load type, load, friction type and
                ' coefficient.
                lbTireType.SelectedItem = GlobVar_frm07_1.sTIRETYPEc

                'tIRE mEASUREMENT DEVICE
                lbTireConfig.SelectedItem = sMEASDEVICEc

                'Tire Pressure
                lbTirePressure.SelectedItem = sTIREPRESSUREc

                'Speed
                lbSpeed.SelectedItem = sSPEEDc

                'Load
                If (iLOADTYPEc = 0) Then
                    ' Load type handling matches the normal branch, using iLOADTYPEc, sTIRELOADc
                    ' and dTIREINTERLOADc.
                    lbTireLoad.SelectedItem = sTIRELOADc
                    chbInterLoad.Checked = False
                    txtInterLoad.Enabled = False
                    txtInterLoad.Text = ""

                ElseIf (iLOADTYPEc = 1) Then
                    lbTireLoad.SelectedIndex = -1
                    chbInterLoad.Checked = True
                    txtInterLoad.Enabled = True
                    txtInterLoad.Text = CStr(dTIREINTERLOADc)

                End If

                'friction
                If (iTYPREFRICc = 0) Then

                ElseIf (iTYPREFRICc = 1) Then
                    ' Friction handling matches the normal branch, using iTYPREFRICc and
                    ' dFRICCOEFFc.
                    chbRollFri.Checked = True
                    chbRollFricD.Checked = True

                ElseIf (iTYPREFRICc = 2) Then
                    chbRollFri.Checked = True
                    chbRollFricV.Checked = True
                    txtRollFri.Enabled = True
                    txtRollFri.Text = CStr(dFRICCOEFFc)

                ElseIf (iTYPREFRICc = 3) Then
                    chbBrackFri.Checked = True
                    txtBrakeFri.Enabled = True
                    txtBrakeFri.Text = CStr(dFRICCOEFFc)

                End If


            End If

        End If

        ' Fonts are applied after all the control states are set.
        SetFonts()
    End Sub

    Private Sub SetFonts()
        ' Uses FntFC.Families(1), so FntFC must hold at least two families. The form gets 8.25 pt
        ' and each listed control gets 9 pt, all regular style in points. A new Font object is
        ' created for every control on each load.
        Me.Font = New System.Drawing.Font(FntFC.Families(1), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFriction.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbSpeed.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTire.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTireLoad.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTireLoadd.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTirePressure.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInterLoadUnit.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSpeed.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTireConfig.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTireLoad.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTirePressure.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTireType.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox2.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBrakeFri.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInterLoad.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRollFri.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbBrackFri.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbInterLoad.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbRollFri.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbRollFricD.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbRollFricV.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevious.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub


End Class
