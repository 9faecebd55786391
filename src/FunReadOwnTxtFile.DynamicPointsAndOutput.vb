' Loads sections of a line-oriented project text file into shared globals. Each Read method takes
' the index of a parsed line in TextSubLine and copies its fields, from index 1 on, into
' module-level variables, sizing arrays first and filling them afterwards. The methods ending in C
' only change images and selection in the frm01NEW tree views. ExtractNumbers splits one field
' into pieces and backs most array reads, while ExtractNumbersLoadtext checks a five-value load
' row and copies its pieces into the caller's array.
Partial Public Class FunReadOwnTxtFile

    ''' <summary>
    ''' Reads a variable-length record whose field positions depend on its own counts: n =
    ''' iNOOFARRAY and the group upper index d = iRESDYYDIM0. With n = 2 and d = 1, fields 5–6 hold
    ''' the descriptors, 7 holds X, 8–9 hold Y, 10–11 hold Z, 12–13 hold point numbers, 14–15 hold
    ''' layer numbers, 16 holds the layer count and 17 holds the layer list.
    ''' </summary>
    Public Shared Sub ReadDynamicArray(ByVal Lineno As Integer)
        iNOOFARRAY = TextSubLine(Lineno)(1)
        iRESDYTOTALPOINTS = TextSubLine(Lineno)(2)
        iRESDYYDIM0 = TextSubLine(Lineno)(3)
        ' iRESDYYDIM0 is an upper index, so there are d + 1 groups, and field 4 must list that
        ' many per-group point counts.
        ReDim iRESDYYDIM1(iRESDYYDIM0)
        ReDim sRESDYARRAYNAME(iNOOFARRAY - 1)
        ReDim dRESDYDYMIN(iNOOFARRAY - 1)
        ReDim dRESDYDYMAX(iNOOFARRAY - 1)
        ReDim dRESDYDZMIN(iNOOFARRAY - 1)
        ReDim dRESDYDZMAX(iNOOFARRAY - 1)
        ReDim iRESDYDM(iNOOFARRAY - 1)
        ReDim iRESDYDN(iNOOFARRAY - 1)
        Dim _sResNumeric(iRESDYYDIM0) As String
        _sResNumeric = ExtractNumbers(TextSubLine(Lineno)(4), ",", iRESDYYDIM0 + 1)
        For i As Integer = 0 To iRESDYYDIM0
            iRESDYYDIM1(i) = _sResNumeric(i)
        Next
        ' Y, Z, point numbers and layer numbers are jagged arrays. Row i gets exactly
        ' iRESDYYDIM1(i) slots, so the inner loops below stop at the count minus one.
        ReDim dRESDYY(iRESDYYDIM0)
        For i As Integer = 0 To iRESDYYDIM0
            ReDim dRESDYY(i)(iRESDYYDIM1(i) - 1)
        Next
        ReDim dRESDYZ(iRESDYYDIM0)
        For i As Integer = 0 To iRESDYYDIM0
            ReDim dRESDYZ(i)(iRESDYYDIM1(i) - 1)
        Next

        ReDim iPOINTNO(iRESDYYDIM0)
        For i As Integer = 0 To iRESDYYDIM0
            ReDim iPOINTNO(i)(iRESDYYDIM1(i) - 1)
        Next
        ReDim GlobVar_frm13.iLAYERNO(iRESDYYDIM0)
        For i As Integer = 0 To iRESDYYDIM0
            ReDim GlobVar_frm13.iLAYERNO(i)(iRESDYYDIM1(i) - 1)
        Next

        ReDim _sResNumeric(6)

        ' Each descriptor field holds seven comma-separated values: a name, the Y minimum and
        ' maximum, the Z minimum and maximum, then two integers. The bounds are parsed with the
        ' invariant culture, so the decimal separator must be a point.
        For i As Integer = 0 To iNOOFARRAY - 1
            _sResNumeric = ExtractNumbers(TextSubLine(Lineno)(5 + i), ",", 7)
            sRESDYARRAYNAME(i) = _sResNumeric(0)
            dRESDYDYMIN(i) = Double.Parse(_sResNumeric(1), Globalization.CultureInfo.InvariantCulture)
            dRESDYDYMAX(i) = Double.Parse(_sResNumeric(2), Globalization.CultureInfo.InvariantCulture)
            dRESDYDZMIN(i) = Double.Parse(_sResNumeric(3), Globalization.CultureInfo.InvariantCulture)
            dRESDYDZMAX(i) = Double.Parse(_sResNumeric(4), Globalization.CultureInfo.InvariantCulture)
            iRESDYDM(i) = _sResNumeric(5)
            iRESDYDN(i) = _sResNumeric(6)
        Next

        ' The single X value sits right after the n descriptor fields, at 5 + n.
        dRESDYX = TextSubLine(Lineno)(5 + iNOOFARRAY)

        For i As Integer = 0 To iRESDYYDIM0
            ' Y rows start at 6 + n. Each following block starts d + 1 fields later, which gives
            ' the offsets 7 + n + d, 8 + n + 2d and 9 + n + 3d used below.
            _sResNumeric = ExtractNumbers(TextSubLine(Lineno)(6 + iNOOFARRAY + i), ",", iRESDYYDIM1(i) + 1)
            For j As Integer = 0 To iRESDYYDIM1(i) - 1
                dRESDYY(i)(j) = Double.Parse(_sResNumeric(j), Globalization.CultureInfo.InvariantCulture)
            Next
        Next

        For i As Integer = 0 To iRESDYYDIM0
            _sResNumeric = ExtractNumbers(TextSubLine(Lineno)(7 + iNOOFARRAY + iRESDYYDIM0 + i), ",", iRESDYYDIM1(i) + 1)
            For j As Integer = 0 To iRESDYYDIM1(i) - 1
                dRESDYZ(i)(j) = Double.Parse(_sResNumeric(j), Globalization.CultureInfo.InvariantCulture)
            Next
        Next

        For i As Integer = 0 To iRESDYYDIM0
            _sResNumeric = ExtractNumbers(TextSubLine(Lineno)(8 + iNOOFARRAY + 2 * iRESDYYDIM0 + i), ",", iRESDYYDIM1(i))
            For j As Integer = 0 To iRESDYYDIM1(i) - 1
                iPOINTNO(i)(j) = _sResNumeric(j)
            Next
        Next

        For i As Integer = 0 To iRESDYYDIM0
            _sResNumeric = ExtractNumbers(TextSubLine(Lineno)(9 + iNOOFARRAY + 3 * iRESDYYDIM0 + i), ",", iRESDYYDIM1(i))
            For j As Integer = 0 To iRESDYYDIM1(i) - 1
                GlobVar_frm13.iLAYERNO(i)(j) = _sResNumeric(j)
            Next
        Next

        ' The layer count and the layer list close the record. The list must hold at least
        ' iLAYERLISTNO comma-separated integers.
        iLAYERLISTNO = TextSubLine(Lineno)(10 + iNOOFARRAY + 4 * iRESDYYDIM0)
        ReDim iLAYERLIST(iLAYERLISTNO - 1)
        _sResNumeric = ExtractNumbers(TextSubLine(Lineno)(11 + iNOOFARRAY + 4 * iRESDYYDIM0), ",", iLAYERLISTNO)
        For i As Integer = 0 To iLAYERLISTNO - 1
            iLAYERLIST(i) = _sResNumeric(i)
        Next

    End Sub

    Public Shared Sub ReadDynamicC()
        ' Gives the second input tree node image 1 for both its normal and selected states, then
        ' clears the selection.
        frm01NEW.tvInput.Nodes.Item(1).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes.Item(1).ImageIndex = 1
        frm01NEW.tvInput.SelectedNode = Nothing
    End Sub

    Public Shared Sub ReadOutputResSelection(ByVal Lineno As Integer)
        ' These four values convert implicitly from text, so each field must be numeric.
        iPSTRESS = TextSubLine(Lineno)(1)
        iPSTRAIN = TextSubLine(Lineno)(2)
        iFRM14DONE = TextSubLine(Lineno)(3)
        iFRM14NOOFLOAD = TextSubLine(Lineno)(4)

    End Sub

    Public Shared Sub ReadOutputResSelectionC()
        ' Gives image 1 to the third and first input tree nodes and to the first project tree
        ' node.
        frm01NEW.tvInput.Nodes.Item(2).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes.Item(2).ImageIndex = 1

        frm01NEW.tvInput.Nodes.Item(0).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes.Item(0).ImageIndex = 1

        frm01NEW.tvProject.Nodes.Item(0).SelectedImageIndex = 1
        frm01NEW.tvProject.Nodes.Item(0).ImageIndex = 1

    End Sub

    Public Shared Sub ReadXlInputSelection(ByVal Lineno As Integer)
        ' Copies six worksheet names from fields 1 to 6 as text, with no checking.
        sXLPROSHEET = TextSubLine(Lineno)(1)
        sXLLOADSHEET = TextSubLine(Lineno)(2)
        sXLVEHICLESHEET = TextSubLine(Lineno)(3)
        sXLPAVLAYERSHEET = TextSubLine(Lineno)(4)
        sXLPAVLAYERPROPSHEET = TextSubLine(Lineno)(5)
        sXLRESPONSE = TextSubLine(Lineno)(6)
    End Sub
    Public Shared Sub ReadAnalysisOption(ByVal Lineno As Integer)
        iANALYSIS = TextSubLine(Lineno)(1)
    End Sub

    ''' <summary>
    ''' Returns True only for a row of exactly five values, where the first two are positive
    ''' integers and the rest parse as Double in the current culture. For example, "1 2 0.5 3 4"
    ''' passes and "0,2,1,1,1" fails. Accepted pieces are written into the caller's array in order,
    ''' so a failed row can leave it partly filled.
    ''' </summary>
    Public Shared Function ExtractNumbersLoadtext(ByVal _sTextString As String, ByVal _ssplitedtext() As String) As Boolean
        Dim _splittedtext() As String
        Dim value As Double
        Dim valueInion As Integer
        Dim _i As Integer = 0
        Dim isitNumeric As Boolean
        ' The separator is tried as tab, then comma, then space. A single piece means none of them
        ' matched. Tab comes first, as a decimal comma can sit in a tab-separated row.
        _splittedtext = _sTextString.Split(vbTab)
        If _splittedtext.GetUpperBound(0) = 0 Then
            _splittedtext = _sTextString.Split(",")
        End If
        If _splittedtext.GetUpperBound(0) = 0 Then
            _splittedtext = _sTextString.Split(" ")
        End If
        If _splittedtext.GetUpperBound(0) = 0 Then
            Return False
        Else
            ExtractNumbersLoadtext = True
            For i As Integer = 0 To _splittedtext.GetUpperBound(0)
                If i <= 1 Then
                    isitNumeric = Integer.TryParse(_splittedtext(i), valueInion)
                    If isitNumeric Then
                        ' Zero or negative values in the first two positions end the check at
                        ' once.
                        If CInt(_splittedtext(i)) > 0 Then
                            _ssplitedtext(_i) = _splittedtext(i)
                            _i = _i + 1
                        Else
                            Return False
                        End If
                    Else
                        isitNumeric = False
                        Return False
                    End If
                ElseIf i > 1 Then
                    isitNumeric = Double.TryParse(_splittedtext(i), value)
                    If isitNumeric Then
                        _ssplitedtext(_i) = _splittedtext(i)
                        _i = _i + 1
                    Else
                        Return False
                    End If
                End If
            Next
            ' Rows with fewer than five pieces fail here, even when every piece is numeric.
            If _i <> 5 Then
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Splits TextString on splittext and returns the pieces in order. The length of the result
    ''' follows the number of pieces found in the text.
    ''' </summary>
    Public Shared Function ExtractNumbers(ByVal TextString As String, _
                                      ByVal splittext As String, ByVal Nooftext As Integer) As String()

        Dim _splittedtext() As String
        Dim _strStringNum(Nooftext - 1) As String

        Dim _i As Integer = 0

        _splittedtext = TextString.Split(splittext)
        _strStringNum = _splittedtext

        Return _strStringNum

    End Function

End Class
