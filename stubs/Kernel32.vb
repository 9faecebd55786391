' Stand-in for the four Windows kernel32 calls that FileInUse (Module1.vb) declares: CreateFile
' (CreateFileA), CloseHandle, FindFirstFile (FindFirstFileA) and FindClose, under the names the
' code calls them by. The work is done with managed file calls; a handle is a number that stands
' for an open FileStream, and INVALID_HANDLE_VALUE (-1) tells a failure, as in Windows. Windows'
' backslashes in a path are read as the system's separator.
Imports System.IO

Public Module Kernel32
    Private Const INVALID_HANDLE_VALUE As Int32 = -1
    Private Const GENERIC_READ As Int32 = &H80000000
    Private Const GENERIC_WRITE As Int32 = &H40000000
    Private Const FILE_SHARE_READ As Int32 = 1
    Private Const FILE_SHARE_WRITE As Int32 = 2
    Private Const FILE_SHARE_DELETE As Int32 = 4
    Private ReadOnly OpenFiles As New Dictionary(Of Int32, FileStream)
    Private ReadOnly FindHandles As New HashSet(Of Int32)
    Private LastHandle As Int32

    ''' <summary>Opens an existing file with the access and sharing asked for (share mode 0 is an
    ''' exclusive open, which fails while the file is open elsewhere).</summary>
    Public Function CreateFile(ByVal lpFileName As String, ByVal dwDesiredAccess As Int32, ByVal dwShareMode As Int32, ByVal lpSecurityAttributes As Int32, ByVal dwCreationDisposition As Int32, ByVal dwFlagsAndAttributes As Int32, ByVal hTemplateFile As Int32) As Int32
        Dim access As FileAccess = 0
        If (dwDesiredAccess And GENERIC_READ) <> 0 Then access = access Or FileAccess.Read
        If (dwDesiredAccess And GENERIC_WRITE) <> 0 Then access = access Or FileAccess.Write
        If access = 0 Then access = FileAccess.Read
        Dim share As FileShare = FileShare.None
        If (dwShareMode And FILE_SHARE_READ) <> 0 Then share = share Or FileShare.Read
        If (dwShareMode And FILE_SHARE_WRITE) <> 0 Then share = share Or FileShare.Write
        If (dwShareMode And FILE_SHARE_DELETE) <> 0 Then share = share Or FileShare.Delete
        ' Creation dispositions: 1 CREATE_NEW, 2 CREATE_ALWAYS, 3 OPEN_EXISTING, 4 OPEN_ALWAYS,
        ' 5 TRUNCATE_EXISTING.
        Dim modes As FileMode() = {FileMode.Open, FileMode.CreateNew, FileMode.Create, FileMode.Open, FileMode.OpenOrCreate, FileMode.Truncate}
        Dim mode As FileMode = If(dwCreationDisposition >= 1 AndAlso dwCreationDisposition <= 5, modes(dwCreationDisposition), FileMode.Open)
        Try
            Dim fs As New FileStream(lpFileName.Replace("\"c, Path.DirectorySeparatorChar), mode, access, share)
            SyncLock OpenFiles
                LastHandle += 1
                OpenFiles(LastHandle) = fs
                Return LastHandle
            End SyncLock
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException OrElse TypeOf ex Is ArgumentException OrElse TypeOf ex Is NotSupportedException
            Return INVALID_HANDLE_VALUE
        End Try
    End Function

    ''' <summary>Closes a handle from CreateFile; returns 0 for a handle that is not open.</summary>
    Public Function CloseHandle(ByVal hFile As Int32) As Int32
        Dim fs As FileStream = Nothing
        SyncLock OpenFiles
            If Not OpenFiles.TryGetValue(hFile, fs) Then Return 0
            OpenFiles.Remove(hFile)
        End SyncLock
        fs.Dispose()
        Return 1
    End Function

    ''' <summary>Looks for a file or folder that fits the name (which may hold * and ?); returns a
    ''' search handle, or INVALID_HANDLE_VALUE when nothing fits. The find data is left as given.</summary>
    Public Function FindFirstFile(ByVal lpFileName As String, ByRef lpFindFileData As Object) As Int32
        Dim name As String = lpFileName.Replace("\"c, Path.DirectorySeparatorChar)
        Try
            If name.IndexOfAny({"*"c, "?"c}) < 0 Then
                If Not File.Exists(name) AndAlso Not Directory.Exists(name) Then Return INVALID_HANDLE_VALUE
            Else
                Dim folder As String = Path.GetDirectoryName(Path.GetFullPath(name))
                If Not Directory.Exists(folder) OrElse Directory.GetFileSystemEntries(folder, Path.GetFileName(name)).Length = 0 Then Return INVALID_HANDLE_VALUE
            End If
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException OrElse TypeOf ex Is ArgumentException OrElse TypeOf ex Is NotSupportedException
            Return INVALID_HANDLE_VALUE
        End Try
        SyncLock OpenFiles
            LastHandle += 1
            FindHandles.Add(LastHandle)
            Return LastHandle
        End SyncLock
    End Function

    ''' <summary>Closes a search handle from FindFirstFile; returns 0 for one that is not open.</summary>
    Public Function FindClose(ByVal hFindFile As Int32) As Int32
        SyncLock OpenFiles
            Return If(FindHandles.Remove(hFindFile), 1, 0)
        End SyncLock
    End Function
End Module
