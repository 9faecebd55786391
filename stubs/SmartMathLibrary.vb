' Stand-in for SmartMathLibrary (vectors, matrices, a derivative-free minimiser).
Namespace SmartMathLibrary
    Public Class GeneralVector
    End Class
    Public Class HardMultivariateRealFunction
    End Class
    Public Class Matrix
    End Class
End Namespace
Namespace SmartMathLibrary.Optimization
    Public Class PrincipalAxisMultidimensionalOptimizer
    End Class
End Namespace
