' Helpers for lists of doubles plus small array and string utilities. ZList, Jaggednumber,
' JaggedArrayZ and JaggedArrayY chain together: sorted distinct keys, a count per key, then jagged
' arrays sized by those counts that hold either the key repeated or the matching y values. The
' *Arrayremove functions return a copy of an array with one element dropped, and the CleanInput
' functions strip characters with regular expressions.
Imports System.Math
Imports System.Text.RegularExpressions
Public Class Function13
    ''' <summary>
    ''' Returns the distinct values of Z sorted ascending; e.g. {3,1,3,2} collects {3,1,2}, then
    ''' sorts to {1,2,3}. An empty Z throws when Z(0) is read.
    ''' </summary>
    Public Shared Function ZList(ByVal Z() As Double) As Double()
        Dim k, j, i, stct As Integer

        Dim temp(0) As Double

        j = Z.GetUpperBound(0) 'number
        k = 0
        stct = 0
        ' Seeding with Z(0) makes the m = 0 pass find a duplicate, so the first value is not added
        ' twice.
        temp(0) = Z(0)

        For m As Integer = 0 To j
            For L = 0 To k
                If temp(L) = Z(m) Then
                    stct = 1
                    Exit For
                End If

            Next
            If stct = 0 Then
                k = k + 1
                ReDim Preserve temp(k)
                temp(k) = Z(m)
            End If
            stct = 0
        Next
        Array.Sort(temp)


        Return temp
    End Function

    ''' <summary>
    ''' Counts how often each list value occurs in z; z = {3,1,3,2} with list = {1,2,3} gives
    ''' {1,1,2}.
    ''' </summary>
    Public Shared Function Jaggednumber(ByVal z() As Double, ByVal list() As Double) As Integer()
        Dim i, count As Integer
        Dim jagged(list.GetUpperBound(0)) As Integer
        count = 0
        For j = 0 To list.GetUpperBound(0)
            count = 0
            For k = 0 To z.GetUpperBound(0)
                If list(j) = z(k) Then
                    count = count + 1
                End If
            Next
            jagged(j) = count
        Next

        Return jagged
    End Function

    ''' <summary>
    ''' Each row j has length jaggeddim(j) and is filled with list(j); a count of 0 gives an empty
    ''' row.
    ''' </summary>
    Public Shared Function JaggedArrayZ(ByVal z() As Double, ByVal list() As Double, ByVal jaggeddim() As Integer) As Double()()
        Dim i, k As Integer
        Dim jaggedarray(list.GetUpperBound(0))() As Double

        For j = 0 To list.GetUpperBound(0)
            ReDim jaggedarray(j)(0 To (jaggeddim(j) - 1))
        Next
        For j = 0 To list.GetUpperBound(0)
            For k = 0 To jaggeddim(j) - 1
                jaggedarray(j)(k) = list(j)
            Next
        Next
        Return jaggedarray
    End Function

    ''' <summary>
    ''' Groups y by matching z value, keeping z order: z = {3,1,3,2}, y = {10,20,30,40}, list =
    ''' {1,2,3} gives {{20},{40},{10,30}}. jaggeddim(j) must be at least the number of matches for
    ''' list(j), as Jaggednumber returns, and y must be as long as z.
    ''' </summary>
    Public Shared Function JaggedArrayY(ByVal z() As Double, ByVal y() As Double, ByVal list() As Double, ByVal jaggeddim() As Integer) As Double()()
        Dim i, index As Integer
        Dim jaggedarray(list.GetUpperBound(0))() As Double

        For j = 0 To list.GetUpperBound(0)
            ReDim jaggedarray(j)(0 To (jaggeddim(j) - 1))
        Next
        index = 0
        For j = 0 To list.GetUpperBound(0)
            index = 0
            For k = 0 To z.GetUpperBound(0)
                If list(j) = z(k) Then
                    jaggedarray(j)(index) = y(k)
                    index = index + 1
                End If
            Next

        Next
        Return jaggedarray
    End Function

    ''' <summary>
    ''' Returns a copy one shorter with element indexx removed: indexx = 1 on {a,b,c} gives {a,c}. A
    ''' negative indexx drops the first element; an indexx at or past the last index drops the last.
    ''' </summary>
    Public Shared Function SArrayremove(ByVal indexx As Integer, ByVal ParamArray array1() As String) As String()

        Dim array2(array1.GetUpperBound(0) - 1) As String

        For i As Integer = 0 To array1.GetUpperBound(0) - 1

            If i < indexx Then
                array2(i) = array1(i)
            ElseIf i >= indexx Then
                ' From indexx on, each slot takes the next source element, closing the gap.
                array2(i) = array1(i + 1)
            End If

        Next


        ReDim array1(array1.GetUpperBound(0) - 1)

        array1 = array2
        Return array1

    End Function

    Public Shared Function DArrayremove(ByVal indexx As Integer, ByVal ParamArray array1() As Double) As Double()

        Dim array2(array1.GetUpperBound(0) - 1) As Double

        For i As Integer = 0 To array1.GetUpperBound(0) - 1

            If i < indexx Then
                array2(i) = array1(i)
            ElseIf i >= indexx Then
                array2(i) = array1(i + 1)
            End If

        Next


        ReDim array1(array1.GetUpperBound(0) - 1)

        array1 = array2
        Return array1

    End Function

    Public Shared Function IArrayremove(ByVal indexx As Integer, ByVal ParamArray array1() As Integer) As Integer()

        Dim array2(array1.GetUpperBound(0) - 1) As Integer

        For i As Integer = 0 To array1.GetUpperBound(0) - 1

            If i < indexx Then
                array2(i) = array1(i)
            ElseIf i >= indexx Then
                array2(i) = array1(i + 1)
            End If

        Next


        ReDim array1(array1.GetUpperBound(0) - 1)

        array1 = array2
        Return array1

    End Function

    ''' <summary>
    ''' The returned rows are the same inner arrays as the input, not copies, so changing a row
    ''' through the result also changes the input.
    ''' </summary>
    Public Shared Function IJaggedArrayremove(ByVal indexx As Integer, ByVal ParamArray array1()() As Integer) As Integer()()

        Dim array2(array1.GetUpperBound(0) - 1)() As Integer
        For i = 0 To array1.GetUpperBound(0) - 1
            ReDim array2(i)(2)
        Next
        For i As Integer = 0 To array1.GetUpperBound(0) - 1

            If i < indexx Then
                array2(i) = array1(i)
            ElseIf i >= indexx Then
                array2(i) = array1(i + 1)
            End If

        Next


        ReDim array1(array1.GetUpperBound(0) - 1)

        array1 = array2
        Return array1

    End Function

    ''' <summary>
    ''' As IJaggedArrayremove, the returned rows are shared with the input.
    ''' </summary>
    Public Shared Function DJaggedArrayremove(ByVal indexx As Integer, ByVal ParamArray array1()() As Double) As Double()()

        Dim array2(array1.GetUpperBound(0) - 1)() As Double
        For i = 0 To array1.GetUpperBound(0) - 1
            ReDim array2(i)(1)
        Next
        For i As Integer = 0 To array1.GetUpperBound(0) - 1

            If i < indexx Then
                array2(i) = array1(i)
            ElseIf i >= indexx Then
                array2(i) = array1(i + 1)
            End If

        Next


        ReDim array1(array1.GetUpperBound(0) - 1)

        array1 = array2
        Return array1

    End Function


    ''' <summary>
    ''' Removes ASCII letters, whitespace, backspace and hyphens; "12 ab-3" becomes "123". Any minus
    ''' sign is lost, while digits, '.', '+' and other symbols stay.
    ''' </summary>
    Public Shared Function CleanInputNumber(ByVal str As String) As String
        Return Regex.Replace(str, "[a-zA-Z\b\s-]", "")
    End Function

    Public Shared Function CleanInputAlphabet(ByVal str As String) As String
        Return Regex.Replace(str, "[0-9\b\s-+.]", "")
    End Function
End Class
