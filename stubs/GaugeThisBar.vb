' Stand-in for H4xCode's GaugeThisBar progress gauge: a control that paints Value out of MaxValue
' as a gradient bar, with the properties the program's designers set.
Imports System.Drawing.Drawing2D

Namespace H4xCode
    Public Class GaugeThisBar
        Inherits Control
        Public Enum GradientModeEnum
            Horizontal
            Vertical
        End Enum
        Public Enum GradientPresetEnum
            None
            Bar
        End Enum
        Public Enum OverlayStyleEnum
            None
            Percentage
            Value
            Text
        End Enum
        Public Enum TextAlignEnum
            MiddleLeft
            MiddleCenter
            MiddleRight
        End Enum

        Private i_Value As Integer
        Private i_MaxValue As Integer = 100

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            ' The text shows on the dark background the program's gauges have.
            ForeColor = Color.White
        End Sub

        Public Property BorderSides As Border3DSide = Border3DSide.All
        Public Property BorderStyle As Border3DStyle = Border3DStyle.Flat
        Public Property GradientColor1 As Color = Color.White
        Public Property GradientColor2 As Color = Color.LimeGreen
        Public Property GradientMode As GradientModeEnum = GradientModeEnum.Vertical
        Public Property GradientPreset As GradientPresetEnum = GradientPresetEnum.Bar
        Public Property OverlayStyle As OverlayStyleEnum = OverlayStyleEnum.Percentage
        Public Property OverLayText As String
        Public Property RoundCorners As Boolean
        Public Property Segmented As Boolean
        Public Property SegmentGap As Integer = 1
        Public Property SegmentSize As Integer = 1
        Public Property TextAlign As TextAlignEnum = TextAlignEnum.MiddleCenter

        Public Property MaxValue As Integer
            Get
                Return i_MaxValue
            End Get
            Set(ByVal value As Integer)
                i_MaxValue = value
                Invalidate()
            End Set
        End Property

        Public Property Value As Integer
            Get
                Return i_Value
            End Get
            Set(ByVal value As Integer)
                i_Value = Math.Max(0, Math.Min(value, i_MaxValue))
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim area As New Rectangle(0, 0, Width, Height)
            ' The border first, as Mono's flat border fills the rectangle too, then the inside.
            ControlPaint.DrawBorder3D(g, area, BorderStyle, BorderSides)
            area.Inflate(-1, -1)
            Using back As New SolidBrush(BackColor)
                g.FillRectangle(back, area)
            End Using
            Dim fraction As Double = If(i_MaxValue > 0, i_Value / i_MaxValue, 0)
            Dim filled As Integer = CInt(area.Width * fraction)
            If filled > 0 AndAlso area.Height > 0 Then
                Dim direction As LinearGradientMode = If(GradientMode = GradientModeEnum.Vertical, LinearGradientMode.Vertical, LinearGradientMode.Horizontal)
                Using brush As New LinearGradientBrush(area, GradientColor1, GradientColor2, direction)
                    If Segmented AndAlso SegmentSize > 0 Then
                        For x As Integer = 0 To filled - 1 Step SegmentSize + SegmentGap
                            g.FillRectangle(brush, area.X + x, area.Y, Math.Min(SegmentSize, filled - x), area.Height)
                        Next
                    Else
                        g.FillRectangle(brush, area.X, area.Y, filled, area.Height)
                    End If
                End Using
            End If
            Dim text As String = Nothing
            Select Case OverlayStyle
                Case OverlayStyleEnum.Percentage : text = CInt(fraction * 100) & "%"
                Case OverlayStyleEnum.Value : text = i_Value & " / " & i_MaxValue
                Case OverlayStyleEnum.Text : text = OverLayText
            End Select
            If Not String.IsNullOrEmpty(text) Then
                Dim flags As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine
                Select Case TextAlign
                    Case TextAlignEnum.MiddleLeft : flags = flags Or TextFormatFlags.Left
                    Case TextAlignEnum.MiddleRight : flags = flags Or TextFormatFlags.Right
                    Case Else : flags = flags Or TextFormatFlags.HorizontalCenter
                End Select
                TextRenderer.DrawText(g, text, Font, area, ForeColor, flags)
            End If
        End Sub
    End Class
End Namespace
