Partial Class frm01NEW
    Inherits System.Windows.Forms.Form

End Class
