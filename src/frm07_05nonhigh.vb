' Partial Windows Forms form that holds state for a wheel and tire load calculation: two wheel
' combo boxes, a line shape, and fields for axle loads, payload, tire counts, load center limits,
' lift loads and image indices. The constructor only runs InitializeComponent, so the controls
' exist once New returns. Dispose releases the component container when disposing and then hands
' off to the base form. The fields start at zero, apart from the tire counts, which start at two
' per axle.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm07_05nonhigh
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cbbRearWheel As System.Windows.Forms.ComboBox
    Friend WithEvents cbbFrontWheel As System.Windows.Forms.ComboBox
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape

    Dim i_listManufact As Integer = 0
    Dim i_listProductID As Integer = 0
    Dim i_selectedProductID As Integer = 0

    ''' <summary>
    ''' These wheel loads are Integer, unlike the Double loads below, so a Double assigned to them
    ''' is rounded to a whole number.
    ''' </summary>
    Dim d_frontwheelload As Integer = 0
    Dim d_rearwheelload As Integer = 0

    'Double Global Variables
    Dim d_FrontTELoad As Double = 0.0
    Dim d_RearTELoad As Double = 0.0
    Dim d_FrontTLoad As Double = 0.0
    Dim d_RearTLoad As Double = 0.0
    Dim d_FrontALoad As Double = 0.0
    Dim d_RearALoad As Double = 0.0
    Dim d_FrontALoadP As Double = 0.0
    Dim d_RearALoadP As Double = 0.0
    Dim d_PayLoad As Double = 0.0
    ''' <summary>
    ''' It has no initializer, but as a Double it still starts at 0.0.
    ''' </summary>
    Dim d_maxpayload As Double


    'Integer Variables
    Dim i_NoofFTire As Integer = 2
    Dim i_NoofRTire As Integer = 2
    Dim a, b As Integer
    Dim c, d As Integer
    Dim f, g, h As Integer

    Dim d_lfactor As Double
    Dim d_ffactor As Double
    Dim d_afactor As Double = 0.0

    Dim i_nooffdigits As Integer = 0
    Dim i_noofldigits As Integer = 0

    'Code behind for Load Center
    Dim d_RatedLoadCenter As Double = 0.0
    Dim d_MinLoadCenter As Double = 0.0
    Dim d_MaxLoadCenter As Double = 0.0
    Dim d_LoadCenter As Double = 0.0

    'Local Variables For Code Behind Lift start
    Dim d_FLiftRatedLoad As Double = 0.0
    Dim d_FLiftLoadatMinLC As Double = 0.0
    Dim d_FLiftLoadatMaxLC As Double = 0.0
    Dim d_FliftPayLoad As Double = 0.0
    Dim d_FliftMaxPayLoadatLC As Double = 0.0
    Dim d_edgetoflface As Double = 0.0
    Dim d_L1 As Double = 0.0
    Dim d_L2 As Double = 0.0
    Dim d_S1 As Double = 0.0
    'Local Variables for Code behind tire start
    Dim d_TireLoadedArea As Double

    ' Variables for Code Behind Vehicle
    Dim i_rearimage As Integer
    Dim i_frontimage As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the container throws.
        Try
            ' The container is released only on the disposing path, not from a finalizer, and only
            ' when components was set.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
