' Builds the project's input-summary Excel workbook on a background worker and drives a progress
' bar from it. DoWork closes any open copy of the target file, deletes it and starts a fresh
' workbook through one FunWriteXlNPOIInput instance. It then writes sections in a fixed order:
' project and site info, one load-case section picked by iLCASENO, layer info, per-layer material
' sheets, and static or dynamic response settings picked by iANATYPE, and finally saves. Each
' section is written only when its matching iFRM..DONE flag equals 1. Progress passes through the
' shared field i_ExcelInputprogress, which ProgressChanged copies to pgbSaveInputxl, and an
' iCANCELBG value of 1000, checked between steps, stops the work early.
Option Strict Off
Imports Microsoft.VisualBasic
Imports BackgroundWorkerEx.TeamAgile.Threading

Partial Public Class frm01NEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every early stop jumps to Endofsub, so the remaining sections and writefile are skipped and
    ''' no new workbook is saved for that run.
    ''' </summary>
    Private Sub bgwExcelInput_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwExcelInput.DoWork
        i_a(2) = 0
        ' Starting from 0 and reporting it resets the bar from any earlier run; ReportProgress
        ' throws unless the worker has WorkerReportsProgress enabled.
        i_ExcelInputprogress = 0
        Me.bgwExcelInput.ReportProgress(i_ExcelInputprogress)

        ' The same check repeats around nearly every write: iCANCELBG = 1000 is the stop signal,
        ' and iCANCELWRITEXLINPUT = 1 records that this export was stopped before jumping to
        ' Endofsub.
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            GoTo Endofsub
        End If

        Dim xlFileStr As String
        ' For a project named P1 the target is <run input folder>\P1_InputSummary.xls, and sTempSS
        ' is P1_InputSummary, the same name without folder or extension, which CloseXLFile
        ' receives along with the path.
        xlFileStr = sPRORUNINPUTFOLDER & "\" & sPRONAME & "_InputSummary.xls"
        Dim sTempSS As String
        sTempSS = sPRONAME & "_InputSummary"
        Dim xlfilewrite As FunWriteXlNPOIInput
        xlfilewrite = New FunWriteXlNPOIInput

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            GoTo Endofsub
        End If

        'To close 07_2's temp xl file for reading loadcase info.
        Dim sCloseXLStatus As String
        ' Closing first lets the Delete below succeed if the file is held open; the returned
        ' status is not checked, so if the file stays locked File.Delete throws and the
        ' BackgroundWorker hands that exception to RunWorkerCompleted as its Error.
        sCloseXLStatus = FunrunProcess.CloseXLFile(xlFileStr, sTempSS)
        'To open new one
        If System.IO.File.Exists(xlFileStr) = True Then System.IO.File.Delete(xlFileStr)
        i_ExcelInputprogress = 5
        Me.bgwExcelInput.ReportProgress(i_ExcelInputprogress)
        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            GoTo Endofsub
        End If
        ' Initialized once here; every section writer below and the final writefile act on this
        ' same xlfilewrite instance, so this call must come before any of them.
        xlfilewrite.InitializeWorkbook(xlFileStr)

        If iFRM03DONE = 1 Then
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                GoTo Endofsub
            End If
            xlfilewrite.WriteXLNP_ProSiteInfo()
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                GoTo Endofsub
            End If
        End If

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            GoTo Endofsub
        End If

        i_ExcelInputprogress = 10
        Me.bgwExcelInput.ReportProgress(i_ExcelInputprogress)

        ' Only one load-case section is considered, picked by iLCASENO and written only if that
        ' form's done flag is 1; value 6, or any value outside 1 to 6, writes no load-case
        ' section.
        If iLCASENO = 1 Then
            If iFRM05DONE = 1 Then
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo Endofsub
                End If
                xlfilewrite.WriteXLNP_PreLoadcaseInfo()
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo Endofsub
                End If
            End If
        ElseIf iLCASENO = 2 Then
            If iFRM07DONE = 1 Then
                'write to the file
                xlfilewrite.WriteXLNP_PreUserLoadcaseInfo()
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo Endofsub
                End If
            End If
        ElseIf iLCASENO = 3 Then
            If iFRM07_2DONE = 1 Then
                'write to the file
                xlfilewrite.WriteXLNP_DataLoadcaseInfo()
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo Endofsub
                End If
            End If
        ElseIf iLCASENO = 4 Then
            If iFRM07_4DONE = 1 Then
                'write to the file
                xlfilewrite.WriteXLNP_TruckLoadcaseInfo()
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo Endofsub
                End If
            End If
        ElseIf iLCASENO = 5 Then
            If iFRM07_06DONE = 1 Then
                'write to the file
                xlfilewrite.WriteXLNP_NonHighLoadcaseInfo()
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo Endofsub
                End If
            End If
        ElseIf iLCASENO = 6 Then
            If iFRM06DONE = 1 Then

            End If
        End If
        i_ExcelInputprogress = 20
        Me.bgwExcelInput.ReportProgress(i_ExcelInputprogress)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            GoTo Endofsub
        End If

        If iFRM09DONE = 1 Then
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                GoTo Endofsub
            End If
            xlfilewrite.WriteXLNP_LayerTxtInfo()
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                GoTo Endofsub
            End If
        End If
        i_ExcelInputprogress = 30
        Me.bgwExcelInput.ReportProgress(i_ExcelInputprogress)

        If iCANCELBG = 1000 Then
            iCANCELWRITEXLINPUT = 1
            GoTo Endofsub
        End If
        Dim iLINEAR, iVE, iDT, iWM As Integer
        ' For each 0-based layer s, works out the layer's position within its own category so the
        ' matching material writer gets the right entry.
        For s As Integer = 0 To iNLAYERS - 1
            iLINEAR = -1
            iVE = -1
            iDT = -1
            ' Counts layers 0..s by category, each counter starting at -1 so that afterwards the
            ' counter for layer s's category is its 0-based position among layers of that kind.
            ' Example: types Asphalt, Asphalt, Base, Subgrade with s = 3 give iLINEAR = 1, iVE =
            ' -1, iDT = 1.
            For k As Integer = 0 To s
                If sLAYERTYPE(k) = "Asphalt" Then
                    iLINEAR = iLINEAR + 1
                ElseIf sLAYERTYPE(k) = "PCC" Then
                    iVE = iVE + 1
                ElseIf sLAYERTYPE(k) = "Base" Or sLAYERTYPE(k) = "Subbase" Or sLAYERTYPE(k) = "Subgrade" Then
                    iDT = iDT + 1
                End If
            Next k

            ' Sets the other categories' counters back to -1 so only layer s's own category stays
            ' non-negative; in the example, Subgrade clears iLINEAR, and iDT = 1 leads to
            ' WriteXLNP_UnBoundMatInfo(4, 2). A PCC layer leaves only iVE set, which neither
            ' branch below handles, so nothing is written for it.
            If sLAYERTYPE(s) = "Asphalt" Then
                iVE = -1
                iDT = -1
            ElseIf sLAYERTYPE(s) = "PCC" Then
                iLINEAR = -1
                iDT = -1
            ElseIf sLAYERTYPE(s) = "Base" Or sLAYERTYPE(s) = "Subbase" Or sLAYERTYPE(s) = "Subgrade" Then
                iLINEAR = -1
                iVE = -1
            End If

            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                GoTo Endofsub
            End If

            'layer material type
            'linear
            If iLINEAR >= 0 Then
                ' Asphalt layer, gated by its done flag at its asphalt position; iASPMATTYPE picks
                ' the writer, 0 for LinearMatInfo, 1 for VMatEstarInfo and 2 for VMatWitPropInfo,
                ' and types 1 and 2 are each followed by one binder sheet chosen by a binder data
                ' type from 1 to 5.
                If iFRM10DONE(iLINEAR) = 1 Then
                    If iASPMATTYPE(iLINEAR) = 0 Then
                        If iCANCELBG = 1000 Then
                            iCANCELWRITEXLINPUT = 1
                            GoTo Endofsub
                        End If
                        'BaseLinear
                        xlfilewrite.WriteXLNP_LinearMatInfo(s + 1, iLINEAR + 1)
                        If iCANCELBG = 1000 Then
                            iCANCELWRITEXLINPUT = 1
                            GoTo Endofsub
                        End If
                    ElseIf iASPMATTYPE(iLINEAR) = 1 Then
                        ''ve
                        If iCANCELBG = 1000 Then
                            iCANCELWRITEXLINPUT = 1
                            GoTo Endofsub
                        End If
                        ' Writers receive 1-based numbers: s + 1 is the layer's position in the
                        ' whole structure and iLINEAR + 1 its position among asphalt layers.
                        xlfilewrite.WriteXLNP_VMatEstarInfo(s + 1, iLINEAR + 1)
                        If iCANCELBG = 1000 Then
                            iCANCELWRITEXLINPUT = 1
                            GoTo Endofsub
                        End If
                        ' A binder data type outside 1 to 5 writes no binder sheet; the five cases
                        ' differ only in which writer is called.
                        If iASPDTBINDERDATATYPE(iLINEAR) = 1 Then
                            If iCANCELBG = 1000 Then
                                iCANCELWRITEXLINPUT = 1
                                GoTo Endofsub
                            End If
                            'BaseVEDTSBT
                            xlfilewrite.WriteXLNP_VMatDTSBTInfo(s + 1, iLINEAR + 1)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITEXLINPUT = 1
                                GoTo Endofsub
                            End If
                        ElseIf iASPDTBINDERDATATYPE(iLINEAR) = 2 Then
                            If iCANCELBG = 1000 Then
                                iCANCELWRITEXLINPUT = 1
                                GoTo Endofsub
                            End If
                            'BaseVEDTCBT
                            xlfilewrite.WriteXLNP_VMatDTCBTInfo(s + 1, iLINEAR + 1)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITEXLINPUT = 1
                                GoTo Endofsub
                            End If
                        ElseIf iASPDTBINDERDATATYPE(iLINEAR) = 3 Then
                            If iCANCELBG = 1000 Then
                                iCANCELWRITEXLINPUT = 1
                                GoTo Endofsub
                            End If
                            'BaseVEDTSBG
                            xlfilewrite.WriteXLNP_VMatDTSBGInfo(s + 1, iLINEAR + 1)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITEXLINPUT = 1
                                GoTo Endofsub
                            End If
                        ElseIf iASPDTBINDERDATATYPE(iLINEAR) = 4 Then
                            If iCANCELBG = 1000 Then
                                iCANCELWRITEXLINPUT = 1
                                GoTo Endofsub
                            End If
                            'BaseVEDTACG
                            xlfilewrite.WriteXLNP_VMatDTACGInfo(s + 1, iLINEAR + 1)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITEXLINPUT = 1
                                GoTo Endofsub
                            End If
                        ElseIf iASPDTBINDERDATATYPE(iLINEAR) = 5 Then
                            If iCANCELBG = 1000 Then
                                iCANCELWRITEXLINPUT = 1
                                GoTo Endofsub
                            End If
                            'BaseVEDTPENG
                            xlfilewrite.WriteXLNP_VMatDTPENGInfo(s + 1, iLINEAR + 1)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITEXLINPUT = 1
                                GoTo Endofsub
                            End If
                        End If
                    ElseIf iASPMATTYPE(iLINEAR) = 2 Then
                        If iCANCELBG = 1000 Then
                            iCANCELWRITEXLINPUT = 1
                            GoTo Endofsub
                        End If
                        'WM
                        xlfilewrite.WriteXLNP_VMatWitPropInfo(s + 1, iLINEAR + 1)
                        If iCANCELBG = 1000 Then
                            iCANCELWRITEXLINPUT = 1
                            GoTo Endofsub
                        End If
                        ' Same 1-to-5 binder dispatch as the branch above, driven by
                        ' iASPWMBINDERDATATYPE and calling the WM writers.
                        If iASPWMBINDERDATATYPE(iLINEAR) = 1 Then
                            If iCANCELBG = 1000 Then
                                iCANCELWRITEXLINPUT = 1
                                GoTo Endofsub
                            End If
                            'BaseVEWMSBT
                            xlfilewrite.WriteXLNP_VMatWMSBTInfo(s + 1, iLINEAR + 1)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITEXLINPUT = 1
                                GoTo Endofsub
                            End If
                        ElseIf iASPWMBINDERDATATYPE(iLINEAR) = 2 Then
                            If iCANCELBG = 1000 Then
                                iCANCELWRITEXLINPUT = 1
                                GoTo Endofsub
                            End If
                            'BaseVEWMCBT
                            xlfilewrite.WriteXLNP_VMatWMCBTInfo(s + 1, iLINEAR + 1)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITEXLINPUT = 1
                                GoTo Endofsub
                            End If
                        ElseIf iASPWMBINDERDATATYPE(iLINEAR) = 3 Then
                            If iCANCELBG = 1000 Then
                                iCANCELWRITEXLINPUT = 1
                                GoTo Endofsub
                            End If
                            'BaseVEWMSBG
                            xlfilewrite.WriteXLNP_VMatWMSBGInfo(s + 1, iLINEAR + 1)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITEXLINPUT = 1
                                GoTo Endofsub
                            End If
                        ElseIf iASPWMBINDERDATATYPE(iLINEAR) = 4 Then
                            If iCANCELBG = 1000 Then
                                iCANCELWRITEXLINPUT = 1
                                GoTo Endofsub
                            End If
                            'BaseVEWMACG
                            xlfilewrite.WriteXLNP_VMatWMACGInfo(s + 1, iLINEAR + 1)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITEXLINPUT = 1
                                GoTo Endofsub
                            End If
                        ElseIf iASPWMBINDERDATATYPE(iLINEAR) = 5 Then
                            If iCANCELBG = 1000 Then
                                iCANCELWRITEXLINPUT = 1
                                GoTo Endofsub
                            End If
                            'BaseVEWMPENG
                            xlfilewrite.WriteXLNP_VMatWMPENGInfo(s + 1, iLINEAR + 1)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITEXLINPUT = 1
                                GoTo Endofsub
                            End If
                        End If
                    End If
                End If
            ElseIf iDT >= 0 Then
                ' This type test matters when layer s has none of the listed types: its counters
                ' are then not reset, and iDT can still hold the count of an earlier unbound
                ' layer, which this test keeps from being written.
                If sLAYERTYPE(s) = "Base" Or sLAYERTYPE(s) = "Subbase" Or sLAYERTYPE(s) = "Subgrade" Then
                    ' Unbound layers are gated by iFRM11DONE at their 0-based position among Base,
                    ' Subbase and Subgrade layers, and that position plus one is passed with the
                    ' layer number.
                    If iFRM11DONE(iDT) = 1 Then
                        If iCANCELBG = 1000 Then
                            iCANCELWRITEXLINPUT = 1
                            GoTo Endofsub
                        End If
                        xlfilewrite.WriteXLNP_UnBoundMatInfo(s + 1, iDT + 1)
                        If iCANCELBG = 1000 Then
                            iCANCELWRITEXLINPUT = 1
                            GoTo Endofsub
                        End If
                    End If
                End If
            End If
            If iCANCELBG = 1000 Then
                iCANCELWRITEXLINPUT = 1
                GoTo Endofsub
            End If
        Next
        ' Progress moves from 30 to 60 only once all layers are done; it does not advance per
        ' layer.
        i_ExcelInputprogress = 60
        Me.bgwExcelInput.ReportProgress(i_ExcelInputprogress)

        ' iANATYPE 0 uses the static settings behind the form 12 flag, 1 uses the dynamic ones
        ' behind the form 13 flag, and other values write nothing; within each, the Indi and
        ' DArray sections are each written only when their count is above 0.
        If iANATYPE = 0 Then
            If iFRM12DONE = 1 Then
                'resist static
                If iRESSTATICINO > 0 Then
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo Endofsub
                    End If
                    xlfilewrite.WriteXLNP_ResStaticIndi()
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo Endofsub
                    End If
                End If
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo Endofsub
                End If
                If iRESSTATICNOOFARRAY > 0 Then
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo Endofsub
                    End If
                    xlfilewrite.WriteXLNP_ResStaticDArray()
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo Endofsub
                    End If
                End If
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo Endofsub
                End If
            End If
        ElseIf iANATYPE = 1 Then
            If iFRM13DONE = 1 Then
                If iRESDYINO > 0 Then
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo Endofsub
                    End If
                    xlfilewrite.WriteXLNP_ResDYIndi()
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo Endofsub
                    End If
                End If
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo Endofsub
                End If
                If iNOOFARRAY > 0 Then
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo Endofsub
                    End If
                    xlfilewrite.WriteXLNP_ResDYDArray()
                    If iCANCELBG = 1000 Then
                        iCANCELWRITEXLINPUT = 1
                        GoTo Endofsub
                    End If
                End If
                If iCANCELBG = 1000 Then
                    iCANCELWRITEXLINPUT = 1
                    GoTo Endofsub
                End If
            End If
        End If

        i_ExcelInputprogress = 90
        Me.bgwExcelInput.ReportProgress(i_ExcelInputprogress)

        ' Reached only when no cancellation jump was taken; no iCANCELBG check sits between the 90
        ' report and the save.
        xlfilewrite.writefile()

        i_ExcelInputprogress = 100
        Me.bgwExcelInput.ReportProgress(i_ExcelInputprogress)
' Reached both after a normal finish and from every cancellation jump.
Endofsub:
        ' When the worker itself has a cancellation request, e.Result is left unset.
        If bgwExcelInput.CancellationPending Then

            Exit Sub

        Else

            ' Here CancellationPending was just read as False, so the result is always True, even
            ' after a stop triggered only by iCANCELBG, which is recorded only in
            ' iCANCELWRITEXLINPUT.
            e.Result = Not bgwExcelInput.CancellationPending

        End If

    End Sub

    ''' <summary>
    ''' Raised on the UI thread for each ReportProgress call, so it may set the control directly.
    ''' </summary>
    Private Sub bgwExcelInput_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwExcelInput.ProgressChanged
        ' Reads the shared field rather than e.ProgressPercentage, so the bar can show a later
        ' value than the one reported if DoWork has moved on; the values used, 0 to 100, must lie
        ' within the bar's Minimum and Maximum or setting Value throws.
        Me.pgbSaveInputxl.Value = i_ExcelInputprogress
    End Sub

End Class
