''' <summary>
''' Shows an about window with a link to the user forum and keeps it on top of the main window by
''' hand. Load disables frm01NEW and its four tree views, and FormClosing enables them again, so the
''' two handlers must stay paired. Load applies fonts from CGetFonts.FntFC before locking the main
''' form. Each link click opens its page in the default browser, or shows an error box if that
''' fails.
''' </summary>
Public Class frmForumAbout
   
    ''' <summary>
    ''' Process.Start with a web address lets the shell open the default browser; any exception is
    ''' caught and reported rather than ending the program.
    ''' </summary>
    Friend Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://userforum.example/index.htm")
        Catch ex As Exception
            MsgBox("Unable to open the webpage(http://userforum.example/index.htm).", MsgBoxStyle.Critical, Title:="3D-Move Analysis Warning")
        End Try
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            System.Diagnostics.Process.Start("http://www.software-center.example/Software.html")
        Catch ex As Exception
            MsgBox("Unable to open the webpage(www.software-center.example/Software.html).", MsgBoxStyle.Critical, Title:="3D-Move Analysis Warning")
        End Try
    End Sub

    ''' <summary>
    ''' Undoes each Enabled = False set in Load, whether the window closes from its close box or
    ''' from code.
    ''' </summary>
    Private Sub frmForumAbout_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvResults.Enabled = True
    End Sub

    Private Sub frmForumAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BringToFront()

        SetFonts()
        
        frm01NEW.Enabled = False
        frm01NEW.tvProject.Enabled = False
        frm01NEW.tvProInfo.Enabled = False
        frm01NEW.tvInput.Enabled = False
        frm01NEW.tvResults.Enabled = False
    End Sub

    Private Sub SetFonts()
        ' Every font here uses index 1 of CGetFonts.FntFC.Families, so that collection must hold
        ' at least two families when Load runs.
        Me.Font = New Font(CGetFonts.FntFC.Families(1), 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Font = New Font(CGetFonts.FntFC.Families(1), 9.75, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Font = New Font(CGetFonts.FntFC.Families(1), 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Font = New Font(CGetFonts.FntFC.Families(1), 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    End Sub
End Class
