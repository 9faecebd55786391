' Shared helpers for grouping paired data and shortening arrays. ZList gives the sorted distinct
' values of a key array, Jaggednumber counts each of those values in the keys, and JaggedArrayY
' uses the counts to split a second array into one row per distinct key, while JaggedArrayZ builds
' matching rows of the key itself; the grouping calls must use the same key array and list. The
' remove functions return a copy shorter by one element, and the two Clean functions strip
' characters from text with the same pattern.
#Region "using"

Imports System.Text

#End Region
Public Class Function12
    ''' <summary>
    ''' Z must hold at least one value, since Z(0) seeds the list. Values are compared with exact
    ''' equality; for example, {3, 1, 3, 2} gives {1, 2, 3}.
    ''' </summary>
    Shared Function ZList(ByVal Z() As Double) As Double()
        Dim i, j As Integer
        Dim List(0) As Double
        Dim jj As Integer
        jj = Z.GetUpperBound(0)
        i = 0
        j = 0
        List(0) = Z(0)

        For k As Integer = 0 To jj
            For l As Integer = 0 To i
                ' j flags that a match was found; the GoTo skips the append, and the flag is reset
                ' before the next element.
                If List(l) = Z(k) Then
                    j = 1
                    GoTo skip
                End If
            Next l

            If j = 0 Then
                i = i + 1
                ReDim Preserve List(i)
                List(i) = Z(k)
            End If
