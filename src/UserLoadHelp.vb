Public Class UserLoadHelp

    Private Sub UserLoadHelp_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        iUSERLOADLHELP = 0
    End Sub

    Private Sub UserLoadHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.BringToFront()
        iUSERLOADLHELP = 1
    End Sub
End Class
