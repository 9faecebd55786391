Partial Public Class frm12ResPointsStatic
    Inherits System.Windows.Forms.Form

End Class
