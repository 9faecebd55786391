' Runs, on a background worker, the export of each completed input section of the current project
' into its own ".3de" text file, and records every file it writes in one index file opened at
' sPROOWNFILENAMEPATH. The DoWork handler first closes any file streams still flagged open. It
' then walks the sections in a fixed order: project, site, analysis type, load type, load,
' suspension, layers, per-layer materials, result locations, output selection and analysis
' options. For each section it calls one FunWriteOwnFile method and, after the call returns,
' appends a tag record and the file name to the index. A section is exported only when its
' form-completion flag equals 1, and the load, material and result branches choose their writer
' method from shared selection variables. Cancellation is polled through the shared iCANCELBG
' value before and after every write, and progress is reported in fixed steps from 0 to 100.
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Imports ZedGraph
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.Util
Imports Excel = Microsoft.Office.Interop.Excel 'add referance of "MicroSoft Excel 14.0 Object Liberary
Imports System.Reflection


Partial Public Class frm01NEW
    Inherits System.Windows.Forms.Form

#Region "back ground worker 3DMoveWin"

    ''' <summary>
    ''' Every cancel path leaves through the L1 or L2 label rather than by throwing, so the worker
    ''' always completes without an error. Whether a run was stopped shows only in the iCANCEL flags
    ''' set here and in whether e.Result was assigned at the end.
    ''' </summary>
    Private Sub bgw3DMoveWin_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgw3DMoveWin.DoWork
        ' An iCANCELBG of 1000 at entry means cancellation was requested before any writing began.
        ' iCANCELWRITE3DWIN and iCANCELCHECK are always raised. Each other stage flag is raised
        ' only when its i_a slot is 1: slot 0 for iCANCELLOADMAT, 2 for iCANCELWRITEXLINPUT, 3 for
        ' iCANCELWRITE3DTXT, 4 for iCANCELRUN3DMOVE and 5 for iCANCELOUTPUT. Slot 1 is not
        ' consulted here.
        If iCANCELBG = 1000 Then
            iCANCELWRITE3DWIN = 1
            iCANCELCHECK = 1
            If i_a(0) = 1 Then
                iCANCELLOADMAT = 1
            End If
            If i_a(2) = 1 Then
                iCANCELWRITEXLINPUT = 1
            End If
            If i_a(3) = 1 Then
                iCANCELWRITE3DTXT = 1
            End If
            If i_a(4) = 1 Then
                iCANCELRUN3DMOVE = 1
            End If
            If i_a(5) = 1 Then
                iCANCELOUTPUT = 1
            End If
            ' Jumps to L2 rather than L1 because this run has not yet created the index writer, so
            ' there is nothing of this run to close.
            GoTo L2
        End If
        ' The normal path clears slot 1 of i_a before any file work. The cancel branch above never
        ' reads that slot.
        i_a(1) = 0
        ' A stream still flagged open through i3WDPFILESTREAM is closed before the files are
        ' rewritten. Clearing the flag keeps it in step with the stream, so a later check does not
        ' close the stream a second time.
        If i3WDPFILESTREAM = 1 Then
            str3WDPFILESTREAM.Close()
            i3WDPFILESTREAM = 0
        End If

        Dim FileSNo As Integer
        Dim FileCount As Integer
        ' The count is only compared with zero below: the per-file streams are released only when
        ' the run's input subfolder holds at least one file.
        FileCount = frm01_2SaveAsProject.GetFileCount(sPRORUNINPUTSUBFOLDER)
        FileSNo = 0

        ' FileAccess may still be Nothing at this point, so it is tested before its bounds are
        ' read.
        If (FileCount > 0) And (Globvar_frm01.FileAccess IsNot Nothing) Then
            ' GetUpperBound(0) returns -1 for a zero-length array, so this test skips the loop
            ' when the array has no entries.
            If Globvar_frm01.FileAccess.GetUpperBound(0) >= 0 Then
                For FileSNo = 0 To Globvar_frm01.FileAccess.GetUpperBound(0)
                    ' Each entry carries its own open flag. Only entries flagged 1 are closed, and
                    ' clearing the flag afterwards stops the same stream from being closed again
                    ' on a later run.
                    If Globvar_frm01.FileAccess(FileSNo).i3DEFILESTREAM = 1 Then
                        Globvar_frm01.FileAccess(FileSNo).str3DEFILESTREAM.Close()
                        Globvar_frm01.FileAccess(FileSNo).i3DEFILESTREAM = 0
                    End If
                Next
            End If
        End If
        ' One writer object serves every section below. Each call receives a bare file name built
        ' from sPRONAME plus a fixed suffix, and the material calls also receive the layer index
        ' and the layer's position within its type.
        Dim objFunWriteOwnFile As FunWriteOwnFile
        objFunWriteOwnFile = New FunWriteOwnFile

#Region "1. 3W_P.txt"
        Dim sFolder As String
        Dim sProject As String
        Dim sFille As String
        Dim i As Integer 'runno
        ' i starts at 1 here, but the layers loop later reassigns it as the zero-based layer
        ' index.
        i = 1

        sFolder = sPRORUNFOLDER
        sProject = sPRONAME
        sFille = ""
        Dim str1 As String
        Dim strS As String
        str1 = ""

        ' The close above already cleared this flag, so this guard closes the stream only if the
        ' flag has been set to 1 again in the meantime.
        If i3WDPFILESTREAM = 1 Then
            str3WDPFILESTREAM.Close()
            i3WDPFILESTREAM = 0
        End If

        ' The StreamWriter(String) constructor creates the index file or overwrites an existing
        ' one, so each run rebuilds the index from scratch. The writer must exist before the first
        ' jump to L1, because L1 closes it.
        str3DWPFILEWRITER = New StreamWriter(sPROOWNFILENAMEPATH)
        ' A cancel detected here leaves an empty index file, since nothing has been written to it
        ' yet.
        If iCANCELBG = 1000 Then
            iCANCELWRITE3DWIN = 1
            GoTo L1
        End If
        ' The first line of the index is a fixed banner. Every later entry is a pair of lines: a
        ' comma-separated tag record, then the ".3de" file name it describes.
        str3DWPFILEWRITER.WriteLine("This file is associated with " & "3D-Move Analysis.")
        i_3dmovewinprogress = 0
        ' ReportProgress raises ProgressChanged on the thread that started the worker. The
        ' percentages are fixed per section (0, 10, 20, 30, 40, 50, 51, 75, 90, 92, 100) and are
        ' reported whether or not that section wrote anything.
        bgw3DMoveWin.ReportProgress(i_3dmovewinprogress)
#End Region

#Region "3 . Project Propertity"
        ' Every section follows one pattern: test its completion flag, check for cancellation,
        ' write the section file, check again, then append the tag record and the file name. The
        ' index pair is written only after the second check. A cancel that arrives during a write
        ' therefore leaves that section file on disk with no index entry, and the index ends at
        ' the last complete pair.
        If iFRM02DONE = 1 Then
            If iCANCELBG = 1000 Then
                iCANCELWRITE3DWIN = 1
                GoTo L1
            End If
            ' File names are the project name plus a fixed suffix; for example, a project named
            ' Road1 gives "Road1_Pro.3de" here.
            sFille = sPRONAME & "_Pro.3de"
            ' The writer call runs on this worker thread, and cancellation is noticed only between
            ' calls, never inside one. A long write therefore finishes before a pending cancel
            ' takes effect.
            objFunWriteOwnFile.WriteProSiteUnitTxtFile(sFille)
            If iCANCELBG = 1000 Then
                iCANCELWRITE3DWIN = 1
                GoTo L1
            End If
            ' The tags for the project, site, analysis-type and load-type sections carry four
            ' trailing zero fields. The Load, VS and Layers tags below carry five.
            strS = "Pro,0,0,0,0"
            str3DWPFILEWRITER.WriteLine(strS)
            str3DWPFILEWRITER.WriteLine(sFille)
        End If
        i_3dmovewinprogress = 10
        bgw3DMoveWin.ReportProgress(i_3dmovewinprogress)
#End Region

#Region "4  Site Propertity"
        If iFRM03DONE = 1 Then
            If iCANCELBG = 1000 Then
                iCANCELWRITE3DWIN = 1
                GoTo L1
            End If
            sFille = sPRONAME & "_Site.3de"
            objFunWriteOwnFile.WriteSiteUnitTxtFile(sFille)
            If iCANCELBG = 1000 Then
                iCANCELWRITE3DWIN = 1
                GoTo L1
            End If
            strS = "Site,0,0,0,0"
            str3DWPFILEWRITER.WriteLine(strS)
            str3DWPFILEWRITER.WriteLine(sFille)
        End If
        ' Skipping a section still advances the reported percentage, so progress alone does not
        ' show which sections were written.
        i_3dmovewinprogress = 20
        bgw3DMoveWin.ReportProgress(i_3dmovewinprogress)
#End Region

#Region "5  AnalysisType"
        If iFRM04_1DONE = 1 Then
            If iCANCELBG = 1000 Then
                iCANCELWRITE3DWIN = 1
                GoTo L1
            End If
            sFille = sPRONAME & "_AnaType.3de"
            objFunWriteOwnFile.WriteAnaTypeTxtFile(sFille)
            If iCANCELBG = 1000 Then
                iCANCELWRITE3DWIN = 1
                GoTo L1
            End If
            strS = "AnaType,0,0,0,0"
            str3DWPFILEWRITER.WriteLine(strS)
            str3DWPFILEWRITER.WriteLine(sFille)
        End If
        i_3dmovewinprogress = 30
        bgw3DMoveWin.ReportProgress(i_3dmovewinprogress)
#End Region

#Region "6  LoadType"
        If iFRM04DONE = 1 Then
            If iCANCELBG = 1000 Then
                iCANCELWRITE3DWIN = 1
                GoTo L1
            End If
            sFille = sPRONAME & "_LoadType.3de"
            objFunWriteOwnFile.WriteLoadTypeTxtFile(sFille)
            If iCANCELBG = 1000 Then
                iCANCELWRITE3DWIN = 1
                GoTo L1
            End If
            strS = "LoadType,0,0,0,0"
            str3DWPFILEWRITER.WriteLine(strS)
            str3DWPFILEWRITER.WriteLine(sFille)
        End If
        i_3dmovewinprogress = 40
        bgw3DMoveWin.ReportProgress(i_3dmovewinprogress)
#End Region

#Region "7  LoadTypes  (1 Preload,2 Preload User Define , 3 Preload Surface Interpolation, 4 Preload Truck Crossing , 5 preload off, 6 preload off userdefined     )"
        ' iLCASENO selects exactly one load branch, for values 1 to 6. Any other value writes no
        ' load file and no Load record. The second tag field repeats the case number, and the
        ' later fields encode the sub-choice made inside that branch.
        If iLCASENO = 1 Then
            If iFRM05DONE = 1 Then
                If iCANCELBG = 1000 Then
                    iCANCELWRITE3DWIN = 1
                    GoTo L1
                End If
                ' Cases 1, 2, 3, 5 and 6 all use the name "<project>_Load.3de", and only one case
                ' runs per pass, so the index of a run holds at most one of them.
                sFille = sPRONAME & "_Load.3de"
                objFunWriteOwnFile.WritePreLoadTxtFile(sFille)
                If iCANCELBG = 1000 Then
                    iCANCELWRITE3DWIN = 1
                    GoTo L1
                End If
                strS = "Load,1,0,0,0,0"
                str3DWPFILEWRITER.WriteLine(strS)
                str3DWPFILEWRITER.WriteLine(sFille)
            End If
        ElseIf iLCASENO = 2 Then
            If iFRM07DONE = 1 Then
                ' The name is assigned before the geometry test. If sSELUSERPRELOADGEO matches
                ' none of the three strings, the branch writes no file and adds no record.
                sFille = sPRONAME & "_Load.3de"
                If sSELUSERPRELOADGEO = "Circle" Then
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    objFunWriteOwnFile.WritePreUSerLoadCtxtFile(sFille)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    ' The fourth field records the geometry: Circle gives "Load,2,1,0,0,0",
                    ' Ellipse "Load,2,1,1,0,0" and Rectangle "Load,2,1,2,0,0".
                    strS = "Load,2,1,0,0,0"
                    str3DWPFILEWRITER.WriteLine(strS)
                    str3DWPFILEWRITER.WriteLine(sFille)
                ElseIf sSELUSERPRELOADGEO = "Ellipse" Then
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    objFunWriteOwnFile.WritePreUSerLoadEtxtFile(sFille)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    strS = "Load,2,1,1,0,0"
                    str3DWPFILEWRITER.WriteLine(strS)
                    str3DWPFILEWRITER.WriteLine(sFille)
                ElseIf sSELUSERPRELOADGEO = "Rectangle" Then
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    objFunWriteOwnFile.WritePreUSerLoadRtxtFile(sFille)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    strS = "Load,2,1,2,0,0"
                    str3DWPFILEWRITER.WriteLine(strS)
                    str3DWPFILEWRITER.WriteLine(sFille)
                End If
            End If
        ElseIf iLCASENO = 3 Then
            If iFRM07_1DONE = 1 Then
                sFille = sPRONAME & "_Load.3de"
                ' iLOADTYPE 0 selects WriteDataListLoadTxtFile, tagged "Load,3,0,0,0,0", and 1
                ' selects WriteDataInterLoadTxtFile, tagged "Load,3,1,0,0,0". Any other value
                ' writes nothing for this case.
                If iLOADTYPE = 0 Then
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    objFunWriteOwnFile.WriteDataListLoadTxtFile(sFille)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    strS = "Load,3,0,0,0,0"
                    str3DWPFILEWRITER.WriteLine(strS)
                    str3DWPFILEWRITER.WriteLine(sFille)
                ElseIf iLOADTYPE = 1 Then
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    objFunWriteOwnFile.WriteDataInterLoadTxtFile(sFille)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    strS = "Load,3,1,0,0,0"
                    str3DWPFILEWRITER.WriteLine(strS)
                    str3DWPFILEWRITER.WriteLine(sFille)
                End If
            End If
        ElseIf iLCASENO = 4 Then
            ' Case 4 can write two files: "_LoadA.3de", gated on iFRM07_3DONE, and "_LoadB.3de",
            ' gated on iFRM07_4DONE. The two gates are independent, so the index may hold either
            ' file, both or neither.
            If iFRM07_3DONE = 1 Then
                sFille = sPRONAME & "_LoadA.3de"
                ' For the A file the third tag field is 0, and iBRAKINGCONDTION (0 or 1) fills the
                ' fourth field, giving "Load,4,0,0,0,0" or "Load,4,0,1,0,0".
                If iBRAKINGCONDTION = 0 Then
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    objFunWriteOwnFile.WriteTruckLoadNonBreaking(sFille)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    strS = "Load,4,0,0,0,0"
                    str3DWPFILEWRITER.WriteLine(strS)
                    str3DWPFILEWRITER.WriteLine(sFille)
                ElseIf iBRAKINGCONDTION = 1 Then
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    objFunWriteOwnFile.WriteTruckLoadBreaking(sFille)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    strS = "Load,4,0,1,0,0"
                    str3DWPFILEWRITER.WriteLine(strS)
                    str3DWPFILEWRITER.WriteLine(sFille)
                End If
            End If
            If iFRM07_4DONE = 1 Then
                ' For the B file the third tag field is 1. With iSELLOADTYPE 0, the geometry
                ' choice iSELLOADGEO (0, 1 or 2) goes in the last field. With iSELLOADTYPE 1, the
                ' fifth field is set instead, giving "Load,4,1,0,1,0".
                If iSELLOADTYPE = 0 Then
                    If iSELLOADGEO = 0 Then
                        If iCANCELBG = 1000 Then
                            iCANCELWRITE3DWIN = 1
                            GoTo L1
                        End If
                        ' Here the file name is built inline at both of its uses rather than
                        ' through sFille, so both expressions must change together if the suffix
                        ' changes.
                        objFunWriteOwnFile.WriteTruckLoadUniformC(sPRONAME & "_LoadB.3de")
                        If iCANCELBG = 1000 Then
                            iCANCELWRITE3DWIN = 1
                            GoTo L1
                        End If
                        strS = "Load,4,1,0,0,0"
                        str3DWPFILEWRITER.WriteLine(strS)
                        str3DWPFILEWRITER.WriteLine(sPRONAME & "_LoadB.3de")
                    ElseIf iSELLOADGEO = 1 Then
                        If iCANCELBG = 1000 Then
                            iCANCELWRITE3DWIN = 1
                            GoTo L1
                        End If
                        objFunWriteOwnFile.WriteTruckLoadUniformE(sPRONAME & "_LoadB.3de")
                        If iCANCELBG = 1000 Then
                            iCANCELWRITE3DWIN = 1
                            GoTo L1
                        End If
                        strS = "Load,4,1,0,0,1"
                        str3DWPFILEWRITER.WriteLine(strS)
                        str3DWPFILEWRITER.WriteLine(sPRONAME & "_LoadB.3de")
                    ElseIf iSELLOADGEO = 2 Then
                        If iCANCELBG = 1000 Then
                            iCANCELWRITE3DWIN = 1
                            GoTo L1
                        End If
                        objFunWriteOwnFile.WriteTruckLoadUniformR(sPRONAME & "_LoadB.3de")
                        If iCANCELBG = 1000 Then
                            iCANCELWRITE3DWIN = 1
                            GoTo L1
                        End If
                        strS = "Load,4,1,0,0,2"
                        str3DWPFILEWRITER.WriteLine(strS)
                        str3DWPFILEWRITER.WriteLine(sPRONAME & "_LoadB.3de")
                    End If

                ElseIf iSELLOADTYPE = 1 Then
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    objFunWriteOwnFile.WriteTruckLoadDataTire(sPRONAME & "_LoadB.3de")
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    strS = "Load,4,1,0,1,0"
                    str3DWPFILEWRITER.WriteLine(strS)
                    str3DWPFILEWRITER.WriteLine(sPRONAME & "_LoadB.3de")
                End If
            End If
        ElseIf iLCASENO = 5 Then
            ' Case 5 is gated on iFRM07_05DONE, and case 6 below on iFRM06DONE. Each writes one
            ' file tagged only with its case number.
            If iFRM07_05DONE = 1 Then
                If iCANCELBG = 1000 Then
                    iCANCELWRITE3DWIN = 1
                    GoTo L1
                End If
                sFille = sPRONAME & "_Load.3de"
                objFunWriteOwnFile.WriteOffLoadtxtFile(sFille)
                If iCANCELBG = 1000 Then
                    iCANCELWRITE3DWIN = 1
                    GoTo L1
                End If
                strS = "Load,5,0,0,0,0"
                str3DWPFILEWRITER.WriteLine(strS)
                str3DWPFILEWRITER.WriteLine(sFille)
            End If
        ElseIf iLCASENO = 6 Then
            If iFRM06DONE = 1 Then
                If iCANCELBG = 1000 Then
                    iCANCELWRITE3DWIN = 1
                    GoTo L1
                End If
                sFille = sPRONAME & "_Load.3de"
                objFunWriteOwnFile.WriteUserLoadtxtFile(sFille)
                If iCANCELBG = 1000 Then
                    iCANCELWRITE3DWIN = 1
                    GoTo L1
                End If
                strS = "Load,6,0,0,0,0"
                str3DWPFILEWRITER.WriteLine(strS)
                str3DWPFILEWRITER.WriteLine(sFille)
            End If
        End If
        i_3dmovewinprogress = 50
        bgw3DMoveWin.ReportProgress(i_3dmovewinprogress)

#End Region

#Region "8  layers"
        ' The suspension file is written only when iANATYPE is 1, the same value that selects the
        ' dynamic results branch later. The progress report of 51 follows whether or not this file
        ' was written.
        If iANATYPE = 1 Then
            If iFRM8DONE = 1 Then
                If iCANCELBG = 1000 Then
                    iCANCELWRITE3DWIN = 1
                    GoTo L1
                End If
                sFille = sPRONAME & "_VSuspension.3de"
                objFunWriteOwnFile.WriteSuspension(sFille)
                If iCANCELBG = 1000 Then
                    iCANCELWRITE3DWIN = 1
                    GoTo L1
                End If
                strS = "VS,0,0,0,0,0"
                str3DWPFILEWRITER.WriteLine(strS)
                str3DWPFILEWRITER.WriteLine(sFille)
            End If
        End If
        i_3dmovewinprogress = 51
        bgw3DMoveWin.ReportProgress(i_3dmovewinprogress)
        ' The layer data is written once for the whole layer stack, before the loop below writes
        ' one or more material files per layer.
        If iFRM09DONE = 1 Then
            If iCANCELBG = 1000 Then
                iCANCELWRITE3DWIN = 1
                GoTo L1
            End If
            sFille = sPRONAME & "_Layers.3de"
            objFunWriteOwnFile.WriteLayerTxtFile(sFille)
            If iCANCELBG = 1000 Then
                iCANCELWRITE3DWIN = 1
                GoTo L1
            End If
            ' This tag carries five trailing fields, like the load and suspension tags.
            strS = "Layers,0,0,0,0,0"
            str3DWPFILEWRITER.WriteLine(strS)
            str3DWPFILEWRITER.WriteLine(sFille)
        End If

        ' Each pass handles one layer, top to bottom, from index 0 to iNLAYERS - 1. If iNLAYERS is
        ' 0 or less, the loop body never runs and no material pairs are written.
        For i = 0 To (iNLAYERS - 1)
            Dim iAsphaltNo As Integer 'Asphaltno
            Dim iPCCNo As Integer 'PCCNo
            Dim iBaseNo As Integer 'Base no
            iAsphaltNo = -1
            iPCCNo = -1
            iBaseNo = -1

            ' Counts the layers of each type from index 0 through layer i. Each counter starts at
            ' -1, so after the loop it is the zero-based position of layer i among layers of that
            ' type, or -1 if there are none. Example: for the types Asphalt, Base, Asphalt,
            ' Subgrade at i = 2, the counts are asphalt 1, base 0 and PCC -1.
            For j As Integer = 0 To i
                If sLAYERTYPE(j) = "Asphalt" Then
                    iAsphaltNo = iAsphaltNo + 1
                ElseIf sLAYERTYPE(j) = "PCC" Then
                    iPCCNo = iPCCNo + 1
                ElseIf sLAYERTYPE(j) = "Base" Or sLAYERTYPE(j) = "Subbase" Or sLAYERTYPE(j) = "Subgrade" Then
                    iBaseNo = iBaseNo + 1
                End If
            Next
            ' When layer i's type is one of the five listed strings, only the counter for its own
            ' type keeps its value, and the branch below matches that type. Continuing the
            ' example, i = 2 keeps iAsphaltNo = 1 and clears iBaseNo to -1. At i = 3, iBaseNo = 1
            ' is kept, because Base and Subgrade share one counter.
            If sLAYERTYPE(i) = "Asphalt" Then
                iPCCNo = -1
                iBaseNo = -1
            ElseIf sLAYERTYPE(i) = "PCC" Then
                iAsphaltNo = -1
                iBaseNo = -1
            ElseIf sLAYERTYPE(i) = "Base" Or sLAYERTYPE(i) = "Subbase" Or sLAYERTYPE(i) = "Subgrade" Then
                iPCCNo = -1
                iAsphaltNo = -1
            End If
            ' The per-type position, not the layer index, selects entries in the per-type arrays
            ' such as iFRM10DONE and iASPMATTYPE. i + 1 is the one-based layer number used in tags
            ' and file names. Example: index 2 as the second asphalt layer gives tags starting
            ' "Mat,3,1,1" and files ending in "3.3de".
            If iAsphaltNo >= 0 Then 'asp layer
                If iFRM10DONE(iAsphaltNo) = 1 Then 'The check is required to rerun data activity
                    ' Asphalt tags hold "Mat", the layer number, class 1, the position within
                    ' asphalt layers, then the material type value 0 to 3. The remaining fields
                    ' depend on the type, and any other material type value writes nothing for
                    ' this layer.
                    If iASPMATTYPE(iAsphaltNo) = 0 Then 'mat id 1  linear elastic
                        strS = "Mat," & i + 1 & "," & "1," & iAsphaltNo & ",0,0,0,0"
                        If iCANCELBG = 1000 Then
                            iCANCELWRITE3DWIN = 1
                            GoTo L1
                        End If
                        sFille = sPRONAME & "_AspLMat" & i + 1 & ".3de"
                        objFunWriteOwnFile.WriteAspLMat(sFille, i, iAsphaltNo)
                        If iCANCELBG = 1000 Then
                            iCANCELWRITE3DWIN = 1
                            GoTo L1
                        End If
                        str3DWPFILEWRITER.WriteLine(strS)
                        str3DWPFILEWRITER.WriteLine(sFille)
                    ElseIf iASPMATTYPE(iAsphaltNo) = 1 Then 'mat id1 visco elastoc
                        ' A viscoelastic layer writes up to five pairs: the main file tagged
                        ' "1,-10,-10,-10", one pair each for its Poisson, damping and binder
                        ' choices, and always a final curve pair. In each sub-record, the field
                        ' for the choice being described holds its type value, and the other two
                        ' fields hold -10.
                        strS = "Mat," & i + 1 & "," & "1," & iAsphaltNo & ",1,-10,-10,-10"
                        If iCANCELBG = 1000 Then
                            iCANCELWRITE3DWIN = 1
                            GoTo L1
                        End If
                        sFille = sPRONAME & "_AspVMatEstar" & i + 1 & ".3de"
                        objFunWriteOwnFile.WriteAspVMatEstar(sFille, i, iAsphaltNo)
                        If iCANCELBG = 1000 Then
                            iCANCELWRITE3DWIN = 1
                            GoTo L1
                        End If
                        ' The main viscoelastic pair is appended before any sub-choice pair, so in
                        ' the index it always comes first for the layer.
                        str3DWPFILEWRITER.WriteLine(strS) : str3DWPFILEWRITER.WriteLine(sFille)


                        ' Example: the first asphalt layer at index 1 with iASPDTPOISSTYPE 1 gives
                        ' "Mat,2,1,0,1,1,-10,-10", followed by "<project>_AspVMatMPoiss2.3de". The
                        ' tag is built before the type test, so a Poisson type outside 0 to 2
                        ' writes no pair.
                        strS = "Mat," & i + 1 & "," & "1," & iAsphaltNo & ",1," & iASPDTPOISSTYPE(iAsphaltNo) & ",-10,-10"
                        If iASPDTPOISSTYPE(iAsphaltNo) = 0 Then 'pois const
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            sFille = sPRONAME & "_AspVMatCPoiss" & i + 1 & ".3de"
                            objFunWriteOwnFile.WriteAspVMatConstPoiss(sFille, i, iAsphaltNo)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            str3DWPFILEWRITER.WriteLine(strS) : str3DWPFILEWRITER.WriteLine(sFille)
                        ElseIf iASPDTPOISSTYPE(iAsphaltNo) = 1 Then 'pois model
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            sFille = sPRONAME & "_AspVMatMPoiss" & i + 1 & ".3de"
                            objFunWriteOwnFile.WriteAspVMatModelPoiss(sFille, i, iAsphaltNo)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            str3DWPFILEWRITER.WriteLine(strS) : str3DWPFILEWRITER.WriteLine(sFille)
                        ElseIf iASPDTPOISSTYPE(iAsphaltNo) = 2 Then 'freq dependent pois
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            sFille = sPRONAME & "_AspVMatFreqPoiss" & i + 1 & ".3de"
                            objFunWriteOwnFile.WriteAspVMatFreqPoiss(sFille, i, iAsphaltNo)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            str3DWPFILEWRITER.WriteLine(strS) : str3DWPFILEWRITER.WriteLine(sFille)
                        End If

                        ' Damping types 0 and 1 each write a pair. Any other value writes no
                        ' damping file and leaves this tag string unused.
                        strS = "Mat," & i + 1 & "," & "1," & iAsphaltNo & ",1,-10," & iASPDTDAMPTYPE(iAsphaltNo) & ",-10"
                        If iASPDTDAMPTYPE(iAsphaltNo) = 0 Then 'const damp
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            sFille = sPRONAME & "_AspVMatCDamp" & i + 1 & ".3de"
                            objFunWriteOwnFile.WriteAspVMatConstDamp(sFille, i, iAsphaltNo)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            str3DWPFILEWRITER.WriteLine(strS) : str3DWPFILEWRITER.WriteLine(sFille)
                        ElseIf iASPDTDAMPTYPE(iAsphaltNo) = 1 Then 'phase pois
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            sFille = sPRONAME & "_AspVMatPDamp" & i + 1 & ".3de"
                            objFunWriteOwnFile.WriteAspVMatPhaseDamp(sFille, i, iAsphaltNo)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            str3DWPFILEWRITER.WriteLine(strS) : str3DWPFILEWRITER.WriteLine(sFille)
                        End If

                        ' Binder type values 1 to 5 each select one of five writer methods. Any
                        ' other value, including 0, writes no binder pair for the layer.
                        strS = "Mat," & i + 1 & "," & "1," & iAsphaltNo & ",1,-10,-10," & iASPDTBINDERDATATYPE(iAsphaltNo)


                        If iASPDTBINDERDATATYPE(iAsphaltNo) = 1 Then 'binder data  l11
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            sFille = sPRONAME & "_AspVMatBinderL11" & i + 1 & ".3de"
                            objFunWriteOwnFile.WriteAspVmatBinderL11(sFille, i, iAsphaltNo)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            str3DWPFILEWRITER.WriteLine(strS) : str3DWPFILEWRITER.WriteLine(sFille)
                        ElseIf iASPDTBINDERDATATYPE(iAsphaltNo) = 2 Then 'l12
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            sFille = sPRONAME & "_AspVMatBinderL12" & i + 1 & ".3de"
                            objFunWriteOwnFile.WriteAspVmatBinderL12(sFille, i, iAsphaltNo)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            str3DWPFILEWRITER.WriteLine(strS) : str3DWPFILEWRITER.WriteLine(sFille)
                        ElseIf iASPDTBINDERDATATYPE(iAsphaltNo) = 3 Then 'l21
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            sFille = sPRONAME & "_AspVMatBinderL21" & i + 1 & ".3de"
                            objFunWriteOwnFile.WriteAspVmatBinderL21(sFille, i, iAsphaltNo)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            str3DWPFILEWRITER.WriteLine(strS) : str3DWPFILEWRITER.WriteLine(sFille)
                        ElseIf iASPDTBINDERDATATYPE(iAsphaltNo) = 4 Then 'l22
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            sFille = sPRONAME & "_AspVMatBinderL22" & i + 1 & ".3de"
                            objFunWriteOwnFile.WriteAspVmatBinderL22(sFille, i, iAsphaltNo)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            str3DWPFILEWRITER.WriteLine(strS) : str3DWPFILEWRITER.WriteLine(sFille)
                        ElseIf iASPDTBINDERDATATYPE(iAsphaltNo) = 5 Then 'l23
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            sFille = sPRONAME & "_AspVMatBinderL23" & i + 1 & ".3de"
                            objFunWriteOwnFile.WriteAspVmatBinderL23(sFille, i, iAsphaltNo)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            str3DWPFILEWRITER.WriteLine(strS) : str3DWPFILEWRITER.WriteLine(sFille)
                        End If

                        ' The curve pair is written for every viscoelastic layer, whatever its
                        ' Poisson, damping and binder choices. It carries -20 in the last field, a
                        ' value no other tag here uses.
                        strS = "Mat," & i + 1 & "," & "1," & iAsphaltNo & ",1,-10,-10,-20" 'for mod pois and all data related and phase angle is not chosen,
                        If iCANCELBG = 1000 Then
                            iCANCELWRITE3DWIN = 1
                            GoTo L1
                        End If
                        sFille = sPRONAME & "_AspVMatEstarCurve" & i + 1 & ".3de"
                        objFunWriteOwnFile.WriteAspVmatEstarCurve(sFille, i, iAsphaltNo)
                        If iCANCELBG = 1000 Then
                            iCANCELWRITE3DWIN = 1
                            GoTo L1
                        End If
                        str3DWPFILEWRITER.WriteLine(strS) : str3DWPFILEWRITER.WriteLine(sFille)
                    ElseIf iASPMATTYPE(iAsphaltNo) = 2 Then 'mat id 1  witczak
                        ' The Witczak case mirrors the viscoelastic one, with material type 2, its
                        ' own selection arrays iASPWMPOISSTYPE and iASPWMBINDERDATATYPE, and file
                        ' names containing "W".
                        strS = "Mat," & i + 1 & "," & "1," & iAsphaltNo & ",2,-10,-10,-10"
                        If iCANCELBG = 1000 Then
                            iCANCELWRITE3DWIN = 1
                            GoTo L1
                        End If
                        sFille = sPRONAME & "_AspVMatWitczakMat" & i + 1 & ".3de"
                        objFunWriteOwnFile.WriteAspVMatWitProp(sFille, i, iAsphaltNo)
                        If iCANCELBG = 1000 Then
                            iCANCELWRITE3DWIN = 1
                            GoTo L1
                        End If
                        str3DWPFILEWRITER.WriteLine(strS) : str3DWPFILEWRITER.WriteLine(sFille)

                        ' Same rule as the viscoelastic Poisson record: values 0 to 2 each write
                        ' one pair, and any other value writes none.
                        strS = "Mat," & i + 1 & "," & "1," & iAsphaltNo & ",2," & iASPWMPOISSTYPE(iAsphaltNo) & ",-10,-10"
                        If iASPWMPOISSTYPE(iAsphaltNo) = 0 Then 'pois const
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            sFille = sPRONAME & "_AspVMatWCPoiss" & i + 1 & ".3de"
                            objFunWriteOwnFile.WriteAspVMatWitConstPoiss(sFille, i, iAsphaltNo)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            str3DWPFILEWRITER.WriteLine(strS) : str3DWPFILEWRITER.WriteLine(sFille)
                        ElseIf iASPWMPOISSTYPE(iAsphaltNo) = 1 Then 'pois model
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            sFille = sPRONAME & "_AspVMatWMPoiss" & i + 1 & ".3de"
                            objFunWriteOwnFile.WriteAspVMatWitModelPoiss(sFille, i, iAsphaltNo)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            str3DWPFILEWRITER.WriteLine(strS) : str3DWPFILEWRITER.WriteLine(sFille)
                        ElseIf iASPWMPOISSTYPE(iAsphaltNo) = 2 Then 'freq dependent pois
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            sFille = sPRONAME & "_AspVMatWFPoiss" & i + 1 & ".3de"
                            objFunWriteOwnFile.WriteAspVMatWitFreqPoiss(sFille, i, iAsphaltNo)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            str3DWPFILEWRITER.WriteLine(strS) : str3DWPFILEWRITER.WriteLine(sFille)
                        End If

                        ' No damping type is read here: every Witczak layer gets the
                        ' constant-damping pair, with 0 in the damping field.
                        strS = "Mat," & i + 1 & "," & "1," & iAsphaltNo & ",2,-10,0,-10" 'const damp only, whatever the Poisson type
                        If iCANCELBG = 1000 Then
                            iCANCELWRITE3DWIN = 1
                            GoTo L1
                        End If
                        sFille = sPRONAME & "_AspVMatWCDamp" & i + 1 & ".3de"
                        objFunWriteOwnFile.WriteAspVMatWitConstDamp(sFille, i, iAsphaltNo)
                        If iCANCELBG = 1000 Then
                            iCANCELWRITE3DWIN = 1
                            GoTo L1
                        End If
                        str3DWPFILEWRITER.WriteLine(strS) : str3DWPFILEWRITER.WriteLine(sFille)

                        ' As in the viscoelastic case, only binder values 1 to 5 write a pair.
                        strS = "Mat," & i + 1 & "," & "1," & iAsphaltNo & ",2,-10,-10," & iASPWMBINDERDATATYPE(iAsphaltNo)
                        If iASPWMBINDERDATATYPE(iAsphaltNo) = 1 Then 'binder data  l11
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            sFille = sPRONAME & "_AspVMatWBinderL11" & i + 1 & ".3de"
                            objFunWriteOwnFile.WriteAspVmatWitBinderL11(sFille, i, iAsphaltNo)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            str3DWPFILEWRITER.WriteLine(strS) : str3DWPFILEWRITER.WriteLine(sFille)
                        ElseIf iASPWMBINDERDATATYPE(iAsphaltNo) = 2 Then 'l12
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            sFille = sPRONAME & "_AspVMatWBinderL12" & i + 1 & ".3de"
                            objFunWriteOwnFile.WriteAspVmatWitBinderL12(sFille, i, iAsphaltNo)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            str3DWPFILEWRITER.WriteLine(strS) : str3DWPFILEWRITER.WriteLine(sFille)
                        ElseIf iASPWMBINDERDATATYPE(iAsphaltNo) = 3 Then 'l21
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            sFille = sPRONAME & "_AspVMatWBinderL21" & i + 1 & ".3de"
                            objFunWriteOwnFile.WriteAspVmatWitBinderL21(sFille, i, iAsphaltNo)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            str3DWPFILEWRITER.WriteLine(strS) : str3DWPFILEWRITER.WriteLine(sFille)
                        ElseIf iASPWMBINDERDATATYPE(iAsphaltNo) = 4 Then 'l22
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            sFille = sPRONAME & "_AspVMatWBinderL22" & i + 1 & ".3de"
                            objFunWriteOwnFile.WriteAspVmatWitBinderL22(sFille, i, iAsphaltNo)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            str3DWPFILEWRITER.WriteLine(strS) : str3DWPFILEWRITER.WriteLine(sFille)
                        ElseIf iASPWMBINDERDATATYPE(iAsphaltNo) = 5 Then 'l23
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            sFille = sPRONAME & "_AspVMatWBinderL23" & i + 1 & ".3de"
                            objFunWriteOwnFile.WriteAspVmatWitBinderL23(sFille, i, iAsphaltNo)
                            If iCANCELBG = 1000 Then
                                iCANCELWRITE3DWIN = 1
                                GoTo L1
                            End If
                            str3DWPFILEWRITER.WriteLine(strS) : str3DWPFILEWRITER.WriteLine(sFille)
                        End If

                        ' Like the viscoelastic curve, this pair is written for every Witczak
                        ' layer, with -20 in the last field.
                        strS = "Mat," & i + 1 & "," & "1," & iAsphaltNo & ",2,-10,-10,-20" 'for mod pois and all data related and phase angle is not chosen,
                        If iCANCELBG = 1000 Then
                            iCANCELWRITE3DWIN = 1
                            GoTo L1
                        End If
                        sFille = sPRONAME & "_AspVMatWitEstarCurve" & i + 1 & ".3de"
                        objFunWriteOwnFile.WriteAspVmatWitEstarCurve(sFille, i, iAsphaltNo)
                        If iCANCELBG = 1000 Then
                            iCANCELWRITE3DWIN = 1
                            GoTo L1
                        End If
                        str3DWPFILEWRITER.WriteLine(strS) : str3DWPFILEWRITER.WriteLine(sFille)
                    ElseIf iASPMATTYPE(iAsphaltNo) = 3 Then 'usermat
                        ' The user-material tag carries five trailing zeros, one more than the
                        ' linear-elastic tag.
                        strS = "Mat," & i + 1 & "," & "1," & iAsphaltNo & ",3,0,0,0,0,0"
                        If iCANCELBG = 1000 Then
                            iCANCELWRITE3DWIN = 1
                            GoTo L1
                        End If
                        sFille = sPRONAME & "_AspVMatUSerMat" & i + 1 & ".3de"
                        objFunWriteOwnFile.WriteAspVMatUserMat(sFille, i, iAsphaltNo)
                        If iCANCELBG = 1000 Then
                            iCANCELWRITE3DWIN = 1
                            GoTo L1
                        End If
                        str3DWPFILEWRITER.WriteLine(strS) : str3DWPFILEWRITER.WriteLine(sFille)
                    End If
                End If


            ElseIf iPCCNo >= 0 Then 'pcc layer
                ' PCC layers use class 2 and their own position iPCCNo, with six trailing zeros.
                ' Example: a single PCC layer at index 0 gives "Mat,1,2,0,0,0,0,0,0,0" and
                ' "<project>_PCCMat1.3de".
                If iFRM10_1DONE(iPCCNo) = 1 Then 'The check is required to rerun data activity
                    strS = "Mat," & i + 1 & "," & "2," & iPCCNo & ",0,0,0,0,0,0"
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    sFille = sPRONAME & "_PCCMat" & i + 1 & ".3de"
                    objFunWriteOwnFile.WritePCCMat(sFille, i, iPCCNo)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    str3DWPFILEWRITER.WriteLine(strS) : str3DWPFILEWRITER.WriteLine(sFille)
                End If
            ElseIf iBaseNo >= 0 Then 'unbound layer
                ' Base, Subbase and Subgrade layers share class 3 and one counter. They are
                ' numbered together when indexing iFRM11DONE and when passed to WriteUMat.
                If iFRM11DONE(iBaseNo) = 1 Then 'The check is required to rerun data activity
                    strS = "Mat," & i + 1 & "," & "3," & iBaseNo & ",0,0,0,0,0,0"
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    sFille = sPRONAME & "_UMat" & i + 1 & ".3de"
                    objFunWriteOwnFile.WriteUMat(sFille, i, iBaseNo)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    str3DWPFILEWRITER.WriteLine(strS) : str3DWPFILEWRITER.WriteLine(sFille)
                End If
            End If
        Next
#End Region

#Region "9. Analysis Option"
        ' 75 is reported only once, after all layers, so progress does not move while the material
        ' files are being written.
        i_3dmovewinprogress = 75
        bgw3DMoveWin.ReportProgress(i_3dmovewinprogress)
        ' iANATYPE 0 writes the static result-location files and 1 writes the dynamic ones. Each
        ' branch tests two independent counts, so it can add zero, one or two pairs. These tags
        ' are plain names with no numeric fields.
        If iANATYPE = 0 Then 'static
            If iFRM12DONE = 1 Then 'The check is required to rerun data activity
                If iSTATICNOOFPOINTS > 0 Then
                    strS = "Res,statics,Points"
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    sFille = sPRONAME & "_ResSPoints.3de"
                    objFunWriteOwnFile.WriteStaticIndi(sFille)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    str3DWPFILEWRITER.WriteLine(strS)
                    str3DWPFILEWRITER.WriteLine(sFille)
                End If
                If iRESSTATICNOOFARRAY > 0 Then
                    strS = "Res,statics,Array"
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    sFille = sPRONAME & "_ResSArray.3de"
                    objFunWriteOwnFile.WriteStaticArray(sFille)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    str3DWPFILEWRITER.WriteLine(strS)
                    str3DWPFILEWRITER.WriteLine(sFille)
                End If
            End If
        ElseIf iANATYPE = 1 Then 'dynamic
            If iFRM13DONE = 1 Then 'The check is required to rerun data activity
                If iRESDYINO > 0 Then
                    strS = "Res,Dynamics,Points"
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    sFille = sPRONAME & "_ResDPoints.3de"
                    objFunWriteOwnFile.WriteDynamicIndi(sFille)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    str3DWPFILEWRITER.WriteLine(strS)
                    str3DWPFILEWRITER.WriteLine(sFille)
                End If
                If iNOOFARRAY > 0 Then
                    strS = "Res,Dynamics,Array"
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    sFille = sPRONAME & "_ResDArray.3de"
                    objFunWriteOwnFile.WriteDynamicArray(sFille)
                    If iCANCELBG = 1000 Then
                        iCANCELWRITE3DWIN = 1
                        GoTo L1
                    End If
                    str3DWPFILEWRITER.WriteLine(strS)
                    str3DWPFILEWRITER.WriteLine(sFille)
                End If
            End If
        End If

#End Region

#Region "Output resselection"

        i_3dmovewinprogress = 90
        bgw3DMoveWin.ReportProgress(i_3dmovewinprogress)

        ' This section is gated on the completion flag held in GlobVar_frm14 rather than on a flag
        ' of this form.
        If GlobVar_frm14.iFRM14DONE = 1 Then
            strS = "Outputresselection"
            If iCANCELBG = 1000 Then
                iCANCELWRITE3DWIN = 1
                GoTo L1
            End If
            sFille = sPRONAME & "_OutResSel.3de"
            objFunWriteOwnFile.WriteOutputResSelection(sFille)
            If iCANCELBG = 1000 Then
                iCANCELWRITE3DWIN = 1
                GoTo L1
            End If
            str3DWPFILEWRITER.WriteLine(strS)
            str3DWPFILEWRITER.WriteLine(sFille)
        End If
#End Region

#Region "Analysis Option"

        i_3dmovewinprogress = 92
        bgw3DMoveWin.ReportProgress(i_3dmovewinprogress)

        ' The analysis-option pair is written on every run that reaches this point, with no
        ' completion flag.
        strS = "AnalysisOption"
        If iCANCELBG = 1000 Then
            iCANCELWRITE3DWIN = 1
            GoTo L1
        End If
        sFille = sPRONAME & "_AnaOpt.3de"
        objFunWriteOwnFile.WriteAnalysisOption(sFille)
        If iCANCELBG = 1000 Then
            iCANCELWRITE3DWIN = 1
            GoTo L1
        End If
        str3DWPFILEWRITER.WriteLine(strS)
        ' Write, not WriteLine, leaves this file name without a line break. A break is added only
        ' when iANALYSIS is 1000, before the input-selection pair, so the index always ends with
        ' an unterminated file name.
        str3DWPFILEWRITER.Write(sFille)
        If iANALYSIS = 1000 Then
            str3DWPFILEWRITER.WriteLine()
            '3D-Input sheet selection
            strS = "InputSheetEslection"
            If iCANCELBG = 1000 Then
                iCANCELWRITE3DWIN = 1
                GoTo L1
            End If
            sFille = sPRONAME & "_xlInputSel.3de"
            objFunWriteOwnFile.WriteXlInputSelection(sFille)
            If iCANCELBG = 1000 Then
                iCANCELWRITE3DWIN = 1
                GoTo L1
            End If
            str3DWPFILEWRITER.WriteLine(strS)
            ' This name is also left unterminated, so it is the last line of the index when this
            ' branch runs.
            str3DWPFILEWRITER.Write(sFille)
        End If

        ' 100 is reported only on an uncancelled pass. A cancelled run stops at the last
        ' percentage it reached.
        i_3dmovewinprogress = 100
        bgw3DMoveWin.ReportProgress(i_3dmovewinprogress)

#End Region

' Every cancel after the index writer exists lands here, and a normal pass falls through to the
' same point. Close flushes the buffered index lines and releases the file.
L1:
        str3DWPFILEWRITER.Close()
L2:
        ' e.Result is set to True only when no cancellation is pending on the worker, and is left
        ' unassigned otherwise. The early exits above follow iCANCELBG, not CancellationPending,
        ' so a run stopped only through iCANCELBG still gets True here.
        If bgw3DMoveWin.CancellationPending Then
        Else
            e.Result = Not bgw3DMoveWin.CancellationPending
        End If
    End Sub
#End Region


End Class
