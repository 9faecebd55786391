' Holds the private form-level state of frm10AspMat: default sizes, counts and value arrays for
' its tables, intermediate arrays and scalars, integer monitor values, and stored row and column
' indices. It also has the constructor, which builds the controls, and the Dispose override, which
' releases them. Arrays are declared by upper bound, so each holds one more element than the
' number in its declaration.
Imports ZedGraph
Imports System.IO 'Required to write text file as an array of char
Imports SmartMathLibrary
Imports Extensions

Partial Public Class frm10AspMat
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim d_vmatdtanatemp As Double = 0
    Dim i_frmloadindicator As Integer = 0
    Dim d_layerthick As Double = 0
    Dim d_unitweight As Double = 0
    Dim d_vmatdtuw As Double = 0

    ''-------------------------------------------------------------------------------------------------------default table values
    Dim i_dgvmatdtestarwidth As Integer = 0
    Dim i_dgvmatdtestarheight As Integer = 0
    Dim i_dgvmatdtphdampwidth As Integer = 0
    Dim i_dgvmatdtphdampheight As Integer = 0

    Dim i_dtevdnofreq As Integer = 3
    Dim i_dtevdnotemp As Integer = 3
    ''' <summary>
    ''' A bound of 3 gives four elements, indices 0 to 3. The counts of 3 just above are separate
    ''' integers and don't change these lengths.
    ''' </summary>
    Dim d_dtevdfreq(3) As Double
    Dim d_dtevdtemp(3) As Double
    ''' <summary>
    ''' Only the outer array of four slots exists here. Each inner Double array stays Nothing until
    ''' one is assigned, so indexing an inner element before that throws a NullReferenceException.
    ''' </summary>
    Dim d_vmatdtestar(3)() As Double
    Dim d_vmatdtphasedamp(3)() As Double

    ''' <summary>
    ''' A bound of 2 gives three elements, indices 0 to 2.
    ''' </summary>
    Dim d_vmatdtfreqfreq(2) As Double
    Dim d_vmatdtfreqpoiss(2) As Double
    Dim i_vmatdtfreqnoofcol As Integer = 4


    Dim d_vmatdt_supertest_temp(2) As Double
    Dim d_vmatdt_supertest_g(2) As Double
    Dim d_vmatdt_supertest_pangle(2) As Double
    Dim d_vmatdtsbglneeta(2) As Double
    Dim d_vmatdtsbgltr(2) As Double
    ''' <summary>
    ''' A bound of 4 gives five elements, indices 0 to 4.
    ''' </summary>
    Dim d_vmatdttempcbt(4) As Double
    Dim d_vmatdtviscbt(4) As Double
    Dim d_vmatdtcbtgrat As Double = 0
    Dim d_vmatdtcbtgra As Double = 0
    Dim d_vmatdttrcbt(4) As Double
    Dim d_vmatdtetacbt(4) As Double
    Dim d_vmatdtlogtrcbt(4) As Double
    Dim d_vmatdtllogetacbt(4) As Double

    Dim d_vmatdtacno As Double = 0 'ac number
    Dim s_vmatdtacno As String = ""
    Dim d_vmatdtpenno As Double = 0
    Dim s_vmatdtpenno As String = ""
    Dim i_vmatdtsolverper As Integer = 0

    'for Solver Analysis
    Dim s_rfreq(20) As String
    ''' <summary>
    ''' These string arrays, like d_anafreq below, have 21 elements, indices 0 to 20.
    ''' </summary>
    Dim s_restar(20) As String
    Dim s_rdamp(20) As String

    'for Vmat Analysis Filter
    Dim d_anafreq(20) As Double
    Dim d_aaaa As Double = 0
    Dim d_bbbb As Double = 0
    Dim d_cccc As Double = 0
    ''' <summary>
    ''' This is a jagged array with three outer slots. Its inner Integer arrays are Nothing until
    ''' assigned, and the same holds for i_mon_vmatdtpdamp.
    ''' </summary>
    Dim i_mon_vmatdtestar(2)() As Integer 'monitor save button
    Dim i_mon_vmatdtestatt As Integer = 0
    Dim i_mon_vmatdtestattemp(2) As Integer
    Dim i_mon_vmatdtestatfreq(2) As Integer
    Dim i_mon_vmatdtreftemp As Integer = 0
    Dim i_mon_vmatdtpoiss(1) As Integer
    Dim i_mon_vmatdtfreqpoiss(2) As Integer
    Dim i_mon_vmatdtfreqfreq(2) As Integer
    Dim i_mon_vmatdtfreqpoisst As Integer = 0
    Dim i_mon_vmatdtpdamp(2)() As Integer
    Dim i_mon_vmatdtpdampt As Integer = 0

    Dim i_mon_vmatdtuw As Integer = 0

    ''' <summary>
    ''' A bound of 0 gives exactly one outer slot, index 0, whose inner array still has to be
    ''' assigned before use.
    ''' </summary>
    Dim i_mon_vmatdtsbt(0)() As Integer
    Dim i_mon_vmatdtcbt(6) As Integer
    Dim i_mon_vmatdtanatemp As Integer = 0

    '=================================================================================active cell index holders
    Dim i_vmatestarrindex As Integer = 0
    Dim i_vmatestarcindex As Integer = 0
    Dim i_vmatpdamprindex As Integer = 0
    Dim i_vmatpdampcindex As Integer = 0

    Dim i_vmatL11rindex As Integer = 0
    Dim i_vmatL11cindex As Integer = 0
    Dim i_vmatL12rindex As Integer = 0
    Dim i_vmatL12cindex As Integer = 0

    Dim d_vmatdtanavisc As Double = 0
    Dim i_vmatdttpno As Integer = 0
    Dim i_SolverMonitor As Integer = 0

    Dim d_vmatwmfreqfreq(2) As Double
    Dim d_vmatwmfreqpoiss(2) As Double
    Dim i_vmatwmfreqnoofcol As Integer = 4


    Dim i_vmatwmavtstype As Integer = 0
    Dim d_vmatwmsbttemp(2) As Double
    Dim d_vmatwmsbtg(2) As Double
    Dim d_vmatwmsbtpangle(2) As Double
    Dim d_vmatwmsbtlneeta(2) As Double
    Dim d_vmatwmsbtltr(2) As Double
    Dim i_wmevd_sbt_notemp As Integer = 3

    Dim i_vmatwmL11rindex As Integer = 0
    Dim i_vmatwmL11cindex As Integer = 0
    Dim i_vmatwmL12rindex As Integer = 0
    Dim i_vmatwmL12cindex As Integer = 0

    Dim d_tempwmcbt(4) As Double
    Dim d_viswmcbt(4) As Double
    Dim d_trwmcbt(4) As Double
    Dim d_etawmcbt(4) As Double
    Dim d_logtrwmcbt(4) As Double
    Dim d_llogetawmcbt(4) As Double
    Dim d_wmcbtgrat As Double = 0
    Dim d_wmcbtgra As Double = 0
    Dim d_vmatwmanavisc As Double = 0
    Dim d_wfreq(20) As Double
    Dim d_westar(20) As Double
    ''' <summary>
    ''' This array has two elements, indices 0 and 1.
    ''' </summary>
    Dim message(1) As String

    Dim i_mon_vmatwmag34 As Integer = 0
    Dim i_mon_vmatwmag38 As Integer = 0
    Dim i_mon_vmatwmag4 As Integer = 0
    Dim i_mon_vmatwmag200 As Integer = 0
    Dim i_mon_vmatwmvbeff As Integer = 0
    Dim i_mon_vmatwmva As Integer = 0
    Dim i_mon_vmatwmuw As Integer = 0
    Dim i_mon_vmatwmpoiss(1) As Integer
    Dim i_mon_vmatwmfreqpoiss(2) As Integer
    Dim i_mon_vmatwmfreqfreq(2) As Integer
    Dim i_mon_vmatwmfreqpoisst As Integer = 0
    Dim i_mon_vmatwmpdamp As Integer = 0
    Dim i_mon_vmatwmsbt(0)() As Integer
    Dim i_mon_vmatwmcbt(6) As Integer
    Dim i_mon_vmatwmanatemp As Integer = 0

    Dim i_aspVMattype As Integer = 0
    Dim i_upadtemonitor As Integer = 0
    Dim i_cancelclick As Integer = 0

    ''' <summary>
    ''' Field initializers run before InitializeComponent, so the defaults above are already in
    ''' place when the designer code creates and configures the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form cleanup runs even if disposing the component
        ' container throws.
        Try
            ' When disposing is False, the call comes from finalization, so managed components are
            ' not touched. The Nothing check covers a form whose designer code never created a
            ' component container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
