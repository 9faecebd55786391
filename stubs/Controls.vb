' Stand-ins for outside WinForms controls the program's designers use (TabControlC,
' MultiEditDataGridViewApplication). Only the base controls' members are used.
Namespace TabControlC
    Public Class TabControlC
        Inherits TabControl
    End Class
End Namespace

Namespace MultiEditDataGridViewApplication
    Public Class MultiEditDataGridView
        Inherits DataGridView
    End Class
End Namespace
