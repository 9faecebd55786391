' Designer half of a Windows Forms form. The constructor builds the controls through
' InitializeComponent, and Dispose releases the designer's component container before the base
' form cleans up. The WithEvents fields hold labels, panels, a MultiEditDataGridView with its text
' columns, a context menu with two add items, and a button, so Handles clauses can bind their
' events. The plain Dim fields below them are per-instance state that every method of the form
' shares.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm13ResPointsDynamic
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the component container
        ' throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone. components is Nothing if the designer registered none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblL21 As System.Windows.Forms.Label
    Friend WithEvents lblL11 As System.Windows.Forms.Label
    Friend WithEvents lblYc1 As System.Windows.Forms.Label
    Friend WithEvents lblXc1 As System.Windows.Forms.Label
    Friend WithEvents lblYe2 As System.Windows.Forms.Label
    Friend WithEvents lblXe2 As System.Windows.Forms.Label
    Friend WithEvents lblS12 As System.Windows.Forms.Label
    Friend WithEvents lblL22 As System.Windows.Forms.Label
    Friend WithEvents lblL12 As System.Windows.Forms.Label
    Friend WithEvents lblYc2 As System.Windows.Forms.Label
    Friend WithEvents lblXc2 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents dgResDynamicIndi As MultiEditDataGridViewApplication.MultiEditDataGridView
    Friend WithEvents cmsAdd As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsmAddRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsmAddRows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResDyNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Y1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Z1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LayerNo1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTHICKVAR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTHICKVALUE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button1 As System.Windows.Forms.Button

    ''' <summary>
    ''' Dim at class level declares Private instance fields, one set per open form.
    ''' </summary>
    Dim temptabpage0 As TabPage
    Dim temptabpage1 As TabPage

    Dim ai, a, aaaa As Integer
    ''' <summary>
    ''' An upper bound of 0 gives each of these arrays one element, at index 0.
    ''' </summary>
    Dim s_arrayname(0) As String

    'original data
    Dim d_resdydymax(0), d_resdydzmax(0), d_resdydymin(0), d_resdydzmin(0) As Double
    Dim i_resdydn(0), i_resdydm(0) As Integer
    Dim d_resdyiy(0), d_resdyiz(0) As Double
    Dim i_resdylayerno(0) As Integer
    Dim i_erowindex, i_noofindipoints As Integer
    Dim i_a(0), i_b(0), i_c(0), i_d(0), i_e(0), i_f(0) As Integer
    Dim i_okenabled As Integer = 0
    Dim i_noofarray As Integer = 0
    Dim i_selectedArray As Integer = 0
    ''' <summary>
    ''' This is a jagged array with one outer slot, and its inner Integer array starts as Nothing.
    ''' </summary>
    Dim countblackcell(0)() As Integer
    Dim i_oldornewlyadded As Integer = 0
    Dim totalcountblackcell As Integer = 0
    Dim i_noofcell As Integer = 0
    Dim d_totallayerdepth As Double = 0
    Dim i_resindirindex As Integer
    Dim i_resindicindex As Integer

    Dim i_arrayselect As Integer = 0
    Dim i_apsmonitor As Integer = 0
    ''' <summary>
    ''' An upper bound of 1 gives two elements, at indices 0 and 1.
    ''' </summary>
    Dim i_apsmonitorindex(1) As Integer
    Dim i_ipsmonitor As Integer = 0
    Dim i_ipsmonitorindex(1) As Integer

End Class