skip:
            j = 0
        Next k
        Array.Sort(List)
        ZList = List

    End Function
    ''' <summary>
    ''' For each list value, counts how many entries of z equal it exactly: z {3, 1, 3, 2} with list
    ''' {1, 2, 3} gives {1, 1, 2}.
    ''' </summary>
    Shared Function Jaggednumber(ByVal z() As Double, ByVal list() As Double) As Integer()
        Dim noofindex As Integer
        Dim jaggid(list.GetUpperBound(0)) As Integer
        'find the total search number
        noofindex = 0
        For i As Integer = 0 To list.GetUpperBound(0)
            noofindex = 0
            For k As Integer = 0 To z.GetUpperBound(0)
                If list(i) = z(k) Then
                    noofindex = noofindex + 1
                End If
            Next k
            jaggid(i) = noofindex

        Next i
        Jaggednumber = jaggid

    End Function
    ''' <summary>
    ''' Row i holds list(i) repeated jaggeddim(i) times; a count of 0 gives an empty row, because
    ''' ReDim to -1 makes a zero-length array.
    ''' </summary>
    Shared Function JaggedArrayZ(ByVal z() As Double, ByVal list() As Double, ByVal jaggeddim() As Integer) As Double()()
        Dim Jaggedarray(list.GetUpperBound(0))() As Double

        For i As Integer = 0 To list.GetUpperBound(0)
            ReDim Jaggedarray(i)(jaggeddim(i) - 1)
        Next i
        For i As Integer = 0 To list.GetUpperBound(0)
            For j As Integer = 0 To jaggeddim(i) - 1
                Jaggedarray(i)(j) = list(i)
            Next j
        Next i
        JaggedArrayZ = Jaggedarray
    End Function

    ''' <summary>
    ''' Row i collects the y values whose z equals list(i), in their original order: z {3, 1, 3, 2}
    ''' with y {10, 20, 30, 40} gives rows {20}, {40}, {10, 30}. jaggeddim must come from
    ''' Jaggednumber on the same z and list, or a row overflows.
    ''' </summary>
    Shared Function JaggedArrayY(ByVal z() As Double, ByVal y() As Double, ByVal list() As Double, ByVal jaggeddim() As Integer) As Double()()
        Dim noofindex As Integer
        Dim Jaggedarray(list.GetUpperBound(0))() As Double

        For i As Integer = 0 To list.GetUpperBound(0)
            ReDim Jaggedarray(i)(jaggeddim(i) - 1)
        Next i
        For i As Integer = 0 To list.GetUpperBound(0)
            noofindex = 0
            For j As Integer = 0 To z.GetUpperBound(0)
                If list(i) = z(j) Then
                    Jaggedarray(i)(noofindex) = y(j)
                    noofindex = noofindex + 1
                End If
            Next j
        Next i
        JaggedArrayY = Jaggedarray
    End Function

    ''' <summary>
    ''' Keeps elements before indexx and shifts later ones down one place, so removing index 1 from
    ''' {a, b, c} gives {a, c}. An indexx past the end drops the last element, and a one-element
    ''' input returns an empty array.
    ''' </summary>
    Shared Function SArrayremove(ByVal indexx As Integer, ByVal ParamArray array1() As String) As String()
        Dim tempmatrix(array1.GetUpperBound(0) - 1) As String
        For i As Integer = 0 To array1.GetUpperBound(0) - 1
            If i < indexx Then
                tempmatrix(i) = array1(i)
            ElseIf i >= indexx Then
                tempmatrix(i) = array1(i + 1)
            End If
        Next i
        ReDim array1(array1.GetUpperBound(0) - 1)
        array1 = tempmatrix
        SArrayremove = array1
    End Function

    ''' <summary>
    ''' Same removal for Double arrays; IArrayremove below does it for Integer arrays.
    ''' </summary>
    Shared Function DArrayremove(ByVal indexx As Integer, ByVal ParamArray array1() As Double) As Double()
        Dim tempmatrix(array1.GetUpperBound(0) - 1) As Double
        For i As Integer = 0 To array1.GetUpperBound(0) - 1
            If i < indexx Then
                tempmatrix(i) = array1(i)
            ElseIf i >= indexx Then
                tempmatrix(i) = array1(i + 1)
            End If
        Next i
        ReDim array1(array1.GetUpperBound(0) - 1)
        array1 = tempmatrix
        DArrayremove = array1
    End Function

    Shared Function IArrayremove(ByVal indexx As Integer, ByVal ParamArray array1() As Integer) As Integer()
        Dim tempmatrix(array1.GetUpperBound(0) - 1) As Integer
        For i As Integer = 0 To array1.GetUpperBound(0) - 1
            If i < indexx Then
                tempmatrix(i) = array1(i)
            ElseIf i >= indexx Then
                tempmatrix(i) = array1(i + 1)
            End If
        Next i
        ReDim array1(array1.GetUpperBound(0) - 1)
        array1 = tempmatrix
        IArrayremove = array1
    End Function

    ''' <summary>
    ''' Rows are first allocated with three entries each, then replaced by references to the input
    ''' rows, so the result shares its rows with array1.
    ''' </summary>
    Shared Function IJaggedArrayremove(ByVal indexx As Integer, ByVal ParamArray array1()() As Integer) As Integer()()
        Dim tempmatrix(array1.GetUpperBound(0) - 1)() As Integer
        For i As Integer = 0 To array1.GetUpperBound(0) - 1
            ReDim tempmatrix(i)(2)
        Next i
        For i As Integer = 0 To array1.GetUpperBound(0) - 1
            If i < indexx Then
                tempmatrix(i) = array1(i)
            ElseIf i >= indexx Then
                tempmatrix(i) = array1(i + 1)
            End If
        Next i
        ReDim array1(array1.GetUpperBound(0) - 1)
        array1 = tempmatrix
        IJaggedArrayremove = array1
    End Function


    ''' <summary>
    ''' Removes every character outside the class, such as letters, so "12.5kPa" becomes "12.5";
    ''' CleanInputNumber uses the same pattern.
    ''' </summary>
    Shared Function CleanInputAlphabet(ByVal str As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(str, "[^0-9\b\s-+.]", "")
    End Function
    Shared Function CleanInputNumber(ByVal str As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(str, "[^0-9\b\s-+.]", "")
    End Function

End Class
