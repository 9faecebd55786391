' Loads a project text file into memory and routes its records to reader routines that fill shared
' program state. Readfile stores every line of the main file in TextLine and counts them in
' lineno. ReadSubFile then walks those lines in pairs from index 1 on: odd-indexed lines are kept
' as headers, and each following line names a file in sPRORUNINPUTSUBFOLDER whose lines are stored
' in TextSubLine at that line's index. ReadGlobVar splits each header by commas and passes the
' next index to a matching reader, which takes its values by position from TextSubLine, as
' ReadProSite does. The three must run in that order, since each uses arrays filled by the one
' before; OpenControls separately resets the project info grid and disables parts of frm01NEW.
Partial Public Class FunReadOwnTxtFile
    ''' <summary>
    ''' Number of lines Readfile stored; ReadSubFile and ReadGlobVar use it as their loop bound. It
    ''' is reset on each Readfile call.
    ''' </summary>
    Friend Shared lineno As Integer = 0
    ''' <summary>
    ''' One entry per line of the main file from index 0. It is only grown, so entries past lineno
    ''' from a longer earlier file stay in place but lie outside every loop.
    ''' </summary>
    Friend Shared TextLine(0) As String
    ''' <summary>
    ''' Jagged array indexed like TextLine: a header index holds a one-element array with the header
    ''' text, and the index after it holds all lines of the named file.
    ''' </summary>
    Friend Shared TextSubLine(0)() As String
    Public Shared Sub OpenControls()
        Dim i As Integer

        ' Existing rows are cleared only when there are any, so the grid always ends with exactly
        ' the 15 rows added below.
        Dim no As Integer = frm01NEW.dgProInfo.Rows.Count
        Dim icnt As Integer = 0

        If no > 0 Then
            frm01NEW.dgProInfo.Rows.Clear()
        End If

        ' Adds 15 rows, so indices 0 to 14 exist for the height loop and the labels.
        frm01NEW.dgProInfo.Rows.Add(15)

        For i = 0 To 14
            frm01NEW.dgProInfo.Rows(i).Height = 30
        Next
        'This is own text file		
        frm01NEW.dgProInfo.Visible = True
        ' Only the first five rows get a label in column 0; the other ten stay blank here.
        frm01NEW.dgProInfo.Item(0, 0).Value = "Project"
        frm01NEW.dgProInfo.Item(0, 1).Value = "Units"
        frm01NEW.dgProInfo.Item(0, 2).Value = "Analysis Type"
        frm01NEW.dgProInfo.Item(0, 3).Value = "Load Case"
        frm01NEW.dgProInfo.Item(0, 4).Value = "No of Layers"


        ' Disables the form and its tree views and clears the project tree selection before
        ' frm01ControlsVisble is called.
        frm01NEW.Enabled = False
        frm01NEW.tvProject.Enabled = False
        frm01NEW.tvInput.Enabled = False
        frm01NEW.tvProInfo.Enabled = False
        frm01NEW.tvResults.Enabled = False
        frm01NEW.tvProject.SelectedNode = Nothing

        frm01NEW.frm01ControlsVisble()

    End Sub
    Public Shared Sub Readfile(ByVal Opentxtfile As String)
        ' Counting restarts at 0 so the new file's lines overwrite TextLine from the start.
        lineno = 0

        str3WDPFILEREADER = New System.IO.StreamReader(Opentxtfile)
        'add items from a list
        While str3WDPFILEREADER.Peek <> -1
            ' Grows the array by one slot per line, keeping the lines already read.
            ReDim Preserve TextLine(lineno)
            TextLine(lineno) = str3WDPFILEREADER.ReadLine

            lineno = lineno + 1
        End While
        str3WDPFILEREADER.Close()
    End Sub
    Public Shared Sub ReadSubFile()
        Dim iroll As Integer
        Dim ijunk As Integer = 0
        Dim isubline As Integer
        Dim ROLL As Integer
        Dim itxtfile As Integer
        Dim iread As Integer
        ROLL = 1
        isubline = -1
        ' ReDim without Preserve drops all earlier sub-arrays. With lineno = 0 the bound is -1,
        ' giving an empty array, and the loop does not run.
        ReDim TextSubLine(lineno - 1)
        For iroll = 1 To lineno - 1
            If ROLL = 1 Then
                ' ijunk is 0 at every header, so a header entry is a one-element array.
                ReDim Preserve TextSubLine(iroll)(ijunk)
                TextSubLine(iroll)(ijunk) = TextLine(iroll)
                ROLL = 0
            ElseIf ROLL = 0 Then
                ' The path is the folder plus a backslash plus the line text. A missing file shows
                ' the error and stops the loop, so every later index stays Nothing.
                If System.IO.File.Exists(sPRORUNINPUTSUBFOLDER & "\" & TextLine(iroll)) Then
                    isubline = isubline + 1
                    str3DEFILEREADER = New System.IO.StreamReader(sPRORUNINPUTSUBFOLDER & "\" & TextLine(iroll))
                    While str3DEFILEREADER.Peek <> -1

                        ' Appends each line of the file. A file with no lines leaves
                        ' TextSubLine(iroll) as Nothing.
                        ReDim Preserve TextSubLine(iroll)(ijunk)
                        TextSubLine(iroll)(ijunk) = str3DEFILEREADER.ReadLine
                        ijunk = ijunk + 1

                    End While
                    str3DEFILEREADER.Close()
                    ' After a file the next line is a header again, and ijunk restarts at 0 for
                    ' it.
                    ROLL = 1
                    ijunk = 0
                    iread = 1
                Else
                    MsgBox("Some Files are Missing", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error")

                    Exit For
                End If
            End If
        Next
        ' iread is 1 once any file was read. Closing an already closed StreamReader has no further
        ' effect.
        If iread = 1 Then str3DEFILEREADER.Close()
    End Sub

    ''' <summary>
    ''' Each recognised tag in field 0 calls a reader with the next index, then adds one to inoofrow
    ''' so that the For step also skips the data line. Example: "Pro" at index 1 calls
    ''' ReadProSite(2), inoofrow becomes 2, and the next record read is index 3.
    ''' </summary>
    Sub ReadGlobVar()
        ' Split returns a new array that replaces this one, so reading asplitval(n) needs a record
        ' with at least n + 1 fields or it throws IndexOutOfRangeException.
        Dim asplitval(7) As String
        Dim inoofrow As Integer = 0
        For inoofrow = 0 To lineno - 1
            asplitval = TextLine(inoofrow).Split(",")
            If asplitval(0) = "Pro" Then
                ReadProSite(inoofrow + 1)
                inoofrow = inoofrow + 1
            ElseIf asplitval(0) = "Site" Then
                ReadSiteInfo(inoofrow + 1)
                inoofrow = inoofrow + 1
            ElseIf asplitval(0) = "AnaType" Then
                ReadAnaType(inoofrow + 1)
                inoofrow = inoofrow + 1
            ElseIf asplitval(0) = "LoadType" Then
                ReadLoadType(inoofrow + 1)
                inoofrow = inoofrow + 1
            ElseIf asplitval(0) = "Load" Then
                ' Field 1 picks the load kind from "1" to "6". A code no branch matches does not
                ' skip the data line, so that line is split as a record on the next pass.
                If asplitval(1) = "1" Then
                    ReadPreLoad(inoofrow + 1)
                    inoofrow = inoofrow + 1
                ElseIf asplitval(1) = "2" Then

                    ' Field 3 is the shape code: "0" circle, "1" ellipse, "2" rectangle.
                    If asplitval(3) = "0" Then 'Circle
                        ReadPreUserLoadCircle(inoofrow + 1)
                        inoofrow = inoofrow + 1
                    ElseIf asplitval(3) = "1" Then 'Ellipse
                        ReadPreUserLoadEllipse(inoofrow + 1)
                        inoofrow = inoofrow + 1
                    ElseIf asplitval(3) = "2" Then
                        ReadPreUserLoadRect(inoofrow + 1)
                        inoofrow = inoofrow + 1
                    Else

                    End If

                ElseIf asplitval(1) = "3" Then
                    If asplitval(2) = "0" Then
                        ReadDataListLoad(inoofrow + 1)
                        inoofrow = inoofrow + 1
                    ElseIf asplitval(2) = "1" Then
                        ReadDataInterLoad(inoofrow + 1)
                        inoofrow = inoofrow + 1
                    Else

                    End If

                ElseIf asplitval(1) = "4" Then 'Truck Loads
                    ' Non-breaking loads pick the reader by field 3, and breaking loads by field
                    ' 4, then by the shape in field 5 for concentrated loads.
                    If asplitval(2) = "0" Then 'Non - Breaking
                        If asplitval(3) = "0" Then 'single wheel 
                            ReadTruckLoadNonBreaking(inoofrow + 1)
                            inoofrow = inoofrow + 1
                        ElseIf asplitval(3) = "1" Then 'Dual wheels at each end
                            ReadTruckLoadBreaking(inoofrow + 1)
                            inoofrow = inoofrow + 1
                        Else

                        End If

                    ElseIf asplitval(2) = "1" Then 'Breaking Loads
                        If asplitval(4) = "0" Then 'Concentrated Load
                            If asplitval(5) = "0" Then 'Circle
                                ReadTruckLoadUniformC(inoofrow + 1)
                                inoofrow = inoofrow + 1
                            ElseIf asplitval(5) = "1" Then 'Ellipse
                                ReadTruckLoadUniformE(inoofrow + 1)
                                inoofrow = inoofrow + 1
                            ElseIf asplitval(5) = "2" Then 'Rectangle
                                ReadTruckLoadUniformR(inoofrow + 1)
                                inoofrow = inoofrow + 1
                            Else

                            End If


                        ElseIf asplitval(4) = "1" Then 'Data Tire
                            ReadTruckLoadDataTire(inoofrow + 1)
                            inoofrow = inoofrow + 1
                        Else

                        End If
                    Else

                    End If

                ElseIf asplitval(1) = "5" Then
                    ReadOffLoadtxtFile(inoofrow + 1)
                    inoofrow = inoofrow + 1
                ElseIf asplitval(1) = "6" Then
                    ReadUserLoadtxtFile(inoofrow + 1)
                    inoofrow = inoofrow + 1
                Else

                End If

            ElseIf asplitval(0) = "VS" Then
                ' A "VS" record only skips its data line; nothing is read from it.
                inoofrow = inoofrow + 1
            ElseIf asplitval(0) = "Layers" Then
                ReadLayerTxtFile(inoofrow + 1)
                inoofrow = inoofrow + 1
            ElseIf asplitval(0) = "Mat" Then
                ' Field 2 picks the material class and field 4 the asphalt sub-type. Field 3 plus
                ' one is passed as the second argument. Example: "Mat,2,1,0,0" calls
                ' ReadAspLMat(2, 1, inoofrow + 1).
                If asplitval(2) = "1" Then
                    If asplitval(4) = "0" Then 'Ep || u
                        ReadAspLMat(CInt(asplitval(1)), CInt(asplitval(3)) + 1, inoofrow + 1)
                        inoofrow = inoofrow + 1
                    ElseIf asplitval(4) = "1" Then
                        ' In fields 5 to 7, "-10" marks a field as unused, and the one field that
                        ' is set picks the reader family. All three "-10" selects the plain E*
                        ' reader.
                        If asplitval(5) = "-10" And asplitval(6) = "-10" And asplitval(7) = "-10" Then 'simple E*
                            ReadAspVMatEstar(CInt(asplitval(1)), CInt(asplitval(3)) + 1, inoofrow + 1)
                            inoofrow = inoofrow + 1
                        ElseIf (CInt(asplitval(5)) >= 0 And asplitval(6) = "-10" And asplitval(7) = "-10") Then 'poisson's ratio

                            If asplitval(5) = "0" Then 'const
                                ReadAspVMatConstPoiss(CInt(asplitval(3)) + 1, inoofrow + 1)
                                inoofrow = inoofrow + 1
                            ElseIf asplitval(5) = "1" Then 'Model
                                ReadAspVMatModelPoiss(CInt(asplitval(3)) + 1, inoofrow + 1)
                                inoofrow = inoofrow + 1

                            Else

                            End If
                        ElseIf (asplitval(5) = "-10" And CInt(asplitval(6)) >= 0 And asplitval(7) = "-10") Then 'Damping factors
                            If asplitval(6) = "0" Then 'const
                                ReadAspVMatConstDamp(CInt(asplitval(3)) + 1, inoofrow + 1)
                                inoofrow = inoofrow + 1
                            ElseIf asplitval(6) = "1" Then 'Phase
                                ReadAspVMatPhaseDamp(CInt(asplitval(3)) + 1, inoofrow + 1)
                                inoofrow = inoofrow + 1

                            Else

                            End If
                        ElseIf (asplitval(5) = "-10" And asplitval(6) = "-10" And CInt(asplitval(7)) > 0) Then 'model binder
                            If asplitval(7) = "1" Then
                                ReadAspVmatBinderL11(CInt(asplitval(3)) + 1, inoofrow + 1)
                                inoofrow = inoofrow + 1
                            ElseIf asplitval(7) = "2" Then
                                ReadAspVmatBinderL12(CInt(asplitval(3)) + 1, inoofrow + 1)
                                inoofrow = inoofrow + 1
                            ElseIf asplitval(7) = "3" Then
                                ReadAspVmatBinderL21(CInt(asplitval(3)) + 1, inoofrow + 1)
                                inoofrow = inoofrow + 1
                            ElseIf asplitval(7) = "4" Then
                                ReadAspVmatBinderL22(CInt(asplitval(3)) + 1, inoofrow + 1)
                                inoofrow = inoofrow + 1
                            ElseIf asplitval(7) = "5" Then
                                ReadAspVmatBinderL23(CInt(asplitval(3)) + 1, inoofrow + 1)
                                inoofrow = inoofrow + 1
                            Else

                            End If

                        ElseIf (asplitval(5) = "-10" And asplitval(6) = "-10" And asplitval(7) = "-20") Then 'E* Curve
                            ReadAspVmatEstarCurve(CInt(asplitval(3)) + 1, inoofrow + 1)
                            inoofrow = inoofrow + 1
                        Else


                        End If


                    ElseIf asplitval(4) = "2" Then 'Visco Elastic
                        ' In this branch damping is accepted only with field 6 equal to "0", and
                        ' the phase damping reader is never chosen.
                        If (asplitval(5) = "-10" And asplitval(6) = "-10" And asplitval(7) = "-10") Then 'simple E*
                            ReadAspVMatWitProp(CInt(asplitval(1)), CInt(asplitval(3)) + 1, inoofrow + 1)
                            inoofrow = inoofrow + 1
                        ElseIf (CInt(asplitval(5)) >= 0 And asplitval(6) = "-10" And asplitval(7) = "-10") Then 'poisson's ratio

                            If asplitval(5) = "0" Then 'const
                                ReadAspVMatConstPoiss(CInt(asplitval(3)) + 1, inoofrow + 1)
                                inoofrow = inoofrow + 1
                            ElseIf asplitval(5) = "1" Then 'Model
                                ReadAspVMatModelPoiss(CInt(asplitval(3)) + 1, inoofrow + 1)
                                inoofrow = inoofrow + 1

                            Else

                            End If
                        ElseIf (asplitval(5) = "-10" And asplitval(6) = "0" And asplitval(7) = "-10") Then 'Damping factors
                            ReadAspVMatConstDamp(CInt(asplitval(3)) + 1, inoofrow + 1)
                            inoofrow = inoofrow + 1
                        ElseIf (asplitval(5) = "-10" And asplitval(6) = "-10" And CInt(asplitval(7)) > 0) Then 'model binder
                            If asplitval(7) = "1" Then
                                ReadAspVmatBinderL11(CInt(asplitval(3)) + 1, inoofrow + 1)
                                inoofrow = inoofrow + 1
                            ElseIf asplitval(7) = "2" Then
                                ReadAspVmatBinderL12(CInt(asplitval(3)) + 1, inoofrow + 1)
                                inoofrow = inoofrow + 1
                            ElseIf asplitval(7) = "3" Then
                                ReadAspVmatBinderL21(CInt(asplitval(3)) + 1, inoofrow + 1)
                                inoofrow = inoofrow + 1
                            ElseIf asplitval(7) = "4" Then
                                ReadAspVmatBinderL22(CInt(asplitval(3)) + 1, inoofrow + 1)
                                inoofrow = inoofrow + 1
                            ElseIf asplitval(7) = "5" Then
                                ReadAspVmatBinderL23(CInt(asplitval(3)) + 1, inoofrow + 1)
                                inoofrow = inoofrow + 1
                            Else

                            End If

                        Else


                        End If
                    Else

                    End If
                ElseIf asplitval(2) = "2" Then 'Hyperbolic
                    ' Hyperbolic and user-defined materials pass field 1 and field 3 plus one in
                    ' the same way as ReadAspLMat.
                    ReadPCCMat(CInt(asplitval(1)), CInt(asplitval(3)) + 1, inoofrow + 1)
                    inoofrow = inoofrow + 1
                ElseIf asplitval(2) = "3" Then 'user defined 
                    ReadUMat(CInt(asplitval(1)), CInt(asplitval(3)) + 1, inoofrow + 1)
                    inoofrow = inoofrow + 1
                Else

                End If
            ElseIf asplitval(0) = "Res" Then
                ' The comparisons are case-sensitive, and the file must spell "statics" in lower
                ' case and "Dynamics" with a capital D.
                If (asplitval(1) = "statics" And asplitval(2) = "Points") Then
                    ReadStaticIndi(inoofrow + 1)
                    inoofrow = inoofrow + 1
                ElseIf (asplitval(1) = "statics" And asplitval(2) = "Array") Then
                    ReadStaticArray(inoofrow + 1)
                    inoofrow = inoofrow + 1
                ElseIf (asplitval(1) = "Dynamics" And asplitval(2) = "Points") Then
                    ReadDynamicIndi(inoofrow + 1)
                    inoofrow = inoofrow + 1
                ElseIf (asplitval(1) = "Dynamics" And asplitval(2) = "Array") Then
                    ReadDynamicArray(inoofrow + 1)
                    inoofrow = inoofrow + 1
                Else

                End If
            Else

            End If
        Next

    End Sub
    ''' <summary>
    ''' TryParse only validates the text. On success the original string is converted again by
    ''' implicit conversion into _ivalue; on failure _ivalue is left untouched and False is
    ''' returned.
    ''' </summary>
    Protected Shared Function ReadInteger(ByVal _stext As String, ByRef _ivalue As Integer) As Boolean
        Dim iparsed As Integer
        If (Integer.TryParse(_stext, iparsed)) Then
            _ivalue = _stext
            ReadInteger = True
        Else
            ReadInteger = False
        End If
    End Function
    ''' <summary>
    ''' Works the same way as ReadInteger, converting the string into _ivalue only after
    ''' Double.TryParse accepts it.
    ''' </summary>
    Protected Shared Function ReadDouble(ByVal _stext As String, ByRef _ivalue As Double) As Boolean
        Dim dparsed As Double
        If Double.TryParse(_stext, dparsed) Then
            _ivalue = _stext

            ReadDouble = True
        Else

            ReadDouble = False
        End If


    End Function

    ''' <summary>
    ''' Null or empty text leaves _svalue unchanged and returns False. Whitespace-only text counts
    ''' as present.
    ''' </summary>
    Protected Shared Function ReadString(ByVal _stext As String, ByRef _svalue As String) As Boolean
        If Not String.IsNullOrEmpty(_stext) Then
            _svalue = _stext
            ReadString = True
        Else

            ReadString = False
        End If

    End Function

    ''' <summary>
    ''' Reads values by position from the sub-file lines stored at Lineno, each converted implicitly
    ''' from its string. A file with fewer than 13 lines throws IndexOutOfRangeException. No return
    ''' value is set, so the function returns False.
    ''' </summary>
    Public Shared Function ReadProSite(ByVal Lineno As Integer) As Boolean
        iFRM01_1DONE = TextSubLine(Lineno)(1)
        sPRONAME = TextSubLine(Lineno)(2)
        iFRM02NOOFLOAD = TextSubLine(Lineno)(5)

        iFRM02DONE = TextSubLine(Lineno)(7)
        i3DMOVEOPT = TextSubLine(Lineno)(8)

        iPROJECTDONE = TextSubLine(Lineno)(9)

        sSYSUNITS = TextSubLine(Lineno)(11)
        iUNITS = TextSubLine(Lineno)(12)
        ' A code of 1 sets SI labels and 0 sets US customary labels; both overwrite sSYSUNITS with
        ' fixed text. Any other code leaves the earlier unit settings and keeps sSYSUNITS as read
        ' from the file.
        If iUNITS = 1 Then
            sSTRESSUNIT = "kPa"
            sFORCEUNIT = "kN"
            sLENGTHUNIT = "m"
            sLENGTHUNITMM = "mm"
            sSPEEDUNIT = "km/h"
            sTEMPUNIT = "°C"
            sSYSUNITS = "SI Units"
            iTFUNIT = 1
            iTLUNIT = 1
            iTVLUNIT = 6 'TV load units are kN
            iTVTUNIT = 1
        ElseIf iUNITS = 0 Then
            iTFUNIT = 5
            iTLUNIT = 5
            iTVLUNIT = 7
            iTVTUNIT = 1
            sSYSUNITS = "US Customary Units"
            sSTRESSUNIT = "psi"
            sFORCEUNIT = "lb"
            sLENGTHUNIT = "in"
            sLENGTHUNITMM = "in"
            sSPEEDUNIT = "mph"
            sTEMPUNIT = "°F"
        End If

        ' The load count read from the file is always overwritten with 1 here.
        iFRM02NOOFLOAD = 1
    End Function
End Class
