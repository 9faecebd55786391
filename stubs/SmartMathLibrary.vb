' Stand-in for SmartMathLibrary (vectors, matrices, a derivative-free minimiser), with only the
' members the E* master-curve fit calls. The work is handed on to MathNet.Numerics.
Imports MathNet.Numerics.LinearAlgebra
Imports MathNet.Numerics.Optimization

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
    ''' Derivative-free minimisation (a Nelder-Mead simplex from MathNet.Numerics). FindMinimum ends
    ''' by evaluating the function at the best point found, so a function that keeps its last
    ''' argument holds the answer.
    ''' </summary>
    Public Class PrincipalAxisMultidimensionalOptimizer
        Private ReadOnly f As HardMultivariateRealFunction
        Private Const MaximumIterations As Integer = 20000

        Public Sub New(ByVal f As HardMultivariateRealFunction)
            Me.f = f
        End Sub

        ''' <param name="tolerance">relative tolerance of the function value at the minimum</param>
        ''' <param name="machineEpsilon">the machine precision (the simplex needs none)</param>
        ''' <param name="start">the starting point</param>
        Public Function FindMinimum(ByVal tolerance As Double, ByVal machineEpsilon As Double, ByVal start As GeneralVector) As GeneralVector
            Dim best As Double() = CType(start.VectorData.Clone(), Double())
            Dim bestValue As Double = Double.MaxValue
            Dim objective = ObjectiveFunction.Value(
                Function(x As Vector(Of Double)) As Double
                    Dim value As Double = f.SolveAt(New GeneralVector(x.ToArray()))
                    If Double.IsNaN(value) OrElse Double.IsInfinity(value) Then value = Double.MaxValue
                    If value < bestValue Then
                        bestValue = value
                        best = x.ToArray()
                    End If
                    Return value
                End Function)
            Dim x0 = Vector(Of Double).Build.DenseOfArray(start.VectorData)
            Dim steps = x0.Map(Function(v) Math.Max(0.1 * Math.Abs(v), 1.0))
            Try
                NelderMeadSimplex.Minimum(objective, x0, steps, tolerance, MaximumIterations)
            Catch ex As MaximumIterationsException
                ' The best point found so far is kept.
            End Try
            Dim result As New GeneralVector(best)
            f.SolveAt(New GeneralVector(best))
            Return result
        End Function
    End Class
End Namespace
