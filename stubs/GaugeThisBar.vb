' Stand-in for H4xCode's GaugeThisBar progress gauge.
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
    End Class
End Namespace
