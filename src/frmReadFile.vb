''' <summary>
''' Shows a form while frm01NEW and its four tree views are disabled. Load disables them and closing
''' re-enables them, so the main form stays locked for as long as this one is open.
''' </summary>
Public Class frmReadFile

    Private Sub frmReadFile_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvResults.Enabled = True
    End Sub

    Private Sub frmReadFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        frm01NEW.Enabled = False
        frm01NEW.tvProject.Enabled = False
        frm01NEW.tvInput.Enabled = False
        frm01NEW.tvProInfo.Enabled = False
        frm01NEW.tvResults.Enabled = False
    End Sub
    ''' <summary>
    ''' This class's load handler does not call this, so these fonts apply only when a caller
    ''' invokes it.
    ''' </summary>
    Public Sub SetFonts()
        Me.Font = New System.Drawing.Font(FntFC.Families(1), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblReadFile.Font = New System.Drawing.Font(FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub
End Class
