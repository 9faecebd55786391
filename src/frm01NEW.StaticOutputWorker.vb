' Turns a finished static analysis into an Excel output workbook on a background worker, reporting
' progress along the way. For analysis type 0, DoWork copies the binary ".out" result into a text
' output file and deletes the source and any old workbook. FunReadStaticResponse then reads and
' extracts the responses, and FunWriteXMLStaticOut builds the stress, strain and displacement
' sheets from form-level response variables and saves them. Between steps the worker checks the
' shared iCANCELBG flag; at 1000 it sets iCANCELOUTPUT and jumps to one common exit.
' ProgressChanged copies the shared i_ExcelOutprogress field to the progress bar.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.IO
Imports System
Imports System.Drawing.Color
Imports System.Windows.Forms
Imports System.ComponentModel
Partial Public Class frm01NEW
    Inherits System.Windows.Forms.Form


    Private Sub bgwWriteStaticXLsOut_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwWriteStaticXLsOut.DoWork

        i_a(5) = 0 'used to stop write excel file
        Dim sFile01BinaryRestart As String = ""
        ' Progress starts at 1. If a stop was already requested before work begins, nothing is
        ' reported and control goes straight to the exit.
        i_ExcelOutprogress = 1
        If iCANCELBG = 1000 Then
            iCANCELOUTPUT = 1
            GoTo CheckCancellation
        Else
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
        End If

        ' Only analysis type 0 produces output here. Any other value falls through to the exit
        ' label, where e.Result becomes True unless the worker has a cancellation pending.
        If iANATYPE = 0 Then
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo CheckCancellation
            End If

            i_ExcelOutprogress = 5
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
            ' For a project named Road1, the result file Road1.out in the run input folder is
            ' copied to Road1_Output.txt in the run output folder.
            sFile01BinaryRestart = sPRORUNINPUTFOLDER & "\" & sPRONAME & ".out"
            Dim sOUTPUTFILETEMP As String = sPRORUNOUTPUTFOLDER & "\" & sPRONAME & "_" & "Output.txt"

            ' File.Copy without an overwrite argument throws if the destination exists, so the old
            ' text output is removed first.
            If IO.File.Exists(sOUTPUTFILETEMP) Then IO.File.Delete(sOUTPUTFILETEMP)
            If IO.File.Exists(sFile01BinaryRestart) Then
                IO.File.Copy(sFile01BinaryRestart, sOUTPUTFILETEMP)
            Else
                ' When the result file is missing, the flags are set exactly as for a user stop,
                ' so every later check treats the run as cancelled. Progress is zeroed but not
                ' reported, so the bar keeps its last value.
                MsgBox("Error in creating the output file.  Check the materials and loading data.", MsgBoxStyle.Critical, "3D-Move Analysis Warning")
                iCANCELBG = 1000
                iCANCELOUTPUT = 1
                i_ExcelOutprogress = 0
                GoTo CheckCancellation
            End If

            i_ExcelOutprogress = 9
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo CheckCancellation
            End If

            '-------------------------------------
            'Delete the binary result file and the old output workbook
            If IO.File.Exists(sFile01BinaryRestart) Then IO.File.Delete(sFile01BinaryRestart)
            ' The .out file is deleted once copied. A second output run without a new analysis
            ' therefore takes the missing-file branch above.
            If IO.File.Exists(sPRORUNOUTPUTFOLDER & "\" & sPRONAME & "_Output.xls") Then _
          IO.File.Delete(sPRORUNOUTPUTFOLDER & "\" & sPRONAME & "_Output.xls")
            '--------------------------------------
            i_ExcelOutprogress = 14
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo CheckCancellation
            End If
            ' The reader is driven in a fixed sequence: point count, ReDefineVar, point
            ' coordinates, reading the text copy, extraction, and finally SetRespnseVar.
            Dim frnew As New FunReadStaticResponse

            i_ExcelOutprogress = 16
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
            frnew.SetNoofPoints(iSTATICNOOFPOINTS)

            i_ExcelOutprogress = 17
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo CheckCancellation
            End If

            frnew.ReDefineVar()

            i_ExcelOutprogress = 18
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo CheckCancellation
            End If

            frnew.SetPointXYZ(dRESSTATICX, dRESSTATICY, dRESSTATICZ)

            i_ExcelOutprogress = 19
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo CheckCancellation
            End If

            ' The copy is read rather than the .out file, because the .out file was deleted above.
            frnew.ReadStaticOutFile(sOUTPUTFILETEMP)

            i_ExcelOutprogress = 20
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo CheckCancellation
            End If

            frnew.ExtractStaticResponse()

            i_ExcelOutprogress = 30
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo CheckCancellation
            End If

            frnew.SetRespnseVar()

            i_ExcelOutprogress = 31
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo CheckCancellation
            End If
            ' The writer gets the same point count as the reader, then units, output folder and
            ' project name. It then receives stress, strain, displacement, coordinates and point
            ' numbers from form-level variables before any sheet is generated.
            Dim FrS As New FunWriteXMLStaticOut
            FrS.GetNooPoints(iSTATICNOOFPOINTS)

            i_ExcelOutprogress = 32
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo CheckCancellation
            End If

            FrS.ReDefineVar()

            i_ExcelOutprogress = 33
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo CheckCancellation
            End If
            FrS.GetGenVar(iUNITS, sPRORUNOUTPUTFOLDER, sPRONAME)

            i_ExcelOutprogress = 34
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo CheckCancellation
            End If
            FrS.GetStressResponse(sSxx, sSyy, sSzz, sTxy, sTxz, sTyz)

            i_ExcelOutprogress = 35
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo CheckCancellation
            End If

            FrS.GetStrainResponse(sexx, seyy, sezz, sgxy, sgxz, sgyz)

            i_ExcelOutprogress = 38
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo CheckCancellation
            End If
            FrS.GetDispResponse(sdx, sdy, sdz)

            i_ExcelOutprogress = 40
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo CheckCancellation
            End If
            FrS.GetPoints(x, y, z)

            i_ExcelOutprogress = 43
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo CheckCancellation
            End If
            FrS.GetOtherVar(sPointNo)

            i_ExcelOutprogress = 45
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo CheckCancellation
            End If

            ' Progress moves from 45 to 48 with no work in between.
            i_ExcelOutprogress = 48
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo CheckCancellation
            End If
            ' Each generation step is followed by a report and a cancel check, so a stop takes
            ' effect between sheets, not inside one. Progress steps through 50, 60, 70, 80 and 90
            ' before saving.
            FrS.GenerateNstress()

            i_ExcelOutprogress = 50
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo CheckCancellation
            End If
            FrS.GenerateSstress()

            i_ExcelOutprogress = 60
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo CheckCancellation
            End If
            FrS.GenerateNstrain()

            i_ExcelOutprogress = 70
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo CheckCancellation
            End If
            FrS.GenerateSstrain()

            i_ExcelOutprogress = 80
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo CheckCancellation
            End If
            FrS.GenerateDisp()

            i_ExcelOutprogress = 90
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo CheckCancellation
            End If
            FrS.SaveXlsFile()

            i_ExcelOutprogress = 100
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo CheckCancellation
            End If
            FrS.DeleteVar()

            ' The value 100 is reported again after DeleteVar, so the bar stays full at the end.
            i_ExcelOutprogress = 100
            bgwWriteStaticXLsOut.ReportProgress(i_ExcelOutprogress)
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo CheckCancellation
            End If

        Else
        End If
' Every flag-driven stop, and any non-static analysis type, arrives here. The stop flags do not
' set the worker's own CancellationPending, so after such a stop e.Result can still be True;
' iCANCELOUTPUT is what records those stops.
CheckCancellation:
        If bgwWriteStaticXLsOut.CancellationPending Then
            Exit Sub
        Else
            ' In this branch CancellationPending is False, so e.Result is always True here.
            e.Result = Not bgwWriteStaticXLsOut.CancellationPending
        End If
    End Sub

    ''' <summary>
    ''' The handler reads the shared field instead of e.ProgressPercentage. Because it runs later on
    ''' the UI thread, it can show a newer value than the one reported. Every reported value lies
    ''' between 1 and 100, which the bar's Value must accept.
    ''' </summary>
    Private Sub bgwWriteStaticXLsOut_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwWriteStaticXLsOut.ProgressChanged
        pgbGenOutFiles.Value = i_ExcelOutprogress
    End Sub

End Class
