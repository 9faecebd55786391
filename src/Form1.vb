Imports ZedGraph
Imports System.Math
Imports ZedGraph.ZedGraphControl
Imports BackgroundWorkerEx.TeamAgile.Threading
Imports System.ComponentModel
Imports System.Threading
Imports Microsoft.Office.Interop

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent creates every control declared below. Until it runs, these WithEvents
    ''' fields are Nothing, so constructor code that touches a control has to come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Dispose run even if disposing the component list throws, so
        ' the form's own resources are still released.
        Try
            ' Managed objects are disposed only when disposing is True. components can be Nothing,
            ' and the check avoids a NullReferenceException in that case.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Friend WithEvents tpVMatDTMCurve As System.Windows.Forms.TabPage
    Friend WithEvents btnVMatAMPTSolve As System.Windows.Forms.Button
    Friend WithEvents zchtAMPTEStarCurve As ZedGraph.ZedGraphControl
    Friend WithEvents paVMatAMPTSolver As System.Windows.Forms.Panel
    Friend WithEvents lblVMatAMPTSolPer As System.Windows.Forms.Label
    Friend WithEvents pgbVMatAMPTSolPer As System.Windows.Forms.ProgressBar
    Friend WithEvents zchtAMPTMasterCurve As ZedGraph.ZedGraphControl
    Friend WithEvents tpVMatDTAspGen As System.Windows.Forms.TabPage
    Friend WithEvents zchtAna As ZedGraph.ZedGraphControl
    Friend WithEvents gbVMATAMPTMCurveEqn As System.Windows.Forms.GroupBox
    Friend WithEvents lblVMATAMPTFitPara As System.Windows.Forms.Label
    Friend WithEvents dgVMATAMPTFitPara As System.Windows.Forms.DataGridView
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblVMATAMPTMCurveEqn As System.Windows.Forms.Label
    Friend WithEvents pbVMATAMPTMCurveEqn As System.Windows.Forms.PictureBox
    Friend WithEvents gbVMatAMPTAspGeneral As System.Windows.Forms.GroupBox
    Friend WithEvents lblVMatAMPTAsGenAnaViscoU As System.Windows.Forms.Label
    Friend WithEvents lblVMatAMPTAsGenAnaTempU As System.Windows.Forms.Label
    Friend WithEvents txtVMatAMPTAsGenAnaVisco As System.Windows.Forms.TextBox
    Friend WithEvents lblVMatAMPTAsGenAnaVisco As System.Windows.Forms.Label
    Friend WithEvents txtVMatAMPTAsGenAnaTemp As System.Windows.Forms.TextBox
    Friend WithEvents lblVMatAMPTAsGenAnaTemp As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents bgwVMatAmptSolver As BackgroundWorkerEx.TeamAgile.Threading.BackgroundWorkerEx
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents rtxtMatNote As System.Windows.Forms.RichTextBox
    Friend WithEvents rbVMatAMPTTest As System.Windows.Forms.RadioButton
    Friend WithEvents gbVMatAMPTVolProp As System.Windows.Forms.GroupBox
    Friend WithEvents lblVMatAMPT_VFAu As System.Windows.Forms.Label
    Friend WithEvents lblVMatAMPT_VMAu As System.Windows.Forms.Label
    Friend WithEvents txtVMatAMPT_VFA As System.Windows.Forms.TextBox
    Friend WithEvents txtVMatAMPT_VMA As System.Windows.Forms.TextBox
    Friend WithEvents lblVMatAMPT_VFA As System.Windows.Forms.Label
    Friend WithEvents lblVMatAMPT_VMA As System.Windows.Forms.Label
    ''' <summary>
    ''' This is the container released in Dispose. It can stay Nothing, which is why Dispose tests
    ''' it first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

#End Region

