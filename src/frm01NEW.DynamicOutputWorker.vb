' Converts the raw result files of a dynamic analysis into the project's output files, as a
' BackgroundWorker job run off the UI thread. When iANATYPE is 1, it copies seven raw files from
' the run input folder to named text files in the run output folder, deletes the raw files and any
' old spreadsheets, then calls ReadResponse_Dynamic and steps a FunWriteXMLDynamicOutput instance
' through its setup, generation and cleanup calls in a fixed order. Cancellation is read from the
' shared flag iCANCELBG: after almost every step, a value of 1000 sets iCANCELOUTPUT to 1 and
' jumps to label 5000, which is the only exit. Progress goes into the shared field
' i_ExcelOutprogress, and the ProgressChanged handler copies that field to the progress bar.
Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports System.IO
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Data.OleDb

Partial Public Class frm01NEW
    Inherits System.Windows.Forms.Form

#Region " Generation of Stress and Strain values for the input file '.s3d' "

    ''' <summary>
    ''' Every path ends at label 5000, including failures and cancels. Other code asks for a stop by
    ''' setting iCANCELBG to 1000, and this handler checks that flag rather than relying only on
    ''' CancellationPending.
    ''' </summary>
    Private Sub bgwWriteDyxlsStress_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwWriteDyxlsStress.DoWork

        ' This first check means a request cancelled before the worker started does no file work.
        ' The only effect is iCANCELOUTPUT = 1, which marks the output as not produced.
        If iCANCELBG = 1000 Then
            iCANCELOUTPUT = 1
            GoTo 5000
        End If


        ' i_a(5) is reset on every run that passes the first check, whether or not iANATYPE is 1.
        i_a(5) = 0

        ' Only analysis type 1 does any work. For any other value, control falls straight to label
        ' 5000, and e.Result becomes True when no cancellation is pending.
        If iANATYPE = 1 Then



            Dim sAPHFile As String
            Dim sSPHFile As String
            Dim sVPHFile As String
            Dim sUPHFile As String
            Dim sTPHFile As String
            Dim sEPHFile As String
            Dim sGPHFile As String

            Dim sDispFile As String
            Dim sAccFile As String
            Dim sVelFile As String
            Dim sStressFile As String
            Dim sStrainFile As String
            Dim sSStressFile As String
            Dim sSStrainFile As String

            Dim sDispAccVelExcelFile As String
            Dim sStressExcelFile As String
            Dim sStrainExcelFile As String
            Dim sDispExcelFile As String

            Dim sOutFolder As String
            Dim iNoofPoints As Integer

            Dim iwridynamicvariable As FunWriteXMLDynamicOutput

            ' ReportProgress is always called right after this field is set. The ProgressChanged
            ' handler reads the field rather than e.ProgressPercentage, so the field must be
            ' updated before each report.
            i_ExcelOutprogress = 0
            bgwWriteDyxlsStress.ReportProgress(i_ExcelOutprogress)

            ' Each raw file is the project name plus a fixed extension, and each maps to one text
            ' file in the output folder: APH to _Acc, VPH to _Vel, SPH to _NStress, TPH to
            ' _SStress, EPH to _NStrain, GPH to _SStrain, UPH to _Disp. For example, with sPRONAME
            ' "Run1", Run1.SPH becomes Run1_NStress.txt.
            sAPHFile = sPRORUNINPUTFOLDER & "\" & sPRONAME & ".APH"
            sVPHFile = sPRORUNINPUTFOLDER & "\" & sPRONAME & ".VPH"
            sSPHFile = sPRORUNINPUTFOLDER & "\" & sPRONAME & ".SPH"
            sTPHFile = sPRORUNINPUTFOLDER & "\" & sPRONAME & ".TPH"


            sEPHFile = sPRORUNINPUTFOLDER & "\" & sPRONAME & ".EPH"
            sGPHFile = sPRORUNINPUTFOLDER & "\" & sPRONAME & ".GPH"
            sUPHFile = sPRORUNINPUTFOLDER & "\" & sPRONAME & ".UPH"


            i_ExcelOutprogress = 5
            bgwWriteDyxlsStress.ReportProgress(i_ExcelOutprogress)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If


            sAccFile = sPRORUNOUTPUTFOLDER & "\" & sPRONAME & "_Acc.txt"
            sVelFile = sPRORUNOUTPUTFOLDER & "\" & sPRONAME & "_Vel.txt"

            sStressFile = sPRORUNOUTPUTFOLDER & "\" & sPRONAME & "_NStress.txt"
            sSStressFile = sPRORUNOUTPUTFOLDER & "\" & sPRONAME & "_SStress.txt"

            sStrainFile = sPRORUNOUTPUTFOLDER & "\" & sPRONAME & "_NStrain.txt"
            sSStrainFile = sPRORUNOUTPUTFOLDER & "\" & sPRONAME & "_SStrain.txt"

            sDispFile = sPRORUNOUTPUTFOLDER & "\" & sPRONAME & "_Disp.txt"

            i_ExcelOutprogress = 7
            bgwWriteDyxlsStress.ReportProgress(i_ExcelOutprogress)

            ' Old text outputs are deleted first because File.Copy without the overwrite argument
            ' throws an IOException when the destination already exists. Without these deletes, a
            ' second run would fail at the copy stage.
            If File.Exists(sAccFile) = True Then
                File.Delete(sAccFile)
            End If
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If


            If File.Exists(sVelFile) = True Then
                File.Delete(sVelFile)
            End If

            i_ExcelOutprogress = 10
            bgwWriteDyxlsStress.ReportProgress(i_ExcelOutprogress)


            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            If File.Exists(sStressFile) = True Then
                File.Delete(sStressFile)
            End If
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            If File.Exists(sSStressFile) = True Then
                File.Delete(sSStressFile)
            End If

            i_ExcelOutprogress = 13
            bgwWriteDyxlsStress.ReportProgress(i_ExcelOutprogress)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            If File.Exists(sStrainFile) = True Then
                File.Delete(sStrainFile)
            End If


            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            If File.Exists(sSStrainFile) = True Then
                File.Delete(sSStrainFile)
            End If
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            If File.Exists(sDispFile) = True Then
                File.Delete(sDispFile)
            End If

            i_ExcelOutprogress = 15
            bgwWriteDyxlsStress.ReportProgress(i_ExcelOutprogress)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            ' Each of the seven raw files must exist. If one is missing, the code shows a message,
            ' sets iCANCELBG to 1000 so later stages see a cancel, resets progress to 0 and exits.
            ' Text files already copied before the failure stay in the output folder. This first
            ' message uses the Critical icon, while the others use Exclamation.
            If File.Exists(sAPHFile) = True Then
                File.Copy(sAPHFile, sAccFile)
            Else
                MsgBox("Error in creating the output file.  Check the materials and loading data.", MsgBoxStyle.Critical, "3D-Move Analysis Warning")
                iCANCELBG = 1000
                iCANCELOUTPUT = 1
                i_ExcelOutprogress = 0
                GoTo 5000
            End If

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            If File.Exists(sVPHFile) = True Then
                File.Copy(sVPHFile, sVelFile)
            Else
                MsgBox("Error in creating the output file.  Check the materials and loading data.", MsgBoxStyle.Exclamation, "3D-Move Analysis Warning")
                iCANCELBG = 1000
                iCANCELOUTPUT = 1
                i_ExcelOutprogress = 0
                GoTo 5000
            End If
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            If File.Exists(sSPHFile) = True Then
                File.Copy(sSPHFile, sStressFile)
            Else
                MsgBox("Error in creating the output file.  Check the materials and loading data.", MsgBoxStyle.Exclamation, "3D-Move Analysis Warning")
                iCANCELBG = 1000
                iCANCELOUTPUT = 1
                i_ExcelOutprogress = 0
                GoTo 5000
            End If
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            i_ExcelOutprogress = 17
            bgwWriteDyxlsStress.ReportProgress(i_ExcelOutprogress)
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If
            If File.Exists(sTPHFile) = True Then
                File.Copy(sTPHFile, sSStressFile)
            Else
                MsgBox("Error in creating the output file.  Check the materials and loading data.", MsgBoxStyle.Exclamation, "3D-Move Analysis Warning")
                iCANCELBG = 1000
                iCANCELOUTPUT = 1
                i_ExcelOutprogress = 0
                GoTo 5000
            End If

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If


            If File.Exists(sEPHFile) = True Then
                File.Copy(sEPHFile, sStrainFile)
            Else
                MsgBox("Error in creating the output file.  Check the materials and loading data.", MsgBoxStyle.Exclamation, "3D-Move Analysis Warning")
                iCANCELBG = 1000
                iCANCELOUTPUT = 1
                i_ExcelOutprogress = 0
                GoTo 5000
            End If
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            If File.Exists(sGPHFile) = True Then
                File.Copy(sGPHFile, sSStrainFile)
            Else
                MsgBox("Error in creating the output file.  Check the materials and loading data.", MsgBoxStyle.Exclamation, "3D-Move Analysis Warning")
                iCANCELBG = 1000
                iCANCELOUTPUT = 1
                i_ExcelOutprogress = 0
                GoTo 5000
            End If
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            If File.Exists(sUPHFile) = True Then
                File.Copy(sUPHFile, sDispFile)
            Else
                MsgBox("Error in creating the output file.  Check the materials and loading data.", MsgBoxStyle.Exclamation, "3D-Move Analysis Warning")
                iCANCELBG = 1000
                iCANCELOUTPUT = 1
                i_ExcelOutprogress = 0
                GoTo 5000
            End If
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            i_ExcelOutprogress = 20
            bgwWriteDyxlsStress.ReportProgress(i_ExcelOutprogress)
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            ' The raw files are deleted only after all seven copies succeed, because any failed
            ' copy jumps to 5000 before this point. So a failure leaves the raw files in the input
            ' folder, and a later run can copy them again.
            If File.Exists(sAPHFile) = True Then
                File.Delete(sAPHFile)
            End If

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            If File.Exists(sVPHFile) = True Then
                File.Delete(sVPHFile)
            End If
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If


            If File.Exists(sSPHFile) = True Then
                File.Delete(sSPHFile)
            End If

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            If File.Exists(sTPHFile) = True Then
                File.Delete(sTPHFile)
            End If

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If


            If File.Exists(sEPHFile) = True Then
                File.Delete(sEPHFile)
            End If

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            If File.Exists(sGPHFile) = True Then
                File.Delete(sGPHFile)
            End If
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If


            If File.Exists(sUPHFile) = True Then
                File.Delete(sUPHFile)
            End If
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            i_ExcelOutprogress = 25
            bgwWriteDyxlsStress.ReportProgress(i_ExcelOutprogress)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            ' These spreadsheet names share the output folder and project name with the text
            ' files. Deleting any existing ones below means a run that stops partway leaves no
            ' spreadsheet from an earlier run beside the new text files.
            sDispAccVelExcelFile = sPRORUNOUTPUTFOLDER & "\" & sPRONAME & "_AccVel.xls"

            sStressExcelFile = sPRORUNOUTPUTFOLDER & "\" & sPRONAME & "_Stress.xls"

            sStrainExcelFile = sPRORUNOUTPUTFOLDER & "\" & sPRONAME & "_Strain.xls"

            sDispExcelFile = sPRORUNOUTPUTFOLDER & "\" & sPRONAME & "_Disp.xls"

            i_ExcelOutprogress = 28
            bgwWriteDyxlsStress.ReportProgress(i_ExcelOutprogress)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            If File.Exists(sDispAccVelExcelFile) = True Then
                File.Delete(sDispAccVelExcelFile)
            End If
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If


            If File.Exists(sStressExcelFile) = True Then
                File.Delete(sStressExcelFile)
            End If
            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            If File.Exists(sStrainExcelFile) = True Then
                File.Delete(sStrainExcelFile)
            End If

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            If File.Exists(sDispExcelFile) = True Then
                File.Delete(sDispExcelFile)
            End If

            i_ExcelOutprogress = 33
            bgwWriteDyxlsStress.ReportProgress(i_ExcelOutprogress)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            ' sOutFolder holds the same output folder the text files were copied into, and it is
            ' passed to both ReadResponse_Dynamic and GetGenVar.
            sOutFolder = sPRORUNOUTPUTFOLDER

            iNoofPoints = 0
            ' Inside this block iANATYPE is 1, so the point count here comes from
            ' iRESDYTOTALPOINTS.
            If iANATYPE = 0 Then
                iNoofPoints = iSTATICNOOFPOINTS
            Else
                iNoofPoints = iRESDYTOTALPOINTS
            End If

            i_ExcelOutprogress = 35
            bgwWriteDyxlsStress.ReportProgress(i_ExcelOutprogress)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            ' This call comes after the seven text files are in place in the folder it is given,
            ' and before the writer object is created.
            ReadResponse_Dynamic(iNoofPoints, sOutFolder, sPRONAME)

            i_ExcelOutprogress = 38
            bgwWriteDyxlsStress.ReportProgress(i_ExcelOutprogress)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            ' The writer is called in this order: GetGenVar with units, folder and project name;
            ' then GetNoofTimePoints, ReDefineVar and GetRespnseVar; then GenerateStress,
            ' GenerateStrain, GenerateAccVel and GenerateDisp; and DeleteVar last. The instance is
            ' local to this method and is not kept after it returns.
            iwridynamicvariable = New FunWriteXMLDynamicOutput

            iwridynamicvariable.GetGenVar(iUnits, sOutFolder, sPRONAME)

            i_ExcelOutprogress = 40
            bgwWriteDyxlsStress.ReportProgress(i_ExcelOutprogress)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            ' These three calls run as one group, with no cancellation check between them. A
            ' cancel requested during them is seen only at the check after progress reaches 45.
            iwridynamicvariable.GetNoofTimePoints()

            iwridynamicvariable.ReDefineVar()

            iwridynamicvariable.GetRespnseVar()
            i_ExcelOutprogress = 45
            bgwWriteDyxlsStress.ReportProgress(i_ExcelOutprogress)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            ' Each Generate call is separated by a progress report and a cancellation check. A
            ' cancel stops the run between outputs, so only the outputs generated before it exist.
            iwridynamicvariable.GenerateStress()

            i_ExcelOutprogress = 50
            bgwWriteDyxlsStress.ReportProgress(i_ExcelOutprogress)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            iwridynamicvariable.GenerateStrain()

            i_ExcelOutprogress = 60
            bgwWriteDyxlsStress.ReportProgress(i_ExcelOutprogress)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If
            iwridynamicvariable.GenerateAccVel()

            i_ExcelOutprogress = 70
            bgwWriteDyxlsStress.ReportProgress(i_ExcelOutprogress)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            iwridynamicvariable.GenerateDisp()


            i_ExcelOutprogress = 80
            bgwWriteDyxlsStress.ReportProgress(i_ExcelOutprogress)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

            ' DeleteVar is reached only when no cancel was seen after GenerateDisp. Any earlier
            ' jump to 5000 skips it.
            iwridynamicvariable.DeleteVar()

            i_ExcelOutprogress = 90
            bgwWriteDyxlsStress.ReportProgress(i_ExcelOutprogress)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If


            ' No work happens between 90 and 100. This final report and check mark completion of
            ' the whole sequence.
            i_ExcelOutprogress = 100
            bgwWriteDyxlsStress.ReportProgress(i_ExcelOutprogress)

            If iCANCELBG = 1000 Then
                iCANCELOUTPUT = 1
                GoTo 5000
            End If

        End If


5000:

        ' When CancellationPending is true, e.Result is left unset and e.Cancel is not set. In
        ' every other case e.Result is True, including runs stopped through iCANCELBG or a missing
        ' raw file. Telling those runs apart therefore relies on iCANCELOUTPUT rather than on
        ' e.Result.
        If bgwWriteDyxlsStress.CancellationPending Then

        Else
            e.Result = Not bgwWriteDyxlsStress.CancellationPending
        End If

    End Sub


    ''' <summary>
    ''' This handler runs on the UI thread and shows the latest value of the shared field, which may
    ''' be newer than the value that raised the event. Every value the worker writes lies between 0
    ''' and 100, so a bar with the default 0–100 range accepts them. A value outside Minimum and
    ''' Maximum would throw ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub bgwWriteDyxlsStress_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwWriteDyxlsStress.ProgressChanged
        pgbGenOutFiles.Value = i_ExcelOutprogress
    End Sub

#End Region


End Class
