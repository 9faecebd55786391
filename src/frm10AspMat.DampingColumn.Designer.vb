Partial Class frm10AspMat
    Inherits System.Windows.Forms.Form

    Friend WithEvents dgchVMAT4DAMP1 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
