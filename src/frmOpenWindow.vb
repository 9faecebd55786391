' Runs the startup splash window. The constructor first scans the command line: an argument of the
' form /u=name starts the system msiexec with /i and that name, then ends the program before any
' window is built. Otherwise Load loads a bundled font for the four labels and removes the window
' frame, Timer1 later shows frm01NEW once, and Paint draws a border around the rectangle kept by
' the Resize handler.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Diagnostics

Public Class frmOpenWindow

    Dim timerflag As Integer
    Dim s_lblopenstatus As String
    Dim s_openfilename As String
    Dim s_openitems(7) As String
    Dim i_MatnoOpen As Integer = 0

    Dim borderColor As Color = Color.LightSkyBlue
    Dim borderWidth As Integer = 2
    Dim clientRect As Rectangle

    Public Sub New()

        '' Get command line arguments. 
        Dim strArray() As String = Environment.GetCommandLineArgs()
        For Each s As String In strArray
            If s.Split("="c)(0).ToLower() = "/u" Then
                ' Quotes in the name are stripped, and the name is then wrapped in one pair of
                ' quotes so that a path with spaces stays a single argument.
                Dim exeName As String = s.Split("="c)(1)
                Dim windir As String = Environment.GetFolderPath(Environment.SpecialFolder.System)

                Dim windirProcesstart As New ProcessStartInfo(windir & "\msiexec.exe", "/i """ & exeName.Replace("""", "") & """")
                Process.Start(windirProcesstart)
                Me.Close()
                Application.Exit()
                End
            End If
        Next
        ' This call is required by the designer.
        InitializeComponent()

        ' Attached by hand because the handler has no Handles clause; it keeps clientRect matched
        ' to the form size for Paint.
        AddHandler Me.Resize, AddressOf frmOpenWindow_Resize
    End Sub

    Private Sub frmOpenWindow_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub

    Private Sub frmOpenWindow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Create a new collection. 
        Dim fonts As New CGetFonts.FontFiles

        ' Set before the font calls, because AddFontFile builds its path from this folder.
        GlobVar_frm01_1.sFONTSFOLDER = System.AppDomain.CurrentDomain.BaseDirectory & "\Resources\Fonts\"
        CGetFonts.addFont()
        fonts.AddFontFile(GlobVar_frm01_1.sFONTSFOLDER + "BOD_CR.ttf")

        Label1.Font = New Font(fonts.Families(0), 36, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Label2.Font = New Font(fonts.Families(0), 12, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label3.Font = New Font(fonts.Families(0), 14, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label4.Font = New Font(fonts.Families(0), 21.7, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))


        timerflag = 0
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None


    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If timerflag = 0 Then
            frm01NEW.Show()
            ' Turning the timer off keeps later ticks from showing frm01NEW again.
            Timer1.Enabled = False
        End If

    End Sub

    Private Sub frmOpenWindow_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        ControlPaint.DrawBorder(e.Graphics, clientRect, borderColor, borderWidth, ButtonBorderStyle.Solid, _
                               borderColor, borderWidth, ButtonBorderStyle.Solid, borderColor, borderWidth, _
                               ButtonBorderStyle.Solid, borderColor, borderWidth, ButtonBorderStyle.Solid)
    End Sub

    Private Sub frmOpenWindow_Resize(ByVal sender As Object, ByVal e As EventArgs)
        ' For a 400 by 300 form this gives (0, 0, 400, 300), and Paint draws a 2-pixel
        ' LightSkyBlue line inside each edge.
        clientRect = New Rectangle(0, 0, Me.Width, Me.Height)
    End Sub


End Class
