' Reads one tokenised line of a saved project text file (TextSubLine(Lineno), a list of string
' fields addressed by position) and copies its fields into the shared GlobVar_* state for site
' data, analysis type, load type, predefined load case and user-selected circle, ellipse or
' rectangle loads. Each Read… method that takes Lineno has a matching …C method with no arguments,
' which reads that shared state back to fill frm01NEW's dgProInfo grid and set tree-node images.
' The …C method must run after its reader, because it sees only what the reader stored. Several
' readers write the same globals (iPROJECTDONE, the GlobVar_frm12 image values,
' dLOADINGAREACENTER), so the last line read wins.
Option Explicit On
Option Strict On

Imports System.Math
Imports System.Console
Imports System.Security.Permissions


Partial Public Class FunReadOwnTxtFile

#Region "Variables Declaration"
#End Region

#Region "Read Site Information"
    ' Read Site Information
    Public Shared Sub ReadSiteInfo(ByVal Lineno As Integer)
        '*********************************************************************************
        '*** TextSubLine should be called from ReadLine Function, not initiallized yet here,
        '*** To pass the variable cannot call ReadLine Function.
        GlobVar_frm03.iFRM03NOOFLOAD = CInt(TextSubLine(Lineno)(1))
        ' Fields are positional: here indexes 1 and 3 are counters, and indexes 0, 2 and 4 are not
        ' read. CInt throws InvalidCastException on a non-numeric token and rounds a decimal one
        ' to even, so "2.5" becomes 2.
        GlobVar_frm03.iFRM03DONE = CInt(TextSubLine(Lineno)(3))

        ' A token equal to "____=" is stored as String.Empty and any other token is stored as it
        ' is; the same pattern repeats for indexes 5 to 12 except 8.
        If TextSubLine(Lineno)(5) <> "____=" Then
            GlobVar_frm03.sPROLOCATION = TextSubLine(Lineno)(5)
        Else
            GlobVar_frm03.sPROLOCATION = String.Empty
        End If
        If TextSubLine(Lineno)(6) <> "____=" Then
            GlobVar_frm03.sPROID = TextSubLine(Lineno)(6)
        Else
            GlobVar_frm03.sPROID = String.Empty
        End If
        If TextSubLine(Lineno)(7) <> "____=" Then
            GlobVar_frm03.sSECID = TextSubLine(Lineno)(7)
        Else
            GlobVar_frm03.sSECID = String.Empty
        End If

        ' The date field has no "____=" check, so a placeholder or malformed token makes CDate
        ' throw; parsing follows the current culture.
        GlobVar_frm03.daPRODATE = CDate(TextSubLine(Lineno)(8))
        If TextSubLine(Lineno)(9) <> "____=" Then
            GlobVar_frm03.sSTMPFORMAT = TextSubLine(Lineno)(9)
        Else
            GlobVar_frm03.sSTMPFORMAT = String.Empty
        End If
        If TextSubLine(Lineno)(10) <> "____=" Then
            GlobVar_frm03.sSTMPBEGIN = TextSubLine(Lineno)(10)
        Else
            GlobVar_frm03.sSTMPBEGIN = String.Empty
        End If
        If TextSubLine(Lineno)(11) <> "____=" Then
            GlobVar_frm03.sSTMPEND = TextSubLine(Lineno)(11)
        Else
            GlobVar_frm03.sSTMPEND = String.Empty
        End If
        If TextSubLine(Lineno)(12) <> "____=" Then
            GlobVar_frm03.sTRAFFICDIR = TextSubLine(Lineno)(12)
        Else
            GlobVar_frm03.sTRAFFICDIR = String.Empty
        End If
        ' The description uses its own marker, "No Des-333D", instead of "____=", and that marker
        ' is also mapped to an empty string.
        If TextSubLine(Lineno)(13) <> "No Des-333D" Then
            GlobVar_frm03.sPRODESCRIPT = TextSubLine(Lineno)(13)
        Else
            GlobVar_frm03.sPRODESCRIPT = ""
        End If
        ' ReadAnaType overwrites iPROJECTDONE from its own index 4, so the value that reaches the
        ' 1000 checks in the …C methods comes from whichever of the two lines was read last.
        Globvar_frm01.iPROJECTDONE = CInt(TextSubLine(Lineno)(14))
    End Sub

    ' Insert Project Control after Site Info is Read 
    Public Shared Sub ReadSiteInfoC()
        Dim iRows As Integer
        Dim iRow As Integer

        ' Clearing first keeps a second file load from stacking rows; Rows.Add(15) then gives
        ' exactly indexes 0 to 14, which the height loop relies on.
        iRows = frm01NEW.dgProInfo.Rows.Count
        If iRows > 0 Then
            frm01NEW.dgProInfo.Rows.Clear()
        End If
        frm01NEW.dgProInfo.Rows.Add(15)
        For iRow = 0 To 14
            frm01NEW.dgProInfo.Rows(iRow).Height = 30
        Next

        ' Column 0 holds labels and column 1 values; row 2's value comes from ReadAnaTypeC and row
        ' 3's from ReadPreLoadC or ReadPreUserLoadC.
        frm01NEW.dgProInfo(0, 0).Value = "Project"
        frm01NEW.dgProInfo(0, 1).Value = "Units"
        frm01NEW.dgProInfo(0, 2).Value = "Analysis Type"
        frm01NEW.dgProInfo(0, 3).Value = "Load Case"
        frm01NEW.dgProInfo(0, 4).Value = "No of Layers"

        ' Only iUNITS 0 selects US Customary Units; any other value, such as 1 or 2, shows SI
        ' Units.
        If (GlobVar_frm02.iUNITS = 0) Then
            frm01NEW.dgProInfo(1, 1).Value = "US Customary Units"
        Else
            frm01NEW.dgProInfo(1, 1).Value = "SI Units"
        End If
        frm01NEW.dgProInfo(1, 0).Value = GlobVar_frm01_1.sPRONAME

        ' tvProject must already hold a root with at least one child, or the indexer throws
        ' ArgumentOutOfRangeException.
        frm01NEW.tvProject.Nodes(0).Nodes(0).SelectedImageIndex = 1
        frm01NEW.tvProject.Nodes(0).Nodes(0).ImageIndex = 1

        ' Only the exact value 1000 gives the root image 1, so 999 gives 0; SelectedImageIndex of
        ' the root is left unchanged here.
        If (Globvar_frm01.iPROJECTDONE = 1000) Then
            frm01NEW.tvProject.Nodes(0).ImageIndex = 1
        Else
            frm01NEW.tvProject.Nodes(0).ImageIndex = 0
        End If
    End Sub

