' Edits the properties of one pavement layer in a dialog: thickness, Young's modulus E, Poisson's
' ratio, damping and, for one analysis type, unit weight. E can be typed in directly, preset from
' a standard-material list read from text files, or computed from a CBR or R value. Each input
' box's TextChanged handler checks its value and sets one slot of i_monitor, and OK becomes
' available only when all seven slots are 1. While the dialog is open the main form frm01NEW is
' disabled. OK writes the values into shared arrays indexed by iUMATINDEX and jLNOINDICATOR and
' marks the layer's tree node; both OK and Cancel re-enable the main form.
Imports System.IO

Public Class frm11UBMat
    ''' <summary>
    ''' Current E value shared by the handlers: set by the standard-material list, by typing, or by
    ''' the CBR/R formulas. rbUMatE_CheckedChanged uses it to refill the E box when the direct-entry
    ''' option is chosen again.
    ''' </summary>
    Private d_ECalc As Double
    Private d_CBR As Double
    Private d_R As Double
    Private d_Poiss As Double
    Private d_Damp As Double
    Private d_UW As Double
    Private d_LThick As Double
    ''' <summary>
    ''' Upper limit, lower limit and typical E of the chosen standard material, each taken from the
    ''' line of a text file that matches the combo index.
    ''' </summary>
    Private i_mrupperlimit As Integer
    Private i_mrlowerlimit As Integer
    Private i_mrtypicalvalue As Integer
    ''' <summary>
    ''' Seven validity flags: 0 thickness, 1 E, 2 CBR, 3 R, 4 Poisson's ratio, 5 unit weight, 6
    ''' damping. A flag is 1 when that input is acceptable or not needed, and OK needs their sum to
    ''' be 7.
    ''' </summary>
    Private i_monitor(6) As Integer
    Private Sub frmUBMAT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Disabling frm01NEW and its tree views keeps the user in this dialog until OK or Cancel
        ' turns them back on.
        Me.BringToFront()
        frm01NEW.Enabled = False
        frm01NEW.tvInput.Enabled = False
        frm01NEW.tvProject.Enabled = False
        frm01NEW.tvProInfo.Enabled = False
        frm01NEW.tvResults.Enabled = False

        ' Highlights this layer's node under the fourth child of the input tree's root, the same
        ' node that btnOK_Click later gives image 1.
        frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(jLNOINDICATOR).BackColor = Color.FromKnownColor(KnownColor.Highlight)

        ' In VB, + binds tighter than &, so the zero-based layer index is shown one-based: index 0
        ' gives "Layer 1".
        Me.Text = "Pavement Layer Properties - Layer " & jLNOINDICATOR + 1
        lblUMatLName.Text = "Layer " & jLNOINDICATOR + 1
        lblUMatLThickU.Text = sLENGTHUNIT
        lblUMatEU.Text = sSTRESSUNIT
        btnOK.Enabled = False

        ' Assigning the text fires txtUMatLThick_TextChanged, and the next line then sets the
        ' thickness flag to 1 anyway.
        txtUMatLThick.Text = dLAYERTHICKNESS(jLNOINDICATOR)

        d_LThick = dLAYERTHICKNESS(jLNOINDICATOR)

        i_monitor(0) = 1

        If iUNITS = 1 Then
            lblUMatUWu.Text = "kN/m³"
        Else
            lblUMatUWu.Text = "lb/in³"
        End If

        ' When iANATYPE is 1, unit weight is entered and must pass its handler, so flag 5 starts
        ' at 0. Otherwise the box is disabled, flag 5 is preset to 1, and OK stores a fixed unit
        ' weight.
        If iANATYPE = 1 Then
            lblUMatUWu.Enabled = True
            Label2.Enabled = True
            txtUMatUW.Enabled = True

            i_monitor(5) = 0
        Else
            lblUMatUWu.Enabled = False
            Label2.Enabled = False
            txtUMatUW.Enabled = False
            i_monitor(5) = 1
        End If

        ' A count of zero means this material has not yet been saved through OK. The form then
        ' starts from defaults, and choosing combo index 0 fires SelectedIndexChanged, which fills
        ' E with that material's typical value.
        If iFRM11NOOFLOAD(iUMATINDEX) = 0 Then
            cbbUMatStandardMat.Enabled = True
            rtxtUMatNote.Text = " Young's modulus can be specified directly or by using CBR value or R value"
            rbUMatE.Checked = True
            txtUMatE.Enabled = True
            lblUMatEU.Enabled = True
            txtUMatCBR.Enabled = False
            txtUMatR.Enabled = False
            btnUMatECal.Enabled = False
            cbbUMatStandardMat.SelectedIndex = 0
        ElseIf iFRM11NOOFLOAD(iUMATINDEX) > 0 Then
            ' For a material that was saved before, flags 0 to 5 are preset to 1. Flag 6 is set by
            ' the damping handler when its box is filled below.
            For i As Integer = 0 To 5 Step 1
                i_monitor(i) = 1
            Next
            ' Selecting the stored item fires SelectedIndexChanged, which overwrites d_ECalc and
            ' the E box with the typical value. The branches below come after it, so the stored E
            ' replaces that value.
            cbbUMatStandardMat.SelectedItem = sUMATSTTYPE(iUMATINDEX)

            ' iMATEIDENTIFIER records which option was used for E: 1 direct, 2 CBR, 3 R, as
            ' written by btnOK_Click.
            If iMATEIDENTIFIER(iUMATINDEX) = 1 Then
                d_ECalc = dUMATE(iUMATINDEX)
                rbUMatE.Checked = True

            ElseIf iMATEIDENTIFIER(iUMATINDEX) = 2 Then
                ' d_CBR must be set before the radio button is checked, because
                ' rbUMatCBR_CheckedChanged copies it into the CBR box. That fires the CBR handler,
                ' which recomputes E from it.
                d_CBR = dUMATCBR(iUMATINDEX)
                d_ECalc = dUMATE(iUMATINDEX)
                rbUMatCBR.Checked = True

            ElseIf iMATEIDENTIFIER(iUMATINDEX) = 3 Then

                d_R = dUMATR(iUMATINDEX)
                d_ECalc = dUMATE(iUMATINDEX)
                rbUMatR.Checked = True
            End If

            txtUMatPoiss.Text = dUMATPOISS(iUMATINDEX)
            txtUMatDamp.Text = dUMATDAMP(iUMATINDEX)
            If iANATYPE = 1 Then
                txtUMatUW.Text = dMATUNITWEIGHT(jLNOINDICATOR)
            End If

            txtUMatLThick.Text = dLAYERTHICKNESS(jLNOINDICATOR)
            ' Unlike the TextChanged handlers, which require iANALYSIS = 0, this step enables OK
            ' for any iANALYSIS except 1000.
            If iANALYSIS = 1000 Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If

        End If

        SetFonts()

    End Sub
    ''' <summary>
    ''' Gives the form the second family of the FntFC collection at 8.25 pt and each listed control
    ''' the same family at 9 pt. It needs FntFC to hold at least two families.
    ''' </summary>
    Public Sub SetFonts()
        Me.Font = New Drawing.Font(FntFC.Families(1), 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        gbUMatStrength.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        gbUMatType.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label1.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label2.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label3.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label4.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblrel.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblUMatEU.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblUMatLName.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblUMatLThick.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblUMatLThickU.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblUMatPoiss.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblUMatUWu.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtUMatCBR.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtUMatDamp.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtUMatE.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtUMatLThick.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtUMatPoiss.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtUMatR.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtUMatUW.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        cbbUMatStandardMat.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        rtxtUMatNote.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        rbUMatCBR.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        rbUMatE.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        rbUMatR.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnOK.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnCancel.Font = New Drawing.Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

    End Sub
    Private Sub cbbUMatStandardMat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbUMatStandardMat.SelectedIndexChanged
        ' mrcounter counts lines skipped in each file until it reaches the combo index. For index
        ' 2, two lines are read and dropped and the third is kept.
        Dim mrcounter As Integer = 0
        Dim index As Integer
        Dim muppervalue As String
        Dim mlowervalue As String
        Dim mtypicalvalue As String
        Dim mt As String = ""


        ' Paths are built from the program's material files folder. iUNITS
        ' 0 uses the US files and 1 the SI files. For any other value nothing is read and the
        ' previous values remain.
        If iUNITS = 0 Then
            Dim mulower As New IO.StreamReader(sMATFILESFOLDER & "UMatUC-US.txt")
            Dim mlower As New IO.StreamReader(sMATFILESFOLDER & "UMatLC-US.txt")
            Dim mtypical As New IO.StreamReader(sMATFILESFOLDER & "UMatTVC-US.txt")

            mrcounter = 0
            index = cbbUMatStandardMat.SelectedIndex
            While Not mulower Is Nothing
                If mrcounter = index Then
                    ' The line is converted implicitly to Integer, so each line of the file is
                    ' expected to hold a whole number.
                    i_mrupperlimit = mulower.ReadLine
                    Exit While
                Else
                    muppervalue = mulower.ReadLine
                End If
                mrcounter = mrcounter + 1
            End While
            mrcounter = 0
            While Not mlower Is Nothing
                If mrcounter = index Then
                    i_mrlowerlimit = mlower.ReadLine
                    Exit While
                Else
                    mlowervalue = mlower.ReadLine
                End If
                mrcounter = mrcounter + 1
            End While
            mrcounter = 0
            While Not mtypical Is Nothing
                If mrcounter = index Then
                    i_mrtypicalvalue = mtypical.ReadLine
                    Exit While
                Else
                    mtypicalvalue = mtypical.ReadLine
                End If
                mrcounter = mrcounter + 1
            End While

            ' Builds the range text, for example "lower - upper." from the two values just read.
            mt = i_mrlowerlimit & " - " & i_mrupperlimit & "."
        ElseIf iUNITS = 1 Then
            Dim mulower As New IO.StreamReader(sMATFILESFOLDER & "UMatUC-SI.txt")
            Dim mlower As New IO.StreamReader(sMATFILESFOLDER & "UMatLC-SI.txt")
            Dim mtypical As New IO.StreamReader(sMATFILESFOLDER & "UMatTVC-SI.txt")

            mrcounter = 0
            index = cbbUMatStandardMat.SelectedIndex
            While Not mulower Is Nothing
                If mrcounter = index Then
                    i_mrupperlimit = mulower.ReadLine
                    Exit While
                Else
                    muppervalue = mulower.ReadLine
                End If
                mrcounter = mrcounter + 1
            End While
            mrcounter = 0
            While Not mlower Is Nothing
                If mrcounter = index Then
                    i_mrlowerlimit = mlower.ReadLine
                    Exit While
                Else
                    mlowervalue = mlower.ReadLine
                End If
                mrcounter = mrcounter + 1
            End While
            mrcounter = 0
            While Not mtypical Is Nothing
                If mrcounter = index Then
                    i_mrtypicalvalue = mtypical.ReadLine
                    Exit While
                Else
                    mtypicalvalue = mtypical.ReadLine
                End If
                mrcounter = mrcounter + 1
            End While
            mt = i_mrlowerlimit & " - " & i_mrupperlimit & "."
        End If
        ' The typical value becomes the current E. Setting the E box fires txtUMatE_TextChanged,
        ' which checks it and sets flag 1.
        d_ECalc = i_mrtypicalvalue
        txtUMatE.Text = i_mrtypicalvalue
        rtxtUMatNote.Text = "Range of E value is between " & mt & vbNewLine & "Typical Value of E is " & i_mrtypicalvalue
    End Sub

    Private Sub rbUMatCBR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUMatCBR.CheckedChanged
        ' Choosing CBR turns off direct entry and the material list. Clearing the E box fires its
        ' handler, which resets flag 1 until a valid CBR computes a new E.
        If rbUMatCBR.Checked = True Then
            cbbUMatStandardMat.Enabled = False
            rbUMatE.Enabled = True
            txtUMatE.Enabled = False
            lblUMatEU.Enabled = False
            txtUMatE.Text = ""
            rbUMatCBR.Enabled = True
            txtUMatCBR.Enabled = True
            rbUMatR.Enabled = True
            txtUMatR.Enabled = False
            btnUMatECal.Enabled = True
            txtUMatCBR.Focus()
            btnUMatECal.Text = "Click to see E vs CBR relationship"
            ' CBR must now be validated, so its flag is cleared, while R is not used and its flag
            ' is set to 1.
            i_monitor(2) = 0
            i_monitor(3) = 1
            ' A CBR kept from earlier in this dialog, or loaded in edit mode, is put back. That
            ' fires txtUMatCBR_TextChanged, which recomputes E.
            If d_CBR > 0 Then
                txtUMatCBR.Text = d_CBR
            Else
                txtUMatCBR.Text = ""
            End If
            ' iUNITS 0 shows the US-unit chart and 1 the SI chart. For any other value the
            ' previous picture stays.
            If iUNITS = 0 Then
                lblrel.Text = "E vs CBR Relationship"
                PB1.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "CBR1.PNG")
            ElseIf iUNITS = 1 Then
                lblrel.Text = "E vs CBR Relationship"
                PB1.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "CBR2.PNG")
            End If
        Else
            ' When this option is unchecked, the CBR box is cleared. d_CBR keeps its value so that
            ' choosing CBR again can restore it.
            txtUMatCBR.Text = ""
        End If
    End Sub

    Private Sub rbUMatR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUMatR.CheckedChanged

        If rbUMatR.Checked = True Then

            cbbUMatStandardMat.Enabled = False
            rbUMatE.Enabled = True
            txtUMatE.Enabled = False
            lblUMatEU.Enabled = False
            rbUMatCBR.Enabled = True
            txtUMatCBR.Enabled = False
            rbUMatR.Enabled = True
            txtUMatR.Enabled = True
            txtUMatE.Text = ""
            btnUMatECal.Enabled = True
            btnUMatECal.Text = "Click to see E vs R relationship"
            txtUMatR.Focus()
            ' Mirrors the CBR case: R must be validated, so its flag is cleared, and the unused
            ' CBR flag is set to 1.
            i_monitor(2) = 1
            i_monitor(3) = 0
            ' Restoring a kept R fires txtUMatR_TextChanged, which recomputes E with the R
            ' formula.
            If d_R > 0 Then
                txtUMatR.Text = d_R
            Else
                txtUMatR.Text = ""
            End If
            If iUNITS = 0 Then
                lblrel.Text = "E vs R Relationship"
                PB1.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "R1.PNG")
            ElseIf iUNITS = 1 Then
                lblrel.Text = "E vs R Relationship"
                PB1.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "R2.PNG")
            End If
        Else
            txtUMatR.Text = ""
        End If
    End Sub

    Private Sub rbUMatE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUMatE.CheckedChanged
        If rbUMatE.Checked = True Then
            cbbUMatStandardMat.Enabled = True
            rbUMatE.Enabled = True
            txtUMatE.Enabled = True
            lblUMatEU.Enabled = True
            rbUMatCBR.Enabled = True
            txtUMatCBR.Enabled = False
            rbUMatR.Enabled = True
            txtUMatR.Enabled = False
            btnUMatECal.Enabled = False
            ' If no positive E has been kept, the E box falls back to the typical value of the
            ' selected standard material.
            If d_ECalc > 0 Then
                txtUMatE.Text = d_ECalc
            Else
                txtUMatE.Text = i_mrtypicalvalue
            End If
            txtUMatE.Focus()

            lblrel.Text = Nothing
            PB1.Image = Nothing

            ' With direct entry, CBR and R are not needed, so their flags are set to 1. Flag 1 is
            ' set again by the E handler fired when the box is filled above.
            i_monitor(1) = 1
            i_monitor(2) = 1
            i_monitor(3) = 1
        Else
            txtUMatE.Text = ""
        End If
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim k As Integer = 0
        ' The option that is checked decides which inputs are stored and which code goes into
        ' iMATEIDENTIFIER. Load reads these back for editing.
        If rbUMatE.Checked = True Then
            iMATEIDENTIFIER(iUMATINDEX) = 1
            dUMATE(iUMATINDEX) = CDbl(txtUMatE.Text)
        ElseIf rbUMatCBR.Checked = True Then
            iMATEIDENTIFIER(iUMATINDEX) = 2
            dUMATCBR(iUMATINDEX) = CDbl(txtUMatCBR.Text)
            dUMATE(iUMATINDEX) = CDbl(txtUMatE.Text)
        ElseIf rbUMatR.Checked = True Then
            iMATEIDENTIFIER(iUMATINDEX) = 3
            dUMATE(iUMATINDEX) = CDbl(txtUMatE.Text)
            dUMATR(iUMATINDEX) = CDbl(txtUMatR.Text)
        End If
        sUMATSTTYPE(iUMATINDEX) = cbbUMatStandardMat.SelectedItem
        iUMATSTTYPE(iUMATINDEX) = cbbUMatStandardMat.SelectedIndex
        dUMATPOISS(iUMATINDEX) = CDbl(txtUMatPoiss.Text)
        dUMATDAMP(iUMATINDEX) = CDbl(txtUMatDamp.Text)
        dLAYERTHICKNESS(jLNOINDICATOR) = CDbl(txtUMatLThick.Text)
        ' When unit weight is not entered (iANATYPE 0), a fixed value is stored: 0.0666 for iUNITS
        ' 0, otherwise 18, matching the lb/in³ and kN/m³ labels set in Load.
        If iANATYPE = 0 Then
            If iUNITS = 0 Then
                dMATUNITWEIGHT(jLNOINDICATOR) = 0.0666
            Else
                dMATUNITWEIGHT(jLNOINDICATOR) = 18
            End If
        Else
            dMATUNITWEIGHT(jLNOINDICATOR) = CDbl(txtUMatUW.Text)
        End If
        ' A count above zero makes the next Load of this material take its edit path and restore
        ' the saved values.
        iFRM11NOOFLOAD(iUMATINDEX) = iFRM11NOOFLOAD(iUMATINDEX) + 1
        iTMTYPE(jLNOINDICATOR) = 0

        ' The project info grid keeps one row per layer, starting at row 5. Layer index 0 is
        ' written to row 5.
        frm01NEW.dgProInfo(0, 5 + jLNOINDICATOR).Value = "Layer " & jLNOINDICATOR + 1
        frm01NEW.dgProInfo(1, 5 + jLNOINDICATOR).Value = sLAYERTYPE(jLNOINDICATOR) & " (" & dLAYERTHICKNESS(jLNOINDICATOR) & " " & sLENGTHUNIT & " )"
        frm01NEW.tvInput.SelectedNode = Nothing
        iFRM11DONE(iUMATINDEX) = 1
        ' Image index 1 marks this layer as done. The loop then counts the layers marked 1, and
        ' only when every layer is marked does the parent node also get image 1. With 3 layers of
        ' which 2 are done, k is 2 and the parent is left unchanged.
        frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(jLNOINDICATOR).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(jLNOINDICATOR).ImageIndex = 1
        For i As Integer = 0 To iNLAYERS - 1
            If frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(i).ImageIndex = 1 Then
                k = k + 1
            End If
        Next
        If k = iNLAYERS Then
            frm01NEW.tvInput.Nodes(0).Nodes(3).SelectedImageIndex = 1
            frm01NEW.tvInput.Nodes(0).Nodes(3).ImageIndex = 1
        End If
        ' Undoes what Load disabled, so the main form can be used again.
        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvResults.Enabled = True

        frm01NEW.tvInput.SelectedNode = Nothing
        GC.Collect()
        Me.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without writing any shared arrays, so saved values and node icons are left as they
    ''' were.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvResults.Enabled = True
        frm01NEW.tvInput.SelectedNode = Nothing
        GC.Collect()
        Me.Dispose()
        Me.Close()
    End Sub
    Private Sub txtUMatE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUMatE.TextChanged
        ' The flag is cleared first, so any non-numeric, zero or negative text leaves flag 1 at 0
        ' and shows the box in red.
        i_monitor(1) = 0
        If IsNumeric(txtUMatE.Text) Then
            If CDbl(txtUMatE.Text) > 0 Then
                d_ECalc = CDbl(txtUMatE.Text)
                txtUMatE.ForeColor = Color.Black
                i_monitor(1) = 1
            Else
                txtUMatE.ForeColor = Color.Red
            End If
        Else
            txtUMatE.ForeColor = Color.Red
        End If
        ' Every TextChanged handler in this form ends with this check: OK is enabled only when all
        ' seven flags add up to 7 and iANALYSIS is 0.
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) = 7 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub
    Private Sub txtUMatCBR_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUMatCBR.TextChanged

        i_monitor(2) = 0
        ' A positive CBR sets E = CBR^0.64 × 2555, multiplied by 6.89475728 when iUNITS is not 0.
        ' CBR 10 gives 10^0.64 ≈ 4.365, so E ≈ 11,153, or ≈ 76,899 in SI.
        If IsNumeric(txtUMatCBR.Text) Then
            If CDbl(txtUMatCBR.Text) > 0 Then
                d_CBR = CDbl(txtUMatCBR.Text)
                txtUMatCBR.ForeColor = Color.Black
                If iUNITS = 0 Then
                    d_ECalc = ((d_CBR) ^ 0.64) * 2555
                Else
                    d_ECalc = ((d_CBR) ^ 0.64) * 2555 * 6.89475728
                End If
                ' E is shown rounded to whole units. Setting the box fires txtUMatE_TextChanged,
                ' and d_ECalc then takes the rounded value parsed back from the text.
                txtUMatE.Text = FormatNumber(d_ECalc, 0)
                ' A valid CBR makes both E and CBR acceptable, so both flags are set to 1.
                i_monitor(1) = 1
                i_monitor(2) = 1
            Else
                txtUMatCBR.ForeColor = Color.Red
            End If
        Else
            txtUMatCBR.ForeColor = Color.Red
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) = 7 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub
    Private Sub txtUMatR_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUMatR.TextChanged
        ' Works the same way as the CBR handler: a positive R fills the E box and sets flags 1 and
        ' 3.
        i_monitor(3) = 0
        If IsNumeric(txtUMatR.Text) Then
            If CDbl(txtUMatR.Text) > 0 Then
                d_R = CDbl(txtUMatR.Text)
                txtUMatR.ForeColor = Color.Black
                If iUNITS = 0 Then
                    ' E = 1155 + 555 × R. For R 20 that is 12,255 in US units, and × 6.89475728
                    ' ≈ 84,495 in SI.
                    d_ECalc = 1155 + (d_R * 555)
                Else
                    d_ECalc = (1155 + (d_R * 555)) * 6.89475728
                End If
                txtUMatE.Text = FormatNumber(d_ECalc, 0)
                i_monitor(1) = 1
                i_monitor(3) = 1
            Else
                txtUMatR.ForeColor = Color.Red
            End If
        Else
            txtUMatR.ForeColor = Color.Red
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) = 7 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    Private Sub txtUMatPoiss_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUMatPoiss.TextChanged
        i_monitor(4) = 0
        If IsNumeric(txtUMatPoiss.Text) Then
            ' Poisson's ratio is accepted only from 0.01 to 0.495 inclusive. A value of 0.5 or 0
            ' turns the box red and keeps flag 4 at 0.
            If CDbl(txtUMatPoiss.Text) >= 0.01 And CDbl(txtUMatPoiss.Text) <= 0.495 Then
                d_Poiss = CDbl(txtUMatPoiss.Text)
                txtUMatPoiss.ForeColor = Color.Black
                i_monitor(4) = 1
            Else
                txtUMatPoiss.ForeColor = Color.Red
            End If
        Else
            txtUMatPoiss.ForeColor = Color.Red
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) = 7 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub
    Private Sub txtUMatLThick_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUMatLThick.TextChanged
        i_monitor(0) = 0
        If IsNumeric(txtUMatLThick.Text) Then
            ' Thickness must be strictly positive. Only the flag is updated here, and btnOK_Click
            ' reads the value from the box.
            If CDbl(txtUMatLThick.Text) > 0 Then
                txtUMatLThick.ForeColor = Color.Black
                i_monitor(0) = 1
            Else
                txtUMatLThick.ForeColor = Color.Red
            End If
        Else
            txtUMatLThick.ForeColor = Color.Red
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) = 7 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub
    Private Sub txtUMatUW_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUMatUW.TextChanged
        i_monitor(5) = 0
        If IsNumeric(txtUMatUW.Text) Then
            ' Unit weight must be strictly positive. This box only counts when iANATYPE is 1,
            ' because otherwise Load disables it and presets flag 5.
            If CDbl(txtUMatUW.Text) > 0 Then
                txtUMatUW.ForeColor = Color.Black
                i_monitor(5) = 1
            Else
                txtUMatUW.ForeColor = Color.Red
            End If
        Else
            txtUMatUW.ForeColor = Color.Red
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) = 7 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    Private Sub txtUMatDamp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUMatDamp.TextChanged
        i_monitor(6) = 0
        If IsNumeric(txtUMatDamp.Text) Then
            ' Unlike the other inputs, damping accepts zero, so "0" sets flag 6 to 1.
            If CDbl(txtUMatDamp.Text) >= 0 Then
                d_Damp = CDbl(txtUMatDamp.Text)
                txtUMatDamp.ForeColor = Color.Black
                i_monitor(6) = 1
            Else
                txtUMatDamp.ForeColor = Color.Red
            End If
        Else
            txtUMatDamp.ForeColor = Color.Red
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) = 7 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub
End Class
