''' <summary>
''' Output choice (input tree node tvnrOutput): principal stresses and strains. Nothing reaches
''' GlobVar_frm14 until OK.
''' </summary>
Public Class frm14OUTPUT

    Private Sub frm14OUTPUT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        chkPStress.Checked = (GlobVar_frm14.iPSTRESS = 1)
        chkPStrain.Checked = (GlobVar_frm14.iPSTRAIN = 1)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        GlobVar_frm14.iPSTRESS = If(chkPStress.Checked, 1, 0)
        GlobVar_frm14.iPSTRAIN = If(chkPStrain.Checked, 1, 0)
        GlobVar_frm14.iFRM14DONE = 1
        GlobVar_frm14.iFRM14NOOFLOAD = GlobVar_frm14.iFRM14NOOFLOAD + 1
        frm01NEW.tvInput.Nodes(2).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(2).ImageIndex = 1
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frm14OUTPUT_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frm01NEW.Enabled = True
        Globvar_frm01.enablef()
        frm01NEW.tvInput.SelectedNode = Nothing
        frm01NEW.btnRunAnalysis_enabled()
    End Sub
End Class
