' Edits the thickness, elastic modulus, Poisson's ratio and unit weight of one PCC layer, chosen
' by jLNOINDICATOR and iPCCMATINDEX, in shared arrays. While it is open, Load disables the main
' form and its trees, and both OK and Cancel re-enable them. Each TextChanged handler checks its
' own box, colours it and sets its flag in i_monitor. OK is enabled only when all four flags are
' set and iANALYSIS is 0. Saving marks the layer node in the input tree, and marks the parent node
' once every layer is marked.
Imports System.DateTime
Public Class frm10_1PCCMat
    ''' <summary>
    ''' Validity flags: index 0 is thickness, 1 is modulus, 2 is Poisson's ratio and 3 is unit
    ''' weight; each holds 1 when valid and 0 otherwise.
    ''' </summary>
    Dim i_monitor(3) As Int32

    ''' <summary>
    ''' Closes without writing any value back, and undoes the locking that Load applied to the main
    ''' form.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvResults.Enabled = True
        frm01NEW.tvInput.SelectedNode = Nothing
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim i, icount As Int32
        icount = 0
        ' CDbl throws on text that is not numeric; the validation flags normally keep OK disabled
        ' until all four boxes parse.
        dLAYERTHICKNESS(jLNOINDICATOR) = CDbl(txtPCCMatLThick.Text)

        dPCCE(iPCCMATINDEX) = CDbl(txtPCCMatE.Text)
        dPCCPOISS(iPCCMATINDEX) = CDbl(txtPCCMatPoiss.Text)

        ' Unit weight is stored only when iANATYPE is 1; otherwise the stored value is left as it
        ' was.
        If iANATYPE = 1 Then
            dMATUNITWEIGHT(jLNOINDICATOR) = CDbl(txtPCCMatUW.Text)
        End If

        iTMTYPE(jLNOINDICATOR) = 0
        iFRM10_1DONE(iPCCMATINDEX) = 1
        ' Load reads this counter, and a zero count means the fields start blank rather than
        ' reloading stored values.
        iFRM10_1NOOFLOAD(iPCCMATINDEX) = iFRM10_1NOOFLOAD(iPCCMATINDEX) + 1
        frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(jLNOINDICATOR).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(jLNOINDICATOR).ImageIndex = 1

        ' Counts the layer nodes that show image 1; for example, with 3 layers and 2 marked, the
        ' parent node stays unmarked.
        For i = 0 To iNLAYERS - 1
            If frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(i).ImageIndex = 1 Then
                icount = icount + 1
            End If
        Next i
        If icount = iNLAYERS Then
            frm01NEW.tvInput.Nodes(0).Nodes(3).SelectedImageIndex = 1
            frm01NEW.tvInput.Nodes(0).Nodes(3).ImageIndex = 1
        End If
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
    ''' A modulus must be numeric and strictly positive; any other text is shown red and clears flag
    ''' 1.
    ''' </summary>
    Private Sub txtUMatE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPCCMatE.TextChanged
        If IsNumeric(txtPCCMatE.Text) = True Then
            If CDbl(txtPCCMatE.Text) > 0 Then
                txtPCCMatE.ForeColor = Color.Black
                i_monitor(1) = 1
            Else
                txtPCCMatE.ForeColor = Color.Red
                i_monitor(1) = 0
            End If
        Else
            txtPCCMatE.ForeColor = Color.Red
            i_monitor(1) = 0
        End If

        ' Each of the four handlers repeats this check, so the last edit always decides whether OK
        ' is enabled.
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) = 4 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    Private Sub txtUMatPoiss_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPCCMatPoiss.TextChanged
        If IsNumeric(txtPCCMatPoiss.Text) = True Then
            ' The inclusive range is 0 to 0.495, so for example 0.3 passes and 0.5 fails.
            If CDbl(txtPCCMatPoiss.Text) >= 0 And CDbl(txtPCCMatPoiss.Text) <= 0.495 Then
                txtPCCMatPoiss.ForeColor = Color.Black
                i_monitor(2) = 1
            Else
                txtPCCMatPoiss.ForeColor = Color.Red
                i_monitor(2) = 0
            End If
        Else
            txtPCCMatPoiss.ForeColor = Color.Red
            i_monitor(2) = 0
        End If

        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) = 4 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    Private Sub frm10_1PCCMat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BringToFront()
        frm01NEW.Enabled = False
        frm01NEW.tvInput.Enabled = False
        frm01NEW.tvProInfo.Enabled = False
        frm01NEW.tvProject.Enabled = False
        frm01NEW.tvResults.Enabled = False
        ' Highlights the tree node of the layer being edited.
        frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(jLNOINDICATOR).BackColor = Color.FromKnownColor(KnownColor.Highlight)
        txtPCCMatLThick.Text = dLAYERTHICKNESS(jLNOINDICATOR)
        lblPCCMatLThickU.Text = sLENGTHUNIT
        lblPCCMatEU.Text = sSTRESSUNIT
        ' The unit-weight label is chosen from iUNITS: 1 gives kN/m³, and any other value gives
        ' lb/ft³.
        If iUNITS = 1 Then
            lblPCCMatUWu.Text = "kN/m" & ChrW(179)
        Else
            lblPCCMatUWu.Text = "lb/ft" & ChrW(179)
        End If


        ' Assigning Text fires the TextChanged handlers, which set the flags and the OK state
        ' before the assignments below run.
        If iFRM10_1NOOFLOAD(iPCCMATINDEX) = 0 Then
            txtPCCMatE.Text = ""
            txtPCCMatPoiss.Text = ""
            txtPCCMatUW.Text = ""
            btnOK.Enabled = False
        Else
            txtPCCMatE.Text = dPCCE(iPCCMATINDEX)
            txtPCCMatPoiss.Text = dPCCPOISS(iPCCMATINDEX)
            txtPCCMatUW.Text = dMATUNITWEIGHT(jLNOINDICATOR)
            ' This runs after the handlers, so it overrides their result: OK stays off only when
            ' iANALYSIS is 1000.
            If iANALYSIS = 1000 Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If
        End If
    End Sub

    Private Sub txtPCCMatLThick_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPCCMatLThick.TextChanged
        If IsNumeric(txtPCCMatLThick.Text) = True Then
            ' Thickness must be numeric and greater than zero, so 0 or a negative value clears
            ' flag 0.
            If CDbl(txtPCCMatLThick.Text) > 0 Then
                txtPCCMatLThick.ForeColor = Color.Black
                i_monitor(0) = 1
            Else
                txtPCCMatLThick.ForeColor = Color.Red
                i_monitor(0) = 0
            End If
        Else
            txtPCCMatLThick.ForeColor = Color.Red
            i_monitor(0) = 0
        End If

        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) = 4 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    Private Sub txtPCCMatUW_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPCCMatUW.TextChanged
        If IsNumeric(txtPCCMatUW.Text) = True Then
            ' Unit weight must be positive to set flag 3, even though btnOK_Click stores it only
            ' when iANATYPE is 1.
            If CDbl(txtPCCMatUW.Text) > 0 Then
                txtPCCMatUW.ForeColor = Color.Black
                i_monitor(3) = 1
            Else
                txtPCCMatUW.ForeColor = Color.Red
                i_monitor(3) = 0
            End If
        Else
            txtPCCMatUW.ForeColor = Color.Red
            i_monitor(3) = 0
        End If

        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) = 4 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub


End Class
