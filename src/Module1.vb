' Reads a plain-text results file of a time-based analysis and pulls out point metadata and one
' chosen result column over time, all by fixed line offsets. ExtractResponse must be driven in
' order: findResFileName builds the path, DefFileLineString loads every line, NoofTime counts time
' steps, then CalNoofPoints sizes the per-point arrays before ExtractLayerPointNo fills them.
' findRescompno must run before TransferPoints, which reads one point's block. DynamicResponseVar
' holds shared tables for response components, and FileInUse reports through Win32 calls whether a
' file can be opened exclusively.
Imports Microsoft.Office.Interop
Imports System
Imports System.Runtime.InteropServices
Imports ZedGraph
Imports SmartMathLibrary
''' <summary>
''' Shared storage, so every form sees the same tables: one 2-D string table per stress, strain,
''' acceleration, velocity and displacement component.
''' </summary>
Public Class DynamicResponseVar
    Friend Shared sSxx(,) As String
    Friend Shared sSyy(,) As String
    Friend Shared sSzz(,) As String
    Friend Shared sTxy(,) As String
    Friend Shared sTxz(,) As String
    Friend Shared sTyz(,) As String
    Friend Shared sexx(,) As String
    Friend Shared seyy(,) As String
    Friend Shared sezz(,) As String
    Friend Shared sgxy(,) As String
    Friend Shared sgxz(,) As String
    Friend Shared sgyz(,) As String
    Friend Shared sAz(,) As String
    Friend Shared sAy(,) As String
    Friend Shared sAx(,) As String
    Friend Shared sVx(,) As String
    Friend Shared sVy(,) As String
    Friend Shared sVz(,) As String
    Friend Shared sDx(,) As String
    Friend Shared sDy(,) As String
    Friend Shared sDz(,) As String
    Friend Shared iNoofPoints As Integer
    Friend Shared iNoofTime As Integer
    ''' <summary>
    ''' These per-point and per-time lists start with a single element and must be ReDim'd before
    ''' they can hold more than one entry.
    ''' </summary>
    Friend Shared sPointNo(0) As String
    Friend Shared sLayerNo(0) As String
    Friend Shared sTime(0) As String
    Friend Shared sX(0) As String
    Friend Shared sY(0) As String
    Friend Shared sZ(0) As String

End Class

