' Runs the external 3DMOVE engine as a hidden child process and manages Excel, Notepad and help
' windows tied to given files. Run3DMove uses the shared process object and status flags in
' Globvar_frm01. It returns early when the background cancel code is 1000, and otherwise writes
' the input file path to the engine's standard input and blocks until the engine exits. The Close
' functions first ask FileInUse.IsFileInUse about the path and hunt for processes only when the
' returned text differs from "File does not exist!". Process hunting compares main window titles
' with expected title strings and kills each match, and the path helpers split a path at its last
' backslash and last dot.
Option Explicit On

Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports Microsoft.Win32


Public Class FunrunProcess

    ''' <summary>
    ''' Holds the standard input writer of the engine started by Run3DMove; it is shared by the
    ''' class and closed only after the engine has exited.
    ''' </summary>
    Friend Shared sinrun3dmove As StreamWriter

    Public Shared Sub Run3DMove()

        ' Status is 0 before the cancel checks, -1 once the engine has started and 1 after it
        ' exits, so a cancelled call leaves 0 here and sets iCANCELRUN3DMOVE to 1 instead.
        Globvar_frm01.iRUN3DMOVESTATUS = 0


        Dim path3DMOVE As String
        Dim file As String


        ' A cancel code of 1000 stops the run before any process is started.
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELRUN3DMOVE = 1
            Return
        End If

        file = GlobVar_frm01_1.sPRO3DTEXTFILENAMEPATH
        ' The folder is concatenated directly, so s3DMOVEFOLDER must end with a separator;
        ' "C:\Tools\" gives "C:\Tools\3DMOVE.exe".
        path3DMOVE = GlobVar_frm01_1.s3DMOVEFOLDER & "3DMOVE.exe"

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELRUN3DMOVE = 1
            Return
        End If

        Globvar_frm01.p3DMOVERUNPROCESS.StartInfo.FileName = path3DMOVE
        ' UseShellExecute must be False for the three stream redirections below to be allowed.
        Globvar_frm01.p3DMOVERUNPROCESS.StartInfo.UseShellExecute = False
        Globvar_frm01.p3DMOVERUNPROCESS.StartInfo.CreateNoWindow = True
        Globvar_frm01.p3DMOVERUNPROCESS.StartInfo.RedirectStandardInput = True
        Globvar_frm01.p3DMOVERUNPROCESS.StartInfo.RedirectStandardOutput = True
        Globvar_frm01.p3DMOVERUNPROCESS.StartInfo.RedirectStandardError = True
        ' Start has no handler here, so a missing executable throws to the caller with the status
        ' still at 0.
        Globvar_frm01.p3DMOVERUNPROCESS.Start()

        Globvar_frm01.iRUN3DMOVESTATUS = -1


        sinrun3dmove = Globvar_frm01.p3DMOVERUNPROCESS.StandardInput
        ' AutoFlush pushes the input path to the engine at once, before this thread waits for the
        ' engine to finish.
        sinrun3dmove.AutoFlush = True
        ' The engine receives the input file path as a single line on its standard input.
        sinrun3dmove.Write(file & System.Environment.NewLine)

        ' Standard error is drained asynchronously while standard output is read to the end on
        ' this thread, so neither pipe buffer can fill and stall the engine; both outputs are
        ' discarded.
        Dim errText = Globvar_frm01.p3DMOVERUNPROCESS.StandardError.ReadToEndAsync()
        Globvar_frm01.p3DMOVERUNPROCESS.StandardOutput.ReadToEnd()
        errText.Wait()
        ' Waiting happens only after both streams hit end of file, which occurs when the engine
        ' closes them on exit.
        Globvar_frm01.p3DMOVERUNPROCESS.WaitForExit()
        sinrun3dmove.Close()

        Globvar_frm01.p3DMOVERUNPROCESS.Close()
        ' Reached only after the engine has exited, so callers can poll this flag from another
        ' thread.
        Globvar_frm01.iRUN3DMOVESTATUS = 1


    End Sub

    ''' <summary>
    ''' Same launch and drain sequence as Run3DMove, but with a local process, the executable under
    ''' the application's Resources\3DMove folder, and no running or finished status flags.
    ''' </summary>
    Public Shared Sub Run3DMove1()

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELRUN3DMOVE = 1
            Return
        End If

        Dim path3DMOVE As String
        Dim file As String


        path3DMOVE = System.AppDomain.CurrentDomain.BaseDirectory & "\Resources\3DMove\3DMove.exe"
        file = GlobVar_frm01_1.sPRO3DTEXTFILENAMEPATH

        Dim p As New System.Diagnostics.Process()

        p.StartInfo.FileName = path3DMOVE
        p.StartInfo.UseShellExecute = False
        p.StartInfo.CreateNoWindow = True
        p.StartInfo.RedirectStandardInput = True
        p.StartInfo.RedirectStandardOutput = True
        p.StartInfo.RedirectStandardError = True
        p.Start()

        Dim sin As StreamWriter = p.StandardInput
        sin.AutoFlush = True
        sin.Write(file & System.Environment.NewLine)


        Dim errText = p.StandardError.ReadToEndAsync()
        p.StandardOutput.ReadToEnd()
        errText.Wait()
        p.WaitForExit()
        sin.Close()
        p.Close()

    End Sub

    ''' <summary>
    ''' Starts a hidden Excel instance through COM interop and opens the workbook. If a worksheet
    ''' named xlsheet exists, it activates that sheet and makes Excel visible, leaving it open for
    ''' the user.
    ''' </summary>
    Public Shared Sub OpenExcelFile(ByVal xlfile As String, ByVal xlsheet As String)

        Dim XLApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim XLBook As Microsoft.Office.Interop.Excel.Workbook = Nothing

        Try

            XLApp = New Microsoft.Office.Interop.Excel.Application()
            XLApp.Visible = False
            XLBook = XLApp.Workbooks.Open(xlfile)

            Dim intSheetCounter As Integer
            ' When no sheet name matches, the loop counter ends at Count + 1; with 3 sheets it
            ' ends at 4. Exit For on a match at sheet 2 leaves it at 2.
            For intSheetCounter = 1 To XLBook.Worksheets.Count
                If XLBook.Worksheets.Item(intSheetCounter).Name = xlsheet Then
                    XLBook.Sheets(xlsheet).Activate()
                    XLApp.Visible = True
                    Exit For
                End If
            Next


            ' Sheet not found: the workbook is closed without saving and the hidden instance
            ' quits, so no invisible Excel is left behind.
            If intSheetCounter > XLBook.Worksheets.Count Then
                MsgBox("Selected Excel Sheet does not exist")
                XLBook.Close(False)
                XLApp.Quit()
            End If

            ' Forcing collection and finalizers lets the interop wrappers release their COM
            ' references.
            GC.Collect()
            GC.WaitForPendingFinalizers()


            XLBook = Nothing
            XLApp = Nothing

        Catch ex As Exception
            ' Any failure quits the instance if one was created and then shows a warning naming
            ' the file.
            If XLApp IsNot Nothing Then XLApp.Quit()
            MsgBox("Unable to open excel file (" & xlfile & ").", MsgBoxStyle.Exclamation, "3D-Move Analysis Warning")
        End Try

    End Sub

    ''' <summary>
    ''' Finds Excel's install folder in the App Paths registry entry and starts Excel.exe on the
    ''' file directly, without shell association.
    ''' </summary>
    Public Shared Sub OpenExcelFileonly(ByVal xlfile As String)

        Dim subkey As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\excel.exe"
        Dim excelString As String = CStr(Registry.GetValue("HKEY_LOCAL_MACHINE\" & subkey, "Path", "Key does not exist"))
        Dim getExcelPath As String = excelString & "\" & "Excel.exe"
        Dim startInfo1 As New ProcessStartInfo()

        startInfo1.CreateNoWindow = False
        startInfo1.UseShellExecute = False
        startInfo1.FileName = getExcelPath
        startInfo1.WindowStyle = ProcessWindowStyle.Hidden
        ' Quoting keeps a path containing spaces as one argument.
        startInfo1.Arguments = """" & xlfile & """"

        ' Any failure to start, including a folder text that does not resolve to Excel.exe, ends
        ' in the warning message.
        Try
            ' Start "Microsoft Excel"
            Process.Start(startInfo1)
        Catch
            MsgBox("Unable to open excel file (" & xlfile & ").", MsgBoxStyle.Exclamation, "3D-Move Analysis Warning")
        End Try

    End Sub

    ''' <summary>
    ''' Opens the file in Notepad, which is started by name and located through the normal
    ''' executable search; a start failure shows a warning.
    ''' </summary>
    Public Shared Sub OpentxtFile(ByVal filename As String)

        Dim startInfo1 As New ProcessStartInfo()

        startInfo1.CreateNoWindow = False
        startInfo1.UseShellExecute = False
        startInfo1.FileName = "notepad.exe"
        startInfo1.WindowStyle = ProcessWindowStyle.Hidden
        startInfo1.Arguments = """" & filename & """"

        Try
            Process.Start(startInfo1)
        Catch
            MsgBox("Unable to open excel file (" & filename & ").", MsgBoxStyle.Exclamation, "3D-Move Analysis Warning")
        End Try

    End Sub


    ''' <summary>
    ''' Kills every EXCEL process whose main window title equals one of ten expected titles for
    ''' filename. The list covers the name with and without ".xls" and with read-only and
    ''' compatibility-mode suffixes, and unsaved changes in those windows are lost.
    ''' </summary>
    Public Shared Sub CloseopenedXLSProcess(ByVal filename As String)

        Dim ProcessList As Process() = Process.GetProcessesByName("EXCEL")
        Dim mywindtitle(0) As String
        Dim title(9) As String
        Dim myarrynumb(0) As Integer
        Dim i As Integer
        Dim intarrycount As Integer = -1


        title(0) = "Microsoft Excel" & " - " & filename
        title(1) = "Microsoft Excel" & " - " & filename & "  [Read-Only]"
        title(2) = filename & "  [Compatiblity Mode]" & " - " & "Microsoft Excel"
        title(3) = filename & "  [Read-Only]" & "  [Compatiblity Mode]" & " - " & "Microsoft Excel"
        title(4) = filename & " - " & "Microsoft Excel"
        title(5) = "Microsoft Excel" & " - " & filename & ".xls"
        title(6) = "Microsoft Excel" & " - " & filename & ".xls  [Read-Only]"
        title(7) = filename & ".xls  [Compatiblity Mode]" & " - " & "Microsoft Excel"
        title(8) = filename & ".xls  [Read-Only]" & "  [Compatiblity Mode]" & " - " & "Microsoft Excel"
        title(9) = filename & ".xls" & " - " & "Microsoft Excel"

        ' With no Excel running, the upper bound is -1, both loops are skipped, and intarrycount
        ' stays -1.
        For i = 0 To ProcessList.GetUpperBound(0)

            If ProcessList(i).ProcessName = "EXCEL" Then
                intarrycount = intarrycount + 1
                ReDim Preserve myarrynumb(intarrycount)
                ReDim Preserve mywindtitle(intarrycount)
                ' myarrynumb maps each collected entry back to its index in ProcessList so the
                ' matching process can be killed later.
                myarrynumb(intarrycount) = i
                mywindtitle(intarrycount) = ProcessList(i).MainWindowTitle
            End If
        Next

        For i = 0 To intarrycount
            ' Titles must match exactly, and under the default Option Compare Binary the
            ' comparison is case-sensitive; every match is killed, not only the first.
            If mywindtitle(i) = title(0) Or mywindtitle(i) = title(1) Or mywindtitle(i) = title(2) _
                Or mywindtitle(i) = title(3) Or mywindtitle(i) = title(4) Then
                ProcessList(myarrynumb(i)).Kill()
            ElseIf mywindtitle(i) = title(5) Or mywindtitle(i) = title(6) Or mywindtitle(i) = title(7) _
              Or mywindtitle(i) = title(8) Or mywindtitle(i) = title(9) Then
                ProcessList(myarrynumb(i)).Kill()
            End If
        Next

        ProcessList = Nothing
        mywindtitle = Nothing
        myarrynumb = Nothing
        title = Nothing

        GC.Collect()

    End Sub

    ''' <summary>
    ''' Kills Notepad processes showing the file, trying titles with and without the extension that
    ''' Ext_Filename takes from the full path. For "C:\data\run.txt" with filename "run", it tries
    ''' "run - Notepad" and "run.txt - Notepad", each also with a lowercase "notepad".
    ''' </summary>
    Public Shared Sub CloseopenedtxtProcess(ByVal filenamepath As String, ByVal filename As String)

        Dim extpartfilename As String = ""

        '*******************************
        '     Close notepad 
        '*******************************

        Dim ProcessList As Process() = Process.GetProcessesByName("notepad")
        Dim mywindtitle(0) As String
        Dim title(3) As String
        Dim myarrynumb(0) As Integer
        Dim i As Integer
        Dim intarrycount As Integer = -1

        extpartfilename = Ext_Filename(filenamepath)
        title(0) = filename & " - " & "Notepad"
        title(1) = filename & " - " & "notepad"
        title(2) = filename & "." & extpartfilename & " - " & "Notepad"
        title(3) = filename & "." & extpartfilename & " - " & "notepad"

        For i = 0 To ProcessList.GetUpperBound(0)

            If ProcessList(i).ProcessName = "notepad" Or ProcessList(i).ProcessName = "Notepad" _
                Or ProcessList(i).ProcessName = "Notepad.exe" Or ProcessList(i).ProcessName = "notepad.exe" Then
                intarrycount = intarrycount + 1
                ReDim Preserve myarrynumb(intarrycount)
                ReDim Preserve mywindtitle(intarrycount)
                myarrynumb(intarrycount) = i
                mywindtitle(intarrycount) = ProcessList(i).MainWindowTitle
            End If
        Next

        For i = 0 To intarrycount
            If mywindtitle(i) = title(0) Or mywindtitle(i) = title(1) Or mywindtitle(i) = title(2) Or mywindtitle(i) = title(3) Then
                ProcessList(myarrynumb(i)).Kill()
            End If
        Next

    End Sub

    ''' <summary>
    ''' Kills only the first hh process whose window title equals filename exactly, then returns.
    ''' </summary>
    Public Shared Sub CloseopenedhelpProcess(ByVal filename As String)

        '*******************************
        '     Close help process 
        '*******************************

        Dim ProcessList As Process() = Process.GetProcessesByName("hh")
        Dim mywindtitle(0) As String
        Dim myarrynumb(0) As Integer
        Dim i As Integer
        Dim intarrycount As Integer = -1

        For i = 0 To ProcessList.GetUpperBound(0)

            If ProcessList(i).ProcessName = "hh" Then
                intarrycount = intarrycount + 1
                ReDim Preserve myarrynumb(intarrycount)
                ReDim Preserve mywindtitle(intarrycount)
                myarrynumb(intarrycount) = i
                mywindtitle(intarrycount) = ProcessList(i).MainWindowTitle
            End If
        Next

        For i = 0 To intarrycount
            If mywindtitle(i) = filename Then
                ProcessList(myarrynumb(i)).Kill()
                Exit Sub
            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns the status text from FileInUse.IsFileInUse unchanged. Excel windows are closed for
    ''' every status except the not-exists text, including when the file is not in use.
    ''' </summary>
    Public Shared Function CloseXLFile(ByVal xlfilenamepath As String, ByVal xlfilename As String) As String

        Dim xlfileused As String = ""

        xlfileused = FileInUse.IsFileInUse(xlfilenamepath)

        If xlfileused = "File does not exist!" Then
        Else
            CloseopenedXLSProcess(xlfilename)
        End If

        Return xlfileused

    End Function

    Public Shared Function ClosetxtFile(ByVal txtfilenamepath As String, ByVal txtfilename As String) As String

        Dim txtfileused As String = ""

        txtfileused = FileInUse.IsFileInUse(txtfilenamepath)

        If txtfileused = "File does not exist!" Then
        Else
            CloseopenedtxtProcess(txtfilenamepath, txtfilename)
        End If

        Return txtfileused

    End Function

    Public Shared Function ClosehelpFile(ByVal helpfilenamepath As String, ByVal helpfilename As String) As String

        Dim helpfileused As String = ""

        helpfileused = FileInUse.IsFileInUse(helpfilenamepath)

        If helpfileused = "File does not exist!" Then
        Else
            CloseopenedhelpProcess(helpfilename)
        End If

        Return helpfileused

    End Function

    ''' <summary>
    ''' Records the position just after the last backslash and just after the last dot, then takes
    ''' the text between them. For "C:\a\run.v2.txt", the positions are 5 and 12, giving
    ''' Substring(5, 6) = "run.v2". A path with no dot, or with its last dot before the last
    ''' backslash, gives a negative length and Substring throws.
    ''' </summary>
    Public Shared Function Filenamewithout_ext(ByVal filenamepath As String) As String

        Dim dot_position As Integer = 0
        Dim slash_position As Integer = 0
        Dim filenamewithoutext As String = ""
        Dim temp As Integer

        For temp = 0 To filenamepath.Length - 1

            If filenamepath.Substring(temp, 1) = "\" Then
                slash_position = temp + 1
            End If
            If filenamepath.Substring(temp, 1) = "." Then
                dot_position = temp + 1
            End If

        Next

        filenamewithoutext = filenamepath.Substring(slash_position, dot_position - slash_position - 1)

        Return filenamewithoutext

    End Function

    ''' <summary>
    ''' Returns everything after the last dot, so "C:\a\run.v2.txt" gives "txt". With no dot the
    ''' whole path comes back, and with the last dot in a folder name, as in "C:\v1.0\run", it gives
    ''' "0\run".
    ''' </summary>
    Public Shared Function Ext_Filename(ByVal filenamepath As String) As String

        Dim dot_position As Integer = 0
        Dim slash_position As Integer = 0
        Dim filenamewithoutext As String = ""
        Dim temp As Integer

        For temp = 0 To filenamepath.Length - 1

            If filenamepath.Substring(temp, 1) = "\" Then
                slash_position = temp + 1
            End If
            If filenamepath.Substring(temp, 1) = "." Then
                dot_position = temp + 1
            End If

        Next

        filenamewithoutext = filenamepath.Substring(dot_position, filenamepath.Length - dot_position)

        Return filenamewithoutext

    End Function

End Class
