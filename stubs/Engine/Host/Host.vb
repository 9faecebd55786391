' Stand-in for the host programs that the result views start and that this machine lacks: Excel
' (FunrunProcess.OpenExcelFileonly starts Excel.exe in the folder that the registry value
' HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\excel.exe\Path names) and
' Notepad (FunrunProcess.OpentxtFile starts notepad.exe from the PATH). One program, built as
' Excel.exe and copied as notepad.exe; the build writes the registry value into Mono's registry
' store beside it (registry/, used through MONO_REGISTRY_PATH). It shows the file it is given in a
' read-only window titled as the real program titles it: a text file as its text, a binary workbook
' as its name and size.
Imports System.IO

Module Host
    Sub Main(ByVal args() As String)
        Dim sFile As String = If(args.Length > 0, args(0).Replace("\"c, Path.DirectorySeparatorChar), "")
        Dim sName As String = Path.GetFileName(sFile)
        Dim bNotepad As Boolean = Path.GetFileNameWithoutExtension(Reflection.Assembly.GetEntryAssembly().Location).ToLower() = "notepad"
        Dim sText As String = ""
        If File.Exists(sFile) Then
            Dim bytes() As Byte = File.ReadAllBytes(sFile)
            If Array.IndexOf(bytes, CByte(0)) >= 0 Then
                sText = sFile & vbCrLf & bytes.Length & " bytes (binary workbook)"
            Else
                sText = File.ReadAllText(sFile)
            End If
        End If
        Dim f As New Form With {.Text = If(bNotepad, sName & " - Notepad", "Microsoft Excel - " & sName), .Width = 800, .Height = 600}
        Dim t As New TextBox With {.Multiline = True, .ReadOnly = True, .WordWrap = False, .ScrollBars = ScrollBars.Both,
                                   .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 9), .Text = sText}
        f.Controls.Add(t)
        AddHandler f.Shown, Sub() t.Select(0, 0)
        Application.Run(f)
    End Sub
End Module
