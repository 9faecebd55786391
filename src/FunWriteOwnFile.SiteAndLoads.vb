' Saves the shared global project state into plain-text files in the run input subfolder, one file
' per input section. Each method joins GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER and the given file
' name, opens a StreamWriter that creates or overwrites that file, writes one value per line in a
' fixed order and closes it. Most sections start with a done flag, and the rest is written only
' when that flag, or GlobVar_frm04.iLCASENO, has a set value. The files carry few labels, so
' anything reading them must take the lines in exactly this order. Numbers go through CStr, which
' formats with the current culture.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.IO
Imports System.Environment

Partial Public Class FunWriteOwnFile

    ''' <summary>
    ''' Writes the project and units section: a label, the frm01_1 done flag, the project name and a
    ''' blank line, then labelled frm02 load count and done flag, then two unlabelled values. The
    ''' unit lines follow only when frm02 is done.
    ''' </summary>
    Public Sub WriteProSiteUnitTxtFile(ByVal ProSitetxtFile As String)
        'SAVING DONE AND CLOSE
        Dim prositetxtopen As String = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & ProSitetxtFile
        ' The folder must already exist, or the StreamWriter constructor throws
        ' DirectoryNotFoundException. An existing file is truncated, not appended to.
        Dim prositetxtwriter As New StreamWriter(prositetxtopen)

        ' The first line is the literal variable name as text, not its value. It acts only as a
        ' marker line.
        prositetxtwriter.WriteLine("GlobVar_frm01_1.iFRM01_1DONE")
        prositetxtwriter.WriteLine(CStr(GlobVar_frm01_1.iFRM01_1DONE))
        prositetxtwriter.WriteLine(GlobVar_frm01_1.sPRONAME)
        ' Writes an empty line. A line-counting reader has to skip it before the frm02 label.
        prositetxtwriter.WriteLine()

        prositetxtwriter.WriteLine("GlobVar_frm02.iFRM02NOOFLOAD")
        prositetxtwriter.WriteLine(CStr(GlobVar_frm02.iFRM02NOOFLOAD))
        prositetxtwriter.WriteLine("GlobVar_frm02.iFRM02DONE")
        prositetxtwriter.WriteLine(CStr(GlobVar_frm02.iFRM02DONE))
        ' These two values have no label line, so only their position identifies them.
        prositetxtwriter.WriteLine(CStr(Globvar_frm01.i3DMOVEOPT))
        prositetxtwriter.WriteLine(CStr(Globvar_frm01.iPROJECTDONE))
        ' For any flag value other than 1 the file ends after the project-done line, with a
        ' trailing newline.
        If (GlobVar_frm02.iFRM02DONE = 1) Then
            prositetxtwriter.WriteLine("GIandUnits")
            prositetxtwriter.WriteLine(GlobVar_frm02.sSYSUNITS)
            ' Write instead of WriteLine leaves the unit code as an unterminated final line.
            prositetxtwriter.Write(CStr(GlobVar_frm02.iUNITS))
        End If

        'CLOSE
        prositetxtwriter.Close()

    End Sub

    ''' <summary>
    ''' Writes the site section: labelled frm03 load count and done flag. When frm03 is done, it
    ''' adds the "SiteInfo" label and eight site lines plus the project-done flag, one line each.
    ''' </summary>
    Public Sub WriteSiteUnitTxtFile(ByVal SitetxtFile As String)
        'SAVING DONE AND CLOSE
        Dim sitetxtopen As String = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & SitetxtFile
        Dim sitetxtwriter As New StreamWriter(sitetxtopen)

        sitetxtwriter.WriteLine("GlobVar_frm03.iFRM03NOOFLOAD")
        sitetxtwriter.WriteLine(CStr(GlobVar_frm03.iFRM03NOOFLOAD))
        sitetxtwriter.WriteLine("GlobVar_frm03.iFRM03DONE")
        sitetxtwriter.WriteLine(CStr(GlobVar_frm03.iFRM03DONE))
        If GlobVar_frm03.iFRM03DONE = 1 Then
            sitetxtwriter.WriteLine("SiteInfo")

            ' An empty text field is written as the placeholder "____=" so it still takes exactly
            ' one line. Later fields keep their positions. Because VB's = treats Nothing as equal
            ' to String.Empty, a Nothing value also gets the placeholder.
            If Not GlobVar_frm03.sPROLOCATION = String.Empty Then
                sitetxtwriter.WriteLine(GlobVar_frm03.sPROLOCATION)
            Else
                sitetxtwriter.WriteLine("____=")
            End If

            If Not GlobVar_frm03.sPROID = String.Empty Then
                sitetxtwriter.WriteLine(GlobVar_frm03.sPROID)
            Else
                sitetxtwriter.WriteLine("____=")
            End If

            If Not GlobVar_frm03.sSECID = String.Empty Then
                sitetxtwriter.WriteLine(GlobVar_frm03.sSECID)
            Else
                sitetxtwriter.WriteLine("____=")
            End If

            ' The date has no empty check and is written as CStr formats it.
            sitetxtwriter.WriteLine(CStr(GlobVar_frm03.daPRODATE))

            If Not GlobVar_frm03.sSTMPFORMAT = String.Empty Then
                sitetxtwriter.WriteLine(GlobVar_frm03.sSTMPFORMAT)
            Else
                sitetxtwriter.WriteLine("____=")
            End If

            If Not GlobVar_frm03.sSTMPBEGIN = String.Empty Then
                sitetxtwriter.WriteLine(GlobVar_frm03.sSTMPBEGIN)
            Else
                sitetxtwriter.WriteLine("____=")
            End If

            If Not GlobVar_frm03.sSTMPEND = String.Empty Then
                sitetxtwriter.WriteLine(GlobVar_frm03.sSTMPEND)
            Else
                sitetxtwriter.WriteLine("____=")
            End If

            If Not GlobVar_frm03.sTRAFFICDIR = String.Empty Then
                sitetxtwriter.WriteLine(GlobVar_frm03.sTRAFFICDIR)
            Else
                sitetxtwriter.WriteLine("____=")
            End If

            ' The test is reversed from the fields above. An empty description writes the fixed
            ' text "No Des-333D" rather than "____=".
            If GlobVar_frm03.sPRODESCRIPT = String.Empty Then
                sitetxtwriter.WriteLine("No Des-333D")
            Else
                sitetxtwriter.WriteLine(GlobVar_frm03.sPRODESCRIPT)
            End If
            ' The project-done flag is the last line and has no line terminator.
            sitetxtwriter.Write(Globvar_frm01.iPROJECTDONE)


        End If

        'CLOSE
        sitetxtwriter.Close()

    End Sub

    ''' <summary>
    ''' Writes the analysis section: labelled frm04_1 done flag and load count, then the
    ''' project-done flag. When frm04_1 is done, it adds the analysis type and the vehicle speed,
    ''' each after its label.
    ''' </summary>
    Public Sub WriteAnaTypeTxtFile(ByVal AnaTypetxtFile As String)
        'SAVING DONE AND CLOSE
        Dim AnaTypetxtopen As String = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & AnaTypetxtFile
        Dim AnaTypetxtwriter As New StreamWriter(AnaTypetxtopen)

        AnaTypetxtwriter.WriteLine("Globvar_frm04_1.ifrm04DONE")
        AnaTypetxtwriter.WriteLine(CStr(GlobVar_frm04_1.iFRM04_1DONE))
        AnaTypetxtwriter.WriteLine("GlobVar_frm04_1.iFRM04_1NOOFLOAD")
        AnaTypetxtwriter.WriteLine(CStr(GlobVar_frm04_1.iFRM04_1NOOFLOAD))
        ' Unlike the neighbouring lines, this value is passed without CStr. WriteLine picks the
        ' overload for its type.
        AnaTypetxtwriter.WriteLine(Globvar_frm01.iPROJECTDONE)

        If (GlobVar_frm04_1.iFRM04_1DONE = 1) Then
            AnaTypetxtwriter.WriteLine("AnalysisType")
            AnaTypetxtwriter.WriteLine(CStr(GlobVar_frm04_1.iANATYPE))

            AnaTypetxtwriter.WriteLine("Vehicle Speed")
            ' Write leaves the speed line unterminated. Whether it stays the last line depends on
            ' the branch below.
            AnaTypetxtwriter.Write(CStr(GlobVar_frm04_1.dVSPEED))

            ' Only for analysis type 0 does the empty WriteLine end the speed line, and the frm08
            ' done flag becomes the new last line. For any other type the speed is the final,
            ' unterminated line.
            If GlobVar_frm04_1.iANATYPE = 0 Then
                'pavement movement
                AnaTypetxtwriter.WriteLine()
                ' The frm08 flag is written without its own line terminator.
                AnaTypetxtwriter.Write(CStr(GlobVar_frm08.iFRM8DONE))
            Else
            End If

        End If


        'CLOSE
        AnaTypetxtwriter.Close()

    End Sub

    ''' <summary>
    ''' Writes the load-type section. Its first line is the frm04 done flag with no label. When that
    ''' flag is 1, it adds the load case strings and numbers, the type and signal values, nine
    ''' sub-form done flags and the frm04 load count.
    ''' </summary>
    Public Sub WriteLoadTypeTxtFile(ByVal LoadtypetxtFile As String)
        'SAVING DONE AND CLOSE
        Dim loadtypetxtopen As String = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & LoadtypetxtFile
        Dim loadtypetxtwriter As New StreamWriter(loadtypetxtopen)

        ' The file is a single flag line when frm04 is not done.
        loadtypetxtwriter.WriteLine(CStr(GlobVar_frm04.iFRM04DONE))

        If GlobVar_frm04.iFRM04DONE = 1 Then
            loadtypetxtwriter.WriteLine("LoadCases")
            loadtypetxtwriter.WriteLine(GlobVar_frm04.sLCASE)
            loadtypetxtwriter.WriteLine(CStr(GlobVar_frm04.iLCASENO))
            loadtypetxtwriter.WriteLine(GlobVar_frm04.sLCASEc)
            loadtypetxtwriter.WriteLine(CStr(GlobVar_frm04.iLCASENOc))
            'load type output 0-static,1-constant,2-moving
            loadtypetxtwriter.WriteLine(CStr(GlobVar_frm04.iTLTYPE))
            ' This signal value directly follows the load type code and is unlabelled.
            loadtypetxtwriter.WriteLine(CStr(GlobVar_frm04.iFRM4SIGNAL))

            'WRITE DONE
            loadtypetxtwriter.WriteLine(CStr(GlobVar_frm05.iFRM05DONE))
            ' With the frm05 flag above, the done flags of frm05, frm06, frm07, frm07_1 to
            ' frm07_4, frm07_05 and frm07_06 are written in this order. They are unlabelled, so
            ' inserting or reordering one shifts every later line.
            loadtypetxtwriter.WriteLine(CStr(GlobVar_frm06.iFRM06DONE))
            loadtypetxtwriter.WriteLine(CStr(GlobVar_frm07.iFRM07DONE))
            loadtypetxtwriter.WriteLine(CStr(GlobVar_frm07_1.iFRM07_1DONE))
            loadtypetxtwriter.WriteLine(CStr(GlobVar_frm07_2.iFRM07_2DONE))
            loadtypetxtwriter.WriteLine(CStr(GlobVar_frm07_3.iFRM07_3DONE))
            loadtypetxtwriter.WriteLine(CStr(GlobVar_frm07_4.iFRM07_4DONE))

            loadtypetxtwriter.WriteLine(CStr(GlobVar_frm07_05.iFRM07_05DONE))
            loadtypetxtwriter.WriteLine(CStr(GlobVar_frm07_06.iFRM07_06DONE))

            ' The frm04 load count closes the file without a line terminator.
            loadtypetxtwriter.Write(CStr(GlobVar_frm04.iFRM04NOOFLOAD))

        End If


        'CLOSE
        loadtypetxtwriter.Close()

    End Sub

    ''' <summary>
    ''' Writes the pre-load section. The frm05 done flag is always the first line. The rest is added
    ''' only when frm05 is done and the load case number is 1. For example, done = 1 with iLCASENO =
    ''' 2 gives a file holding just "1" and a newline.
    ''' </summary>
    Public Sub WritePreLoadTxtFile(ByVal LoadtxtFile As String)
        'SAVING DONE AND CLOSE
        Dim loadtxtopen As String = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & LoadtxtFile
        ' This writer and the three user-load writers below all open the same way. Each receives
        ' its file name from the caller.
        Dim loadtxtwriter As New StreamWriter(loadtxtopen)

        loadtxtwriter.WriteLine(CStr(GlobVar_frm05.iFRM05DONE))

        If GlobVar_frm05.iFRM05DONE = 1 Then
            If GlobVar_frm04.iLCASENO = 1 Then
                loadtxtwriter.WriteLine("Pre Load Case")
                loadtxtwriter.WriteLine(CStr(GlobVar_frm05.iPRELOADCASE))

                ' Here the loading area center comes right after the pre-load case. In the
                ' user-load files it comes after the load area width instead.
                loadtxtwriter.WriteLine(CStr(GlobVar_frm04.dLOADINGAREACENTER))
                loadtxtwriter.WriteLine(CStr(GlobVar_frm05.iFRM5SIGNAL))
                loadtxtwriter.WriteLine(CStr(GlobVar_frm05.iFRM05NOOFLOAD))
                ' The seven frm12 image values follow in the order L1, L2, S1, XC, XE, YC, YE.
                ' This order is repeated in every load writer below.
                loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageL1))
                loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageL2))
                loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageS1))
                loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageXC))
                loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageXE))
                loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageYC))
                loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageYE))
                loadtxtwriter.WriteLine(CStr(GlobVar_frm04.dLOADAREAWIDTH))
                ' The load finish flag ends the file with no line terminator.
                loadtxtwriter.Write(CStr(GlobVar_frm04.iFRMLOADFINISH))
            End If
        End If

        'CLOSE
        loadtxtwriter.Close()

    End Sub

    ''' <summary>
    ''' Writes the circle user-load file. The frm07 done flag is always the first line. The body
    ''' depends only on iLCASENO being 2, not on that done flag.
    ''' </summary>
    Public Sub WritePreUSerLoadCtxtFile(ByVal LoadtxtFile As String)
        'SAVING DONE AND CLOSE
        Dim loadtxtopen As String = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & LoadtxtFile
        ' The C, R and E writers share every line except the geometry-specific values after
        ' sSELUSERPRELOADGEO.
        Dim loadtxtwriter As New StreamWriter(loadtxtopen)

        loadtxtwriter.WriteLine(CStr(GlobVar_frm07.iFRM07DONE))

        'preload case c circle
        If GlobVar_frm04.iLCASENO = 2 Then
            loadtxtwriter.WriteLine("Pre User Load")
            loadtxtwriter.WriteLine(GlobVar_frm07.sAXLEID)
            loadtxtwriter.WriteLine(CStr(GlobVar_frm07.dTIREPRESSURE))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm07.dTIRELOAD))
            loadtxtwriter.WriteLine(GlobVar_frm07.sSELUSERPRELOADGEO)
            ' The radius is written whatever the geometry string holds. The R and E writers
            ' instead check the string before adding their extra lines.
            loadtxtwriter.WriteLine(CStr(GlobVar_frm07.dCIRR))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm07.dL1))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm07.dL2))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm07.dS1))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm07.iFRICTION))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm07.dFRICTION))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm07.iFRM07NOOFLOAD))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageL1))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageL2))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageS1))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageXC))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageXE))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageYC))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageYE))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm04.dLOADAREAWIDTH))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm04.dLOADINGAREACENTER))
            ' The last line of the body is written without a terminator, as in the other load
            ' writers.
            loadtxtwriter.Write(CStr(GlobVar_frm04.iFRMLOADFINISH))

        End If

        'CLOSE
        loadtxtwriter.Close()

    End Sub

    ''' <summary>
    ''' Writes the rectangle user-load file, with the same gating and layout as the circle writer
    ''' except for the geometry lines.
    ''' </summary>
    Public Sub WritePreUSerLoadRtxtFile(ByVal LoadtxtFile As String)
        'SAVING DONE AND CLOSE
        Dim loadtxtopen As String = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & LoadtxtFile
        ' When iLCASENO is not 2, the file holds only the frm07 done flag.
        Dim loadtxtwriter As New StreamWriter(loadtxtopen)

        loadtxtwriter.WriteLine(CStr(GlobVar_frm07.iFRM07DONE))

        'preload case r rectangle
        If GlobVar_frm04.iLCASENO = 2 Then
            loadtxtwriter.WriteLine("Pre User Load")
            loadtxtwriter.WriteLine(GlobVar_frm07.sAXLEID)
            loadtxtwriter.WriteLine(CStr(GlobVar_frm07.dTIREPRESSURE))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm07.dTIRELOAD))
            loadtxtwriter.WriteLine(GlobVar_frm07.sSELUSERPRELOADGEO)
            ' Only the exact string "Rectangle" adds the aspect value and both sides, three extra
            ' lines. Any other geometry string shifts every later line up by three.
            If GlobVar_frm07.sSELUSERPRELOADGEO = "Rectangle" Then
                loadtxtwriter.WriteLine(CStr(GlobVar_frm07.dRECTASP))
                loadtxtwriter.WriteLine(CStr(GlobVar_frm07.dRECTA))
                loadtxtwriter.WriteLine(CStr(GlobVar_frm07.dRECTB))
            End If
            ' From here on the layout matches the circle writer, apart from the missing radius
            ' line.
            loadtxtwriter.WriteLine(CStr(GlobVar_frm07.dL1))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm07.dL2))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm07.dS1))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm07.iFRICTION))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm07.dFRICTION))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm07.iFRM07NOOFLOAD))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageL1))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageL2))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageS1))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageXC))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageXE))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageYC))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageYE))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm04.dLOADAREAWIDTH))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm04.dLOADINGAREACENTER))
            loadtxtwriter.Write(CStr(GlobVar_frm04.iFRMLOADFINISH))

        End If

        'CLOSE
        loadtxtwriter.Close()

    End Sub

    ''' <summary>
    ''' Writes the ellipse user-load file, with the same gating and common lines as the circle and
    ''' rectangle writers.
    ''' </summary>
    Public Sub WritePreUSerLoadEtxtFile(ByVal LoadtxtFile As String)
        'SAVING DONE AND CLOSE
        Dim loadtxtopen As String = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & LoadtxtFile
        ' An existing file of this name is overwritten even when only the done flag is written.
        Dim loadtxtwriter As New StreamWriter(loadtxtopen)

        loadtxtwriter.WriteLine(CStr(GlobVar_frm07.iFRM07DONE))

        'preload case e ellipse
        If GlobVar_frm04.iLCASENO = 2 Then
            loadtxtwriter.WriteLine("Pre User Load")
            loadtxtwriter.WriteLine(GlobVar_frm07.sAXLEID)
            loadtxtwriter.WriteLine(CStr(GlobVar_frm07.dTIREPRESSURE))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm07.dTIRELOAD))
            loadtxtwriter.WriteLine(GlobVar_frm07.sSELUSERPRELOADGEO)
            ' Only the exact string "Ellipse" adds the single ellipse value. Otherwise the line
            ' after the geometry string is dL1.
            If GlobVar_frm07.sSELUSERPRELOADGEO = "Ellipse" Then
                loadtxtwriter.WriteLine(CStr(GlobVar_frm07.dELLL))
            End If
            loadtxtwriter.WriteLine(CStr(GlobVar_frm07.dL1))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm07.dL2))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm07.dS1))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm07.iFRICTION))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm07.dFRICTION))
            ' The frm07 load count sits between the friction values and the image values, as in
            ' the other two user-load writers.
            loadtxtwriter.WriteLine(CStr(GlobVar_frm07.iFRM07NOOFLOAD))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageL1))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageL2))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageS1))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageXC))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageXE))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageYC))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageYE))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm04.dLOADAREAWIDTH))
            loadtxtwriter.WriteLine(CStr(GlobVar_frm04.dLOADINGAREACENTER))
            loadtxtwriter.Write(CStr(GlobVar_frm04.iFRMLOADFINISH))

        End If

        'CLOSE
        loadtxtwriter.Close()

    End Sub

    ''' <summary>
    ''' Writes the user data-list load file. Nothing is written unconditionally, so when frm07_1 is
    ''' not done the file is created empty. Its two blocks both require iLCASENO = 3: the frm07_1
    ''' block and then the frm07_2 axle block.
    ''' </summary>
    Public Sub WriteDataListLoadTxtFile(ByVal LoadtxtFile As String)
        'SAVING DONE AND CLOSE
        Dim loadtxtopen As String = GlobVar_frm01_1.sPRORUNINPUTSUBFOLDER & "\" & LoadtxtFile
        ' The writer is opened before any check, which is why a not-done state still leaves an
        ' empty file behind.
        Dim loadtxtwriter As New StreamWriter(loadtxtopen)

        ' The outer flag gates both blocks. A done frm07_2 alone writes nothing.
        If GlobVar_frm07_1.iFRM07_1DONE = 1 Then
            If GlobVar_frm04.iLCASENO = 3 Then
                loadtxtwriter.WriteLine("User Data Load")
                ' Unlike the other sections, the done flag comes after the label line, not first
                ' in the file.
                loadtxtwriter.WriteLine(CStr(GlobVar_frm07_1.iFRM07_1DONE))
                loadtxtwriter.WriteLine(CStr(GlobVar_frm07_1.iFRM07_1NOOFLOAD))
                ' These entries are written as strings without conversion and take one line each.
                loadtxtwriter.WriteLine(GlobVar_frm07_1.sTIRETYPE)
                loadtxtwriter.WriteLine(GlobVar_frm07_1.sTIRETYPENO)
                loadtxtwriter.WriteLine(GlobVar_frm07_1.sMEASDEVICE)
                loadtxtwriter.WriteLine(GlobVar_frm07_1.sMEASDEVICESDUAL)
                loadtxtwriter.WriteLine(GlobVar_frm07_1.sTIREPRESSURE)
                loadtxtwriter.WriteLine(GlobVar_frm07_1.sTIREPRESSURENO)
                loadtxtwriter.WriteLine(GlobVar_frm07_1.sDATABASENAME)
                loadtxtwriter.WriteLine(GlobVar_frm07_1.sSPEED)
                loadtxtwriter.WriteLine(GlobVar_frm07_1.sSPEEDNO)
                loadtxtwriter.WriteLine(CStr(GlobVar_frm07_1.iTYPREFRIC))
                loadtxtwriter.WriteLine(CStr(GlobVar_frm07_1.dFRICCOEFF))
                loadtxtwriter.WriteLine(CStr(GlobVar_frm07_1.dFRD))
                loadtxtwriter.WriteLine(CStr(GlobVar_frm07_1.dFRC))
                loadtxtwriter.WriteLine(CStr(GlobVar_frm07_1.dFBC))
                ' Load type 0 adds three lines: tire load, its number and the file path. Any other
                ' value adds none.
                loadtxtwriter.WriteLine(CStr(GlobVar_frm07_1.iLOADTYPE))

                If GlobVar_frm07_1.iLOADTYPE = 0 Then
                    loadtxtwriter.WriteLine(GlobVar_frm07_1.sTIRELOAD)
                    loadtxtwriter.WriteLine(GlobVar_frm07_1.sTIRELOADNO)
                    loadtxtwriter.WriteLine(GlobVar_frm07_1.sINTERFILENAMEPATH1)
                End If

                ' The frm07_2 flag and load count end the first block. If frm07_2 is not done, the
                ' file ends here with a trailing newline.
                loadtxtwriter.WriteLine(CStr(GlobVar_frm07_2.iFRM07_2DONE))
                loadtxtwriter.WriteLine(CStr(GlobVar_frm07_2.iFRM07_2NOOFLOAD))


            End If

            'WRITE DONE
            If GlobVar_frm07_2.iFRM07_2DONE = 1 Then
                ' This check repeats the load-case test, so with frm07_1 done, iLCASENO = 3 and
                ' frm07_2 done, both blocks follow each other in the one file.
                If GlobVar_frm04.iLCASENO = 3 Then
                    loadtxtwriter.WriteLine(GlobVar_frm07_2.sAXLENAME)
                    loadtxtwriter.WriteLine(CStr(GlobVar_frm07_2.dUL1))
                    loadtxtwriter.WriteLine(CStr(GlobVar_frm07_2.dUL2))
                    loadtxtwriter.WriteLine(CStr(GlobVar_frm07_2.dUS1))
                    loadtxtwriter.WriteLine(CStr(GlobVar_frm07_2.dLF1))
                    loadtxtwriter.WriteLine(CStr(GlobVar_frm07_2.dLF2))
                    ' The image values, width, center and finish flag follow the same order as in
                    ' the user-load writers.
                    loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageL1))
                    loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageL2))
                    loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageS1))
                    loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageXC))
                    loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageXE))
                    loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageYC))
                    loadtxtwriter.WriteLine(CStr(GlobVar_frm12.dimageYE))
                    loadtxtwriter.WriteLine(CStr(GlobVar_frm04.dLOADAREAWIDTH))
                    loadtxtwriter.WriteLine(CStr(GlobVar_frm04.dLOADINGAREACENTER))
                    ' The finish flag is the final, unterminated line whenever the axle block is
                    ' written.
                    loadtxtwriter.Write(CStr(GlobVar_frm04.iFRMLOADFINISH))
                End If

            End If



        End If

        'CLOSE
        loadtxtwriter.Close()

    End Sub

End Class
