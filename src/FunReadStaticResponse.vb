''' <summary>
''' Reads a text output file into memory line by line, then scans it for point blocks of four
''' consecutive non-empty lines: a numeric point line followed by a line of three values (stored in
''' dx, dy, dz), one of six (exx to gyz) and one of six (Sxx to Tyz). The parsed components are kept
''' as string arrays indexed by point and can be handed to StaticResponseVar or turned into three
''' principal values per point. ReadStaticOutFile must run before ExtractStaticResponse, since
''' parsing works only on textstring. SetNoofPoints must run before ReDefineVar, SetRespnseVar and
''' PStress, because those size or loop by Noofpoints rather than by the number of blocks parsed.
''' P1, P2 and P3 are Shared, so every instance reads and writes the same three arrays.
''' </summary>
Public Class FunReadStaticResponse
    ''' <summary>
    ''' Each array starts with a single element at index 0.
    ''' </summary>
    Public Sxx() As String = New String(0) {}
    Public Syy() As String = New String(0) {}
    Public Szz() As String = New String(0) {}
    Public Txy() As String = New String(0) {}
    Public Txz() As String = New String(0) {}
    Public Tyz() As String = New String(0) {}
    Public exx() As String = New String(0) {}
    Public eyy() As String = New String(0) {}
    Public ezz() As String = New String(0) {}
    Public gxy() As String = New String(0) {}
    Public gxz() As String = New String(0) {}
    Public gyz() As String = New String(0) {}
    Public dx() As String = New String(0) {}
    Public dy() As String = New String(0) {}
    Public dz() As String = New String(0) {}
    Public PointNo() As String = New String(0) {}
    Public x() As Double = New Double(0) {}
    Public y() As Double = New Double(0) {}
    Public z() As Double = New Double(0) {}
    ''' <summary>
    ''' Only SetNoofPoints sets this, and ExtractStaticResponse never updates it, so the caller must
    ''' supply a count that matches the parsed data.
    ''' </summary>
    Dim Noofpoints As Integer
    Public textstring() As String = New String(0) {}
    Friend Shared P1() As String = New String(0) {}
    Friend Shared P2() As String = New String(0) {}
    Friend Shared P3() As String = New String(0) {}
    Public Sub SetNoofPoints(ByVal i_NoofPoints As Integer)
        Noofpoints = i_NoofPoints
    End Sub
    ''' <summary>
    ''' ReDim Preserve to Noofpoints gives Noofpoints + 1 slots (indices 0 to Noofpoints) and keeps
    ''' the values already stored.
    ''' </summary>
    Public Sub ReDefineVar()
        ReDim Preserve Sxx(Noofpoints)
        ReDim Preserve Syy(Noofpoints)
        ReDim Preserve Szz(Noofpoints)
        ReDim Preserve Txy(Noofpoints)
        ReDim Preserve Txz(Noofpoints)
        ReDim Preserve Tyz(Noofpoints)
        ReDim Preserve P1(Noofpoints)
        ReDim Preserve P2(Noofpoints)
        ReDim Preserve P3(Noofpoints)
        ReDim Preserve exx(Noofpoints)
        ReDim Preserve eyy(Noofpoints)
        ReDim Preserve ezz(Noofpoints)
        ReDim Preserve gxy(Noofpoints)
        ReDim Preserve gxz(Noofpoints)
        ReDim Preserve gyz(Noofpoints)
        ReDim Preserve dz(Noofpoints)
        ReDim Preserve dx(Noofpoints)
        ReDim Preserve dy(Noofpoints)
        ReDim Preserve z(Noofpoints)
        ReDim Preserve x(Noofpoints)
        ReDim Preserve y(Noofpoints)
        ReDim Preserve PointNo(Noofpoints)
    End Sub
    ''' <summary>
    ''' Arrays are reference types, so x, y and z become the caller's own arrays, and later edits on
    ''' either side show up in both.
    ''' </summary>
    Public Sub SetPointXYZ(ByVal PointX() As Double, ByVal PointY() As Double, ByVal PointZ() As Double)
        x = PointX
        y = PointY
        z = PointZ
    End Sub

    ''' <summary>
    ''' If the file is absent, textstring ends up as one element holding Nothing, and
    ''' ExtractStaticResponse then finds no blocks.
    ''' </summary>
    Public Sub ReadStaticOutFile(ByVal outfilenamepath As String)
        Dim i As Integer
        Dim temp_textstring(0) As String
        i = -1

        Dim file As System.IO.StreamReader

        If System.IO.File.Exists(outfilenamepath) = True Then
            file = New System.IO.StreamReader(outfilenamepath)

            ' Peek returns -1 at end of stream, so every line, blank ones included, gets its own
            ' slot.
            Do While file.Peek <> -1
                i = i + 1
                ReDim Preserve temp_textstring(i)
                temp_textstring(i) = file.ReadLine
            Loop
            file.Close()
        End If
        ReDim textstring(temp_textstring.GetUpperBound(0))
        textstring = temp_textstring
    End Sub

    Public Sub ExtractStaticResponse()
        Dim XYZNumber(2) As String
        Dim NoOfLines As Integer
        Dim ExxNumber() As String
        Dim SxxNumber(5) As String
        Dim j As Integer
        Dim x As Integer 'Count no of points analyzed
        ExxNumber = New String(5) {}
        NoOfLines = textstring.GetUpperBound(0) + 1
        x = -1
        ' Scanning skips the first 23 lines, and the upper bound NoOfLines - 4 keeps j + 3 a valid
        ' index; with 30 lines, j runs from 23 to 26.
        For j = 23 To NoOfLines - 4
            If textstring(j) <> "" And textstring(j + 1) <> "" And textstring(j + 2) <> "" And textstring(j + 3) <> "" Then
                ' A point line is any line that is numeric once spaces are removed, so "  12  "
                ' qualifies as 12.
                If IsNumeric(textstring(j).Replace(" ", String.Empty)) = True Then
                    x = x + 1
                    ' ExtractNumbers always returns the requested number of slots, and missing
                    ' values stay Nothing.
                    XYZNumber = ExtractNumbers(textstring(j + 1), 3)
                    ExxNumber = ExtractNumbers(textstring(j + 2), 6)
                    SxxNumber = ExtractNumbers(textstring(j + 3), 6)
                    '----
                    ReDim Preserve PointNo(x)
                    ReDim Preserve Sxx(x)
                    ReDim Preserve Syy(x)
                    ReDim Preserve Szz(x)
                    ReDim Preserve Txy(x)
                    ReDim Preserve Txz(x)
                    ReDim Preserve Tyz(x)
                    ReDim Preserve exx(x)
                    ReDim Preserve eyy(x)
                    ReDim Preserve ezz(x)
                    ReDim Preserve gxy(x)
                    ReDim Preserve gxz(x)
                    ReDim Preserve gyz(x)
                    ReDim Preserve dx(x)
                    ReDim Preserve dy(x)
                    ReDim Preserve dz(x)
                    PointNo(x) = ExtractNumber(textstring(j))
                    dx(x) = XYZNumber(0)
                    dy(x) = XYZNumber(1)
                    dz(x) = XYZNumber(2)
                    Sxx(x) = SxxNumber(0)
                    Syy(x) = SxxNumber(1)
                    Szz(x) = SxxNumber(2)
                    Txy(x) = SxxNumber(3)
                    Txz(x) = SxxNumber(4)
                    Tyz(x) = SxxNumber(5)
                    exx(x) = ExxNumber(0)
                    eyy(x) = ExxNumber(1)
                    ezz(x) = ExxNumber(2)
                    gxy(x) = ExxNumber(3)
                    gxz(x) = ExxNumber(4)
                    gyz(x) = ExxNumber(5)
                    ' Adding 3 here plus the loop's own step moves j to the line just after the
                    ' block's last line.
                    j = j + 3
                    If j + 3 >= NoOfLines Then
                        Exit For
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' The ReDims are followed by reference assignments, so StaticResponseVar ends up sharing this
    ''' instance's arrays rather than holding separate copies.
    ''' </summary>
    Public Sub SetRespnseVar()
        ReDim StaticResponseVar.sSxx(Noofpoints - 1)
        ReDim StaticResponseVar.sSyy(Noofpoints - 1)
        ReDim StaticResponseVar.sSzz(Noofpoints - 1)
        ReDim StaticResponseVar.sTxy(Noofpoints - 1)
        ReDim StaticResponseVar.sTxz(Noofpoints - 1)
        ReDim StaticResponseVar.sTyz(Noofpoints - 1)
        ReDim StaticResponseVar.sexx(Noofpoints - 1)
        ReDim StaticResponseVar.seyy(Noofpoints - 1)
        ReDim StaticResponseVar.sezz(Noofpoints - 1)
        ReDim StaticResponseVar.sgxy(Noofpoints - 1)
        ReDim StaticResponseVar.sgxz(Noofpoints - 1)
        ReDim StaticResponseVar.sgyz(Noofpoints - 1)
        ReDim StaticResponseVar.sdx(Noofpoints - 1)
        ReDim StaticResponseVar.sdy(Noofpoints - 1)
        ReDim StaticResponseVar.sdz(Noofpoints - 1)
        ReDim StaticResponseVar.x(Noofpoints - 1)
        ReDim StaticResponseVar.y(Noofpoints - 1)
        ReDim StaticResponseVar.z(Noofpoints - 1)
        StaticResponseVar.Noofpoints = Noofpoints
        ReDim StaticResponseVar.sPointNo(Noofpoints - 1)
        StaticResponseVar.sSxx = Sxx
        StaticResponseVar.sSyy = Syy
        StaticResponseVar.sSzz = Szz
        StaticResponseVar.sTxy = Txy
        StaticResponseVar.sTxz = Txz
        StaticResponseVar.sTyz = Tyz
        StaticResponseVar.sexx = exx
        StaticResponseVar.seyy = eyy
        StaticResponseVar.sezz = ezz
        StaticResponseVar.sgxy = gxy
        StaticResponseVar.sgxz = gxz
        StaticResponseVar.sgyz = gyz
        StaticResponseVar.sdx = dx
        StaticResponseVar.sdy = dy
        StaticResponseVar.sdz = dz
        StaticResponseVar.x = x
        StaticResponseVar.y = y
        StaticResponseVar.z = z
        StaticResponseVar.Noofpoints = Noofpoints
        StaticResponseVar.sPointNo = PointNo
    End Sub

    ''' <summary>
    ''' Loops over Noofpoints entries, so Sxx to Tyz and P1 to P3 must already hold at least that
    ''' many elements; ReDefineVar can size P1 to P3.
    ''' </summary>
    Public Sub PStress()
        Dim I1 As Double = 0
        Dim I2 As Double = 0
        Dim I3 As Double = 0
        Dim p As Double = 0
        Dim q As Double = 0
        Dim r As Double = 0
        Dim s As Double = 0
        Dim t As Double = 0
        Dim acosval As Double = 0
        Dim costheta1 As Double = 0
        Dim costheta2 As Double = 0
        Dim costheta3 As Double = 0
        Dim costheta As Double = 0
        Dim y1 As Double = 0
        Dim y2 As Double = 0
        Dim y3 As Double = 0

        For j As Integer = 0 To Noofpoints - 1
            ' I1, I2 and I3 are the trace, the sum of principal minors and the determinant of the
            ' symmetric matrix with Sxx, Syy, Szz on the diagonal and Txy, Txz, Tyz off it; its
            ' eigenvalues are the roots of the cubic built from them.
            I1 = CDbl(Sxx(j)) + CDbl(Syy(j)) + CDbl(Szz(j))
            I2 = CDbl(Sxx(j)) * CDbl(Syy(j)) + CDbl(Szz(j)) * CDbl(Syy(j)) + CDbl(Sxx(j)) * CDbl(Szz(j)) - CDbl(Txy(j)) * CDbl(Txy(j)) - CDbl(Tyz(j)) * CDbl(Tyz(j)) - CDbl(Txz(j)) * CDbl(Txz(j))
            I3 = CDbl(Sxx(j)) * (CDbl(Syy(j)) * CDbl(Szz(j)) - CDbl(Tyz(j)) * CDbl(Tyz(j)))
            I3 = I3 - CDbl(Txy(j)) * (CDbl(Txy(j)) * CDbl(Szz(j)) - CDbl(Txz(j)) * CDbl(Tyz(j)))
            I3 = I3 + CDbl(Txz(j)) * (CDbl(Txy(j)) * CDbl(Tyz(j)) - CDbl(Syy(j)) * CDbl(Txz(j)))
            ' p is the depressed cubic's linear coefficient divided by 3, and Math.Min clamps it
            ' to at most 0.
            p = Math.Min((3 * I2 - I1 * I1) / 9, 0)
            s = (p * p * p + t * t) ^ 0.5
            q = (t + s) ^ (1 / 3)
            ' t is half the depressed cubic's constant term, (2·I1³ − 9·I1·I2 + 27·I3)/54.
            t = (-9 * I1 * I2 + 27 * I3 + 2 * I1 * I1 * I1) / 54
            r = (t - s) ^ (1 / 3)
            acosval = 0
            ' The clamp to [-1, 1] absorbs rounding before Acos; when p = 0 the angle stays 0. For
            ' Sxx = Syy = Szz = 5 with no shear, I1 = 15, I2 = 75, p = 0, so all three results are
            ' 5.
            If p < 0 Then acosval = Math.Acos(Math.Max(-1.0, Math.Min(1.0, t / (-p * p * p) ^ 0.5)))
            ' The three roots come from angles spaced 120 degrees apart.
            y1 = acosval / 3
            y2 = y1 + 2 * Math.PI / 3
            y3 = y1 + 4 * Math.PI / 3
            ' This is the amplitude 2·√(−p), which scales each cosine before the mean I1/3 is
            ' added back.
            costheta = 2 * (-p) ^ 0.5
            costheta1 = Math.Cos(y1)
            costheta2 = Math.Cos(y2)
            costheta3 = Math.Cos(y3)
            ' p is at most 0 after the clamp above, so results are written for distinct and
            ' repeated real roots alike.
            ' For Sxx=2, Syy=1, all else 0: I1=3, I2=2, I3=0, p=-1/3, t=0, sum=-1/27, giving P1=2,
            ' P2=0, P3=1, so the three are not sorted.
            P1(j) = CStr(costheta * costheta1 + I1 / 3)
            P2(j) = CStr(costheta * costheta2 + I1 / 3)
            P3(j) = CStr(costheta * costheta3 + I1 / 3)
        Next j
    End Sub

    ''' <summary>
    ''' Returns the first space-separated token that IsNumeric accepts, or "" if there is none, so
    ''' "Node 12 at" gives "12"; empty tokens from repeated spaces are skipped, and tabs do not
    ''' separate tokens.
    ''' </summary>
    Public Function ExtractNumber(ByVal TextString As String) As String
        Dim Numextraxt() As String
        Dim Numberstring As String
        Dim NoOfText As Integer
        Dim i As Integer
        Numextraxt = TextString.Split(" "c)
        Numberstring = ""
        NoOfText = 0
        For i = 0 To Numextraxt.GetUpperBound(0)
            If Numextraxt(i) <> "" Then
                If IsNumeric(Numextraxt(i)) = True Then
                    Numberstring = Numextraxt(i)
                    Exit For
                End If
            End If
        Next
        Return Numberstring
    End Function
    ''' <summary>
    ''' Keeps only digits, '.', '+', ',', '-' and double quotes, so "12.5 mm" becomes "12.5".
    ''' </summary>
    Public Shared Function CleanInputNumber(ByVal str As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(str, "[^0-9.+,\-""]", "")
    End Function
    ''' <summary>
    ''' Fills the result from left to right with up to Nooftext numeric tokens and stops once it has
    ''' enough; "1.0E-3 x 2 3" with 3 gives {"1.0E-3", "2", "3"}, and with fewer tokens the trailing
    ''' slots stay Nothing.
    ''' </summary>
    Public Function ExtractNumbers(ByVal TextString As String, ByVal Nooftext As Integer) As String()
        Dim Numextraxt() As String
        Dim Numberstring(Nooftext - 1) As String
        Dim FoundCount As Integer
        Dim i As Integer
        Numextraxt = TextString.Split(" "c)
        FoundCount = 0
        For i = 0 To Numextraxt.GetUpperBound(0)
            If Numextraxt(i) <> "" Then
                If IsNumeric(Numextraxt(i)) = True Then
                    Numberstring(FoundCount) = Numextraxt(i)
                    FoundCount = FoundCount + 1
                End If
                If FoundCount = Nooftext Then
                    Exit For
                End If
            End If
        Next
        Return Numberstring
    End Function
End Class
