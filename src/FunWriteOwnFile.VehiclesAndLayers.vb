' Saves the program's in-memory input state for truck loads, off-highway vehicle loads,
' user-defined loads, suspension and road roughness, and layer properties to plain text files
' inside the folder held in sPRORUNINPUTSUBFOLDER. Each method opens a StreamWriter on that folder
' plus the given file name, writes values in a fixed order, and closes the writer. What gets
' written depends on "done" flags and on the load case number in GlobVar_frm04.iLCASENO. The
' values come from shared module-level and GlobVar_* variables, so these must be filled before a
' writer is called. No keys or labels mark the values, apart from a few title lines, so the order
' and conditions of the writes define each file's layout.
Option Strict Off
Option Explicit On
Imports ZedGraph
Imports CarlosAg.ExcelXmlWriter
Imports System.Math
Imports Microsoft.Office.Interop


Partial Public Class FunWriteOwnFile
    'write output text file

    Public Sub WriteTruckLoadUniformC(ByVal LoadtxtFile As String)
        ' To create a text file that gives the user the value of the tire pressure
        Dim LoadtxtFilePath As String
        Dim TruckLoadUniformC As System.IO.StreamWriter
        ' The path is joined with a literal backslash, so LoadtxtFile is used as a file name
        ' relative to the input subfolder.
        LoadtxtFilePath = sPRORUNINPUTSUBFOLDER & "\" & LoadtxtFile
        ' A StreamWriter built from a path alone creates the file or overwrites an existing one,
        ' so old contents are lost even when the checks below fail; in that case an empty file is
        ' left behind.
        TruckLoadUniformC = New System.IO.StreamWriter(LoadtxtFilePath)

        ' Anything is written only when the flag equals 1 and the load case number is 4; both
        ' conditions are needed.
        If GlobVar_frm07_4.iFRM07_4DONE = 1 Then
            If GlobVar_frm04.iLCASENO = 4 Then
                TruckLoadUniformC.WriteLine(("Truck Load Uniform Tire Load Circle"))
                TruckLoadUniformC.WriteLine(GlobVar_frm07_4.sSELAXLE)
                TruckLoadUniformC.WriteLine(CStr(GlobVar_frm07_4.iSELAXLE))
                TruckLoadUniformC.WriteLine(CStr(GlobVar_frm07_4.dTIRELOAD))
                TruckLoadUniformC.WriteLine(CStr(iFRCORFBC))
                TruckLoadUniformC.WriteLine(CStr(dFC))
                If iSELLOADTYPE = 0 Then
                    TruckLoadUniformC.WriteLine(CStr(iSELLOADTYPE))
                    TruckLoadUniformC.WriteLine("Uniform Contact Pressure Distribution")
                    TruckLoadUniformC.WriteLine(CStr(GlobVar_frm07_4.dTIREPRESSURE))
                    '06,18,07
                    TruckLoadUniformC.WriteLine(CStr(iSELLOADGEO))
                    TruckLoadUniformC.WriteLine(sSELLOADGEO)
                    ' This is the only circle-specific value. The ellipse and rectangle writers
                    ' put their own geometry values at this position.
                    TruckLoadUniformC.WriteLine(CStr(dCIRCALR))
                    TruckLoadUniformC.WriteLine(CStr(iFRM07_4DONE))
                    TruckLoadUniformC.WriteLine(CStr(iFRM07_4NOOFLOAD))

                End If


                ' These twelve trailing values are written whatever iSELLOADTYPE is, so a full
                ' circle file has 6 + 8 + 12 = 26 lines. They run XC, XE, YC, YE, then width
                ' before center, which differs from the off-highway order.
                TruckLoadUniformC.WriteLine(CStr(dimageL1))
                TruckLoadUniformC.WriteLine(CStr(dimageL2))
                TruckLoadUniformC.WriteLine(CStr(dimageS1))
                TruckLoadUniformC.WriteLine(CStr(dimageXC))
                TruckLoadUniformC.WriteLine(CStr(dimageXE))
                TruckLoadUniformC.WriteLine(CStr(dimageYC))
                '06,21,07
                TruckLoadUniformC.WriteLine(CStr(dimageYE))
                '06,22.07
                TruckLoadUniformC.WriteLine(CStr(dLOADAREAWIDTH))
                '06,25,07
                TruckLoadUniformC.WriteLine(CStr(dLOADINGAREACENTER))
                ' The last of these values is written with Write rather than WriteLine, so the
                ' file ends without a line terminator.
                TruckLoadUniformC.WriteLine(CStr(iFRMLOADFINISH))
                '06,26,07
                TruckLoadUniformC.WriteLine(CStr(GlobVar_frm07_4.iFRM07_4NOOFLOAD))
                '06,27,07
                TruckLoadUniformC.Write(CStr(GlobVar_frm07_4.iFRM07_4DONE))
            End If
        End If
        ' Close flushes the buffered text to disk and releases the file; until it runs, the
        ' written values may sit only in the writer's buffer.
        TruckLoadUniformC.Close()


    End Sub
    '
    Public Sub WriteTruckLoadUniformE(ByVal LoadtxtFile As String)
        ' To create a text file that gives the user the value of the tire pressure
        Dim LoadtxtFilePath As String
        Dim TruckLoadUniformE As System.IO.StreamWriter
        LoadtxtFilePath = sPRORUNINPUTSUBFOLDER & "\" & LoadtxtFile
        ' As in the circle writer, this creates or truncates the file before any condition is
        ' checked.
        TruckLoadUniformE = New System.IO.StreamWriter(LoadtxtFilePath)

        If GlobVar_frm07_4.iFRM07_4DONE = 1 Then
            If GlobVar_frm04.iLCASENO = 4 Then
                ' The layout matches the circle writer line for line except for this title and the
                ' single ellipse value below, so a full ellipse file also has 26 lines.
                TruckLoadUniformE.WriteLine(("Truck Load Uniform Tire Load Ellipse"))
                TruckLoadUniformE.WriteLine(GlobVar_frm07_4.sSELAXLE)
                TruckLoadUniformE.WriteLine(CStr(GlobVar_frm07_4.iSELAXLE))
                TruckLoadUniformE.WriteLine(CStr(GlobVar_frm07_4.dTIRELOAD))
                TruckLoadUniformE.WriteLine(CStr(iFRCORFBC))
                TruckLoadUniformE.WriteLine(CStr(dFC))
                If iSELLOADTYPE = 0 Then
                    TruckLoadUniformE.WriteLine(CStr(iSELLOADTYPE))
                    TruckLoadUniformE.WriteLine("Uniform Contact Pressure Distribution")
                    TruckLoadUniformE.WriteLine(CStr(GlobVar_frm07_4.dTIREPRESSURE))
                    '06,18,07
                    TruckLoadUniformE.WriteLine(CStr(iSELLOADGEO))
                    TruckLoadUniformE.WriteLine(sSELLOADGEO)
                    ' The ellipse writes one geometry value where the circle writes dCIRCALR, so
                    ' positions after it line up between the two files.
                    TruckLoadUniformE.WriteLine(CStr(dELLIPSEL))
                    TruckLoadUniformE.WriteLine(CStr(iFRM07_4DONE))
                    TruckLoadUniformE.WriteLine(CStr(iFRM07_4NOOFLOAD))

                End If
                TruckLoadUniformE.WriteLine(CStr(dimageL1))
                TruckLoadUniformE.WriteLine(CStr(dimageL2))
                TruckLoadUniformE.WriteLine(CStr(dimageS1))
                TruckLoadUniformE.WriteLine(CStr(dimageXC))
                TruckLoadUniformE.WriteLine(CStr(dimageXE))
                TruckLoadUniformE.WriteLine(CStr(dimageYC))
                '06,21,07
                TruckLoadUniformE.WriteLine(CStr(dimageYE))
                '06,22.07
                TruckLoadUniformE.WriteLine(CStr(dLOADAREAWIDTH))
                '06,25,07
                TruckLoadUniformE.WriteLine(CStr(dLOADINGAREACENTER))
                ' The final value again goes out through Write, leaving no terminator at the end
                ' of the file.
                TruckLoadUniformE.WriteLine(CStr(iFRMLOADFINISH))
                '06,26,07
                TruckLoadUniformE.WriteLine(CStr(GlobVar_frm07_4.iFRM07_4NOOFLOAD))
                '06,27,07
                TruckLoadUniformE.Write(CStr(GlobVar_frm07_4.iFRM07_4DONE))
            End If
        End If
        TruckLoadUniformE.Close()


    End Sub
    '
    Public Sub WriteTruckLoadUniformR(ByVal LoadtxtFile As String)
        ' To create a text file that gives the user the value of the tire pressure
        Dim LoadtxtFilePath As String
        Dim TruckLoadUniformR As System.IO.StreamWriter
        LoadtxtFilePath = sPRORUNINPUTSUBFOLDER & "\" & LoadtxtFile
        ' The file is created or truncated here, whatever the flags below hold.
        TruckLoadUniformR = New System.IO.StreamWriter(LoadtxtFilePath)

        If GlobVar_frm07_4.iFRM07_4DONE = 1 Then
            If GlobVar_frm04.iLCASENO = 4 Then
                ' The layout matches the circle and ellipse writers, except that the geometry part
                ' holds three values.
                TruckLoadUniformR.WriteLine(("Truck Load Uniform Tire Load Rectangle"))
                TruckLoadUniformR.WriteLine(GlobVar_frm07_4.sSELAXLE)
                TruckLoadUniformR.WriteLine(CStr(GlobVar_frm07_4.iSELAXLE))
                TruckLoadUniformR.WriteLine(CStr(GlobVar_frm07_4.dTIRELOAD))
                TruckLoadUniformR.WriteLine(CStr(iFRCORFBC))
                TruckLoadUniformR.WriteLine(CStr(dFC))
                If iSELLOADTYPE = 0 Then
                    TruckLoadUniformR.WriteLine(CStr(iSELLOADTYPE))
                    TruckLoadUniformR.WriteLine("Uniform Contact Pressure Distribution")
                    TruckLoadUniformR.WriteLine(CStr(GlobVar_frm07_4.dTIREPRESSURE))
                    '06,18,07
                    TruckLoadUniformR.WriteLine(CStr(iSELLOADGEO))
                    TruckLoadUniformR.WriteLine(sSELLOADGEO)
                    '07,30,07
                    TruckLoadUniformR.WriteLine(CStr(dRECTASPRATIO))
                    TruckLoadUniformR.WriteLine(CStr(dRECTCALA))
                    TruckLoadUniformR.WriteLine(CStr(dRECTCALB))
                    TruckLoadUniformR.WriteLine(CStr(iFRM07_4DONE))
                    TruckLoadUniformR.WriteLine(CStr(iFRM07_4NOOFLOAD))

                End If
                ' These are the same twelve trailing values, in the same order, as in the circle
                ' and ellipse files.
                TruckLoadUniformR.WriteLine(CStr(dimageL1))
                TruckLoadUniformR.WriteLine(CStr(dimageL2))
                TruckLoadUniformR.WriteLine(CStr(dimageS1))
                TruckLoadUniformR.WriteLine(CStr(dimageXC))
                TruckLoadUniformR.WriteLine(CStr(dimageXE))
                TruckLoadUniformR.WriteLine(CStr(dimageYC))
                '06,21,07
                TruckLoadUniformR.WriteLine(CStr(dimageYE))
                '06,22.07
                TruckLoadUniformR.WriteLine(CStr(dLOADAREAWIDTH))
                '06,25,07
                TruckLoadUniformR.WriteLine(CStr(dLOADINGAREACENTER))
                TruckLoadUniformR.WriteLine(CStr(iFRMLOADFINISH))
                '06,26,07
                TruckLoadUniformR.WriteLine(CStr(GlobVar_frm07_4.iFRM07_4NOOFLOAD))
                '06,27,07
                TruckLoadUniformR.Write(CStr(GlobVar_frm07_4.iFRM07_4DONE))
            End If
        End If
        TruckLoadUniformR.Close()


    End Sub

    'write the text file for the case of Off-Highway Vehicle All Wheel Configurations
    Public Sub WriteOffLoadtxtFile(ByVal LoadtxtFile As String)
        Dim LoadtxtFilePath As String
        Dim OffLoadTextFile As System.IO.StreamWriter
        LoadtxtFilePath = sPRORUNINPUTSUBFOLDER & "\" & LoadtxtFile
        ' The file is created or truncated before the flags are tested.
        OffLoadTextFile = New System.IO.StreamWriter(LoadtxtFilePath)
        ' All content sits under this flag, and the second section's check is nested inside it.
        ' The GlobVar_frm07_06 values are therefore never written unless this flag is also 1.
        If GlobVar_frm07_05.iFRM07_05DONE = 1 Then
            ' The first section is 28 lines: a title, flags, vehicle selections with their list
            ' indexes, geometry, tire data and the computed loads.
            If GlobVar_frm04.iLCASENO = 5 Then
                OffLoadTextFile.WriteLine(("Load -Off Highway Vehicle"))
                OffLoadTextFile.WriteLine(CStr(iFRM07_05DONE))
                OffLoadTextFile.WriteLine(CStr(iFRM07_05NOOFLOAD))
                OffLoadTextFile.WriteLine(sVEHICLETYPE)
                OffLoadTextFile.WriteLine(CStr(iVEHICLETYPEINDEX))
                OffLoadTextFile.WriteLine(sVEHICLEMANU)
                OffLoadTextFile.WriteLine(CStr(iVEHICLEMANUINDEX))
                OffLoadTextFile.WriteLine(sVEHICLEPID)
                OffLoadTextFile.WriteLine(CStr(iVEHICLEPIDINDEX))
                OffLoadTextFile.WriteLine(sFRONTAXLECONFIG)
                OffLoadTextFile.WriteLine(sREARAXLECONFIG)
                ' These three come from GlobVar_frm07_05, while the second section writes the
                ' unqualified dimageL1, dimageL2 and dimageS1.
                OffLoadTextFile.WriteLine(CStr(GlobVar_frm07_05.dL1))
                OffLoadTextFile.WriteLine(CStr(GlobVar_frm07_05.dL2))
                OffLoadTextFile.WriteLine(CStr(GlobVar_frm07_05.dS1))
                OffLoadTextFile.WriteLine(CStr(dEDGETOLC))
                OffLoadTextFile.WriteLine(GlobVar_frm07_05.sTIRETYPE)
                OffLoadTextFile.WriteLine(CStr(GlobVar_frm07_05.iTIRETYPEINDEX))
                OffLoadTextFile.WriteLine(CStr(dLOADEDAREA))
                OffLoadTextFile.WriteLine(CStr(dFRONTEMPTYLOAD))
                OffLoadTextFile.WriteLine(CStr(dREAREMPTYLOAD))
                OffLoadTextFile.WriteLine(CStr(dLOADCENTER))
                OffLoadTextFile.WriteLine(CStr(dPAYLOAD))
                OffLoadTextFile.WriteLine(CStr(dFRONTAXLELOADP))
                OffLoadTextFile.WriteLine(CStr(dREARAXLELOADP))
                OffLoadTextFile.WriteLine(CStr(dFRONTAXLELOAD))
                OffLoadTextFile.WriteLine(CStr(dREARAXLELOAD))
                OffLoadTextFile.WriteLine(CStr(dFRONTTIRELOAD))
                OffLoadTextFile.WriteLine(CStr(dREARTIRELOAD))

            End If
            '
            If GlobVar_frm07_06.iFRM07_06DONE = 1 Then
                ' The second section adds 25 lines. It needs its own flag and load case 5 as well;
                ' if only the first section qualifies, the file stops after 28 lines.
                If GlobVar_frm04.iLCASENO = 5 Then
                    OffLoadTextFile.WriteLine(CStr(GlobVar_frm07_06.iSELAXLE))
                    OffLoadTextFile.WriteLine(GlobVar_frm07_06.sSELAXLE)
                    OffLoadTextFile.WriteLine(CStr(iFRICTYPE))
                    OffLoadTextFile.WriteLine(CStr(dFRIC))
                    OffLoadTextFile.WriteLine(CStr(GlobVar_frm07_06.dTIRELOAD))
                    OffLoadTextFile.WriteLine(CStr(GlobVar_frm07_06.dTIREPRESSURE))
                    OffLoadTextFile.WriteLine(CStr(GlobVar_frm07_06.iLOADSHAPE))
                    OffLoadTextFile.WriteLine(sLOADSHAPE)
                    ' The circle, ellipse and rectangle dimensions are all written whatever
                    ' iLOADSHAPE holds, so this section's layout does not depend on the shape.
                    OffLoadTextFile.WriteLine(CStr(GlobVar_frm07_06.dCIRR))
                    OffLoadTextFile.WriteLine(CStr(GlobVar_frm07_06.dELLL))
                    OffLoadTextFile.WriteLine(CStr(GlobVar_frm07_06.dRECTa))
                    OffLoadTextFile.WriteLine(CStr(GlobVar_frm07_06.dRECTb))
                    OffLoadTextFile.WriteLine(CStr(GlobVar_frm07_06.dRECTASP))
                    OffLoadTextFile.WriteLine(CStr(dimageL1))
                    OffLoadTextFile.WriteLine(CStr(dimageL2))
                    OffLoadTextFile.WriteLine(CStr(dimageS1))
                    ' The order here is XC, YC, XE, YE, then center before width, which differs
                    ' from the uniform truck files.
                    OffLoadTextFile.WriteLine(CStr(dimageXC))
                    OffLoadTextFile.WriteLine(CStr(dimageYC))
                    OffLoadTextFile.WriteLine(CStr(dimageXE))
                    OffLoadTextFile.WriteLine(CStr(dimageYE))
                    OffLoadTextFile.WriteLine(CStr(dLOADINGAREACENTER))
                    OffLoadTextFile.WriteLine(CStr(dLOADAREAWIDTH))
                    OffLoadTextFile.WriteLine(CStr(iFRMLOADFINISH))
                    OffLoadTextFile.WriteLine(CStr(GlobVar_frm07_06.iFRM07_06DONE))
                    ' Unlike the truck writers, this section ends with WriteLine, so the file ends
                    ' with a line terminator.
                    OffLoadTextFile.WriteLine(CStr(GlobVar_frm07_06.iFRM07_06NOOFLOAD))
                End If
            End If
        End If
        OffLoadTextFile.Close()
    End Sub
    'write the User-Define load text file
    Public Sub WriteUserLoadtxtFile(ByVal LoadtxtFile As String)
        Dim LoadtxtFilePath As String
        Dim UserLoadTextFile As System.IO.StreamWriter
        LoadtxtFilePath = sPRORUNINPUTSUBFOLDER & "\" & LoadtxtFile
        UserLoadTextFile = New System.IO.StreamWriter(LoadtxtFilePath)

        ' The done flag and load count are written before any check, so the file always has at
        ' least these two lines, even for other load cases.
        UserLoadTextFile.WriteLine(CStr(iFRM06DONE))
        UserLoadTextFile.WriteLine(CStr(iFRM06NOOFLOAD))
        If iFRM06DONE = 1 Then
            ' The rest is written only when the flag is 1 and the load case number is 6.
            If GlobVar_frm04.iLCASENO = 6 Then
                Dim i As Integer

                UserLoadTextFile.WriteLine(("UserLoad"))
                ' These values are passed without CStr, so the WriteLine overload for each
                ' variable's type produces the text.
                UserLoadTextFile.WriteLine((dDX))
                UserLoadTextFile.WriteLine((dDY))
                UserLoadTextFile.WriteLine((dXc))
                UserLoadTextFile.WriteLine(iNOOFLOADPOINTS)
                UserLoadTextFile.WriteLine(iLOADTXTTYPE)
                ' A type of 0 puts the point rows right after the type line. Any other value first
                ' writes the sLOADTXTFILE line, and the rows that follow are identical.
                If iLOADTXTTYPE = 0 Then
                    ' Each point becomes one row of five tab-separated fields. The arrays must
                    ' hold at least iNOOFLOADPOINTS entries, and with 0 points the loop does not
                    ' run.
                    For i = 0 To iNOOFLOADPOINTS - 1

                        UserLoadTextFile.Write(CStr(iPOINTX(i)))
                        UserLoadTextFile.Write(vbTab)
                        UserLoadTextFile.Write(CStr(iPOINTY(i)))
                        UserLoadTextFile.Write(vbTab)
                        UserLoadTextFile.Write(CStr(dSZZ(i)))
                        UserLoadTextFile.Write(vbTab)
                        UserLoadTextFile.Write(CStr(dSXZ(i)))
                        UserLoadTextFile.Write(vbTab)
                        UserLoadTextFile.Write(CStr(dSYZ(i)))
                        ' Line breaks go only between rows: with 3 points, they follow i = 0 and i
                        ' = 1 but not i = 2, so the file ends without a terminator.
                        If i <= iNOOFLOADPOINTS - 2 Then
                            UserLoadTextFile.WriteLine()
                        End If

                    Next i

                Else
                    UserLoadTextFile.WriteLine(sLOADTXTFILE)
                    ' This is the same row format and the same no-trailing-break rule as in the
                    ' type 0 branch.
                    For i = 0 To iNOOFLOADPOINTS - 1

                        UserLoadTextFile.Write(CStr(iPOINTX(i)))
                        UserLoadTextFile.Write(vbTab)
                        UserLoadTextFile.Write(CStr(iPOINTY(i)))
                        UserLoadTextFile.Write(vbTab)
                        UserLoadTextFile.Write(CStr(dSZZ(i)))
                        UserLoadTextFile.Write(vbTab)
                        UserLoadTextFile.Write(CStr(dSXZ(i)))
                        UserLoadTextFile.Write(vbTab)
                        UserLoadTextFile.Write(CStr(dSYZ(i)))
                        If i <= iNOOFLOADPOINTS - 2 Then
                            UserLoadTextFile.WriteLine()
                        End If
                    Next i



                End If


            End If
        End If

        UserLoadTextFile.Close()
    End Sub
    'write the text file for vehicle suspension and road roughness (frm08)
    Public Sub WriteSuspension(ByVal txtFile As String)
        Dim FilePath As String
        Dim suspensiontxt As System.IO.StreamWriter
        FilePath = sPRORUNINPUTSUBFOLDER & "\" & txtFile
        suspensiontxt = New System.IO.StreamWriter(FilePath)
        ' Four header lines are always written. Here the load count comes before the done flag,
        ' the reverse of the user-load and layer files.
        suspensiontxt.WriteLine(("Vehicle Suspension and Road Roughness"))
        suspensiontxt.WriteLine(CStr(iFRM8NOOFLOAD))
        suspensiontxt.WriteLine(CStr(iFRM8DONE))
        suspensiontxt.WriteLine(CStr(iDLCTYPE))
        ' iDLCTYPE selects the layout. Any value other than 0 or 1 leaves the file at the four
        ' header lines.
        If iDLCTYPE = 0 Then

            suspensiontxt.WriteLine(sVSUSPENSION)

            suspensiontxt.WriteLine(CStr(iVSUSPENSIONINDEX))

            suspensiontxt.WriteLine(sROADROUGH)

            ' This uses Write with no terminator. If iVSUSPENSIONINDEX is 0 or less, the file ends
            ' on this value.
            suspensiontxt.Write(CStr(iROADROUGHINDEX))
            '
            If iVSUSPENSIONINDEX > 0 Then
                ' The line break is added only here, to close the previous value before the extra
                ' fields continue.
                suspensiontxt.WriteLine()
                suspensiontxt.WriteLine(sDATABASE)
                suspensiontxt.WriteLine(CStr(iDATABASEINDEX))
                suspensiontxt.Write(CStr(dDLC))
            End If
        ElseIf iDLCTYPE = 1 Then
            ' The type 1 layout writes sVSUSPENSION without its index, and writes a numeric
            ' dROADROUGH after the road index in place of the road name.
            suspensiontxt.WriteLine(sAXLETYPE)
            suspensiontxt.WriteLine(CStr(iAXLETYPE))
            suspensiontxt.WriteLine(sVSUSPENSION)
            suspensiontxt.WriteLine(CStr(iROADROUGHINDEX))
            suspensiontxt.WriteLine(CStr(dROADROUGH))
            ' Here too the last value is written without a terminator.
            suspensiontxt.Write(CStr(dDLC))
        End If

        ' Closing flushes the buffered text; without it the file could be left incomplete.
        suspensiontxt.Close()
    End Sub
    'write the text file for the case with Layer-Properties (frm09)
    Public Sub WriteLayerTxtFile(ByVal LayerTxtFile As String)
        Dim LayerTxtFilePath As String
        Dim LayertxtFileStream As System.IO.StreamWriter
        LayerTxtFilePath = sPRORUNINPUTSUBFOLDER & "\" & LayerTxtFile
        ' As in the other writers, the file is created or overwritten before the done flag is
        ' checked.
        LayertxtFileStream = New System.IO.StreamWriter(LayerTxtFilePath)

        LayertxtFileStream.WriteLine((CStr(iFRM09DONE)))    'line 1
        LayertxtFileStream.WriteLine((CStr(iFRM09NOOFLOAD)))    'line 2
        ' When the flag is not 1, the file holds only its first two lines.
        If iFRM09DONE = 1 Then
            'line3
            LayertxtFileStream.WriteLine(("Layer Properties"))
            LayertxtFileStream.WriteLine((CStr(iNLAYERS)))    'line 4
            LayertxtFileStream.WriteLine((CStr(iNOOFASPMAT)))    'line5
            LayertxtFileStream.WriteLine((CStr(iNOOFPCCMAT)))    'line6
            LayertxtFileStream.WriteLine((CStr(iNOOFUMAT)))      'line6A
            '
            Dim i As Integer
            ' Each layer becomes one comma-separated row. Thickness and unit weight use invariant
            ' culture, so their decimal separator is always a period and never clashes with the
            ' field commas. The CStr calls used elsewhere follow the current culture instead.
            For i = 0 To iNLAYERS - 1
                LayertxtFileStream.Write((CStr(GlobVar_frm09.iLAYERNO(i))))   'line 7-end
                LayertxtFileStream.Write(",")
                ' Layer type and material strings are written as they are, so any comma inside
                ' them adds an extra field to the row.
                LayertxtFileStream.Write((sLAYERTYPE(i)))
                LayertxtFileStream.Write(",")
                LayertxtFileStream.Write((sLAYERMAT(i)))
                LayertxtFileStream.Write(",")
                LayertxtFileStream.Write(dLAYERTHICKNESS(i).ToString(Globalization.CultureInfo.InvariantCulture))
                LayertxtFileStream.Write(",")
                LayertxtFileStream.Write(dMATUNITWEIGHT(i).ToString(Globalization.CultureInfo.InvariantCulture))
                ' Line breaks go only between rows: with 2 layers, only the first row is followed
                ' by one. With iNLAYERS at 0, no rows are written.
                If i <= iNLAYERS - 2 Then
                    LayertxtFileStream.WriteLine()
                End If
            Next i
        End If
        ' Close flushes the last row, which has no terminator.
        LayertxtFileStream.Close()
    End Sub
End Class