#Region " Variable Declarations "
    ''' <summary>
    ''' Class-level Dim fields are Private to the form, so these values are reachable only from code
    ''' inside Form1.
    ''' </summary>
    Dim d_vmatampt_uw As Double = 0            'AMPT MC Unite weight
    Dim i_dgvmatampt_estarwidth As Integer = 0 'E* Datagridview default width
    Dim i_dgvmatampt_estarheight As Integer = 0 'E* Datagridview default height
    Dim i_dgvmatampt_phdampwidth As Integer = 0 'Phase angle Datagridview default width
    Dim i_dgvmatampt_phdampheight As Integer = 0 'Phase angle Datagridview default height

    'E* test variables
    Dim i_vmatampt_estarnofreq As Integer = 3          'Number of frequency selected
    Dim i_vmatampt_estarnotemp As Integer = 3          'Number of temperature selected
    ''' <summary>
    ''' A Visual Basic array bound is the upper index, so (3) gives four elements, 0 to 3. A count
    ''' above four needs a ReDim here before values are stored.
    ''' </summary>
    Dim d_vmatampt_estarfreq(3) As Double               'Frequencies vector
    Dim d_vmatampt_estartemp(3) As Double              'Temperatures vector
    ''' <summary>
    ''' This is a jagged array of four rows. Each row stays Nothing until an inner array is
    ''' assigned, so reading d_vmatampt_estar(i)(j) before that throws a NullReferenceException.
    ''' </summary>
    Dim d_vmatampt_estar(3)() As Double                'E* values
    ''' <summary>
    ''' This has the same shape as d_vmatampt_estar, four rows with no inner arrays yet, and the
    ''' same allocation rule applies.
    ''' </summary>
    Dim d_vmatampt_phasedamp(3)() As Double            'phase angle values
    Dim d_vmatampt_reftemp As Double                   'E* reference temperature
    Dim d_vmatampt_estarmintemp As Double
    Dim d_vmatampt_estarmaxtemp As Double
    Dim d_vmatampt_constdamp As Double                 'Constant damping ratio
    Dim i_vmatampt_damptype As Integer                 'damping ratio type (0=const) (1= vs temp)

    'Passion ratio variables
    Dim i_vmatampt_poisstype As Integer                 'Passion ratio type (0=const) (1=VS freq) (2= model)
    Dim d_vmatampt_constpoiss As Double                'Constant passion ratio
    Dim d_vmatampt_modelpoissb As Double               'Passion ratio model parameter b
    Dim d_vmatampt_modelpoissa As Double               'Passion ratio model parameter a
    Dim d_vmatampt_modelpoiss As Double                'Passion ratio based on model
    ''' <summary>
    ''' This and d_vmatampt_freqpoiss both hold three entries, 0 to 2. Resizing one without the
    ''' other leaves them different lengths.
    ''' </summary>
    Dim d_vmatampt_freqfreq(2) As Double               'Frequencies for passion ratio measurment
    Dim d_vmatampt_freqpoiss(2) As Double              'Passion ratio vs freq stored as vector
    Dim i_vmatampt_freqnoofcol As Integer = 4

    'Master curve
    Dim d_vmatampt_vma As Double      'VMA value (%)
    Dim d_vmatampt_vfa As Double      'VFA value (%)
    Dim i_vmatampt_solverper As Integer = 0  'Solver percentage based on maxim number of iteration and convergence desired
    ''' <summary>
    ''' The bound 20 gives 21 elements, 0 to 20. It is shared by d_vmatampt_restar, d_vmatampt_rdamp
    ''' and d_vmatampt_anafreq, so one index range covers all four arrays.
    ''' </summary>
    Dim d_vmatampt_rfreq(20) As Double      'Frequencies reduced for master curve
    Dim d_vmatampt_restar(20) As Double     'Reduced E* magnitude for master curve
    Dim d_vmatampt_rdamp(20) As Double      'Reduced phase angle for master curve
    Dim d_vmatampt_anafreq(20) As Double        'Reduced frequencies calculated based on fitted parameters
    Dim d_vmatampt_delta As Double          'Parameter delta of master curve
    Dim d_vmatampt_beta As Double           'Parameter beta of master curve
    Dim d_vmatampt_gama As Double           'Parameter gama of master curve
    Dim d_vmatampt_dEa As Double            'Parameter energy of activation of master curve
    Dim d_vmatampt_anavisc As Double = 0        'Viscosity based on calculated parameter for a given temperature
    Dim d_vmatampt_anatemp As Double = 0        'Temperature for a given viscosity cooresponding to time to failure 

    'Monitor
    Dim i_mon_vmatampt_estar(2)() As Integer  'monitor variable for E*
    Dim i_mon_vmatampt_estatt As Integer = 0      'Monitor variable for input data
    Dim i_mon_vmatampt_estattemp(2) As Integer 'Monitor variable for input data
    Dim i_mon_vmatampt_estattempt As Integer  'number of monitoring for temperature
    Dim i_vmatampt_estarrindex As Integer = 0  'Stores eq row index
    Dim i_vmatampt_estarcindex As Integer = 0   'Stores eq col index
    Dim i_mon_vmatampt_estatfreq(2) As Integer 'Monitor variable for input data
    Dim i_mon_vmatampt_estatfreqt As Integer  'number of monitoring for frequency
    Dim i_mon_vmatampt_reftemp As Integer = 0
    ''' <summary>
    ''' The bound 1 gives two elements, 0 and 1.
    ''' </summary>
    Dim i_mon_vmatampt_poiss(1) As Integer    'monitor variable for passion ratios
    Dim i_mon_vmatampt_freqpoiss(2) As Integer    'monitor variable for passion ratio vs. freq
    Dim i_mon_vmatampt_freqfreq(2) As Integer  'monitor variable for passion ratio vs. freq 
    Dim i_mon_vmatampt_freqpoisst As Integer = 0
    ''' <summary>
    ''' This has three rows with no inner arrays until they are allocated, and it follows the same
    ''' rule as i_mon_vmatampt_estar.
    ''' </summary>
    Dim i_mon_vmatampt_pdamp(2)() As Integer    'monitor variable for phase angles
    Dim i_mon_vmatampt_pdampt As Integer = 0      'monitor variable for phase angles 
    Dim i_vmatampt_pdamprindex As Integer = 0  'Stores eq row index
    Dim i_vmatampt_pdampcindex As Integer = 0   'Stores eq col index
    Dim i_mon_vmatampt_uw As Integer = 0      'monitor the UW
    Dim i_mon_vmatampt_anatemp As Integer = 0 'Monitor of temperature for a given viscosity cooresponding to time to failure 

    Dim i_vmatampttpno As Integer = 0         'stores the total page number

    'Solver monitor
    Dim i_vmatampt_SolverMonitor As Integer = 0  'monitor the solving process
    Dim h As Integer = 0

    'frmload indicator
    Dim i_frmloadindicator As Integer

    'varables of general testing type
    Dim i_vmatampt_tpno As Integer                      'Procedure No. in whole test
    Dim i_aspVMattype As Integer            'Analysis type = 0 for Dialectic 1 for Power

    'variables of general asphalt
    Dim s_ustemp As String                  'Temperature unit
    Dim s_sitemp As String                  'Temperature unit in SI

#End Region

End Class