Public Class ExtractResponse
    ''' <summary>
    ''' Holds every line of the results file, and TransferPoints rewrites the lines it reads by
    ''' stripping their spaces.
    ''' </summary>
    Private FileLineString() As String
    Private No_ofTime As Integer = 0
    Private ResSelectedCompTimeValue() As String
    Private ResSelectedCompValue() As String
    Private filename As String = ""
    Public ResComp As String = ""
    ''' <summary>
    ''' Column index from 1 to 3 within a data line, set by findRescompno; column 0 is always the
    ''' time value.
    ''' </summary>
    Private ResCompNo As Integer = 0
    Private Noofpoints As Integer = 0
    ''' <summary>
    ''' Sized by CalNoofPoints; ExtractLayerPointNo fills PointNo, LayerNo, Y and Z, one entry per
    ''' point.
    ''' </summary>
    Private PointNo(0) As Integer
    Private LayerNo(0) As Integer
    Private X(0) As Double
    Private Y(0) As Double
    Private Z(0) As Double

    Public Function getNoofTime() As Integer
        Return No_ofTime
    End Function
    Public Function getResSelectedCompValue() As String()
        Return ResSelectedCompValue
    End Function
    Public Function getResSelectedCompTimeValue() As String()
        Return ResSelectedCompTimeValue
    End Function
    Public Function getResFileName() As String
        Return filename
    End Function
    ''' <summary>
    ''' Component numbers come in groups of three, and each group picks one file suffix, e.g. 14
    ''' gives "_Disp.txt". A number outside 1 to 21 leaves the suffix empty, so the path is just
    ''' OutPath\ProName. The parameter shadows the field, so the field is not changed here.
    ''' </summary>
    Public Sub findResFileName(ByVal ProName As String, ByVal OutPath As String, ByVal ResCompNo As Integer)
        Dim sFileExt As String = ""


        If ResCompNo = 1 Or ResCompNo = 2 Or ResCompNo = 3 Then
            sFileExt = "_NStress.txt"
        ElseIf ResCompNo = 4 Or ResCompNo = 5 Or ResCompNo = 6 Then
            sFileExt = "_NStrain.txt"

        ElseIf ResCompNo = 7 Or ResCompNo = 8 Or ResCompNo = 9 Then
            sFileExt = "_SStress.txt"
        ElseIf ResCompNo = 10 Or ResCompNo = 11 Or ResCompNo = 12 Then
            sFileExt = "_SStrain.txt"
        ElseIf ResCompNo = 13 Or ResCompNo = 14 Or ResCompNo = 15 Then
            sFileExt = "_Disp.txt"
        ElseIf ResCompNo = 16 Or ResCompNo = 17 Or ResCompNo = 18 Then
            sFileExt = "_PStress.txt"
        ElseIf ResCompNo = 19 Or ResCompNo = 20 Or ResCompNo = 21 Then
            sFileExt = "_PStrain.txt"
        End If
        filename = OutPath & "\" & ProName & sFileExt

    End Sub
    ''' <summary>
    ''' Uses the same groups of three as findResFileName to set a label; for a number outside 1 to
    ''' 21, ResComp keeps its previous value.
    ''' </summary>
    Public Sub findResComp(ByVal ResCompNo As Integer)
        If ResCompNo = 1 Or ResCompNo = 2 Or ResCompNo = 3 Then
            ResComp = "Stress"
        ElseIf ResCompNo = 4 Or ResCompNo = 5 Or ResCompNo = 6 Then
            ResComp = "Strain"
        ElseIf ResCompNo = 7 Or ResCompNo = 8 Or ResCompNo = 9 Then
            ResComp = "Stress"
        ElseIf ResCompNo = 10 Or ResCompNo = 11 Or ResCompNo = 12 Then
            ResComp = "Strain"
        ElseIf ResCompNo = 13 Or ResCompNo = 14 Or ResCompNo = 15 Then
            ResComp = "Displacement"
        ElseIf ResCompNo = 16 Or ResCompNo = 17 Or ResCompNo = 18 Then
            ResComp = "Stress"
        ElseIf ResCompNo = 19 Or ResCompNo = 20 Or ResCompNo = 21 Then
            ResComp = "Strain"
        End If
    End Sub
    Public Sub findRescompno(ByVal rescomp As Integer)
        ' IEEERemainder rounds the quotient to the nearest integer, so the result is -1, 0 or 1.
        ' For 5: 5/3 rounds to 2, 5-6 gives -1, which becomes column 2. For 6 the result is 0,
        ' which becomes column 3. For 4 the result is 1, which stays column 1.
        ResCompNo = CInt(Math.IEEERemainder(rescomp, 3))
        If ResCompNo = 0 Then
            ResCompNo = 3
        ElseIf ResCompNo = -1 Then
            ResCompNo = 2
        End If
    End Sub
    Public Sub DefFileLineString()
        ' Needs filename set by findResFileName first, or the read fails on an empty path.
        FileLineString = System.IO.File.ReadAllLines(filename)
    End Sub

    Public Sub NoofTime()

        Dim TimeCount As Integer = 0
        Dim i As Integer
        ' Index 35 is the first data line of the first point block, and the count stops at the
        ' first blank line. A file with 35 or fewer lines gives 0.
        For i = 35 To FileLineString.Length - 1
            If FileLineString(i) <> "" Then
                TimeCount = TimeCount + 1
            Else
                GoTo Break
            End If
        Next

Break:

        No_ofTime = TimeCount

    End Sub
    Public Sub TransferPoints(ByVal Point_No As Integer)
        ReDim ResSelectedCompTimeValue(No_ofTime - 1)
        ReDim ResSelectedCompValue(No_ofTime - 1)
        Dim Count As Integer
        Dim j As Integer
        Dim CompValue() As String = New String(3) {}
        Count = 0
        ' Each point block is No_ofTime data lines followed by 18 header lines. With No_ofTime =
        ' 100 and Point_No = 2 (1-based), j runs from 153 to 252, which is 100 lines.
        For j = (35 + (No_ofTime + 18) * (Point_No - 1)) To (35 + (No_ofTime + 18) * Point_No - 18 - 1)
            'This is to remove space in between numbers in the text file
            FileLineString(j) = FileLineString(j).Replace(" ", String.Empty)
            ' With spaces removed the four numbers run together; NumberSplit separates them at
            ' each exponent marker into time plus three components.
            CompValue = NumberSplit(FileLineString(j), 4)
            ResSelectedCompTimeValue(Count) = CompValue(0)
            ResSelectedCompValue(Count) = CompValue(ResCompNo)
            Count = Count + 1
        Next

        CompValue = Nothing
    End Sub
    Public Sub CalNoofPoints()
        Dim FileLinecount As Integer = FileLineString.GetUpperBound(0) + 1
        ' The file has 17 header lines and then one block of No_ofTime + 18 lines per point. With
        ' 100 time steps and 253 lines, (253-17)/118 = 2 points. The Double quotient is rounded
        ' when stored into the Integer.
        Noofpoints = (FileLinecount - 17) / (No_ofTime + 18)

        ReDim LayerNo(Noofpoints - 1)
        ReDim PointNo(Noofpoints - 1)
        ReDim X(Noofpoints - 1)
        ReDim Y(Noofpoints - 1)
        ReDim Z(Noofpoints - 1)

    End Sub
    Public Sub ExtractLayerPointNo()
        Dim FileLinecount As Integer
        Dim loopcount As Integer
        Dim j As Integer
        Dim CoordinateValue() As String = New String(1) {}

        FileLinecount = FileLineString.GetUpperBound(0) + 1
        loopcount = -1
        For j = 23 To FileLinecount - 1

            'check whether full information of all point is extracted
            If loopcount < Noofpoints - 1 Then

                loopcount = loopcount + 1
                'Extraction ot LayerPointno information

                PointNo(loopcount) = CInt(ExtractNumber(FileLineString(j)))
                LayerNo(loopcount) = CInt(ExtractNumber(FileLineString(j + 2)))
                CoordinateValue = ExtractNumbers(FileLineString(j + 4), 2)
                Y(loopcount) = CDbl(CoordinateValue(0))
                Z(loopcount) = CDbl(CoordinateValue(1))
                ' Together with the loop's own increment, this steps j by No_ofTime + 18, landing
                ' on the next point's number line.
                j = j + 17 + No_ofTime

                If j > FileLinecount - 1 Then
                    GoTo BreakExt
                End If

            End If

        Next
BreakExt:
        FileLinecount = 0
        loopcount = 0
        CoordinateValue = Nothing

    End Sub

    ''' <summary>
    ''' Splitting on single spaces leaves empty tokens for runs of spaces, and these are skipped.
    ''' The result is the first numeric token, or "" when there is none.
    ''' </summary>
    Public Function ExtractNumber(ByVal TextString As String) As String
        'To extrat numeric from text if the text contains words and numeric
        Dim Words() As String = TextString.Split(New Char() {" "c})
        Dim a As Integer
        ExtractNumber = ""
        'count the number of text
        For a = 0 To Words.GetUpperBound(0)
            If Words(a) <> "" Then
                If IsNumeric(Words(a)) Then
                    ExtractNumber = Words(a)
                    GoTo BreakExt
                End If
            End If
        Next a
BreakExt:

    End Function
    Public Function ExtractNumbers(ByVal TextString As String, ByVal Nooftext As Integer) As String()
        'Extract Number from original text in to array
        Dim Noofnum As Integer = 0
        Dim a As Integer
        Dim ExtQNumbers() As String
        ' Commas and brackets become spaces, so "(0.25, 1.5)" yields the tokens "0.25" and "1.5".
        TextString = TextString.Replace(",", "  ")
        TextString = TextString.Replace("(", "  ")
        TextString = TextString.Replace(")", "  ")
        Dim Words() As String = TextString.Split(New Char() {" "c})

        ReDim ExtQNumbers(Nooftext - 1)
        'count the number of text
        For a = 0 To Words.GetUpperBound(0)
            If Words(a) <> "" Then
                If IsNumeric(Words(a)) Then
                    ExtQNumbers(Noofnum) = Words(a)
                    Noofnum = Noofnum + 1
                End If
                ' Stops once Nooftext numbers are found; if fewer are found, the remaining array
                ' entries stay Nothing.
                If Noofnum = Nooftext Then
                    GoTo BreakExt
                End If
            End If

        Next a
BreakExt:
        ExtractNumbers = ExtQNumbers

    End Function
    ''' <summary>
    ''' Each number is taken to end at an "E" followed by exactly three characters. A value written
    ''' without an "E" is never emitted.
    ''' </summary>
    Public Function NumberSplit(ByVal OriginalText As String, ByVal NoofNumbers As Integer) As String()
        Dim CharChk As String = ""
        Dim stnum As Integer
        Dim entnum As Integer
        Dim spno As Integer
        Dim No_length As Integer
        Dim SpNum(NoofNumbers - 1) As String

        No_length = OriginalText.Length()
        entnum = 0
        stnum = 0
        spno = 0

        For u As Integer = 0 To No_length - 1
            CharChk = OriginalText.Substring(u, 1)
            entnum = entnum + 1

            If CharChk = "E" Then
                entnum = entnum + 3 'in order to include 3 digit of exponent
                ' Example: in "1.0E+002.5E-01", the "E" at u=3 gives Substring(0,7)="1.0E+00", and
                ' the loop resumes at 7, giving "2.5E-01" next.
                u = u + 3
                SpNum(spno) = OriginalText.Substring(stnum, entnum)
                stnum = u + 1
                entnum = 0
                spno = spno + 1
            End If

        Next u
        Return SpNum
    End Function
End Class
Public Class FileInUse

#Region "Local Enums"
    Private Enum IsFileResults As Integer
        ''' <summary>
        ''' &amp;HFFFFFFFF as an Int32 literal is -1, the same value as INVALID_HANDLE_VALUE, so it
        ''' compares equal to a failed CreateFile handle.
        ''' </summary>
        FILE_IN_USE = &HFFFFFFFF  'INVALID_HANDLE_VALUE
        FILE_FREE = 0
        FILE_DOESNT_EXIST = -999 'for this test I just made something up to indicate "No such file found."
    End Enum


#End Region

#Region "Local Win32 Constants"
    Private Const GENERIC_READ As Int32 = &H80000000
    Private Const INVALID_HANDLE_VALUE As Int32 = -1
    Private Const OPEN_EXISTING As Int32 = 3
    Private Const FILE_ATTRIBUTE_NORMAL As Int32 = &H80
    Private Const MAX_PATH As Int32 = 260
#End Region

#Region "Local Win32 Structures"
    Private Structure FILETIME
        Dim dwLowDateTime As Int32
        Dim dwHighDateTime As Int32
    End Structure

    Private Structure WIN32_FIND_DATA
        Dim dwFileAttributes As Int32
        Dim ftCreationTime As FILETIME
        Dim ftLastAccessTime As FILETIME
        Dim ftLastWriteTime As FILETIME
        Dim nFileSizeHigh As Int32
        Dim nFileSizeLow As Int32
        Dim dwReserved0 As Int32
        Dim dwReserved1 As Int32
        ''' <summary>
        ''' Fixed-size char arrays so the structure matches the native layout that FindFirstFile
        ''' writes into.
        ''' </summary>
        <VBFixedString(MAX_PATH), MarshalAs(UnmanagedType.ByValArray, SizeConst:=MAX_PATH)> Public cFileName() As Char
        <VBFixedString(14), MarshalAs(UnmanagedType.ByValArray, SizeConst:=14)> Public cAlternate() As Char
    End Structure
#End Region

#Region "Local Win32 Declares"
#End Region

#Region "Procedure"
    ''' <summary>Indicates whether a file is in use, is free, or does not exist.</summary>
    ''' <param name="sFile">The name of the file to test status.</param>
    ''' <returns>Returns "File is available" if the file is not in use, returns "File in use" if the file is in use, and returns "File does not exist". You should test the return value against one of these three strings, not the actual error numbers.</returns>
    Public Shared Function IsFileInUse(ByRef sFile As String) As String
        IsFileInUse = ""
        Dim FIU As New FileInUse
        Dim hFile As Int32
        Dim res As String
        Dim rtnValTmp As IsFileResults
        Dim rtnVal As Int32

        If FIU.FileExists(sFile) Then 'notice declare for finding file doesn't have full return results
            ' Share mode 0 requests exclusive access, so the open fails while another handle is
            ' open. Any failure, whatever its cause, is reported as in use.
            hFile = CreateFile(sFile, GENERIC_READ, 0, 0, OPEN_EXISTING, FILE_ATTRIBUTE_NORMAL, 0)
            If hFile = INVALID_HANDLE_VALUE Then
                'if no handle is returned the file is in use
                'return -1 when file in use
                res = INVALID_HANDLE_VALUE
                rtnValTmp = IsFileResults.FILE_IN_USE
            Else
                'return False when file not in use, but exists
                res = False
                rtnValTmp = IsFileResults.FILE_FREE
            End If
            'can ignore return value here as long as user is 
            'calling the correct system module.
            CloseHandle(hFile)
        Else
            rtnValTmp = IsFileResults.FILE_DOESNT_EXIST
        End If
        rtnVal = rtnValTmp
        ' Callers must compare against these exact strings; the missing-file text ends with "!".
        If rtnVal = IsFileResults.FILE_IN_USE Then
            IsFileInUse = "File in use"
        ElseIf rtnVal = IsFileResults.FILE_FREE Then
            IsFileInUse = "File is available"
        ElseIf rtnVal = IsFileResults.FILE_DOESNT_EXIST Then
            IsFileInUse = "File does not exist!"
        End If

        Return IsFileInUse

    End Function

    ''' <summary>Indicates whether a given file exists.</summary>
    ''' <param name="sSource">Name of the file to check if exists.</param>
    ''' <returns>Returns True if file exists else returns False.</returns>
    Private Function FileExists(ByRef sSource As String) As Boolean
        Dim pos As Int32
        Dim myfind As WIN32_FIND_DATA
        'empty structure to pass as reference
        myfind = New WIN32_FIND_DATA
        ' FindFirstFile returns -1 when nothing matches sSource, which is read here as "file does
        ' not exist".
        pos = FindFirstFile(sSource, myfind)
        FileExists = Not (pos = INVALID_HANDLE_VALUE)
        FindClose(pos)
    End Function
#End Region

End Class
