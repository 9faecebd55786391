' Designer-side partial of a Windows Forms form that declares friction checkboxes and value
' textboxes plus form-level fields for tire, load, pressure, friction, measurement-device and
' axle-table state. The constructor builds the controls, and Dispose releases the component
' container before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm07_4UserLoadVech
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so that methods with Handles clauses on these controls are wired
    ''' automatically, and Friend so that other code in the same assembly can reach them.
    ''' </summary>
    Friend WithEvents txtRollFricDLoadV As System.Windows.Forms.TextBox
    Friend WithEvents chbRollFricDLoad As System.Windows.Forms.CheckBox
    Friend WithEvents txtBrakeFricDLoadV As System.Windows.Forms.TextBox
    Friend WithEvents chbRollFricDLoadD As System.Windows.Forms.CheckBox
    Friend WithEvents chbBrakeFricDLoad As System.Windows.Forms.CheckBox
    Friend WithEvents chbRollFricDLoadV As System.Windows.Forms.CheckBox

    ' Variables to Edit Table
    Dim s_axlename As String

    ' Variables to Step 2: Pre-Defined Tires 
    Dim i_tiredataunitype As Int32 = 0 'type: 0 - ENGLISH, 1 SI 
    Dim d_tirepressure As Double = 0.0 'Tire Pressure, unit: international system-kPa 
    Dim d_tireload As Double = 0.0 'Tire Load, unit: international system-kN 
    Dim d_cirr As Double = 0.0
    Dim d_elll As Double = 0.0
    Dim d_recta As Double = 0.0, d_rectb As Double = 0.0
    Dim d_rectasp As Double = 0.0
    Dim d_rollingradius As Double = 0.0
    Dim s_seluserpreloadgeo As String
    Dim i_seluserpreloadgeo As Integer


#Region "Variables to Edit Table"
    Dim tireindex As Int32 = 0
    Dim tireconfig As Int32 = 0
    Dim tirepressureindex As Int32 = 0
    Dim s_tiretypeno As String
    ''' <summary>
    ''' The monitor indexes start at -1, a value that no zero-based list index takes, so they can
    ''' mark that nothing has been chosen yet.
    ''' </summary>
    Dim i_tireindextomonitor As Int32 = -1
    Dim i_deviceindextomonitor As Int32 = -1
    Dim i_pressureindextomonitor As Int32 = -1
    Dim i_speedindextomonitor As Int32 = -1
    '#MONITOROR  DEF
    Dim d_stireload As Double = 0.0, d_dtireload As Double = 0.0, d_ttireload As Double = 0.0 'Tire Load, unit: international system-kN 
    Dim d_sfbc As Double = 0.0, d_dfbc As Double = 0.0, d_tfbc As Double = 0.0
    '#MONITOROR  DEF
    Dim i_friccondition As Int32 = 0
    Dim d_fricub As Double = 0.0, d_fricur As Double = 0.0, d_fricdb As Double = 0.0, d_fricdr As Double = 0.0
    Dim i_fricutype As Int32 = 0
    Dim i_fricdtype As Int32 = 0
#End Region

#Region "Measurement Device Params-Sensor Selection"
    Dim selectedmeasdevice As Integer = 0
    Dim s_measurementdevice As String
#End Region

    Dim s_database As String
#Region "Variables to Preload Database"
    ''' <summary>
    ''' An upper bound of 0 gives a one-element array, not an empty one.
    ''' </summary>
    Dim d_tireloadlist(0) As Double

    Dim d_maxload As Double
    Dim d_minload As Double
    Dim d_loadfactor As Double = 0.0
    Dim d_pressurefactor As Double = 0.0
    Dim d_speedfactor As Double = 0.0
    Dim d_selectedfbc As Double = 0.0
#End Region

#Region "table selection"
    Dim i_selAxle As Int32 = 0  '0-singleaxle, 1-doubleaxle, 2-tripleaxle, count down to 2, 1, 0
#End Region

    ''' <summary>
    ''' Visual Basic array bounds are upper indexes, so a(2), i_monitoru(2) and i_monitord(2) each
    ''' hold three elements, indexed 0 to 2.
    ''' </summary>
    Dim a(2) As Integer

    Dim d_loadArealength As Double
    Dim s_loadunit As String
    Dim s_pressureunit As String
    Dim s_speedunit As String
    Dim i_pressuredigit As Int32
    Dim i_monitoru(2) As Int32
    Dim i_monitord(2) As Int32

    ''' <summary>
    ''' Field initializers such as this path run when each form instance is constructed, before the
    ''' constructor body.
    ''' </summary>
    Dim s_dataBaseFolder As String = AppDomain.CurrentDomain.BaseDirectory + "\Resources\DataLoad"

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, or those fields are still
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' Managed components are released only on an explicit Dispose, and only when the
            ' container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
