' Validates text as a number within a bound. Each shared function returns True only when the
' string parses as an Integer or Double and the converted value meets its bound, and returns False
' rather than throwing for null, empty or unparseable input. TryParse only gates the format; the
' compared value comes from converting the string again with CType. The Integer checks reject
' decimal text such as "2.5", because Integer.TryParse accepts only integer form.
Imports System.Math
Public Class NumCheck
    ''' <summary>
    ''' Zero counts as valid: "0" and "7" return True, while "-1" and "abc" return False.
    ''' </summary>
    Friend Shared Function isPosInteger(ByVal _value As String) As Boolean
        Dim check As Integer = 0
        Dim result As Boolean = True

        If Integer.TryParse(_value, check) Then
            If CType(_value, Integer) >= 0 Then
                result = True
            Else
                result = False
            End If
        Else
            result = False
        End If
        Return result
    End Function
    ''' <summary>
    ''' Inclusive lower bound: with _mineqval = 5, "5" passes and "4" fails.
    ''' </summary>
    Friend Shared Function isPosEqMinInteger(ByVal _value As String, ByVal _mineqval As Integer) As Boolean
        Dim check As Integer = 0
        Dim result As Boolean = True

        If Integer.TryParse(_value, check) Then
            If CType(_value, Integer) >= _mineqval Then
                result = True
            Else
                result = False
            End If
        Else
            result = False
        End If
        Return result
    End Function
    ''' <summary>
    ''' Exclusive lower bound: with _mingreatval = 5, "5" fails and "6" passes.
    ''' </summary>
    Friend Shared Function isPosGrMinInteger(ByVal _value As String, ByVal _mingreatval As Integer) As Boolean
        Dim check As Integer = 0
        Dim result As Boolean = True

        If Integer.TryParse(_value, check) Then
            If CType(_value, Integer) > _mingreatval Then
                result = True
            Else
                result = False
            End If
        Else
            result = False
        End If
        Return result
    End Function
    ''' <summary>
    ''' Both ends inclusive: with 1 and 10, "1" and "10" pass and "11" fails. If _mineqval exceeds
    ''' _maxeqval, nothing passes.
    ''' </summary>
    Friend Shared Function isRangeIntegerLEGE(ByVal _value As String, ByVal _mineqval As Integer, ByVal _maxeqval As Integer) As Boolean
        Dim check As Integer = 0
        Dim result As Boolean = True

        If Integer.TryParse(_value, check) Then
            If CType(_value, Integer) >= _mineqval And CType(_value, Integer) <= _maxeqval Then
                result = True
            Else
                result = False
            End If
        Else
            result = False
        End If
        Return result
    End Function
    ''' <summary>
    ''' Excludes the minimum but includes the maximum: with 0 and 10, "0" fails and "10" passes.
    ''' </summary>
    Friend Shared Function isRangeIntegerLEGT(ByVal _value As String, ByVal _minval As Integer, ByVal _maxeqval As Integer) As Boolean
        Dim check As Integer = 0
        Dim result As Boolean = True

        If Integer.TryParse(_value, check) Then
            If CType(_value, Integer) > _minval And CType(_value, Integer) <= _maxeqval Then
                result = True
            Else
                result = False
            End If
        Else
            result = False
        End If
        Return result
    End Function
    ''' <summary>
    ''' Includes the minimum but excludes the maximum: with 0 and 10, "0" passes and "10" fails.
    ''' Equal bounds reject everything.
    ''' </summary>
    Friend Shared Function isRangeIntegerLTGE(ByVal _value As String, ByVal _mineqval As Integer, ByVal _maxval As Integer) As Boolean
        Dim check As Integer = 0
        Dim result As Boolean = True

        If Integer.TryParse(_value, check) Then
            If CType(_value, Integer) >= _mineqval And CType(_value, Integer) < _maxval Then
                result = True
            Else
                result = False
            End If
        Else
            result = False
        End If
        Return result
    End Function
    ''' <summary>
    ''' Both ends exclusive: with 5 and 7 only "6" passes, and bounds one or less apart accept
    ''' nothing.
    ''' </summary>
    Friend Shared Function isRangeIntegerLTGT(ByVal _value As String, ByVal _minval As Integer, ByVal _maxval As Integer) As Boolean
        Dim check As Integer = 0
        Dim result As Boolean = True

        If Integer.TryParse(_value, check) Then
            If CType(_value, Integer) > _minval And CType(_value, Integer) < _maxval Then
                result = True
            Else
                result = False
            End If
        Else
            result = False
        End If
        Return result
    End Function
    ''' <summary>
    ''' Double counterpart of isPosInteger: "0" and "2.5" return True and "-0.1" returns False.
    ''' Parsing follows the current culture's number format, so the decimal separator depends on it.
    ''' </summary>
    Friend Shared Function isPosDouble(ByVal _value As String) As Boolean
        Dim check As Double = 0
        Dim result As Boolean = True

        If Double.TryParse(_value, check) Then
            If CType(_value, Double) >= 0 Then
                result = True
            Else
                result = False
            End If
        Else
            result = False
        End If
        Return result
    End Function
    ''' <summary>
    ''' Inclusive lower bound: with _mineqval = 1.5, "1.5" passes and "1.49" fails.
    ''' </summary>
    Friend Shared Function isPosEqMinDouble(ByVal _value As String, ByVal _mineqval As Double) As Boolean
        Dim check As Double = 0
        Dim result As Boolean = True

        If Double.TryParse(_value, check) Then
            If CType(_value, Double) >= _mineqval Then
                result = True
            Else
                result = False
            End If
        Else
            result = False
        End If
        Return result
    End Function
    ''' <summary>
    ''' Exclusive lower bound: with _minval = 0, "0" fails and "0.001" passes.
    ''' </summary>
    Friend Shared Function isPosMinDouble(ByVal _value As String, ByVal _minval As Double) As Boolean
        Dim check As Double = 0
        Dim result As Boolean = True

        If Double.TryParse(_value, check) Then
            If CType(_value, Double) > _minval Then
                result = True
            Else
                result = False
            End If
        Else
            result = False
        End If
        Return result
    End Function
    ''' <summary>
    ''' Inclusive at both ends: with 0 and 1, "0" and "1" pass and "1.01" fails.
    ''' </summary>
    Friend Shared Function isRangeDoubleLEGE(ByVal _value As String, ByVal _mineqval As Double, ByVal _maxeqval As Double) As Boolean
        Dim check As Double = 0
        Dim result As Boolean = True

        If Double.TryParse(_value, check) Then
            If CType(_value, Double) >= _mineqval And CType(_value, Double) <= _maxeqval Then
                result = True
            Else
                result = False
            End If
        Else
            result = False
        End If
        Return result
    End Function
    ''' <summary>
    ''' Excludes the minimum and includes the maximum: with 0 and 1, "0" fails and "1" passes.
    ''' </summary>
    Friend Shared Function isRangeDoubleLEGT(ByVal _value As String, ByVal _minval As Double, ByVal _maxeqval As Double) As Boolean
        Dim check As Double = 0
        Dim result As Boolean = True

        If Double.TryParse(_value, check) Then
            If CType(_value, Double) > _minval And CType(_value, Double) <= _maxeqval Then
                result = True
            Else
                result = False
            End If
        Else
            result = False
        End If
        Return result
    End Function
    ''' <summary>
    ''' Includes the minimum and excludes the maximum: with 0 and 1, "0" passes and "1" fails.
    ''' </summary>
    Friend Shared Function isRangeDoubleLTGE(ByVal _value As String, ByVal _mineqval As Double, ByVal _maxval As Double) As Boolean
        Dim check As Double = 0
        Dim result As Boolean = True

        If Double.TryParse(_value, check) Then
            If CType(_value, Double) >= _mineqval And CType(_value, Double) < _maxval Then
                result = True
            Else
                result = False
            End If
        Else
            result = False
        End If
        Return result
    End Function
    ''' <summary>
    ''' Open interval: with 0 and 1, both "0" and "1" fail while "0.5" passes.
    ''' </summary>
    Friend Shared Function isRangeDoubleLTGT(ByVal _value As String, ByVal _minval As Double, ByVal _maxval As Double) As Boolean
        Dim check As Double = 0
        Dim result As Boolean = True

        If Double.TryParse(_value, check) Then
            If CType(_value, Double) > _minval And CType(_value, Double) < _maxval Then
                result = True
            Else
                result = False
            End If
        Else
            result = False
        End If
        Return result
    End Function
End Class
