' Holds per-instance state fields for the frm01NEW form and a constructor that builds the form's
' designer-created controls.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System
Imports TabControlC
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Windows.Forms
Imports NPOI.HSSF.UserModel
Imports CarlosAg.ExcelXmlWriter



Partial Public Class frm01NEW
    #Region " variables setting "
    '''Dim file aspects
    Dim s_openfilename As String = ""
    Dim s_lblopenstatus As String = ""
    Dim a As String()

    Dim i_MatnoOpen As Integer = 0
    Dim i_AspMatnoOpen As Integer = 0


    'Drawing Settings
    Dim i_meHeight As Integer
    Dim i_meWidth As Integer
    Dim i_ScHeight As Integer
    Dim i_ScWidth As Integer
    Dim d_screenfactorx As Double
    Dim d_screenfactory As Double
    Dim i_height As Integer
    Dim i_width As Integer

    ''' <summary>
    ''' Starts at -1, unlike the zero-initialised counters that follow, so its starting value
    ''' differs from any zero count.
    ''' </summary>
    Dim i_checkinput As Integer = -1
    ''' <summary>
    ''' In Visual Basic the bound 5 is the highest index, so this array has six elements, indices 0
    ''' through 5, each starting at zero.
    ''' </summary>
    Dim i_a(5) As Integer

    Dim i_3dmovewinprogress As Integer = 0
    Dim i_ExcelInputprogress As Integer = 0
    Dim i_ExcelOutprogress As Integer = 0
    Dim i_checkprogress As Integer = 0
    Dim i_totalprogress As Integer = 0
    Dim i_xlprocess As Integer = 0


    Dim ica As Integer = 0
    Dim s_dgproinfokey As String = ""

#End Region

    ''' <summary>
    ''' InitializeComponent must run before any code touches the form's controls, because it is the
    ''' call that creates and lays them out.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
