' Stand-in for Microsoft.VisualBasic.PowerPacks line shapes: a ShapeContainer control that paints
' the visible LineShapes in its Shapes collection.
Namespace Microsoft.VisualBasic.PowerPacks
    Public MustInherit Class Shape
        Inherits System.ComponentModel.Component
        Private b_Visible As Boolean = True
        Private c_BorderColor As Color = SystemColors.WindowText
        Friend Parent As ShapeContainer

        Public Property Name As String

        Public Property Visible As Boolean
            Get
                Return b_Visible
            End Get
            Set(ByVal value As Boolean)
                b_Visible = value
                If Parent IsNot Nothing Then Parent.Invalidate()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return c_BorderColor
            End Get
            Set(ByVal value As Color)
                c_BorderColor = value
                If Parent IsNot Nothing Then Parent.Invalidate()
            End Set
        End Property

        Friend MustOverride Sub Draw(ByVal g As Graphics)
    End Class

    Public Class LineShape
        Inherits Shape
        Public Property X1 As Integer
        Public Property Y1 As Integer
        Public Property X2 As Integer
        Public Property Y2 As Integer

        Friend Overrides Sub Draw(ByVal g As Graphics)
            Using pen As New Pen(BorderColor)
                g.DrawLine(pen, X1, Y1, X2, Y2)
            End Using
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits System.Collections.ObjectModel.Collection(Of Shape)
        Private ReadOnly owner As ShapeContainer

        Friend Sub New(ByVal owner As ShapeContainer)
            Me.owner = owner
        End Sub

        Public Sub AddRange(ByVal shapes As Shape())
            For Each s As Shape In shapes
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Shape)
            MyBase.InsertItem(index, item)
            item.Parent = owner
            owner.Invalidate()
        End Sub
    End Class

    Public Class ShapeContainer
        Inherits Control

        Public ReadOnly Property Shapes As ShapeCollection

        Public Sub New()
            Shapes = New ShapeCollection(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.Transparent
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In Shapes
                If s.Visible Then s.Draw(e.Graphics)
            Next
        End Sub
    End Class
End Namespace
