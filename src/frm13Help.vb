''' <summary>
''' Public Class frm13Help is a help window that records its open state in the shared iFRM12HELP
''' flag, set to 1 on load and 0 on close, which Button1_Click checks before showing another one. On
''' load it also applies the second font family from FntFC to the form, labels and text boxes.
''' </summary>
Public Class frm13Help
    Private Sub frm13Help_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Resetting the flag lets the help window be shown again.
        iFRM12HELP = 0
    End Sub

    Private Sub frm13Help_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SetFonts()
        iFRM12HELP = 1
    End Sub
    Public Sub SetFonts()
        ' The form gets 8.25 pt, and the labels and rich text boxes below get 9 pt, all in family
        ' index 1.
        Me.Font = New Font(FntFC.Families(1), 8.25F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label1.Font = New Font(FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label2.Font = New Font(FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label3.Font = New Font(FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RichTextBox1.Font = New Font(FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RichTextBox2.Font = New Font(FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RichTextBox3.Font = New Font(FntFC.Families(1), 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    End Sub
End Class
