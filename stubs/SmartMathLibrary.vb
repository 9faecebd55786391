' Stand-in for SmartMathLibrary (vectors, matrices, a derivative-free minimiser), with only the
' members the E* master-curve fit calls. Matrices and eigenvectors come from MathNet.Numerics.
Imports MathNet.Numerics.LinearAlgebra

Namespace SmartMathLibrary
    Public Class GeneralVector
        Friend VectorData As Double()

        Public Sub New(ByVal count As Integer)
            ReDim VectorData(count - 1)
        End Sub

        Public Sub New(ByVal values As Double())
            VectorData = CType(values.Clone(), Double())
        End Sub

        Default Public Property Item(ByVal index As Integer) As Double
            Get
                Return VectorData(index)
            End Get
            Set(ByVal value As Double)
                VectorData(index) = value
            End Set
        End Property
    End Class

    Public Delegate Function MultivariateRealFunction(ByVal x As GeneralVector) As Double

    ''' <summary>A real function of a vector, given by a delegate.</summary>
    Public Class HardMultivariateRealFunction
        Private ReadOnly f As MultivariateRealFunction

        Public Sub New(ByVal f As MultivariateRealFunction)
            Me.f = f
        End Sub

        Public Function SolveAt(ByVal x As GeneralVector) As Double
            Return f(x)
        End Function
    End Class

    Public Class Matrix
        Private ReadOnly m As Matrix(Of Double)

        Public Sub New(ByVal rows As Integer, ByVal columns As Integer)
            m = Matrix(Of Double).Build.Dense(rows, columns)
        End Sub

        Public Sub New(ByVal data As Double(,))
            m = Matrix(Of Double).Build.DenseOfArray(data)
        End Sub

        Private Sub New(ByVal m As Matrix(Of Double))
            Me.m = m
        End Sub

        Public Property MatrixData(ByVal row As Integer, ByVal column As Integer) As Double
            Get
                Return m(row, column)
            End Get
            Set(ByVal value As Double)
                m(row, column) = value
            End Set
        End Property

        Public Function Transpose() As Matrix
            Return New Matrix(m.Transpose())
        End Function

        Public Shared Operator *(ByVal a As Matrix, ByVal b As Matrix) As Matrix
            Return New Matrix(a.m * b.m)
        End Operator

        Public Shared Operator *(ByVal a As Matrix, ByVal v As GeneralVector) As GeneralVector
            Return New GeneralVector((a.m * Vector(Of Double).Build.DenseOfArray(v.VectorData)).ToArray())
        End Operator

        ''' <summary>Solves the system whose augmented matrix [A | b] this is; returns x of A x = b.</summary>
        Public Function SolveLinearSystem() As Double()
            Dim n As Integer = m.RowCount
            Return m.SubMatrix(0, n, 0, n).Solve(m.Column(n)).ToArray()
        End Function
    End Class
End Namespace

