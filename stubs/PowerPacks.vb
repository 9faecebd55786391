' Stand-in for Microsoft.VisualBasic.PowerPacks line shapes.
Namespace Microsoft.VisualBasic.PowerPacks
    Public Class Shape
        Inherits System.ComponentModel.Component
    End Class
    Public Class LineShape
        Inherits Shape
    End Class
    Public Class ShapeContainer
        Inherits Control
    End Class
End Namespace
