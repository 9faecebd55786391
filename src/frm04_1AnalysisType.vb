''' <summary>
''' Static / Dynamic Analysis (project tree node tvncAnalysisType). Nothing reaches GlobVar_frm04_1
''' until OK. A static analysis has no vehicle suspension step, so OK marks frm08 done for it.
''' </summary>
Public Class frm04_1AnalysisType

    Private Sub frm04_1AnalysisType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Globvar_frm01.disblef()
        frm01NEW.Enabled = False
        btnOK.Enabled = Globvar_frm01.iANALYSIS <> 1000
        lblSpeedUnit.Text = GlobVar_frm02.sSPEEDUNIT
        If GlobVar_frm04_1.iANATYPE = 1 Then
            rbDynamic.Checked = True
            txtVSpeed.Text = CStr(GlobVar_frm04_1.dVSPEED)
        Else
            rbStatic.Checked = True
        End If
    End Sub

    Private Sub rbDynamic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDynamic.CheckedChanged
        txtVSpeed.Enabled = rbDynamic.Checked
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim d_vspeed As Double = 0
        If rbDynamic.Checked Then
            ' A speed of 0 would send the response points step to the static form.
            If Not Double.TryParse(txtVSpeed.Text, d_vspeed) OrElse d_vspeed <= 0 Then
                MsgBox("Enter a vehicle speed greater than 0.", MsgBoxStyle.Critical, "Error")
                Exit Sub
            End If
            GlobVar_frm04_1.iANATYPE = 1
        Else
            GlobVar_frm04_1.iANATYPE = 0
            GlobVar_frm08.iFRM8DONE = 1
            If frm01NEW.tvResults.Nodes(0).Nodes(1).Nodes.Count = 3 Then
                frm01NEW.tvResults.Nodes(0).Nodes(1).Nodes.RemoveAt(2)
            End If
        End If
        GlobVar_frm04_1.dVSPEED = d_vspeed
        GlobVar_frm04_1.iFRM04_1DONE = 1
        GlobVar_frm04_1.iFRM04_1NOOFLOAD = GlobVar_frm04_1.iFRM04_1NOOFLOAD + 1
        If GlobVar_frm03.iFRM03DONE = 1 Then
            Globvar_frm01.iPROJECTDONE = 1000
        End If
        FunReadOwnTxtFile.ReadAnaTypeC()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frm04_1AnalysisType_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frm01NEW.Enabled = True
        Globvar_frm01.enablef()
        frm01NEW.tvProject.SelectedNode = Nothing
    End Sub
End Class
