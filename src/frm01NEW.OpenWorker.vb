' Loads a saved project file on a BackgroundWorker thread by walking it as a series of
' comma-separated header lines, each followed by one or two data lines. The handler first has
' FunReadOwnTxtFile read the file named in s_openfilename into its TextLine buffer and lineno
' count. It then scans that buffer, using the header's first field and its numeric sub-codes to
' pick which FunReadOwnTxtFile reader to call on the data line that follows. Before each
' ReportProgress call it writes a stage description into s_lblopenstatus, so the progress value
' and that shared string leave the worker together. Both the empty-file path and the normal scan
' end with a report of 100.
Imports System.Threading

Partial Public Class frm01NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the worker thread, and the shown code touches no controls. Its outputs are the
    ''' progress values, s_lblopenstatus and whatever the FunReadOwnTxtFile readers fill. An
    ''' exception from any reader, or from a header with too few fields, ends the handler early.
    ''' BackgroundWorker then passes that exception to RunWorkerCompleted through e.Error, and the
    ''' final report of 100 is never sent.
    ''' </summary>
    Private Sub bgwOpen_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwOpen.DoWork

        ' The array must already hold at least one element or this assignment throws. The value
        ' written here is kept only when the file has no lines, because each pass of the loop
        ' replaces the whole array with a freshly split line.
        a(0) = "Globvar_frm01.iANALYSIS"

        ' The status text is written before each report, so the text paired with a progress value
        ' is whatever was assigned last; the same text is set again before the file read.
        s_lblopenstatus = "Opening the Files"
        ' Progress values in this handler are stage codes, not a steady percentage. Several are
        ' shared (13, 14, 28, 30, 34, 35 and 38 each appear more than once), and they rise or fall
        ' with the order of sections in the file.
        bgwOpen.ReportProgress(0)
        ' Each Sleep pauses only the worker thread, leaving the form responsive. This first pause
        ' is 10 ms, but the pauses in the loop are 1 to 5 seconds per section, so total load time
        ' grows with the number of sections read.
        Thread.Sleep(10)

        s_lblopenstatus = "Opening the Files"
        ' Fills FunReadOwnTxtFile.TextLine and lineno; the loop below reads only that buffer, by
        ' index.
        FunReadOwnTxtFile.Readfile(s_openfilename)
        bgwOpen.ReportProgress(1)
        Thread.Sleep(1000)


        ' A file that yields no lines skips the sub-file read and the whole scan, jumping straight
        ' to the final report of 100.
        If FunReadOwnTxtFile.lineno > 0 Then
            s_lblopenstatus = "Reading the Files"
            FunReadOwnTxtFile.ReadSubFile()
            bgwOpen.ReportProgress(2)
            Thread.Sleep(1000)
        Else
            GoTo h99
        End If


        ' The upper bound is evaluated once, when the loop starts. Each branch that reads data
        ' adds to j itself so that Next lands on the line after the consumed data. For example, a
        ' header at j=4 with one data line sets j to 5 and Next moves to 6; a two-line truck
        ' section at j=4 sets j to 6 and Next moves to 7.
        For j = 0 To FunReadOwnTxtFile.lineno - 1
            ' Fields are split on commas with no trimming, so a field carrying spaces matches none
            ' of the tags tested below. Branches index fixed field positions, up to a(7) for
            ' materials, so a header with fewer fields than its branch reads throws
            ' IndexOutOfRangeException.
            a = FunReadOwnTxtFile.TextLine(j).Split(New Char() {","c})

            ' Headers are matched on the first field alone. A line whose first field matches none
            ' of the tags falls to the empty Else and is passed over by Next alone.
            If a(0) = "Pro" Then                   ' Read Project Information
                s_lblopenstatus = "Reading Project Information"
                ' Readers receive the index of the data line, one past the header, so a header on
                ' the final line passes lineno, one past the buffer's last index.
                FunReadOwnTxtFile.ReadProSite(j + 1)
                bgwOpen.ReportProgress(3)
                Thread.Sleep(1000)
                j = j + 1
                ' Jumps to the label just before Next. Because the branches form one ElseIf chain,
                ' this has the same effect as reaching End If, which the branches from AnaType on
                ' rely on instead.
                GoTo h30

            ElseIf a(0) = "VS" Then                   ' Read Vehicle Suspension Information
                s_lblopenstatus = "Reading Vehicle Suspension Information"
                FunReadOwnTxtFile.ReadVSuspensionTxtFile(j + 1)
                bgwOpen.ReportProgress(23)
                Thread.Sleep(2000)
                j = j + 1
                GoTo h30

            ElseIf a(0) = "Site" Then                   ' Read Site Information
                s_lblopenstatus = "Reading Site Information"
                FunReadOwnTxtFile.ReadSiteInfo(j + 1)
                bgwOpen.ReportProgress(4)
                Thread.Sleep(2000)
                j = j + 1
                GoTo h30

            ElseIf a(0) = "AnaType" Then        ' Read Analysis Type Information
                s_lblopenstatus = "Reading Analysis Type Information"
                FunReadOwnTxtFile.ReadAnaType(j + 1)
                bgwOpen.ReportProgress(5)
                Thread.Sleep(1000)
                j = j + 1

            ElseIf a(0) = "LoadType" Then
                s_lblopenstatus = "Reading Load Type Information"


                FunReadOwnTxtFile.ReadLoadType(j + 1)


                bgwOpen.ReportProgress(6)
                Thread.Sleep(1000)
                j = j + 1
            ElseIf a(0) = "Load" Then
                ' The Load kind is in the second field, and the nested tests under kinds 2, 3 and
                ' 4 choose the reader from later fields. A sub-code no inner test accepts leaves j
                ' unchanged, so on the next pass the data line after the header is itself tested
                ' as a header.
                If a(1) = "1" Then

                    s_lblopenstatus = "Reading Loading Information"
                    FunReadOwnTxtFile.ReadPreLoad(j + 1)
                    bgwOpen.ReportProgress(7)
                    Thread.Sleep(1000)
                    j = j + 1
                ElseIf a(1) = "2" Then
                    ' The shape code is in the fourth field: 0, 1 and 2 select the circle, ellipse
                    ' and rectangle readers, reporting 8, 9 and 10.
                    If a(3) = "0" Then
                        s_lblopenstatus = "Reading Loading Information"
                        FunReadOwnTxtFile.ReadPreUserLoadCircle(j + 1)
                        bgwOpen.ReportProgress(8)
                        Thread.Sleep(1000)
                        j = j + 1
                    ElseIf a(3) = "1" Then
                        s_lblopenstatus = "Reading Loading Information"
                        FunReadOwnTxtFile.ReadPreUserLoadEllipse(j + 1)
                        bgwOpen.ReportProgress(9)
                        Thread.Sleep(1000)
                        j = j + 1
                    ElseIf a(3) = "2" Then
                        s_lblopenstatus = "Reading Loading Information"
                        FunReadOwnTxtFile.ReadPreUserLoadRect(j + 1)
                        bgwOpen.ReportProgress(10)
                        Thread.Sleep(1000)
                        j = j + 1
                    Else

                    End If
                ElseIf a(1) = "3" Then
                    If a(2) = "0" Then
                        s_lblopenstatus = "Reading Loading Information"
                        FunReadOwnTxtFile.ReadDataListLoad(j + 1)
                        bgwOpen.ReportProgress(11)
                        Thread.Sleep(1000)
                        j = j + 1
                    ElseIf a(2) = "1" Then
                        s_lblopenstatus = "Reading Loading Information"
                        FunReadOwnTxtFile.ReadDataInterLoad(j + 1)
                        bgwOpen.ReportProgress(12)
                        Thread.Sleep(1000)
                        j = j + 1
                    Else

                    End If


                ElseIf a(1) = "4" Then             ' Read Traffic Truck Loading
                    ' Truck loads branch first on the third field being 0 or 1. The a(3) test
                    ' further down is reached only when a(2) is neither, and that path reads two
                    ' data lines instead of one.
                    If a(2) = "0" Then
                        If a(3) = "0" Then
                            s_lblopenstatus = "Reading Loading Information"
                            FunReadOwnTxtFile.ReadTruckLoadNonBreaking(j + 1)

                            ' This branch pauses once more before reporting, so its stage takes
                            ' about two seconds against one for the breaking reader below,
                            ' although both report 13.
                            System.Threading.Thread.Sleep(1000)
                            bgwOpen.ReportProgress(13)
                            Thread.Sleep(1000)
                            j = j + 1

                        ElseIf a(3) = "1" Then
                            s_lblopenstatus = "Reading Loading Information"
                            FunReadOwnTxtFile.ReadTruckLoadBreaking(j + 1)
                            bgwOpen.ReportProgress(13)
                            Thread.Sleep(1000)
                            j = j + 1
                        Else

                        End If
                    ElseIf a(2) = "1" Then
                        ' The fifth field chooses between the three Uniform readers (0) and the
                        ' DataTire reader (1). The sixth field then picks Uniform C, E or R for 0,
                        ' 1 or 2, and all four paths report 14.
                        If a(4) = "0" Then
                            If a(5) = "0" Then
                                s_lblopenstatus = "Reading Loading Information"
                                FunReadOwnTxtFile.ReadTruckLoadUniformC(j + 1)
                                bgwOpen.ReportProgress(14)
                                Thread.Sleep(1000)
                                j = j + 1
                            ElseIf a(5) = "1" Then
                                s_lblopenstatus = "Reading Loading Information"
                                FunReadOwnTxtFile.ReadTruckLoadUniformE(j + 1)
                                bgwOpen.ReportProgress(14)
                                Thread.Sleep(1000)
                                j = j + 1
                            ElseIf a(5) = "2" Then
                                s_lblopenstatus = "Reading Loading Information"
                                FunReadOwnTxtFile.ReadTruckLoadUniformR(j + 1)
                                bgwOpen.ReportProgress(14)
                                Thread.Sleep(1000)
                                j = j + 1
                            Else

                            End If
                        ElseIf a(4) = "1" Then
                            s_lblopenstatus = "Reading Loading Information"
                            FunReadOwnTxtFile.ReadTruckLoadDataTire(j + 1)
                            bgwOpen.ReportProgress(14)
                            Thread.Sleep(1000)
                            j = j + 1
                        Else

                        End If
                    ElseIf a(3) = "1" Then
                        If a(4) = "0" Then
                            If a(5) = "0" Then
                                s_lblopenstatus = "Reading Loading Information"
                                FunReadOwnTxtFile.ReadTruckLoadBreaking(j + 1)
                                Threading.Thread.Sleep(1000)
                                FunReadOwnTxtFile.ReadTruckLoadUniformC(j + 2)
                                bgwOpen.ReportProgress(17)
                                Thread.Sleep(1000)
                                j = j + 2
                            ElseIf a(5) = "1" Then
                                s_lblopenstatus = "Reading Loading Information"
                                FunReadOwnTxtFile.ReadTruckLoadBreaking(j + 1)
                                Threading.Thread.Sleep(1000)
                                FunReadOwnTxtFile.ReadTruckLoadUniformE(j + 2)
                                bgwOpen.ReportProgress(18)
                                Thread.Sleep(1000)
                                j = j + 2
                            ElseIf a(5) = "2" Then
                                s_lblopenstatus = "Reading Loading Information"
                                FunReadOwnTxtFile.ReadTruckLoadBreaking(j + 1)
                                Threading.Thread.Sleep(1000)
                                FunReadOwnTxtFile.ReadTruckLoadUniformR(j + 2)
                                bgwOpen.ReportProgress(19)
                                Thread.Sleep(1000)
                                j = j + 2
                            Else

                            End If
                        ElseIf a(4) = "1" Then
                            s_lblopenstatus = "Reading Loading Information"
                            FunReadOwnTxtFile.ReadTruckLoadBreaking(j + 1)
                            Threading.Thread.Sleep(1000)
                            FunReadOwnTxtFile.ReadTruckLoadDataTire(j + 2)
                            bgwOpen.ReportProgress(20)
                            Thread.Sleep(1000)
                            j = j + 2
                        Else

                        End If
                    Else

                    End If


                ElseIf a(1) = "5" Then            ' Read off-road load
                    ' Kinds 5 and 6 take one data line and test no further sub-codes.
                    s_lblopenstatus = "Reading Loading Information"
                    FunReadOwnTxtFile.ReadOffLoadtxtFile(j + 1)
                    bgwOpen.ReportProgress(21)
                    Thread.Sleep(1000)
                    j = j + 1
                ElseIf a(1) = "6" Then            ' Read user defined load
                    s_lblopenstatus = "Reading Loading Information"
                    FunReadOwnTxtFile.ReadUserLoadtxtFile(j + 1)
                    bgwOpen.ReportProgress(22)
                    Thread.Sleep(1000)
                    j = j + 1

                Else

                End If


            ElseIf a(0) = "Layers" Then         ' Read Layers Type Information
                s_lblopenstatus = "Reading Layers Type Information"
                ' Layers report 24 only after a one-second pause, then pause a further 2.5 seconds
                ' before the scan moves on.
                FunReadOwnTxtFile.ReadLayerTxtFile(j + 1)

                Threading.Thread.Sleep(1000)
                bgwOpen.ReportProgress(24)
                Thread.Sleep(2500)
                j = j + 1

            ElseIf a(0) = "Mat" Then            ' Read Mat. type information
                ' CInt throws InvalidCastException for non-numeric text in the second field and
                ' rounds a decimal value to a whole number.
                s_lblopenstatus = "Reading Materials Type Information for Layer " & CInt(a(1))
                ' Set for every Mat header before the material class is examined, so it holds the
                ' layer of the most recent Mat header even when no reader ends up being called.
                i_MatnoOpen = CInt(a(1))
                ' The material class is in the third field: 1 asphalt, 2 PCC, 3 unbound. Readers
                ' receive a(3) + 1, so a fourth field of 0 becomes 1. For example, "Mat,2,1,0,0"
                ' calls ReadAspLMat(2, 1, j + 1) and sets the status to "...for Layer 2".
                If a(2) = "1" Then                      ' Asphalt Materials
                    If a(4) = "0" Then
                        FunReadOwnTxtFile.ReadAspLMat(CInt(a(1)), CInt(a(3)) + 1, j + 1)
                        bgwOpen.ReportProgress(25)
                        Thread.Sleep(5000)
                        j = j + 1

                    ElseIf a(4) = "1" Then
                        ' With a(4)="1", the sixth to eighth fields act as selectors in which -10
                        ' means unused. All three at -10 selects the Estar reader. The branches
                        ' below expect exactly one field to differ from -10 and pick a Poisson,
                        ' damping, binder or curve (-20 in the eighth field) reader by its value.
                        If a(5) = "-10" And a(6) = "-10" And a(7) = "-10" Then
                            ' i_AspMatnoOpen is set only on this Estar path; every other asphalt
                            ' path leaves its earlier value in place.
                            i_AspMatnoOpen = CInt(a(3)) + 1
                            FunReadOwnTxtFile.ReadAspVMatEstar(CInt(a(1)), CInt(a(3)) + 1, j + 1)
                            bgwOpen.ReportProgress(26)
                            Thread.Sleep(2000)
                            j = j + 1

                        ElseIf CInt(a(5)) >= 0 And a(6) = "-10" And a(7) = "-10" Then
                            ' VB's And does not short-circuit, so the test above evaluates
                            ' CInt(a(5)) for every header reaching it, and a non-numeric sixth
                            ' field throws there. Codes 0, 1 and 2 choose the constant, model and
                            ' frequency Poisson readers; 1 and 2 both report 28.
                            If a(5) = "0" Then
                                FunReadOwnTxtFile.ReadAspVMatConstPoiss(CInt(a(3)) + 1, j + 1)
                                bgwOpen.ReportProgress(27)
                                Thread.Sleep(2000)
                                j = j + 1
                            ElseIf a(5) = "1" Then
                                FunReadOwnTxtFile.ReadAspVMatModelPoiss(CInt(a(3)) + 1, j + 1)
                                bgwOpen.ReportProgress(28)
                                Thread.Sleep(2000)
                                j = j + 1

                            ElseIf a(5) = "2" Then
                                FunReadOwnTxtFile.ReadAspVMatfreqPoiss(CInt(a(3)) + 1, j + 1)
                                bgwOpen.ReportProgress(28)
                                Thread.Sleep(2000)
                                j = j + 1
                            Else

                            End If


                        ElseIf a(5) = "-10" And CInt(a(6)) >= 0 And a(7) = "-10" Then
                            ' The test above evaluates CInt(a(6)) even when a(5) is not -10. For
                            ' example, "Mat,2,1,0,1,-10,1,-10" fails the two earlier tests, passes
                            ' this one and calls ReadAspVMatPhaseDamp(1, j + 1), reporting 30.
                            If a(6) = "0" Then
                                FunReadOwnTxtFile.ReadAspVMatConstDamp(CInt(a(3)) + 1, j + 1)
                                bgwOpen.ReportProgress(29)
                                Thread.Sleep(2000)
                                j = j + 1

                            ElseIf a(6) = "1" Then
                                FunReadOwnTxtFile.ReadAspVMatPhaseDamp(CInt(a(3)) + 1, j + 1)
                                bgwOpen.ReportProgress(30)
                                Thread.Sleep(2000)
                                j = j + 1

                            Else

                            End If
                        ElseIf a(5) = "-10" And a(6) = "-10" And CInt(a(7)) > 0 Then
                            ' Binder codes 1 to 5 each map to one reader. A value above 5 passes
                            ' the a(7) > 0 test but reads nothing and leaves j alone, while -20
                            ' fails that test and reaches the curve branch below.
                            If a(7) = "1" Then
                                FunReadOwnTxtFile.ReadAspVmatBinderL11(CInt(a(3)) + 1, j + 1)
                                bgwOpen.ReportProgress(31)
                                Thread.Sleep(2000)
                                j = j + 1

                            ElseIf a(7) = "2" Then
                                FunReadOwnTxtFile.ReadAspVmatBinderL12(CInt(a(3)) + 1, j + 1)
                                bgwOpen.ReportProgress(32)
                                Thread.Sleep(2000)
                                j = j + 1

                            ElseIf a(7) = "3" Then
                                FunReadOwnTxtFile.ReadAspVmatBinderL21(CInt(a(3)) + 1, j + 1)
                                bgwOpen.ReportProgress(33)
                                Thread.Sleep(2000)
                                j = j + 1

                            ElseIf a(7) = "4" Then
                                FunReadOwnTxtFile.ReadAspVmatBinderL22(CInt(a(3)) + 1, j + 1)
                                bgwOpen.ReportProgress(34)
                                Thread.Sleep(2000)
                                j = j + 1
                            ElseIf a(7) = "5" Then
                                FunReadOwnTxtFile.ReadAspVmatBinderL23(CInt(a(3)) + 1, j + 1)
                                bgwOpen.ReportProgress(34)
                                Thread.Sleep(2000)
                                j = j + 1
                            Else

                            End If


                        ElseIf a(5) = "-10" And a(6) = "-10" And a(7) = "-20" Then
                            FunReadOwnTxtFile.ReadAspVmatEstarCurve(CInt(a(3)) + 1, j + 1)
                            bgwOpen.ReportProgress(35)
                            Thread.Sleep(2000)
                            j = j + 1
                        Else

                        End If
                    ElseIf a(4) = "2" Then
                        ' a(4)="2" mirrors the a(4)="1" selectors with the Wit readers; only the
                        ' all -10 case also passes the layer number.
                        If a(5) = "-10" And a(6) = "-10" And a(7) = "-10" Then
                            FunReadOwnTxtFile.ReadAspVMatWitProp(CInt(a(1)), CInt(a(3)) + 1, j + 1)
                            bgwOpen.ReportProgress(36)
                            Thread.Sleep(1000)
                            j = j + 1

                        ElseIf CInt(a(5)) >= 0 And a(6) = "-10" And a(7) = "-10" Then
                            If a(5) = "0" Then
                                FunReadOwnTxtFile.ReadAspVMatWitConstPoiss(CInt(a(3)) + 1, j + 1)
                                bgwOpen.ReportProgress(37)
                                Thread.Sleep(1000)
                                j = j + 1
                            ElseIf a(5) = "1" Then
                                FunReadOwnTxtFile.ReadAspVMatWitModelPoiss(CInt(a(3)) + 1, j + 1)
                                bgwOpen.ReportProgress(38)
                                Thread.Sleep(1000)
                                j = j + 1
                            ElseIf a(5) = "2" Then
                                FunReadOwnTxtFile.ReadAspVMatWitfreqPoiss(CInt(a(3)) + 1, j + 1)
                                bgwOpen.ReportProgress(38)
                                Thread.Sleep(1000)
                                j = j + 1
                            Else

                            End If

                        ElseIf a(5) = "-10" And a(6) = "0" And a(7) = "-10" Then
                            ' Only damping code 0 matches here. A seventh field of any other value
                            ' fails this and the remaining tests, so no reader runs and j is not
                            ' advanced.
                            FunReadOwnTxtFile.ReadAspVMatWitConstDamp(CInt(a(3)) + 1, j + 1)
                            bgwOpen.ReportProgress(39)
                            Thread.Sleep(1000)
                            j = j + 1

                        ElseIf a(5) = "-10" And a(6) = "-10" And CInt(a(7)) > 0 Then
                            If a(7) = "1" Then
                                FunReadOwnTxtFile.ReadAspVmatWitBinderL11(CInt(a(3)) + 1, j + 1)
                                bgwOpen.ReportProgress(40)
                                Thread.Sleep(1000)
                                j = j + 1

                            ElseIf a(7) = "2" Then
                                FunReadOwnTxtFile.ReadAspVmatWItBinderL12(CInt(a(3)) + 1, j + 1)
                                bgwOpen.ReportProgress(41)
                                Thread.Sleep(1000)
                                j = j + 1

                            ElseIf a(7) = "3" Then
                                FunReadOwnTxtFile.ReadAspVmatWitBinderL21(CInt(a(3)) + 1, j + 1)
                                bgwOpen.ReportProgress(42)
                                Thread.Sleep(1000)
                                j = j + 1

                            ElseIf a(7) = "4" Then
                                FunReadOwnTxtFile.ReadAspVmatWitBinderL22(CInt(a(3)) + 1, j + 1)
                                bgwOpen.ReportProgress(43)
                                Thread.Sleep(1000)
                                j = j + 1

                            ElseIf a(7) = "5" Then
                                FunReadOwnTxtFile.ReadAspVmatWitBinderL23(CInt(a(3)) + 1, j + 1)
                                bgwOpen.ReportProgress(44)
                                Thread.Sleep(1000)
                                j = j + 1
                            Else

                            End If


                        ElseIf a(5) = "-10" And a(6) = "-10" And a(7) = "-20" Then
                            ' Reports 35, like the a(4)="1" curve branch, so the two cannot be
                            ' told apart by progress value.
                            FunReadOwnTxtFile.ReadAspVmatWitEstarCurve(CInt(a(3)) + 1, j + 1)
                            bgwOpen.ReportProgress(35)
                            Thread.Sleep(2000)
                            j = j + 1

                        Else

                        End If

                    ElseIf a(4) = "3" Then
                        ' a(4)="3" reads without checking the selector fields and reports 30, the
                        ' same value as the phase-damping path.
                        FunReadOwnTxtFile.ReadAspUserMat(CInt(a(3)) + 1, j + 1)
                        bgwOpen.ReportProgress(30)
                        Thread.Sleep(1000)
                        j = j + 1

                    Else

                    End If

                ElseIf a(2) = "2" Then          ' PCC Materials
                    ' The PCC and unbound classes ignore the fifth and later fields and pass the
                    ' layer number together with a(3) + 1.
                    FunReadOwnTxtFile.ReadPCCMat(CInt(a(1)), CInt(a(3)) + 1, j + 1)
                    bgwOpen.ReportProgress(45)

                    Thread.Sleep(2000)
                    j = j + 1

                ElseIf a(2) = "3" Then          ' Unbound Materials
                    FunReadOwnTxtFile.ReadUMat(CInt(a(1)), CInt(a(3)) + 1, j + 1)
                    bgwOpen.ReportProgress(46)
                    Thread.Sleep(2000)
                    j = j + 1

                Else

                End If



            ElseIf a(0) = "Res" Then          ' Response type information selection
                ' Response headers are matched on two fields together, with case mattering under
                ' VB's default binary comparison. These branches do not set s_lblopenstatus, so it
                ' keeps the text of the last section that did.
                If a(1) = "statics" And a(2) = "Points" Then            ' statics in points
                    FunReadOwnTxtFile.ReadStaticIndi(j + 1)
                    bgwOpen.ReportProgress(47)
                    Thread.Sleep(2000)
                    j = j + 1

                ElseIf a(1) = "statics" And a(2) = "Array" Then             ' statics in array
                    FunReadOwnTxtFile.ReadStaticArray(j + 1)
                    bgwOpen.ReportProgress(48)
                    Thread.Sleep(2000)
                    j = j + 1

                ElseIf a(1) = "Dynamics" And a(2) = "Points" Then                   ' dynamics points
                    FunReadOwnTxtFile.ReadDynamicIndi(j + 1)
                    bgwOpen.ReportProgress(49)
                    Thread.Sleep(2000)
                    j = j + 1

                ElseIf a(1) = "Dynamics" And a(2) = "Array" Then            ' dynamics array 
                    FunReadOwnTxtFile.ReadDynamicArray(j + 1)
                    bgwOpen.ReportProgress(50)
                    Thread.Sleep(2000)
                    j = j + 1

                Else

                End If

            ElseIf a(0) = "Outputresselection" Then     ' read options for optimization output content 
                ' The last three tags report the fixed values 75, 80 and 85 wherever they appear
                ' in the file.
                FunReadOwnTxtFile.ReadOutputResSelection(j + 1)
                bgwOpen.ReportProgress(75)
                Thread.Sleep(1000)
                j = j + 1


            ElseIf a(0) = "AnalysisOption" Then         ' read options for aspects associated with iterative analysis option selection such as adding or not couple vibration effects
                FunReadOwnTxtFile.ReadAnalysisOption(j + 1)
                bgwOpen.ReportProgress(80)
                Thread.Sleep(1000)
                j = j + 1


            ElseIf a(0) = "InputSheetEslection" Then
                FunReadOwnTxtFile.ReadXlInputSelection(j + 1)
                bgwOpen.ReportProgress(85)
                Thread.Sleep(1000)
                j = j + 1

            Else

            End If

' Target of the GoTo jumps in the first three branches; control continues into Next, which adds
' one more to j.
h30:
        Next

' Reached both when the scan finishes and directly from the empty-file check.
h99:
        ' The final report on both paths; it is not sent if an exception ended the handler
        ' earlier.
        bgwOpen.ReportProgress(100)
    End Sub


End Class
