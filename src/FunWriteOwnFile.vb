' Runs a new instance's text-file writer, then reports the save in frm01NEW.staMain.
Partial Public Class FunWriteOwnFile
    Public Shared Sub Write3DMoveWinFile()
        Dim mystrwrite As New FunWriteOwnFile
        mystrwrite.WriteOwnTxtFiles()
        ' Reached only when WriteOwnTxtFiles returns without throwing.
        frm01NEW.staMain.Text = "Item(s) Saved"
    End Sub
End Class