Namespace SmartMathLibrary.Optimization
    ''' <summary>
    ''' Derivative-free minimisation by Powell's direction-set method: line minimisations along
    ''' each direction in turn, the direction of largest decrease then replaced by the net move of
    ''' the sweep. Where a sweep gains nothing, one more sweep along the principal axes of the
    ''' curvature there tells a minimum from a saddle or a flat start. FindMinimum ends by
    ''' evaluating the function at the best point, so a function that keeps its last argument
    ''' holds the answer.
    ''' </summary>
    Public Class PrincipalAxisMultidimensionalOptimizer
        Private ReadOnly f As HardMultivariateRealFunction
        Private Const MaximumIterations As Integer = 1000
        ' The longest move of one line minimisation: a few units, the scale of the fitted
        ' parameters, so that no single step runs out onto a plateau far from the start.
        Private Const MaximumStep As Double = 8
        Private tolerance, machineEpsilon As Double

        Public Sub New(ByVal f As HardMultivariateRealFunction)
            Me.f = f
        End Sub

        ''' <param name="tolerance">relative tolerance of the function value at the minimum</param>
        ''' <param name="machineEpsilon">the machine precision (an absolute floor of that tolerance)</param>
        ''' <param name="start">the starting point</param>
        Public Function FindMinimum(ByVal tolerance As Double, ByVal machineEpsilon As Double, ByVal start As GeneralVector) As GeneralVector
            Me.tolerance = tolerance
            Me.machineEpsilon = machineEpsilon
            Dim n As Integer = start.VectorData.Length
            Dim x = Vector(Of Double).Build.DenseOfArray(start.VectorData)
            Dim fx As Double = Value(x)
            Dim directions = Matrix(Of Double).Build.DenseIdentity(n)
            Dim turned As Boolean = False
            For iteration As Integer = 1 To MaximumIterations
                Dim x0 = x.Clone()
                Dim f0 As Double = fx
                Dim largest As Double = 0
                Dim iLargest As Integer = 0
                For i As Integer = 0 To n - 1
                    Dim before As Double = fx
                    fx = LineMinimum(x, fx, directions.Column(i))
                    If before - fx > largest Then
                        largest = before - fx
                        iLargest = i
                    End If
                Next
                If Negligible(f0, fx) Then
                    If turned Then Exit For
                    directions = PrincipalAxes(x, fx)
                    turned = True
                Else
                    turned = False
                    Dim moved = x - x0
                    directions.SetColumn(iLargest, moved / moved.L2Norm())
                    fx = LineMinimum(x, fx, directions.Column(iLargest))
                End If
            Next
            f.SolveAt(New GeneralVector(x.ToArray()))
            Return New GeneralVector(x.ToArray())
        End Function

        ''' <summary>A fall from before to after within the relative tolerance.</summary>
        Private Function Negligible(ByVal before As Double, ByVal after As Double) As Boolean
            Return 2 * (before - after) <= tolerance * (Math.Abs(before) + Math.Abs(after)) + machineEpsilon
        End Function

        Private Function Value(ByVal x As Vector(Of Double)) As Double
            Dim v As Double = f.SolveAt(New GeneralVector(x.ToArray()))
            If Double.IsNaN(v) OrElse Double.IsInfinity(v) Then Return Double.MaxValue
            Return v
        End Function

        ''' <summary>The principal axes of the function's curvature at x (the eigenvectors of a
        ''' difference Hessian): at a saddle one of them points downhill.</summary>
        Private Function PrincipalAxes(ByVal x As Vector(Of Double), ByVal fx As Double) As Matrix(Of Double)
            Dim n As Integer = x.Count
            Dim h As Double = 0.001
            Dim steps = Matrix(Of Double).Build.DenseIdentity(n) * h
            Dim hessian = Matrix(Of Double).Build.Dense(n, n)
            For i As Integer = 0 To n - 1
                Dim ui = steps.Column(i)
                hessian(i, i) = (Value(x + ui) - 2 * fx + Value(x - ui)) / (h * h)
                For j As Integer = 0 To i - 1
                    Dim uj = steps.Column(j)
                    hessian(i, j) = (Value(x + ui + uj) - Value(x + ui - uj) - Value(x - ui + uj) + Value(x - ui - uj)) / (4 * h * h)
                    hessian(j, i) = hessian(i, j)
                Next
            Next
            Return hessian.Evd(Symmetricity.Symmetric).EigenVectors
        End Function

        ''' <summary>Moves x to the minimum along the unit direction d (bracketed downhill, then a
        ''' golden section) and returns the value there; a gain within the tolerance leaves x where
        ''' it is.</summary>
        Private Function LineMinimum(ByVal x As Vector(Of Double), ByVal fx As Double, ByVal d As Vector(Of Double)) As Double
            Dim x0 = x.Clone()
            Dim g = Function(s As Double) Value(x0 + s * d)
            ' t is the lowest point found, inside [lower, upper].
            Dim t As Double = 0, ft As Double = fx
            Dim lower As Double = -1, upper As Double = 1
            Dim s1 As Double = 1, f1 As Double = g(1)
            If f1 > fx Then
                s1 = -1
                f1 = g(-1)
            End If
            If f1 <= fx Then
                ' Downhill, each step 1.618 times the last and the whole move at most MaximumStep,
                ' until the value rises.
                Do
                    Dim s2 As Double = Math.Max(-MaximumStep, Math.Min(MaximumStep, s1 + 1.618 * (s1 - t)))
                    Dim f2 As Double = If(s2 = s1, f1, g(s2))
                    lower = Math.Min(t, s2) : upper = Math.Max(t, s2)
                    t = s1 : ft = f1
                    If f2 >= f1 Then Exit Do
                    s1 = s2 : f1 = f2
                Loop
            End If
            While upper - lower > 0.00000003 * (Math.Abs(t) + 1)
                Dim u As Double = If(t - lower > upper - t, t - 0.381966 * (t - lower), t + 0.381966 * (upper - t))
                Dim fu As Double = g(u)
                If fu < ft Then
                    If u < t Then upper = t Else lower = t
                    t = u : ft = fu
                ElseIf u < t Then
                    lower = u
                Else
                    upper = u
                End If
            End While
            If Negligible(fx, ft) Then Return fx
            x.SetValues((x0 + t * d).ToArray())
            Return ft
        End Function
    End Class
End Namespace