#End Region

    ' Read Analysis Type
    Public Shared Sub ReadAnaType(ByVal Lineno As Integer)
        ' This line has its own layout: done flag at 1, load count at 3, project state at 4,
        ' analysis type at 6, speed at 8, and indexes 0, 2, 5 and 7 are skipped.
        GlobVar_frm04_1.iFRM04_1DONE = CInt(TextSubLine(Lineno)(1))
        GlobVar_frm04_1.iFRM04_1NOOFLOAD = CInt(TextSubLine(Lineno)(3))
        Globvar_frm01.iPROJECTDONE = CInt(TextSubLine(Lineno)(4))
        GlobVar_frm04_1.iANATYPE = CInt(TextSubLine(Lineno)(6))
        GlobVar_frm04_1.dVSPEED = CDbl(TextSubLine(Lineno)(8))

        ' Index 9 is read only when iANATYPE is 0; for any other type iFRM8DONE keeps its earlier
        ' value and the line may have no index 9.
        If (GlobVar_frm04_1.iANATYPE = 0) Then
            'Static Analysis
            GlobVar_frm08.iFRM8DONE = CInt(TextSubLine(Lineno)(9))
        End If
    End Sub

    ' Read User Control Info
    Public Shared Sub ReadAnaTypeC()

        ' Only types 0 and 1 change row 2; any other value leaves it as it was, while the
        ' tvProject images below are still set.
        If GlobVar_frm04_1.iANATYPE = 0 Then
            frm01NEW.dgProInfo(0, 2).Value = "Analysis Type"
            frm01NEW.dgProInfo(1, 2).Value = "Static Analysis"
            frm01NEW.tvInput.Nodes(0).Nodes(1).SelectedImageIndex = 1
            frm01NEW.tvInput.Nodes(0).Nodes(1).ImageIndex = 1
        ElseIf (GlobVar_frm04_1.iANATYPE = 1) Then
            frm01NEW.dgProInfo(0, 2).Value = "Analysis Type"
            ' With dVSPEED 40 and sSPEEDUNIT "mph" the cell reads "Dynamic Analysis - (40mph)",
            ' with no space between number and unit.
            frm01NEW.dgProInfo(1, 2).Value = "Dynamic Analysis - (" & GlobVar_frm04_1.dVSPEED & GlobVar_frm02.sSPEEDUNIT & ")"

            ' Adding only when the node count is 2 and styling only when it is 3 keeps a repeated
            ' file load from adding "GMode" twice; any other count skips both steps.
            If (frm01NEW.tvResults.Nodes(0).Nodes(1).Nodes.Count = 2) Then
                frm01NEW.tvResults.Nodes(0).Nodes(1).Nodes.Add("GMode", "Graphical Mode")
            End If
            If (frm01NEW.tvResults.Nodes(0).Nodes(1).Nodes.Count = 3) Then
                frm01NEW.tvResults.Nodes(0).Nodes(1).Nodes(2).BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Info)
                frm01NEW.tvResults.Nodes(0).Nodes(1).Nodes(2).ForeColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.GrayText)
            End If

        End If

        ' Both images are set to 1 unconditionally, and the check below may then reset only the
        ' root's ImageIndex to 0.
        frm01NEW.tvProject.Nodes(0).Nodes(1).SelectedImageIndex = 1
        frm01NEW.tvProject.Nodes(0).Nodes(1).ImageIndex = 1
        frm01NEW.tvProject.Nodes(0).SelectedImageIndex = 1
        frm01NEW.tvProject.Nodes(0).ImageIndex = 1

        ' With 1000 the Units menu is disabled, so units cannot be switched; any other value
        ' re-enables it and resets the root's ImageIndex, leaving its SelectedImageIndex at 1.
        If (Globvar_frm01.iPROJECTDONE = 1000) Then
            frm01NEW.tvProject.Nodes(0).SelectedImageIndex = 1
            frm01NEW.mnuUnits.Enabled = False
        Else
            frm01NEW.tvProject.Nodes(0).ImageIndex = 0
            frm01NEW.mnuUnits.Enabled = True
        End If


    End Sub
    ' Read Load Type
    Public Shared Sub ReadLoadType(ByVal Lineno As Integer)
        ' Unlike the site and analysis lines, index 0 is read here and index 1 is skipped.
        GlobVar_frm04.iFRM04DONE = CInt(TextSubLine(Lineno)(0))
        GlobVar_frm04.sLCASE = TextSubLine(Lineno)(2)
        GlobVar_frm04.iLCASENO = CInt(TextSubLine(Lineno)(3))
        GlobVar_frm04.sLCASEc = TextSubLine(Lineno)(4)
        GlobVar_frm04.iLCASENOc = CInt(TextSubLine(Lineno)(5))
        GlobVar_frm04.iTLTYPE = CInt(TextSubLine(Lineno)(6))


        GlobVar_frm04.iFRM4SIGNAL = CInt(TextSubLine(Lineno)(7))
        ' Indexes 8 to 16 hold done flags for nine other GlobVar groups, so this one line sets
        ' them all, and index 17 holds the load count.
        GlobVar_frm05.iFRM05DONE = CInt(TextSubLine(Lineno)(8))
        GlobVar_frm06.iFRM06DONE = CInt(TextSubLine(Lineno)(9))
        GlobVar_frm07.iFRM07DONE = CInt(TextSubLine(Lineno)(10))
        GlobVar_frm07_1.iFRM07_1DONE = CInt(TextSubLine(Lineno)(11))
        GlobVar_frm07_2.iFRM07_2DONE = CInt(TextSubLine(Lineno)(12))
        GlobVar_frm07_3.iFRM07_3DONE = CInt(TextSubLine(Lineno)(13))
        GlobVar_frm07_4.iFRM07_4DONE = CInt(TextSubLine(Lineno)(14))
        GlobVar_frm07_05.iFRM07_05DONE = CInt(TextSubLine(Lineno)(15))
        GlobVar_frm07_06.iFRM07_06DONE = CInt(TextSubLine(Lineno)(16))
        GlobVar_frm04.iFRM04NOOFLOAD = CInt(TextSubLine(Lineno)(17))
    End Sub

    ' Read User Control Info
    Public Shared Sub ReadLoadTypeC()
        ' Only the first input node is marked; row 3 of the grid is filled by the preload …C
        ' methods.
        frm01NEW.tvInput.Nodes(0).Nodes(0).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(0).Nodes(0).ImageIndex = 1
    End Sub

    ' Read PreDefined Load Case
    Public Shared Sub ReadPreLoad(ByVal Lineno As Integer)
        GlobVar_frm05.iFRM05DONE = CInt(TextSubLine(Lineno)(0))
        GlobVar_frm05.iPRELOADCASE = CInt(TextSubLine(Lineno)(2))
        ' dLOADINGAREACENTER must be stored before the copy into dRESDYX at the end of the method.
        GlobVar_frm04.dLOADINGAREACENTER = CDbl(TextSubLine(Lineno)(3))
        GlobVar_frm05.iFRM5SIGNAL = CInt(TextSubLine(Lineno)(4))
        GlobVar_frm05.iFRM05NOOFLOAD = CInt(TextSubLine(Lineno)(5))
        ' These image values are shared with the three user-load readers, so whichever reader runs
        ' last decides them.
        GlobVar_frm12.dimageL1 = CDbl(TextSubLine(Lineno)(6))
        GlobVar_frm12.dimageL2 = CDbl(TextSubLine(Lineno)(7))
        GlobVar_frm12.dimageS1 = CDbl(TextSubLine(Lineno)(8))
        GlobVar_frm12.dimageXC = CDbl(TextSubLine(Lineno)(9))
        GlobVar_frm12.dimageXE = CDbl(TextSubLine(Lineno)(10))
        GlobVar_frm12.dimageYC = CDbl(TextSubLine(Lineno)(11))
        GlobVar_frm12.dimageYE = CDbl(TextSubLine(Lineno)(12))
        GlobVar_frm04.dLOADAREAWIDTH = CDbl(TextSubLine(Lineno)(13))
        ' ReadPreLoadC sets iFRMLOADFINISH to 1 afterwards, replacing the value read here.
        GlobVar_frm04.iFRMLOADFINISH = CInt(TextSubLine(Lineno)(14))
        GlobVar_frm13.dRESDYX = GlobVar_frm04.dLOADINGAREACENTER
    End Sub

    ' Read User Control Info
    Public Shared Sub ReadPreLoadC()
        ' With iPRELOADCASE 3 the cell text is "PreDefined Load Cases ", a CRLF, then "(Load Case
        ' 3)".
        frm01NEW.dgProInfo(1, 3).Value = "PreDefined Load Cases " & vbCrLf & "(Load Case " & GlobVar_frm05.iPRELOADCASE & ")"
        frm01NEW.tvInput.Nodes(0).Nodes(0).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(0).Nodes(0).ImageIndex = 1
        ' This overwrites whatever the file held at index 14.
        GlobVar_frm04.iFRMLOADFINISH = 1
        ' The second input node is marked only for type 0; other types leave its images unchanged.
        If GlobVar_frm04_1.iANATYPE = 0 Then
            frm01NEW.tvInput.Nodes(0).Nodes(1).SelectedImageIndex = 1
            frm01NEW.tvInput.Nodes(0).Nodes(1).ImageIndex = 1
        End If

    End Sub
    ' Read PreUserLoading Circle
    Public Shared Sub ReadPreUserLoadCircle(ByVal Lineno As Integer)
        ' Circle layout: index 6 goes to dCIRR, friction is at 10 and 11, the count at 12, images
        ' at 13 to 19, width at 20, centre at 21 and the finish flag at 22; index 1 is skipped.
        GlobVar_frm07.iFRM07DONE = CInt(TextSubLine(Lineno)(0))
        GlobVar_frm07.sAXLEID = TextSubLine(Lineno)(2)
        GlobVar_frm07.dTIREPRESSURE = CDbl(TextSubLine(Lineno)(3))
        GlobVar_frm07.dTIRELOAD = CDbl(TextSubLine(Lineno)(4))
        GlobVar_frm07.sSELUSERPRELOADGEO = TextSubLine(Lineno)(5)
        GlobVar_frm07.dCIRR = CDbl(TextSubLine(Lineno)(6))
        GlobVar_frm07.dL1 = CDbl(TextSubLine(Lineno)(7))
        GlobVar_frm07.dL2 = CDbl(TextSubLine(Lineno)(8))
        GlobVar_frm07.dS1 = CDbl(TextSubLine(Lineno)(9))
        GlobVar_frm07.iFRICTION = CInt(TextSubLine(Lineno)(10))
        GlobVar_frm07.dFRICTION = CDbl(TextSubLine(Lineno)(11))
        GlobVar_frm07.iFRM07NOOFLOAD = CInt(TextSubLine(Lineno)(12))
        GlobVar_frm12.dimageL1 = CDbl(TextSubLine(Lineno)(13))
        GlobVar_frm12.dimageL2 = CDbl(TextSubLine(Lineno)(14))
        GlobVar_frm12.dimageS1 = CDbl(TextSubLine(Lineno)(15))
        GlobVar_frm12.dimageXC = CDbl(TextSubLine(Lineno)(16))
        GlobVar_frm12.dimageXE = CDbl(TextSubLine(Lineno)(17))
        GlobVar_frm12.dimageYC = CDbl(TextSubLine(Lineno)(18))
        GlobVar_frm12.dimageYE = CDbl(TextSubLine(Lineno)(19))
        GlobVar_frm04.dLOADAREAWIDTH = CDbl(TextSubLine(Lineno)(20))
        GlobVar_frm04.dLOADINGAREACENTER = CDbl(TextSubLine(Lineno)(21))
        GlobVar_frm04.iFRMLOADFINISH = CInt(TextSubLine(Lineno)(22))
        GlobVar_frm13.dRESDYX = GlobVar_frm04.dLOADINGAREACENTER
    End Sub
    ''' <summary>
    ''' Uses the same indexes as the circle reader, except that index 6 goes to dELLL; it also
    ''' updates the read-progress label on frmReadFile.
    ''' </summary>
    Public Shared Sub ReadPreUserLoadEllipse(ByVal Lineno As Integer)
        frmReadFile.lblReadFile.Text = "Reading Loading Information"
        GlobVar_frm07.iFRM07DONE = CInt(TextSubLine(Lineno)(0))
        GlobVar_frm07.sAXLEID = TextSubLine(Lineno)(2)
        GlobVar_frm07.dTIREPRESSURE = CDbl(TextSubLine(Lineno)(3))
        GlobVar_frm07.dTIRELOAD = CDbl(TextSubLine(Lineno)(4))
        GlobVar_frm07.sSELUSERPRELOADGEO = TextSubLine(Lineno)(5)
        GlobVar_frm07.dELLL = CDbl(TextSubLine(Lineno)(6))
        GlobVar_frm07.dL1 = CDbl(TextSubLine(Lineno)(7))
        GlobVar_frm07.dL2 = CDbl(TextSubLine(Lineno)(8))
        GlobVar_frm07.dS1 = CDbl(TextSubLine(Lineno)(9))
        GlobVar_frm07.iFRICTION = CInt(TextSubLine(Lineno)(10))
        GlobVar_frm07.dFRICTION = CDbl(TextSubLine(Lineno)(11))
        GlobVar_frm07.iFRM07NOOFLOAD = CInt(TextSubLine(Lineno)(12))
        GlobVar_frm12.dimageL1 = CDbl(TextSubLine(Lineno)(13))
        GlobVar_frm12.dimageL2 = CDbl(TextSubLine(Lineno)(14))
        GlobVar_frm12.dimageS1 = CDbl(TextSubLine(Lineno)(15))
        GlobVar_frm12.dimageXC = CDbl(TextSubLine(Lineno)(16))
        GlobVar_frm12.dimageXE = CDbl(TextSubLine(Lineno)(17))
        GlobVar_frm12.dimageYC = CDbl(TextSubLine(Lineno)(18))
        GlobVar_frm12.dimageYE = CDbl(TextSubLine(Lineno)(19))
        GlobVar_frm04.dLOADAREAWIDTH = CDbl(TextSubLine(Lineno)(20))
        GlobVar_frm04.dLOADINGAREACENTER = CDbl(TextSubLine(Lineno)(21))
        GlobVar_frm04.iFRMLOADFINISH = CInt(TextSubLine(Lineno)(22))
        GlobVar_frm13.dRESDYX = GlobVar_frm04.dLOADINGAREACENTER
    End Sub
    ' Read User Control Info
    Public Shared Sub ReadPreUserLoadC()
        ' The same text is written for circle, ellipse and rectangle loads, so the grid does not
        ' show which shape was read.
        frm01NEW.dgProInfo(1, 3).Value = "User-Selected  Pre-Defined Axle/Tire Configuration (Uniform Pressure)"
        frm01NEW.tvInput.Nodes(0).Nodes(0).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(0).Nodes(0).ImageIndex = 1
        ' As in ReadPreLoadC, this replaces the finish flag read from the file.
        GlobVar_frm04.iFRMLOADFINISH = 1
        If GlobVar_frm04_1.iANATYPE = 0 Then
            frm01NEW.tvInput.Nodes(0).Nodes(1).SelectedImageIndex = 1
            frm01NEW.tvInput.Nodes(0).Nodes(1).ImageIndex = 1
        End If

    End Sub
    ' Read PreUserLoading Rect
    Public Shared Sub ReadPreUserLoadRect(ByVal Lineno As Integer)
        ' The rectangle line has three shape fields at 6 to 8, so every later field is two places
        ' further on than in the circle layout, ending with the finish flag at 24.
        GlobVar_frm07.iFRM07DONE = CInt(TextSubLine(Lineno)(0))
        GlobVar_frm07.sAXLEID = TextSubLine(Lineno)(2)
        GlobVar_frm07.dTIREPRESSURE = CDbl(TextSubLine(Lineno)(3))
        GlobVar_frm07.dTIRELOAD = CDbl(TextSubLine(Lineno)(4))
        GlobVar_frm07.sSELUSERPRELOADGEO = TextSubLine(Lineno)(5)
        GlobVar_frm07.dRECTASP = CDbl(TextSubLine(Lineno)(6))
        GlobVar_frm07.dRECTA = CDbl(TextSubLine(Lineno)(7))
        GlobVar_frm07.dRECTB = CDbl(TextSubLine(Lineno)(8))
        GlobVar_frm07.dL1 = CDbl(TextSubLine(Lineno)(9))
        GlobVar_frm07.dL2 = CDbl(TextSubLine(Lineno)(10))
        GlobVar_frm07.dS1 = CDbl(TextSubLine(Lineno)(11))
        GlobVar_frm07.iFRICTION = CInt(TextSubLine(Lineno)(12))
        GlobVar_frm07.dFRICTION = CDbl(TextSubLine(Lineno)(13))
        ' The count token is parsed as a Double and then rounded to even by CInt, so "2.5" gives 2
        ' and "3.5" gives 4.
        GlobVar_frm07.iFRM07NOOFLOAD = CInt(CDbl(TextSubLine(Lineno)(14)))
        GlobVar_frm12.dimageL1 = CDbl(TextSubLine(Lineno)(15))
        GlobVar_frm12.dimageL2 = CDbl(TextSubLine(Lineno)(16))
        GlobVar_frm12.dimageS1 = CDbl(TextSubLine(Lineno)(17))
        GlobVar_frm12.dimageXC = CDbl(TextSubLine(Lineno)(18))
        GlobVar_frm12.dimageXE = CDbl(TextSubLine(Lineno)(19))
        GlobVar_frm12.dimageYC = CDbl(TextSubLine(Lineno)(20))
        GlobVar_frm12.dimageYE = CDbl(TextSubLine(Lineno)(21))
        GlobVar_frm04.dLOADAREAWIDTH = CDbl(TextSubLine(Lineno)(22))
        GlobVar_frm04.dLOADINGAREACENTER = CDbl(TextSubLine(Lineno)(23))
        GlobVar_frm04.iFRMLOADFINISH = CInt(TextSubLine(Lineno)(24))
        ' dLOADINGAREACENTER from index 23 must already be stored for this copy to carry the value
        ' from the file.
        GlobVar_frm13.dRESDYX = GlobVar_frm04.dLOADINGAREACENTER
    End Sub

End Class
