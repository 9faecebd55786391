' Turns pre-split lines of a saved input text (TextSubLine, one token array per line) into shared
' load and suspension settings, then marks the matching parts of the main form's input tree as
' filled in. Work is split in pairs: a reader takes a line index and fills shared fields and
' arrays, and a companion without arguments sets tree icons and enables the related dialog's OK
' button. Two helpers size load-point grids: one finds an array's maximum, one picks a Fourier
' division count from load-area length and spacing.
Partial Public Class FunReadOwnTxtFile

    Public Shared Sub ReadUserLoadtxtFile(ByVal Lineno As Integer)

        Dim LineString As String = ""
        Dim LoadPoint As String() = New String(4) {}
        ' Token 2 is never read; tokens 3 to 6 give spacing, an x value and the point count.
        iFRM06DONE = CInt(TextSubLine(Lineno)(0))
        iFRM06NOOFLOAD = CInt(TextSubLine(Lineno)(1))
        dDX = CDbl(TextSubLine(Lineno)(3))
        dDY = CDbl(TextSubLine(Lineno)(4))
        dXc = CDbl(TextSubLine(Lineno)(5))
        iNOOFLOADPOINTS = CInt(TextSubLine(Lineno)(6))
        ''load file for input load text or load.cpp
        iLOADTXTTYPE = CInt(TextSubLine(Lineno)(7))
        ' Type 0 keeps point strings from token 8 on; otherwise token 8 holds a file name,
        ' shifting points to token 9.
        If iLOADTXTTYPE = 0 Then
            ' With a point count of 0, ReDim to -1 gives empty arrays and the loop below never
            ' runs.
            ReDim iPOINTX(iNOOFLOADPOINTS - 1)
            ReDim iPOINTY(iNOOFLOADPOINTS - 1)
            ReDim dSZZ(iNOOFLOADPOINTS - 1)
            ReDim dSXZ(iNOOFLOADPOINTS - 1)
            ReDim dSYZ(iNOOFLOADPOINTS - 1)
            For i As Integer = 0 To iNOOFLOADPOINTS - 1
                LineString = TextSubLine(Lineno)(i + 8)
                ' Each point string must yield five numbers: x, y and three stress values; a bad
                ' one stops reading and leaves later entries at zero.
                If ExtractNumbersLoadtext(LineString, LoadPoint) Then
                    iPOINTX(i) = CInt(LoadPoint(0))
                    iPOINTY(i) = CInt(LoadPoint(1))
                    dSZZ(i) = CDbl(LoadPoint(2))
                    dSXZ(i) = CDbl(LoadPoint(3))
                    dSYZ(i) = CDbl(LoadPoint(4))
                Else
                    MsgBox("Error in input load file.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "3D-Move Analysis Warning")
                    Exit Sub
                End If

            Next

        Else

            sLOADTXTFILE = TextSubLine(Lineno)(8)
            ReDim iPOINTX(iNOOFLOADPOINTS - 1)
            ReDim iPOINTY(iNOOFLOADPOINTS - 1)
            ReDim dSZZ(iNOOFLOADPOINTS - 1)
            ReDim dSXZ(iNOOFLOADPOINTS - 1)
            ReDim dSYZ(iNOOFLOADPOINTS - 1)
            For i As Integer = 0 To iNOOFLOADPOINTS - 1
                LineString = TextSubLine(Lineno)(i + 9)
                If ExtractNumbersLoadtext(LineString, LoadPoint) Then
                    iPOINTX(i) = CInt(LoadPoint(0))
                    iPOINTY(i) = CInt(LoadPoint(1))
                    dSZZ(i) = CDbl(LoadPoint(2))
                    dSXZ(i) = CDbl(LoadPoint(3))
                    dSYZ(i) = CDbl(LoadPoint(4))
                Else
                    MsgBox("Error in input load file.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "3D-Move Analysis Warning")
                    Exit Sub
                End If

            Next
        End If


    End Sub

    Public Shared Sub ReadUserLoadtxtFileC()

        ''3D layers
        frm01NEW.tvInput.Nodes(0).Nodes(0).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(0).Nodes(0).ImageIndex = 1
        frm01NEW.tvInput.SelectedNode = Nothing

        ' Called after ReadUserLoadtxtFile; image index 1 marks the tree node as done.
        frm06UserLoadCase.btnOK.Enabled = True

        frm01NEW.dgProInfo(1, 3).Value = "User-Input Tire Configuration and Contact Pressure Distribution"
        iFRMLOADFINISH = 1

        ' Only when iANATYPE is 0 is the second input node marked done as well.
        If iANATYPE = 0 Then
            frm01NEW.tvInput.Nodes(0).Nodes(1).SelectedImageIndex = 1
            frm01NEW.tvInput.Nodes(0).Nodes(1).ImageIndex = 1
        End If


    End Sub

    Public Shared Function MaxXorY(ByVal Point As Integer()) As Integer
        ' Starts from element 0, so an empty array raises an error rather than returning a value.
        Dim MaxPX As Integer = Point(0)
        For i As Integer = 0 To Point.GetUpperBound(0)
            If MaxPX < Point(i) Then
                MaxPX = Point(i)
            End If
        Next
        Return MaxPX
    End Function

    Public Shared Function NoofFourierAreaDiv(ByVal _LoadAreaLength As Double, _
                    ByVal _Dx As Double) As Integer

        NoofFourierAreaDiv = 1
        NoofFourierAreaDiv = 1

        Dim ifftX As Integer
        ' Assigning to an Integer rounds the result; for example a length of 200 with spacing 1
        ' gives 639, which selects 1025.
        ifftX = 3.2 * _LoadAreaLength / _Dx - 1
        ' The three bands cover every integer, so the result is always 513, 1025 or 2049.
        If ifftX <= 512 Then
            NoofFourierAreaDiv = 513
        ElseIf ifftX <= 1024 And ifftX >= 513 Then
            NoofFourierAreaDiv = 1025
        ElseIf ifftX >= 1025 Then
            NoofFourierAreaDiv = 2049
        End If

    End Function

    Public Shared Sub ReadVSuspensionTxtFile(ByVal Lineno As Integer)

        Dim LoadPoint As String() = New String(3) {}
        ' Token 0 is skipped; count, done flag and type come from tokens 1 to 3.
        iFRM8NOOFLOAD = CInt(TextSubLine(Lineno)(1))
        iFRM8DONE = CInt(TextSubLine(Lineno)(2))
        iDLCTYPE = CInt(TextSubLine(Lineno)(3))
        ' Blocks the calling thread for two seconds before the fields are read.
        Threading.Thread.Sleep(2000)

        If iDLCTYPE = 0 Then
            sVSUSPENSION = TextSubLine(Lineno)(4)
            iVSUSPENSIONINDEX = CInt(TextSubLine(Lineno)(5))
            sROADROUGH = TextSubLine(Lineno)(6)
            iROADROUGHINDEX = CInt(TextSubLine(Lineno)(7))

            ' The database name, index and dDLC are present only when the suspension index is
            ' above 0.
            If iVSUSPENSIONINDEX > 0 Then
                sDATABASE = TextSubLine(Lineno)(8)
                iDATABASEINDEX = CInt(TextSubLine(Lineno)(9))
                dDLC = CDbl(TextSubLine(Lineno)(10))
            End If
        ElseIf iDLCTYPE = 1 Then
            sAXLETYPE = TextSubLine(Lineno)(4)
            iAXLETYPE = CInt(TextSubLine(Lineno)(5))
            sVSUSPENSION = TextSubLine(Lineno)(6)
            iROADROUGHINDEX = CInt(TextSubLine(Lineno)(7))
            dROADROUGH = CDbl(TextSubLine(Lineno)(8))
            dDLC = CDbl(TextSubLine(Lineno)(9))

        End If

    End Sub

    Public Shared Sub ReadVSuspensionTxtFileC()

        ' Run after ReadVSuspensionTxtFile to mark the second input node done and enable the speed
        ' dialog's OK button.
        frm01NEW.tvInput.Nodes(0).Nodes(1).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(0).Nodes(1).ImageIndex = 1
        frm01NEW.tvInput.SelectedNode = Nothing

        frm08VSpeed.btnOK.Enabled = True

    End Sub

End Class
