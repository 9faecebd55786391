' Writes truck and tire loading inputs, held in shared global state, into plain-text files in the
' run-input subfolder, one value per line. Each method builds a path, opens a StreamWriter, writes
' values guarded by completion flags and the load-case number, then closes the writer. The writer
' is created before any check, so an existing file is always replaced, even when no guard passes
' and nothing is written. There are no keys or separators, so line order alone is the format and
' must match whatever reads these files. Numbers go through CStr, which formats them with the
' current culture.
Option Strict Off
Option Explicit On

Imports System.IO
Imports VB = Microsoft.VisualBasic

Partial Public Class FunWriteOwnFile
    ''' <summary>
    ''' ''TRUCK INTERRELATIONSHIP
    ''' </summary>
    Sub WriteDataInterLoadTxtFile(ByVal LoadtxtFile As String)

        ' The file name is joined to the run-input subfolder with a literal backslash, so a
        ' LoadtxtFile that already holds a path would nest inside that folder.
        Dim sFolder As String = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & LoadtxtFile
        ' StreamWriter(path) creates the file or truncates an existing one, writing UTF-8; it
        ' throws if the subfolder does not exist.
        Dim ROinputfiles As New StreamWriter(sFolder)

        ' With the tire-parameter step not finished, both blocks are skipped and the file is left
        ' empty (zero bytes).
        If GlobVar_frm07_1.iFRM07_1DONE = 1 Then
            ' Only load case 3 writes anything here; any other case number also leaves the file
            ' empty.
            If GlobVar_frm04.iLCASENO = 3 Then
                ' A fixed label heads the file, then 31 more lines follow in this block, for 32
                ' lines in all.
                ROinputfiles.WriteLine("User Data Load")

                '''''''  Tire parameters
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_1.iFRM07_1DONE))

                ROinputfiles.WriteLine(CStr(GlobVar_frm07_1.iFRM07_1NOOFLOAD))
                ROinputfiles.WriteLine(GlobVar_frm07_1.sTIRETYPE)
                ROinputfiles.WriteLine(GlobVar_frm07_1.sTIRETYPENO)
                ROinputfiles.WriteLine(GlobVar_frm07_1.sMEASDEVICE)
                ROinputfiles.WriteLine(GlobVar_frm07_1.sMEASDEVICESDUAL)
                ROinputfiles.WriteLine(GlobVar_frm07_1.sTIREPRESSURE)
                ROinputfiles.WriteLine(GlobVar_frm07_1.sTIREPRESSURENO)
                ROinputfiles.WriteLine(GlobVar_frm07_1.sDATABASENAME)
                ROinputfiles.WriteLine(GlobVar_frm07_1.sSPEED)
                ROinputfiles.WriteLine(GlobVar_frm07_1.sSPEEDNO)
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_1.iTYPREFRIC))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_1.dFRICCOEFF))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_1.dFRD))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_1.dFRC))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_1.dFBC))

                ROinputfiles.WriteLine(CStr(GlobVar_frm07_1.iLOADTYPE))
                ROinputfiles.WriteLine(GlobVar_frm07_1.sTIRELOAD)

                ' The interrelationship load comes first, then the max and min load fields as
                ' strings and then as doubles, in that order.
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_1.dTIREINTERLOAD))
                ROinputfiles.WriteLine(GlobVar_frm07_1.sTIREINTERMAXLOADNO)
                ROinputfiles.WriteLine(GlobVar_frm07_1.sTIREINTERMINLOADNO)
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_1.dTIREINTERMAXLOAD))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_1.dTIREINTERMINLOAD))

                ' Two file names, then their two paths, then two load factors: each pair runs
                ' first item, second item.
                ROinputfiles.WriteLine(GlobVar_frm07_1.sINTER_FILENAME1)
                ROinputfiles.WriteLine(GlobVar_frm07_1.sINTER_FILENAME2)

                ROinputfiles.WriteLine(GlobVar_frm07_1.sINTERFILENAMEPATH1)
                ROinputfiles.WriteLine(GlobVar_frm07_1.sINTERFILENAMEPATH2)
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_1.dLOADFACTOR1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_1.dLOADFACTOR2))

                ' This value is 1 exactly when the 16-line axle and geometry block below is
                ' appended, because the load case and the tire flag were already checked.
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_2.iFRM07_2DONE))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_2.iFRM07_2NOOFLOAD))

            End If
        End If
        ' This block depends on iFRM07_1DONE, iFRM07_2DONE and the load case, so it only follows the first block.
        If GlobVar_frm07_1.iFRM07_1DONE = 1 AndAlso GlobVar_frm07_2.iFRM07_2DONE = 1 Then
            If GlobVar_frm04.iLCASENO = 3 Then
                ' Axle name and its five values come first, then seven image geometry values, then
                ' two loading-area values, then the finish flag.
                ROinputfiles.WriteLine(GlobVar_frm07_2.sAXLENAME)
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_2.dUL1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_2.dUL2))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_2.dUS1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_2.dLF1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_2.dLF2))


                ' These seven image values and the three form-04 values after them are written in
                ' the same order in WriteTruckLoadDataTire.
                ROinputfiles.WriteLine(CStr(GlobVar_frm12.dimageL1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm12.dimageL2))
                ROinputfiles.WriteLine(CStr(GlobVar_frm12.dimageS1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm12.dimageXC))
                ROinputfiles.WriteLine(CStr(GlobVar_frm12.dimageXE))
                ROinputfiles.WriteLine(CStr(GlobVar_frm12.dimageYC))
                ROinputfiles.WriteLine(CStr(GlobVar_frm12.dimageYE))

                ROinputfiles.WriteLine(CStr(GlobVar_frm04.dLOADAREAWIDTH))
                ROinputfiles.WriteLine(CStr(GlobVar_frm04.dLOADINGAREACENTER))

                ' Write leaves no trailing newline, so the file ends on this value; a full file is
                ' 32 + 16 = 48 lines.
                ROinputfiles.Write(CStr(GlobVar_frm04.iFRMLOADFINISH))
            End If
        End If


        ' Close flushes the buffered text to disk and releases the file; until then the content
        ' may not be on disk.
        ROinputfiles.Close()
    End Sub

    ''TRUCK LOADING
    Sub WriteTruckLoad(ByVal LoadtxtFile As String)

        ' Builds the same kind of path as the other methods; the file is replaced on every call.
        Dim sFolder As String = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & LoadtxtFile
        Dim ROinputfiles As New StreamWriter(sFolder)

        ' With the truck step not finished, or with a load case other than 4, the file comes out
        ' empty.
        If GlobVar_frm07_3.iFRM07_3DONE = 1 Then


            If GlobVar_frm04.iLCASENO = 4 Then    '''2017
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dAL1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dAL2))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dH1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dH2))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dH3))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dD1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dD2))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dD3))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dW1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dW2))
                ' The braking flag is written, but this method writes the same layout whatever its
                ' value.
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.iBRAKINGCONDTION))

                ' This label is written unconditionally, regardless of the braking flag just
                ' written.
                ROinputfiles.WriteLine("Non-Breaking Condition")

                ' Each axle setting is a name followed by its index, for steer, drive and trailer
                ' in that order.
                ROinputfiles.WriteLine(GlobVar_frm07_3.sSAXLECONFIG)
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.iSAXLECONFIG))
                ROinputfiles.WriteLine(GlobVar_frm07_3.sDAXLECONFIG)
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.iDAXLECONFIG))
                ROinputfiles.WriteLine(GlobVar_frm07_3.sTAXLECONFIG)
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.iTAXLECONFIG))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dSPEEDATBRAKE))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dSTOPDIST))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dSLOPE))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dDL1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dDS1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dTL1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dTS1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dLOADEDRADIUS))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.iDRIVENOOFTIRES))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.iTRAILNOOFTIRES))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dSTEERTIRELOAD))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dDRIVETIRELOAD))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dTRAILTIRELOAD))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dSTEERFBC))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dDRIVEFBC))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dTRAILFBC))
                ' Always 1 here, since the block runs only when this flag equals 1.
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.iFRM07_3DONE))
                ' Write, not WriteLine, so the last line has no newline; the block is 36 lines: 11
                ' geometry values, the label, 6 axle lines and 18 more.
                ROinputfiles.Write(CStr(GlobVar_frm07_3.iFRM7_3NOOFLOAD))
            End If
        End If

        ' Without Close the buffered lines may never reach the file.
        ROinputfiles.Close()
    End Sub

    '    'INPUT FOR MANUAL TRUCK LOADING NON BREAKING CONDITION
    Sub WriteTruckLoadNonBreaking(ByVal LoadtxtFile As String)

        ' Output matches WriteTruckLoad line for line, except for one header line written first.
        Dim sFolder As String = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & LoadtxtFile
        Dim ROinputfiles As New StreamWriter(sFolder)


        ' Written before any check, so even when the truck step is not finished the file holds
        ' this single line.
        ROinputfiles.WriteLine("18 Wheeler Truck")  'LOAD TYPE ,TRUCK CAR


        If GlobVar_frm07_3.iFRM07_3DONE = 1 Then


            If GlobVar_frm04.iLCASENO = 4 Then    '''2017
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dAL1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dAL2))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dH1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dH2))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dH3))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dD1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dD2))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dD3))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dW1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dW2))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.iBRAKINGCONDTION))

                ' As in WriteTruckLoad, this label does not depend on the braking flag.
                ROinputfiles.WriteLine("Non-Breaking Condition")

                ROinputfiles.WriteLine(GlobVar_frm07_3.sSAXLECONFIG)
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.iSAXLECONFIG))
                ROinputfiles.WriteLine(GlobVar_frm07_3.sDAXLECONFIG)
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.iDAXLECONFIG))
                ROinputfiles.WriteLine(GlobVar_frm07_3.sTAXLECONFIG)
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.iTAXLECONFIG))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dSPEEDATBRAKE))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dSTOPDIST))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dSLOPE))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dDL1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dDS1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dTL1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dTS1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dLOADEDRADIUS))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.iDRIVENOOFTIRES))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.iTRAILNOOFTIRES))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dSTEERTIRELOAD))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dDRIVETIRELOAD))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dTRAILTIRELOAD))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dSTEERFBC))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dDRIVEFBC))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dTRAILFBC))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.iFRM07_3DONE))
                ' Here the file ends after 37 lines: the header plus the 36-line truck block.
                ROinputfiles.Write(CStr(GlobVar_frm07_3.iFRM7_3NOOFLOAD))
            End If
        End If

        ROinputfiles.Close()
    End Sub
    ''' <summary>
    ''' Writes a load-case header, then truck data whose length depends on the braking flag.
    ''' </summary>
    Sub WriteTruckLoadBreaking(ByVal LoadtxtFile As String)

        Dim sFolder As String = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & LoadtxtFile
        Dim ROinputfiles As New StreamWriter(sFolder)


        ' The load-case header is six lines and is written only when the form-04 step is finished;
        ' otherwise the file starts directly with truck data.
        If GlobVar_frm04.iFRM04DONE = 1 Then
            ROinputfiles.WriteLine("LoadCases") 'FRM 04
            ROinputfiles.WriteLine(GlobVar_frm04.sLCASE)  'For Loadcase #2016
            ' The load-case number is written here, and the truck block below follows only when
            ' this value is 4.
            ROinputfiles.WriteLine(CStr(GlobVar_frm04.iLCASENO)) 'For Loadcase #
            ROinputfiles.WriteLine(CStr(GlobVar_frm04.iTLTYPE))

            ' Always 1 inside this guard.
            ROinputfiles.WriteLine(CStr(GlobVar_frm04.iFRM04DONE))
            ROinputfiles.WriteLine(CStr(GlobVar_frm04.iFRM04NOOFLOAD))
        End If

        If GlobVar_frm07_3.iFRM07_3DONE = 1 Then


            ' Even with the header written, a load case other than 4 ends the file after those six
            ' lines.
            If GlobVar_frm04.iLCASENO = 4 Then    '''2017
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dAL1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dAL2))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dH1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dH2))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dH3))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dD1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dD2))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dD3))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dW1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dW2))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.iBRAKINGCONDTION))
                ' Only a flag of exactly 1 adds the label, the six axle lines and six braking
                ' values; any other value drops all 13 lines, including the axle configuration.
                If GlobVar_frm07_3.iBRAKINGCONDTION = 1 Then
                    ROinputfiles.WriteLine("Breaking Condition")

                    ROinputfiles.WriteLine(GlobVar_frm07_3.sSAXLECONFIG)
                    ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.iSAXLECONFIG))

                    ROinputfiles.WriteLine(GlobVar_frm07_3.sDAXLECONFIG)
                    ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.iDAXLECONFIG))

                    ROinputfiles.WriteLine(GlobVar_frm07_3.sTAXLECONFIG)
                    ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.iTAXLECONFIG))
                    ' Steer, drive and trailer values in that order, twice: first one group of
                    ' three, then the push pressures.
                    ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dSTEERBG))
                    ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dDRIVEBG))
                    ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dTRAILERBG))
                    ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dSTEERPUSHPRESSURE))
                    ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dDRIVEPUSHPRESSURE))
                    ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dTRAILERPUSHPRESSURE))

                End If

                ' Common tail of 18 lines; e.g. with the header and a flag of 1 the file is 6 + 11
                ' + 13 + 18 = 48 lines, and with a flag of 0 it is 6 + 11 + 18 = 35.
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dSPEEDATBRAKE))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dSTOPDIST))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dSLOPE))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dDL1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dDS1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dTL1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dTS1))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dLOADEDRADIUS))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.iDRIVENOOFTIRES))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.iTRAILNOOFTIRES))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dSTEERTIRELOAD))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dDRIVETIRELOAD))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dTRAILTIRELOAD))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dSTEERFBC))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dDRIVEFBC))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.dTRAILFBC))
                ROinputfiles.WriteLine(CStr(GlobVar_frm07_3.iFRM07_3DONE))
                ' No trailing newline after the last value.
                ROinputfiles.Write(CStr(GlobVar_frm07_3.iFRM7_3NOOFLOAD))
            End If
        End If

        ' Flushes and releases the file for the next step to read.
        ROinputfiles.Close()
    End Sub

    ''' <summary>
    ''' Has no guard at all: every field is written whether or not its form step is finished.
    ''' </summary>
    Sub WriteTruckLoadDataTire(ByVal LoadtxtFile As String)
        Dim sFolder As String = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & LoadtxtFile
        Dim ROinputfiles As New StreamWriter(sFolder)

        ' Fixed heading on the first line.
        ROinputfiles.WriteLine("Truck Load Data Tire")


        ' Selected axle as a name then its index; the same name-then-index pairing repeats for
        ' tire type, measuring device, pressure and speed below.
        ROinputfiles.WriteLine(GlobVar_frm07_4.sSELAXLE)
        ROinputfiles.WriteLine(CStr(GlobVar_frm07_4.iSELAXLE))
        ROinputfiles.WriteLine(CStr(GlobVar_frm07_4.dTIRELOAD))
        ROinputfiles.WriteLine(CStr(GlobVar_frm07_4.iFRCORFBC))
        ROinputfiles.WriteLine(CStr(GlobVar_frm07_4.dFC))
        ROinputfiles.WriteLine(CStr(GlobVar_frm07_4.iSELLOADTYPE))
        ' This label is written unconditionally, whatever load type was selected on the line
        ' before.
        ROinputfiles.WriteLine("Contact Pressure Distribution From Database")
        ROinputfiles.WriteLine(GlobVar_frm07_4.sTIRETYPE)
        ROinputfiles.WriteLine(CStr(GlobVar_frm07_4.iTIRETYPEINDEX))

        ROinputfiles.WriteLine(GlobVar_frm07_4.sMEASDEVICE)
        ROinputfiles.WriteLine(CStr(GlobVar_frm07_4.iMEASDEVICEINDEX))

        ROinputfiles.WriteLine(GlobVar_frm07_4.sTIREPRESSURE)
        ROinputfiles.WriteLine(CStr(GlobVar_frm07_4.iTIREPRESSUREINDEX))

        ROinputfiles.WriteLine(GlobVar_frm07_4.sAVGSPEED)
        ROinputfiles.WriteLine(CStr(GlobVar_frm07_4.iSPEEDINDEX))


        ' The finish flag and load count are written mid-file here, not at the end as in the truck
        ' methods.
        ROinputfiles.WriteLine(CStr(GlobVar_frm07_4.iFRM07_4DONE))
        ROinputfiles.WriteLine(CStr(GlobVar_frm07_4.iFRM07_4NOOFLOAD))

        '''''''''''''''''''''''''MOdi18-02-2016

        ROinputfiles.WriteLine(CStr(GlobVar_frm12.dimageL1))
        ' Same ten values, in the same order, as the geometry part of WriteDataInterLoadTxtFile.
        ROinputfiles.WriteLine(CStr(GlobVar_frm12.dimageL2))
        ROinputfiles.WriteLine(CStr(GlobVar_frm12.dimageS1))
        ROinputfiles.WriteLine(CStr(GlobVar_frm12.dimageXC))
        ROinputfiles.WriteLine(CStr(GlobVar_frm12.dimageXE))
        ROinputfiles.WriteLine(CStr(GlobVar_frm12.dimageYC))
        ROinputfiles.WriteLine(CStr(GlobVar_frm12.dimageYE))

        ROinputfiles.WriteLine(CStr(GlobVar_frm04.dLOADAREAWIDTH))
        ROinputfiles.WriteLine(CStr(GlobVar_frm04.dLOADINGAREACENTER))

        ' Unlike WriteDataInterLoadTxtFile, this value is followed by a newline, since more data
        ' comes after it.
        ROinputfiles.WriteLine(CStr(GlobVar_frm04.iFRMLOADFINISH))

        ' Max then min load, then two file names, then their two paths.
        ROinputfiles.WriteLine(CStr(GlobVar_frm07_4.dTIREINTERMAXLOAD))
        ROinputfiles.WriteLine(CStr(GlobVar_frm07_4.dTIREINTERMINLOAD))

        ROinputfiles.WriteLine(GlobVar_frm07_4.sINTERFILENAME1)
        ROinputfiles.WriteLine(GlobVar_frm07_4.sINTERFILENAME2)

        ROinputfiles.WriteLine(GlobVar_frm07_4.sINTERFILENAMEPATH1)
        ROinputfiles.WriteLine(GlobVar_frm07_4.sINTERFILENAMEPATH2)


        ' Every line here used WriteLine, so this file ends with a newline.
        ROinputfiles.Close()
    End Sub
End Class
