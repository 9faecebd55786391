' Declares the designer side of a form: disposal of its component container, a constructor that
' runs InitializeComponent, WithEvents references to its labels, panels, grid, menu items, columns
' and button, and private state fields. WithEvents lets handlers attach to these controls through
' Handles clauses. The single-element array fields must be resized with ReDim before holding more
' entries.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm12ResPointsStatic
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Form disposal run even when disposing the component
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose call; during finalization
            ' disposing is False and managed objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblS12 As System.Windows.Forms.Label
    Friend WithEvents lblL22 As System.Windows.Forms.Label
    Friend WithEvents lblL12 As System.Windows.Forms.Label
    Friend WithEvents lblYc2 As System.Windows.Forms.Label
    Friend WithEvents lblXc2 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents dgResStaticIndi As MultiEditDataGridViewApplication.MultiEditDataGridView
    Friend WithEvents cmsmAddRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsmAddRows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Xc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Yc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Zc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Layerno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTHICKVAR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTHICKVALUE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn

    Dim temptabpage0 As TabPage
    Dim temptabpage1 As TabPage

    Dim a As Integer = 0
    Dim aaaa As Integer

    ''' <summary>
    ''' The control fields hold Nothing until assigned, so InitializeComponent must run before any
    ''' of them is used.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region "Variable Declaration"
    Dim d_resstaticix() As Double
    Dim d_resstaticiy() As Double
    Dim d_resstaticiz() As Double
    Dim i_erowindex As Integer
    Dim i_noofindipoints As Integer

    ''' <summary>
    ''' Upper bound 0 gives each of these arrays exactly one element; a second entry needs ReDim
    ''' Preserve to keep existing values.
    ''' </summary>
    Dim s_arrayname(0) As String

    Dim d_resst_ymax(0) As Double
    Dim d_resst_zmax(0) As Double
    Dim d_resst_ymin(0) As Double
    Dim d_resst_zmin(0) As Double
    Dim d_resst_xoff(0) As Double
    Dim i_resst_n(0) As Integer
    Dim i_resst_m(0) As Integer
    Dim i_a(0) As Integer
    Dim i_b(0) As Integer
    Dim i_c(0) As Integer
    Dim i_d(0) As Integer
    Dim i_e(0) As Integer
    Dim i_f(0) As Integer
    Dim i_g(0) As Integer

    Dim i_okenabled As Integer = 0
    Dim i_noofarray As Integer = 0
    Dim i_selectedArray As Integer = 0
    ''' <summary>
    ''' The outer array has one slot, whose inner Integer array is Nothing until assigned, so
    ''' indexing into countblackcell(0) before then throws NullReferenceException.
    ''' </summary>
    Dim countblackcell(0)() As Integer
    Dim i_oldornewlyadded As Integer = 0
    Dim totalcountblackcell As Integer = 0

    Dim i_noofcell As Integer = 0
    Dim d_totallayer As Double = 0

    Dim i_apsmonitor As Integer = 0
    ''' <summary>
    ''' Upper bound 1 gives two elements, indices 0 and 1.
    ''' </summary>
    Dim i_apsmonitorindex(1) As Integer
    Dim i_ipsmonitor As Integer = 0
    Dim i_ipsmonitorindex(1) As Integer
#End Region

End Class
