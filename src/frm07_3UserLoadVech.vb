' Partial class for a Windows Forms dialog that declares its child controls and its form-level
' state. The constructor only runs InitializeComponent, and Dispose releases the component
' container before handing off to the base Form. The controls include brake and non-brake radio
' buttons, previous, next, cancel and OK buttons, a line shape, and grid columns of text and
' combo-box type. Numeric fields default to zero, and the array and grid fields hold the form's
' working state.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm07_3UserLoadVech
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the container throws.
        Try
            ' The container is released only on explicit disposal, not on the finalizer path, and
            ' the Nothing check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblthetaU As System.Windows.Forms.Label
    Friend WithEvents rbNonBrake As System.Windows.Forms.RadioButton
    Friend WithEvents rbBrake As System.Windows.Forms.RadioButton
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Torque As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn

#Region "Class Variables"

    ''' <summary>
    ''' Every numeric field starts at zero, so a read before assignment yields 0.
    ''' </summary>
    Dim d_AL1 As Double = 0
    Dim d_AL2 As Double = 0
    Dim d_L1 As Double = 0
    Dim d_L2 As Double = 0
    Dim d_Sd As Double = 0
    Dim d_St As Double = 0
    Dim d_h1 As Double = 0
    Dim d_h2 As Double = 0
    Dim d_h3 As Double = 0
    Dim d_d1 As Double = 0
    Dim d_d2 As Double = 0
    Dim d_d3 As Double = 0
    Dim d_W1 As Double = 0
    Dim d_W2 As Double = 0
    Dim d_slope As Double = 0
    Dim d_loadradius As Double = 0
    Dim d_steertorque As Double = 0
    Dim d_drivetorque As Double = 0
    Dim d_trailtorque As Double = 0
    Dim d_steerpushpressure As Double = 0
    Dim d_drivepushpressure As Double = 0
    Dim d_trailpushpressure As Double = 0
    Dim d_driveloadcoeff As Double = 0
    Dim d_trailloadcoeff As Double = 0
    Dim d_stopdist As Double = 0
    Dim d_speedatbrake As Double = 0
    Dim i_drivenooftires As Integer = 0
    Dim i_trailnooftires As Integer = 0

    ''' <summary>
    ''' The ComboBox and EventHandler fields hold Nothing until assigned.
    ''' </summary>
    Dim dgComboBox As ComboBox
    Dim dgComboBox1 As ComboBox
    Dim DGBrakeComboIndexChanged As EventHandler
    ''' <summary>
    ''' Unlike the ComboBox fields, cb is created with New when the form is constructed.
    ''' </summary>
    Dim cb As New DataGridViewComboBoxCell
    Dim rowindex1 As Integer
    Dim rowindex2 As Integer
    ''' <summary>
    ''' VB array bounds are upper bounds, so this holds 24 elements, indexed 0 to 23.
    ''' </summary>
    Dim i_monitor(23) As Integer
    Dim tota As Integer = 0
#End Region
End Class
