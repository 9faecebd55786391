''' <summary>
''' Site / Project Identification (project tree node tvncSInfo). Nothing reaches GlobVar_frm03 until
''' OK. With the analysis type done as well, OK sets iPROJECTDONE to 1000, which unlocks tvInput.
''' </summary>
Public Class frm03SiteInfo

    Private Sub frm03SiteInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Globvar_frm01.disblef()
        frm01NEW.Enabled = False
        btOK.Enabled = Globvar_frm01.iANALYSIS <> 1000
        txtProLocation.Text = GlobVar_frm03.sPROLOCATION
        txtProID.Text = GlobVar_frm03.sPROID
        txtSecID.Text = GlobVar_frm03.sSECID
        If GlobVar_frm03.iFRM03DONE = 1 Then
            dtpProDate.Value = GlobVar_frm03.daPRODATE
        End If
        txtStmpFormat.Text = GlobVar_frm03.sSTMPFORMAT
        txtStmpBegin.Text = GlobVar_frm03.sSTMPBEGIN
        txtStmpEnd.Text = GlobVar_frm03.sSTMPEND
        txtTrafficDir.Text = GlobVar_frm03.sTRAFFICDIR
        txtProDescript.Text = GlobVar_frm03.sPRODESCRIPT
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        GlobVar_frm03.sPROLOCATION = txtProLocation.Text
        GlobVar_frm03.sPROID = txtProID.Text
        GlobVar_frm03.sSECID = txtSecID.Text
        GlobVar_frm03.daPRODATE = dtpProDate.Value.Date
        GlobVar_frm03.sSTMPFORMAT = txtStmpFormat.Text
        GlobVar_frm03.sSTMPBEGIN = txtStmpBegin.Text
        GlobVar_frm03.sSTMPEND = txtStmpEnd.Text
        GlobVar_frm03.sTRAFFICDIR = txtTrafficDir.Text
        GlobVar_frm03.sPRODESCRIPT = txtProDescript.Text
        GlobVar_frm03.iFRM03DONE = 1
        GlobVar_frm03.iFRM03NOOFLOAD = GlobVar_frm03.iFRM03NOOFLOAD + 1

        frm01NEW.tvProject.Nodes(0).Nodes(0).SelectedImageIndex = 1
        frm01NEW.tvProject.Nodes(0).Nodes(0).ImageIndex = 1
        If GlobVar_frm04_1.iFRM04_1DONE = 1 Then
            Globvar_frm01.iPROJECTDONE = 1000
            frm01NEW.tvProject.Nodes(0).SelectedImageIndex = 1
            frm01NEW.tvProject.Nodes(0).ImageIndex = 1
        End If
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frm03SiteInfo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frm01NEW.Enabled = True
        Globvar_frm01.enablef()
        frm01NEW.tvProject.SelectedNode = Nothing
    End Sub
End Class
