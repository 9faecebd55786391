Imports System.Collections.Concurrent
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test bodies on one long-lived UI thread, so that the program's default form instances
''' (My.Forms, one set a thread) are the same ones in every test, as in the running program.
''' </summary>
Public Module Ui
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly Worker As Thread = StartWorker()

    ''' <summary>What the program's start showed on the UI thread before any test ran.</summary>
    Public ReadOnly StartSeen As New List(Of String)

    Private Function StartWorker() As Thread
        Environment.SetEnvironmentVariable("MONO_IOMAP", "all")
        ' The host stand-ins (Excel.exe, notepad.exe) and the registry value that names them, as the
        ' README's start command sets them.
        Dim host As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/Engine/Host/bin/Debug/net48"))
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(host, "registry"))
        Environment.SetEnvironmentVariable("PATH", host & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        Dim t As New Thread(Sub()
                                For Each a In Work.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Work.Add(AddressOf StartProgram)
        Return t
    End Function

    Private ReadOnly BoxSeen As New Dictionary(Of Form, Date)
    Private ReadOnly StrayBoxes As New List(Of String)
    Private StrayCloser As Windows.Forms.Timer

    ''' <summary>Closes a message box that no test answers within 5 s, so its test fails instead of hanging.</summary>
    Private Sub CloseStrayBoxes()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If f.GetType().Name.Contains("MessageBox") Then
                If Not BoxSeen.ContainsKey(f) Then BoxSeen(f) = Date.Now
                If (Date.Now - BoxSeen(f)).TotalSeconds > 5 Then
                    StrayBoxes.Add(f.Text)
                    f.Close()
                End If
            End If
        Next
    End Sub

    ''' <summary>The program's start as My.Application makes it: the splash as main form.</summary>
    Private Sub StartProgram()
        StrayCloser = New Windows.Forms.Timer With {.Interval = 500}
        AddHandler StrayCloser.Tick, Sub() CloseStrayBoxes()
        StrayCloser.Start()
        Try
            Dim forms = ThreeDMoveAnalysis.My.MyProject.Forms
            forms.frmOpenWindow.Show()
            If forms.frmOpenWindow.Visible Then StartSeen.Add("splash")
            If PumpUntil(Function() forms.frm01NEW.Visible) Then StartSeen.Add("main window")
            If PumpUntil(Function() Not forms.frmOpenWindow.Visible) Then StartSeen.Add("splash hidden")
        Catch ex As Exception
            StartSeen.Add(ex.ToString())
        End Try
    End Sub

    ''' <summary>Runs body on the UI thread and rethrows what it throws.</summary>
    Public Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim(False)
            Work.Add(Sub()
                         Try
                             body()
                             If StrayBoxes.Count > 0 Then Throw New Exception("message box left open: " & String.Join(", ", StrayBoxes))
                         Catch ex As Exception
                             failure = ex
                         Finally
                             StrayBoxes.Clear()
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' A fresh project as a user makes one: File > New in a new folder, Site information, then
    ''' Tools > Units (SI for units 1) and Analysis Type (static at speed 0, else dynamic).
    ''' Returns the project's run folder.
    ''' </summary>
    Public Function NewProject(ByVal name As String, Optional ByVal speed As Double = 0, Optional ByVal units As Integer = 0) As String
        Dim f = ThreeDMoveAnalysis.My.MyProject.Forms
        Dim run As String = NewProjectFile(name)
        f.frm01NEW.tvProject.SelectedNode = Nothing
        f.frm01NEW.tvProject.SelectedNode = f.frm01NEW.tvProject.Nodes(0).Nodes("tvncSInfo")
        f.frm03SiteInfo.txtProLocation.Text = "Reno"
        f.frm03SiteInfo.txtProID.Text = "P1"
        f.frm03SiteInfo.btOK.PerformClick()
        f.frm01NEW.mnuUnits.PerformClick()
        f.frm02GIandUnits.rbSI.Checked = units = 1
        f.frm02GIandUnits.rbUS.Checked = units = 0
        f.frm02GIandUnits.btnOK.PerformClick()
        f.frm01NEW.tvProject.SelectedNode = Nothing
        f.frm01NEW.tvProject.SelectedNode = f.frm01NEW.tvProject.Nodes(0).Nodes("tvncAnalysisType")
        f.frm04_1AnalysisType.rbDynamic.Checked = speed > 0
        f.frm04_1AnalysisType.rbStatic.Checked = speed = 0
        f.frm04_1AnalysisType.txtVSpeed.Text = CStr(speed)
        f.frm04_1AnalysisType.btnOK.PerformClick()
        Return run
    End Function

    ''' <summary>
    ''' NewProject with predefined load case 1 and the vehicle speed step confirmed, then a pavement
    ''' structure of the given layers and thicknesses confirmed with OK. Returns the run folder.
    ''' </summary>
    Public Function NewProjectOnLayers(ByVal name As String, ByVal speed As Double, ByVal types() As String, ByVal thick() As String) As String
        Dim f = ThreeDMoveAnalysis.My.MyProject.Forms
        Dim run As String = NewProject(name, speed)
        f.frm04LoadCases.Show()
        f.frm04LoadCases.rbPreLoadCase.Checked = True
        f.frm04LoadCases.btnOK.PerformClick()
        f.frm05PreLoadCase.btnPreLoadCase1.PerformClick()
        f.frm05PreLoadCase.btnOK.PerformClick()
        f.frm08VSpeed.Show()
        f.frm08VSpeed.btnOK.PerformClick()
        f.frm09LayerProp.Show()
        For i As Integer = 0 To types.Length - 1
            f.frm09LayerProp.btPAVADD.PerformClick()
            f.frm09LayerProp.dgPavement.Item(1, i).Value = types(i)
            f.frm09LayerProp.dgPavement.Item(3, i).Value = thick(i)
        Next
        f.frm09LayerProp.cbtOK.PerformClick()
        Return run
    End Function

    ''' <summary>File > New with the given name in a new folder; returns the project's run folder.</summary>
    Public Function NewProjectFile(ByVal name As String) As String
        Dim f = ThreeDMoveAnalysis.My.MyProject.Forms
        Dim folder As String = Path.Combine(Path.GetTempPath(), "t" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        f.frm01NEW.mnuNew.PerformClick()
        f.frm01_1NewProject.txtProName.Text = name
        f.frm01_1NewProject.txtProFolder.Text = folder
        f.frm01_1NewProject.btnOK.PerformClick()
        Return Path.Combine(folder, name)
    End Function

    ''' <summary>Message boxes and file dialogs shown while act runs: each is closed (a dialog as Cancel) and its caption kept.</summary>
    Public Function BoxesShownBy(ByVal act As Action) As List(Of String)
        Dim shown As New List(Of String)
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form)().ToArray()
                                   If f.GetType().Name.Contains("MessageBox") OrElse f.GetType().Name = "DialogForm" Then
                                       shown.Add(f.Text)
                                       f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        act()
        Ui.PumpUntil(Function() False, 1000)
        t.Stop()
        Return shown
    End Function

    ''' <summary>Pumps the message loop until cond holds or the time runs out.</summary>
    Public Function PumpUntil(ByVal cond As Func(Of Boolean), Optional ByVal ms As Integer = 10000) As Boolean
        Dim sw = Diagnostics.Stopwatch.StartNew()
        While Not cond() AndAlso sw.ElapsedMilliseconds < ms
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        Return cond()
    End Function
End Module
