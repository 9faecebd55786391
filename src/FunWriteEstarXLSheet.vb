' Fills an existing .xls template with dynamic modulus (E*), phase angle and A-VTS inputs, then
' saves it back over the same file, using NPOI's HSSF classes. The caller builds the object with a
' path and a unit flag and calls InitializeWorkbook to load the template. It then hands data to
' the SetVar and SetAVTS setters, which only store it in fields, calls the WriteXLNP writer for
' each sheet, and finally calls writefile. The writers put values into cells the template already
' holds at fixed positions, and they check a cancel flag on Globvar_frm01 between steps. The
' remaining methods build fonts and styles, merge ranges and draw borders; of these the writers
' use only SubHeadingFont, MCThinBorderTaTitleCC and OutLineBorder.
Imports System.IO
Imports NPOI
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.HSSF

Public Class FunWriteEstarXLSheet
    ''' <summary>
    ''' Assigned only in InitializeWorkbook. Every writer, writefile, the style helpers and the
    ''' HSSFRegionUtil calls all depend on it, so InitializeWorkbook must run before any of them or
    ''' they hit a null reference.
    ''' </summary>
    Dim wb As HSSFWorkbook
    ''' <summary>
    ''' The same path is opened as the template in InitializeWorkbook and recreated by writefile, so
    ''' the filled-in workbook replaces the template file on disk.
    ''' </summary>
    Dim s_Filename As String = ""
    ''' <summary>
    ''' The unit labels are chosen once in the constructor. They are appended to sheet headings and
    ''' to the reference and analysis temperature texts.
    ''' </summary>
    Dim s_stressunit As String = ""
    Dim s_tempunit As String = ""
    ''' <summary>
    ''' The raw unit flag. The A-VTS writers put this number itself into a cell, not the matching
    ''' label.
    ''' </summary>
    Dim iUnit As Integer = 0

    ''' <summary>
    ''' dTemp, dFreq, dEstar and dPhaseAngle form one grid filled by SetVarEP or SetVarE: dEstar(ti,
    ''' fi) and dPhaseAngle(ti, fi) belong to temperature dTemp(ti) and frequency dFreq(fi).
    ''' </summary>
    Dim dTemp() As Double
    Dim dFreq() As Double
    Dim dEstar(,) As Double
    Dim dPhaseAngle(,) As Double
    Dim dRefTemp As Double
    Dim dAnaTemp As Double
    ''' <summary>
    ''' Chooses the E* sheet layout: 0 hides the phase-angle block, and any other value writes it.
    ''' </summary>
    Dim iDampType As Integer = 0

    ''' <summary>
    ''' These are upper bounds, not counts: three temperatures give iNT = 2. Every grid loop runs 0
    ''' To iNT and 0 To iNF.
    ''' </summary>
    Dim iNT As Integer
    Dim iNF As Integer

    Dim dLogViscosityt() As Double
    Dim dLogViscosityr As Double
    ''' <summary>
    ''' dA and dVTS are shared by SetAVTS1, SetAVTS2avts, SetAVTS3, SetAVTS4 and SetAVTS5. Whichever
    ''' of these ran last supplies the values that WriteXLNP_AVTS2 to WriteXLNP_AVTS5 put into D18
    ''' and D19, so call the matching setter before each of those writers.
    ''' </summary>
    Dim dA As Double
    Dim dVTS As Double

    ''' <summary>
    ''' Parallel columns stored by SetAVTS1. The writer sizes all three loops from dAVTS1Temp, so
    ''' the G and phase-angle arrays need at least as many entries.
    ''' </summary>
    Dim dAVTS1Temp() As Double
    Dim dAVTS1G() As Double
    Dim dAVTS1Pangle() As Double

    ''' <summary>
    ''' Seven fixed slots, indices 0 to 6, in the order SP, AV, KV, SV, P, BV, SG. Each slot is
    ''' filled by its own SetAVTS2 setter, and a slot that is never set holds 0.
    ''' </summary>
    Dim dAVTS2Temp(6) As Double
    Dim dAVTS2BP(6) As Double

    ''' <summary>
    ''' High and low temperatures from SetAVTS3, written as plain numbers into D6 and D7 of the
    ''' A-VTS_RTFO_SBG sheet.
    ''' </summary>
    Dim dAVTS3HTemp As Double
    Dim dAVTS3LTemp As Double

    ''' <summary>
    ''' Grade texts from SetAVTS4 and SetAVTS5. Each is written as a string into D6 of its own
    ''' sheet.
    ''' </summary>
    Dim sAVTS4ACGrade As String
    Dim sAVTS5PenGrade As String

    ''' <summary>
    ''' iunit 0 selects psi and °F, and every other value selects kPa and °C. The flag is also kept
    ''' as given, for the A-VTS sheets.
    ''' </summary>
    Public Sub New(ByVal xlfilename As String, ByVal iunit As Integer)
        s_Filename = xlfilename
        Me.iUnit = iunit
        If iunit = 0 Then
            s_stressunit = "psi"
            s_tempunit = "°F"
        Else
            s_stressunit = "kPa"
            s_tempunit = "°C"
        End If
    End Sub

    ''' <summary>
    ''' Loads the template and attaches new document and summary property sets to it. It must run
    ''' before any writer, because it is the only place wb is assigned.
    ''' </summary>
    Public Sub InitializeWorkbook()
        Dim fs As FileStream
        ' FileMode.Open needs the template to exist. A missing file throws here and wb stays
        ' Nothing.
        fs = New FileStream(s_Filename, FileMode.Open, FileAccess.Read)

        ' HSSFWorkbook reads only the binary .xls format, so an .xlsx template fails at this line.
        wb = New HSSFWorkbook(fs)
        Dim dsi As NPOI.HPSF.DocumentSummaryInformation

            ' The new property sets replace the template's own ones, so the saved file carries the
            ' company and subject set here.
            dsi = NPOI.HPSF.PropertySetFactory.CreateDocumentSummaryInformation()
            dsi.Company = "Example Research Center"
            wb.DocumentSummaryInformation = dsi

            Dim si As NPOI.HPSF.SummaryInformation
            si = NPOI.HPSF.PropertySetFactory.CreateSummaryInformation()
            si.Subject = "3D-Move Analysis Estar Summary"
            wb.SummaryInformation = si
    End Sub


    'E* Phase Angle input data
    Public Sub SetVarEP(ByVal d_temp() As Double, ByVal d_freq() As Double, ByVal d_EStar()() As Double, ByVal d_Pangle()() As Double, ByVal d_RefTemp As Double)
        ' Takes jagged grids, one row per temperature (d_EStar(ti)(fi) and d_Pangle(ti)(fi)), and
        ' copies them into the rectangular fields. iNT and iNF come from the temperature and
        ' frequency arrays, not from the grids.
        Dim ti As Integer, fi As Integer
        iNT = d_temp.GetUpperBound(0)
        iNF = d_freq.GetUpperBound(0)
        ReDim dTemp(iNT)
        ReDim dFreq(iNF)
        ' The grids are sized from those bounds. For example, 4 temperatures and 6 frequencies
        ' give iNT = 3 and iNF = 5, so the arrays are indexed (0..3, 0..5).
        ReDim dEstar(iNT, iNF)
        ReDim dPhaseAngle(iNT, iNF)

        ReDim dLogViscosityt(iNT)

        ' After these assignments dTemp and dFreq refer to the caller's own arrays. Any change the
        ' caller makes to them before a writer runs therefore shows up in the sheet.
        dTemp = d_temp
        dFreq = d_freq

        ' Bounds come from d_EStar, and row 0's length is used for every row. Every row needs at
        ' least that many entries, d_EStar may have at most iNT + 1 rows, and row 0 at most iNF +
        ' 1 entries; otherwise an IndexOutOfRangeException is thrown. d_Pangle must have at least
        ' the same shape.
        For ti = 0 To d_EStar.GetUpperBound(0)
            For fi = 0 To d_EStar(0).GetUpperBound(0)
                dEstar(ti, fi) = d_EStar(ti)(fi)
                dPhaseAngle(ti, fi) = d_Pangle(ti)(fi)
            Next
        Next
        dRefTemp = d_RefTemp
    End Sub

    'E* input data
    Public Sub SetVarE(ByVal d_temp() As Double, ByVal d_freq() As Double, ByVal d_EStar()() As Double, ByVal d_RefTemp As Double)
        ' Works like SetVarEP without phase angles. dPhaseAngle is re-dimensioned without
        ' Preserve, so afterwards it holds only zeros.
        Dim ti As Integer, fi As Integer
        iNT = d_temp.GetUpperBound(0)
        iNF = d_freq.GetUpperBound(0)
        ReDim dTemp(iNT)
        ReDim dFreq(iNF)
        ReDim dEstar(iNT, iNF)
        ReDim dPhaseAngle(iNT, iNF)

        ReDim dLogViscosityt(iNT)

        dTemp = d_temp
        dFreq = d_freq

        ' Follows the same shape rules as SetVarEP: rows beyond iNT, or entries beyond iNF in row
        ' 0, run past the field's bounds.
        For ti = 0 To d_EStar.GetUpperBound(0)
            For fi = 0 To d_EStar(0).GetUpperBound(0)
                dEstar(ti, fi) = d_EStar(ti)(fi)
            Next
        Next
        dRefTemp = d_RefTemp
    End Sub

    Public Sub SetAVTS1(ByVal d_temp() As Double, ByVal d_G() As Double, ByVal d_PAngle() As Double, ByVal d_a As Double, ByVal d_vts As Double)
        ReDim dAVTS1Temp(d_temp.GetUpperBound(0))
        ReDim dAVTS1G(d_temp.GetUpperBound(0))
        ReDim dAVTS1Pangle(d_temp.GetUpperBound(0))
        ' The three arrays are kept by reference, and WriteXLNP_AVTS1 reads them only later, so
        ' the caller's later edits to them reach the sheet.
        dAVTS1Temp = d_temp
        dAVTS1G = d_G
        dAVTS1Pangle = d_PAngle
        ' This also replaces the shared dA and dVTS, even though WriteXLNP_AVTS1 writes neither of
        ' them.
        dA = d_a
        dVTS = d_vts
    End Sub

    ''' <summary>
    ''' Each SetAVTS2 setter fills one fixed slot of dAVTS2Temp and dAVTS2BP. Calling a setter twice
    ''' overwrites its slot, and the order of the setter calls does not matter.
    ''' </summary>
    Public Sub SetAVTS2SP(ByVal d_temp As Double, ByVal d_bp As Double)
        dAVTS2Temp(0) = d_temp
        dAVTS2BP(0) = d_bp
    End Sub
    Public Sub SetAVTS2AV(ByVal d_temp As Double, ByVal d_bp As Double)
        dAVTS2Temp(1) = d_temp
        dAVTS2BP(1) = d_bp
    End Sub
    Public Sub SetAVTS2KV(ByVal d_temp As Double, ByVal d_bp As Double)
        dAVTS2Temp(2) = d_temp
        dAVTS2BP(2) = d_bp
    End Sub
    Public Sub SetAVTS2SV(ByVal d_temp As Double, ByVal d_bp As Double)
        dAVTS2Temp(3) = d_temp
        dAVTS2BP(3) = d_bp
    End Sub
    Public Sub SetAVTS2P(ByVal d_temp As Double, ByVal d_bp As Double)
        dAVTS2Temp(4) = d_temp
        dAVTS2BP(4) = d_bp
    End Sub
    Public Sub SetAVTS2BV(ByVal d_temp As Double, ByVal d_bp As Double)
        dAVTS2Temp(5) = d_temp
        dAVTS2BP(5) = d_bp
    End Sub
    Public Sub SetAVTS2SG(ByVal d_temp As Double, ByVal d_bp As Double)
        dAVTS2Temp(6) = d_temp
        dAVTS2BP(6) = d_bp
    End Sub
    ''' <summary>
    ''' Sets the A and VTS pair written under the CBT table. A later call to SetAVTS1, SetAVTS3,
    ''' SetAVTS4 or SetAVTS5 replaces it.
    ''' </summary>
    Public Sub SetAVTS2avts(ByVal d_a As Double, ByVal d_vts As Double)
        dA = d_a
        dVTS = d_vts
    End Sub

    'A-VTS Guidelines for SBG
    Public Sub SetAVTS3(ByVal d_Htemp As Double, ByVal d_Ltemp As Double, ByVal d_a As Double, ByVal d_vts As Double)
        ' Only fields change here. Nothing reaches the workbook until WriteXLNP_AVTS3 runs.
        dAVTS3HTemp = d_Htemp
        dAVTS3LTemp = d_Ltemp
        dA = d_a
        dVTS = d_vts
    End Sub


    'A-VTS Guidelines for conventional AC
    Public Sub SetAVTS4(ByVal s_BG As String, ByVal d_a As Double, ByVal d_vts As Double)
        sAVTS4ACGrade = s_BG
        dA = d_a
        dVTS = d_vts
    End Sub

    'A-VTS Guidelines for conventional penetration graded asphalt cement
    Public Sub SetAVTS5(ByVal s_BG As String, ByVal d_a As Double, ByVal d_vts As Double)
        sAVTS5PenGrade = s_BG
        dA = d_a
        dVTS = d_vts
    End Sub

    Sub WriteXLNP_EStarInput()
        ' Every writer starts and proceeds with this check. A value of 1000 sets
        ' iCANCELWriteXLInput to 1 and returns at once, so a cancel partway through leaves the
        ' sheet partly filled and skips every later step.
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If

        Dim ti As Integer, fi As Integer
        ' GetSheet returns Nothing when the template has no sheet of this name, and the next line
        ' then throws. GetRow and GetCell below behave the same way, so every addressed cell must
        ' already exist in the template.
        Dim ws As NPOI.HSSF.UserModel.HSSFSheet = wb.GetSheet("Input-EStar")
        ws.DisplayGridlines = False

        ' The footer and margins are set again on every call. "&P" is the Excel footer code for
        ' the page number.
        ws.Footer.Left = "3D-Move Analysis"
        ws.Footer.Center = "&P"
        ws.Footer.Right = "Estar Summary"
        ws.PrintSetup.FooterMargin = 0.3
        ' Margins are given in inches, as SetMargin expects.
        ws.SetMargin(MarginType.TopMargin, 0.75)
        ws.SetMargin(MarginType.BottomMargin, 0.6)
        ws.SetMargin(MarginType.LeftMargin, 0.7)
        ws.SetMargin(MarginType.RightMargin, 0.5)


        Dim oCell As NPOI.HSSF.UserModel.HSSFCell


        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If

        If Globvar_frm01.iCANCELBG = 1000 Then
            'cancel button is pushed
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If
        With ws
            'get the row
            oCell = .GetRow(3).GetCell(1)
            ' Row and column indices are zero-based, so GetRow(3).GetCell(1) is cell B4.
            oCell.SetCellValue("Dynamic Modulus (" & s_stressunit & " )")


            If Globvar_frm01.iCANCELBG = 1000 Then
                'cancel button is pushed
                Globvar_frm01.iCANCELWriteXLInput = 1
                Exit Sub
            End If

            'start writing
            '********************************************************************************************************************
            '*** Temperature Input for Field Data
            oCell = .GetRow(5).GetCell(1)
            ' Temperature heading in B6. The temperatures themselves go down column B from B8.
            oCell.SetCellValue("Temperature (" & s_tempunit & ")")

            ' SubHeadingFont gives B6 a new style of its own: blue, bold, underlined, 11 points.
            SubHeadingFont(wb, oCell)

            If Globvar_frm01.iCANCELBG = 1000 Then
                'cancel button is pushed
                Globvar_frm01.iCANCELWriteXLInput = 1
                Exit Sub
            End If
            ' Merges row 6 from column C across one column per frequency; with iNF = 5 this is
            ' C6:H6. The Frequency label written next goes into the region's first cell, which is
            ' the one the merged area shows.
            MCThinBorderTaTitleCC(ws, 5, 2, 5, iNF + 2)
            oCell = .GetRow(5).GetCell(2)
            oCell.SetCellValue("Frequency (Hz)")


            If Globvar_frm01.iCANCELBG = 1000 Then
                'cancel button is pushed
                Globvar_frm01.iCANCELWriteXLInput = 1
                Exit Sub
            End If

            ' Frequencies run across row 7 from column C, so dFreq(fi) sits directly above its E*
            ' column.
            For fi = 0 To iNF
                oCell = .GetRow(6).GetCell(fi + 2)
                oCell.SetCellValue(dFreq(fi))
            Next

            If Globvar_frm01.iCANCELBG = 1000 Then
                'cancel button is pushed
                Globvar_frm01.iCANCELWriteXLInput = 1
                Exit Sub
            End If

            ' Temperature ti goes into row 8 + ti of column B, on the same row as its E* values.
            For ti = 0 To iNT
                oCell = .GetRow(7 + ti).GetCell(1)
                oCell.SetCellValue(dTemp(ti))
            Next

            If Globvar_frm01.iCANCELBG = 1000 Then
                'cancel button is pushed
                Globvar_frm01.iCANCELWriteXLInput = 1
                Exit Sub
            End If

            ' E* value (ti, fi) goes to row index 7 + ti and column index 2 + fi; for example, ti
            ' = 1 and fi = 3 is cell F9. The grid ends at row index 7 + iNT.
            For ti = 0 To iNT
                For fi = 0 To iNF
                    oCell = .GetRow(7 + ti).GetCell(2 + fi)
                    oCell.SetCellValue(dEstar(ti, fi))
                Next
            Next

            If Globvar_frm01.iCANCELBG = 1000 Then
                'cancel button is pushed
                Globvar_frm01.iCANCELWriteXLInput = 1
                Exit Sub
            End If

            ' The reference temperature goes into C15 as text. dRefTemp & s_tempunit turns 21.1
            ' and °C into the string 21.1°C, formatted with the current culture, so the cell is
            ' not numeric. The grid stays above this row only while iNT is at most 6.
            oCell = .GetRow(14).GetCell(2)
            oCell.SetCellValue(dRefTemp & s_tempunit)

            If Globvar_frm01.iCANCELBG = 1000 Then
                'cancel button is pushed
                Globvar_frm01.iCANCELWriteXLInput = 1
                Exit Sub
            End If

            ' The analysis temperature goes into C16, in the same text form.
            oCell = .GetRow(15).GetCell(2)
            oCell.SetCellValue(dAnaTemp & s_tempunit)

            If Globvar_frm01.iCANCELBG = 1000 Then
                'cancel button is pushed
                Globvar_frm01.iCANCELWriteXLInput = 1
                Exit Sub
            End If

            ' With iDampType 0, columns L through X (indices 11 to 23) are hidden. This covers the
            ' phase-angle block, whose last column, 13 + iNF, reaches X when iNF = 10.
            If iDampType = 0 Then
                .SetColumnHidden(11, True)
                .SetColumnHidden(12, True)
                .SetColumnHidden(13, True)
                .SetColumnHidden(14, True)
                .SetColumnHidden(15, True)
                .SetColumnHidden(16, True)
                .SetColumnHidden(17, True)
                .SetColumnHidden(18, True)
                .SetColumnHidden(19, True)
                .SetColumnHidden(20, True)
                .SetColumnHidden(21, True)
                .SetColumnHidden(22, True)
                .SetColumnHidden(23, True)
            Else
                'get the row
                oCell = .GetRow(3).GetCell(12)
                oCell.SetCellValue("Phase Angle (Deg)")


                If Globvar_frm01.iCANCELBG = 1000 Then
                    'cancel button is pushed
                    Globvar_frm01.iCANCELWriteXLInput = 1
                    Exit Sub
                End If


                'start writing
                '********************************************************************************************************************
                '*** Temperature Input for Field Data
                oCell = .GetRow(5).GetCell(12)
                oCell.SetCellValue("Temperature (" & s_tempunit & ")")

                SubHeadingFont(wb, oCell)

                If Globvar_frm01.iCANCELBG = 1000 Then
                    'cancel button is pushed
                    Globvar_frm01.iCANCELWriteXLInput = 1
                    Exit Sub
                End If
                ' The same merged frequency header as the E* block, running from N6 to column
                ' index 13 + iNF.
                MCThinBorderTaTitleCC(ws, 5, 13, 5, 13 + iNF)
                oCell = .GetRow(5).GetCell(13)
                oCell.SetCellValue("Frequency (Hz)")


                If Globvar_frm01.iCANCELBG = 1000 Then
                    'cancel button is pushed
                    Globvar_frm01.iCANCELWriteXLInput = 1
                    Exit Sub
                End If

                For fi = 0 To iNF
                    oCell = .GetRow(6).GetCell(13 + fi)
                    oCell.SetCellValue(dFreq(fi))
                Next

                If Globvar_frm01.iCANCELBG = 1000 Then
                    'cancel button is pushed
                    Globvar_frm01.iCANCELWriteXLInput = 1
                    Exit Sub
                End If

                For ti = 0 To iNT
                    oCell = .GetRow(7 + ti).GetCell(12)
                    oCell.SetCellValue(dTemp(ti))
                Next

                If Globvar_frm01.iCANCELBG = 1000 Then
                    'cancel button is pushed
                    Globvar_frm01.iCANCELWriteXLInput = 1
                    Exit Sub
                End If

                ' Phase angle (ti, fi) goes to row index 7 + ti and column index 13 + fi. After
                ' SetVarE these values are all zero.
                For ti = 0 To iNT
                    For fi = 0 To iNF
                        oCell = .GetRow(7 + ti).GetCell(13 + fi)
                        oCell.SetCellValue(dPhaseAngle(ti, fi))
                    Next
                Next

                If Globvar_frm01.iCANCELBG = 1000 Then
                    'cancel button is pushed
                    Globvar_frm01.iCANCELWriteXLInput = 1
                    Exit Sub
                End If
            End If
            ' Draws a medium border around A1:AG47 once both blocks are written. A cancel earlier
            ' in the method skips it.
            OutLineBorder(ws, 0, 0, 46, 32)

        End With
    End Sub

    ''' <summary>
    ''' Writes the unit flag into B8 and the SetAVTS1 columns from row 14 down: temperature in
    ''' column B, G in column C and phase angle in column D.
    ''' </summary>
    Sub WriteXLNP_AVTS1()

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If

        Dim ti As Integer
        Dim ws As NPOI.HSSF.UserModel.HSSFSheet = wb.GetSheet("A-VTS_RTFO_SBT")
        ws.DisplayGridlines = False

        ws.Footer.Left = "3D-Move Analysis"
        ws.Footer.Center = "&P"
        ws.Footer.Right = "Estar Summary"
        ws.PrintSetup.FooterMargin = 0.3
        ws.SetMargin(MarginType.TopMargin, 0.75)
        ws.SetMargin(MarginType.BottomMargin, 0.6)
        ws.SetMargin(MarginType.LeftMargin, 0.7)
        ws.SetMargin(MarginType.RightMargin, 0.5)


        Dim oCell As NPOI.HSSF.UserModel.HSSFCell

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If
        With ws
            oCell = .GetRow(7).GetCell(1)
            ' The raw flag is stored as a number, not the psi or kPa label.
            oCell.SetCellValue(iUnit)

            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWriteXLInput = 1
                Exit Sub
            End If

            ' Row index 13 + ti, so the first entry lands in B14. All three loops take their bound
            ' from dAVTS1Temp.
            For ti = 0 To dAVTS1Temp.GetUpperBound(0)
                oCell = .GetRow(13 + ti).GetCell(1)
                oCell.SetCellValue(dAVTS1Temp(ti))
            Next

            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWriteXLInput = 1
                Exit Sub
            End If

            For ti = 0 To dAVTS1Temp.GetUpperBound(0)
                oCell = .GetRow(13 + ti).GetCell(2)
                oCell.SetCellValue(dAVTS1G(ti))
            Next

            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWriteXLInput = 1
                Exit Sub
            End If

            For ti = 0 To dAVTS1Temp.GetUpperBound(0)
                oCell = .GetRow(13 + ti).GetCell(3)
                oCell.SetCellValue(dAVTS1Pangle(ti))
            Next

            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWriteXLInput = 1
                Exit Sub
            End If

        End With

    End Sub

    ''' <summary>
    ''' Fills the A-VTS_RTFO_CBT sheet: a temperature heading in D5, slot temperatures in D7 to D12,
    ''' the matching second values in E7 to E12, then A in D18 and VTS in D19.
    ''' </summary>
    Sub WriteXLNP_AVTS2()
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If

        Dim ti As Integer
        Dim ws As NPOI.HSSF.UserModel.HSSFSheet = wb.GetSheet("A-VTS_RTFO_CBT")
        ws.DisplayGridlines = False

        ws.Footer.Left = "3D-Move Analysis"
        ws.Footer.Center = "&P"
        ws.Footer.Right = "Estar Summary"
        ws.PrintSetup.FooterMargin = 0.3
        ws.SetMargin(MarginType.TopMargin, 0.75)
        ws.SetMargin(MarginType.BottomMargin, 0.6)
        ws.SetMargin(MarginType.LeftMargin, 0.7)
        ws.SetMargin(MarginType.RightMargin, 0.5)


        Dim oCell As NPOI.HSSF.UserModel.HSSFCell

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If

        oCell = ws.GetRow(4).GetCell(3)
        ' The heading is Temp followed directly by the unit label, for example Temp°F.
        oCell.SetCellValue("Temp" & s_tempunit)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If
        ' A fixed loop over slots 0 to 5: SP lands in row 7, AV in 8, KV in 9, SV in 10, P in 11
        ' and BV in 12.
        For ti = 0 To 5
            oCell = ws.GetRow(6 + ti).GetCell(3)
            oCell.SetCellValue(dAVTS2Temp(ti))
        Next

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If

        For ti = 0 To 5
            oCell = ws.GetRow(6 + ti).GetCell(4)
            oCell.SetCellValue(dAVTS2BP(ti))
        Next

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If

        ' dA and dVTS hold the values from whichever A/VTS setter ran last.
        oCell = ws.GetRow(17).GetCell(3)
        oCell.SetCellValue(dA)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If

        oCell = ws.GetRow(18).GetCell(3)
        oCell.SetCellValue(dVTS)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Writes the two SBG temperatures into D6 and D7, the unit flag into B14, A into D18 and VTS
    ''' into D19.
    ''' </summary>
    Sub WriteXLNP_AVTS3()
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If

        Dim ws As NPOI.HSSF.UserModel.HSSFSheet = wb.GetSheet("A-VTS_RTFO_SBG")
        ws.DisplayGridlines = False

        ws.Footer.Left = "3D-Move Analysis"
        ws.Footer.Center = "&P"
        ws.Footer.Right = "Estar Summary"
        ws.PrintSetup.FooterMargin = 0.3
        ws.SetMargin(MarginType.TopMargin, 0.75)
        ws.SetMargin(MarginType.BottomMargin, 0.6)
        ws.SetMargin(MarginType.LeftMargin, 0.7)
        ws.SetMargin(MarginType.RightMargin, 0.5)


        Dim oCell As NPOI.HSSF.UserModel.HSSFCell

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If

        oCell = ws.GetRow(5).GetCell(3)
        ' The high temperature goes above the low one. Both are plain numbers without a unit
        ' label.
        oCell.SetCellValue(dAVTS3HTemp)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If

        oCell = ws.GetRow(6).GetCell(3)
        oCell.SetCellValue(dAVTS3LTemp)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If

        oCell = ws.GetRow(13).GetCell(1)
        oCell.SetCellValue(iUnit)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If

        oCell = ws.GetRow(17).GetCell(3)
        oCell.SetCellValue(dA)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If

        oCell = ws.GetRow(18).GetCell(3)
        oCell.SetCellValue(dVTS)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Writes the grade text into D6, then the unit flag, A and VTS into the same cells that
    ''' WriteXLNP_AVTS3 and WriteXLNP_AVTS5 use.
    ''' </summary>
    Sub WriteXLNP_AVTS4()
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If

        Dim ws As NPOI.HSSF.UserModel.HSSFSheet = wb.GetSheet("A-VTS_RTFO_ConAC")
        ws.DisplayGridlines = False

        ws.Footer.Left = "3D-Move Analysis"
        ws.Footer.Center = "&P"
        ws.Footer.Right = "Estar Summary"
        ws.PrintSetup.FooterMargin = 0.3
        ws.SetMargin(MarginType.TopMargin, 0.75)
        ws.SetMargin(MarginType.BottomMargin, 0.6)
        ws.SetMargin(MarginType.LeftMargin, 0.7)
        ws.SetMargin(MarginType.RightMargin, 0.5)


        Dim oCell As NPOI.HSSF.UserModel.HSSFCell

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If

        oCell = ws.GetRow(5).GetCell(3)
        oCell.SetCellValue(sAVTS4ACGrade)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If

        oCell = ws.GetRow(13).GetCell(1)
        oCell.SetCellValue(iUnit)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If

        oCell = ws.GetRow(17).GetCell(3)
        oCell.SetCellValue(dA)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If

        oCell = ws.GetRow(18).GetCell(3)
        oCell.SetCellValue(dVTS)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Identical to WriteXLNP_AVTS4 except for the sheet name and the grade field it writes.
    ''' </summary>
    Sub WriteXLNP_AVTS5()
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If

        Dim ws As NPOI.HSSF.UserModel.HSSFSheet = wb.GetSheet("A-VTS_RTFO_ConPG")
        ws.DisplayGridlines = False

        ws.Footer.Left = "3D-Move Analysis"
        ws.Footer.Center = "&P"
        ws.Footer.Right = "Estar Summary"
        ws.PrintSetup.FooterMargin = 0.3
        ws.SetMargin(MarginType.TopMargin, 0.75)
        ws.SetMargin(MarginType.BottomMargin, 0.6)
        ws.SetMargin(MarginType.LeftMargin, 0.7)
        ws.SetMargin(MarginType.RightMargin, 0.5)


        Dim oCell As NPOI.HSSF.UserModel.HSSFCell

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If

        oCell = ws.GetRow(5).GetCell(3)
        oCell.SetCellValue(sAVTS5PenGrade)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If

        oCell = ws.GetRow(13).GetCell(1)
        oCell.SetCellValue(iUnit)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If

        oCell = ws.GetRow(17).GetCell(3)
        oCell.SetCellValue(dA)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If

        oCell = ws.GetRow(18).GetCell(3)
        oCell.SetCellValue(dVTS)

        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWriteXLInput = 1
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Writes wb back over s_Filename. FileMode.Create truncates the existing file before wb.Write
    ''' runs, so the file on disk ends up holding only what this workbook writes.
    ''' </summary>
    Public Sub writefile()
        Dim fso As FileStream

        ' Write the stream data of workbook to the file
        fso = New FileStream(s_Filename, FileMode.Create)
        wb.Write(fso)
        fso.Close()
    End Sub

    ''' <summary>
    ''' Reads the whole file into memory and registers it with the workbook as a JPEG picture. It
    ''' returns the index AddPicture assigns, and the picture still has to be anchored on a sheet to
    ''' appear. Because it is Shared, it works on any workbook passed in.
    ''' </summary>
    Public Shared Function LoadImage(ByVal path As String, ByVal wb As HSSFWorkbook) As Integer
        Dim buffer As Byte()
        Dim file As New FileStream(path, FileMode.Open, FileAccess.Read)
        ' New Byte(n - 1) gives n bytes, because VB array bounds are upper indices. CInt throws an
        ' overflow for files larger than Integer.MaxValue bytes.
        buffer = New Byte(CInt(file.Length - 1)) {}
        file.Read(buffer, 0, CInt(file.Length))
        Return wb.AddPicture(buffer, PictureType.JPEG)
    End Function

    ''' <summary>
    ''' Each call creates a new font and a new cell style in wb and assigns that style to the cell
    ''' alone. Calling it once per cell grows the workbook's style table, which the .xls format
    ''' limits.
    ''' </summary>
    Sub MainHeadingFont(ByVal wb As HSSFWorkbook, ByVal cells As NPOI.HSSF.UserModel.HSSFCell)
        Dim style1 As HSSFCellStyle
        Dim font1 As HSSFFont

        'font formate and style 
        font1 = wb.CreateFont
        font1.FontName = "Calibri"
        font1.Color = HSSFColor.BLUE.index
        font1.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Bold
        font1.Underline = NPOI.SS.UserModel.FontUnderlineType.Single

        ' 18 points, against 11 points in the other heading helpers.
        font1.FontHeightInPoints = CType(18, Short)
        style1 = wb.CreateCellStyle
        style1.SetFont(font1)

        style1.VerticalAlignment = CellVerticalAlignment.CENTER
        style1.Alignment = CellHorizontalAlignment.LEFT

        cells.CellStyle = style1

        ' Clearing the locals detaches nothing: the font and style stay in wb and on the cell.
        font1 = Nothing
        style1 = Nothing

    End Sub

    ''' <summary>
    ''' The same pattern as MainHeadingFont at 11 points. WriteXLNP_EStarInput uses it for both
    ''' Temperature headings.
    ''' </summary>
    Sub SubHeadingFont(ByVal wb As HSSFWorkbook, ByVal cells As NPOI.HSSF.UserModel.HSSFCell)
        Dim style1 As HSSFCellStyle
        Dim font1 As HSSFFont

        'font formate and style 
        font1 = wb.CreateFont
        font1.FontName = "Calibri"
        font1.Color = HSSFColor.BLUE.index
        font1.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Bold
        font1.Underline = NPOI.SS.UserModel.FontUnderlineType.Single

        font1.FontHeightInPoints = CType(11, Short)
        style1 = wb.CreateCellStyle
        style1.SetFont(font1)

        style1.VerticalAlignment = CellVerticalAlignment.CENTER
        style1.Alignment = CellHorizontalAlignment.LEFT

        cells.CellStyle = style1

        font1 = Nothing
        style1 = Nothing

    End Sub

    Sub SubSubHeadingFont(ByVal wb As HSSFWorkbook, ByVal cells As NPOI.HSSF.UserModel.HSSFCell)
        Dim style1 As HSSFCellStyle
        Dim font1 As HSSFFont

        'font formate and style 
        font1 = wb.CreateFont
        font1.FontName = "Calibri"
        font1.Color = HSSFColor.BLUE.index
        ' Differs from SubHeadingFont only in its normal weight.
        font1.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Normal
        font1.Underline = NPOI.SS.UserModel.FontUnderlineType.Single

        font1.FontHeightInPoints = CType(11, Short)
        style1 = wb.CreateCellStyle
        style1.SetFont(font1)

        style1.VerticalAlignment = CellVerticalAlignment.CENTER
        style1.Alignment = CellHorizontalAlignment.LEFT

        cells.CellStyle = style1

        font1 = Nothing
        style1 = Nothing

    End Sub

    ''' <summary>
    ''' Black, not underlined, and centred. NormalTextFontL and NormalTextFontR differ from it only
    ''' in horizontal alignment, and each one also adds a new font and style per call.
    ''' </summary>
    Sub NormalTextFontC(ByVal wb As HSSFWorkbook, ByVal cells As NPOI.HSSF.UserModel.HSSFCell)
        Dim style1 As HSSFCellStyle
        Dim font1 As HSSFFont

        'font formate and style 
        font1 = wb.CreateFont
        font1.FontName = "Calibri"
        font1.Color = HSSFColor.BLACK.index
        font1.Boldweight = CType(1, Short)
        font1.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font1.FontHeightInPoints = CType(11, Short)

        style1 = wb.CreateCellStyle
        style1.SetFont(font1)

        style1.VerticalAlignment = CellVerticalAlignment.CENTER
        style1.Alignment = CellHorizontalAlignment.CENTER

        cells.CellStyle = style1

        font1 = Nothing
        style1 = Nothing

    End Sub

    Sub NormalTextFontL(ByVal wb As HSSFWorkbook, ByVal cells As NPOI.HSSF.UserModel.HSSFCell)
        Dim style1 As HSSFCellStyle
        Dim font1 As HSSFFont

        'font formate and style 
        font1 = wb.CreateFont
        font1.FontName = "Calibri"
        font1.Color = HSSFColor.BLACK.index
        font1.Boldweight = CType(1, Short)
        font1.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font1.FontHeightInPoints = CType(11, Short)

        style1 = wb.CreateCellStyle
        style1.SetFont(font1)

        style1.VerticalAlignment = CellVerticalAlignment.CENTER
        style1.Alignment = CellHorizontalAlignment.LEFT

        cells.CellStyle = style1

        font1 = Nothing
        style1 = Nothing

    End Sub

    ''' <summary>
    ''' UnderlineTextFontL, BoldTextFontL, BoldUnTextFontL and BoldTextFontC follow the same
    ''' new-font, new-style pattern. They vary only bold, underline and alignment.
    ''' </summary>
    Sub UnderlineTextFontL(ByVal wb As HSSFWorkbook, ByVal cells As NPOI.HSSF.UserModel.HSSFCell)
        Dim style1 As HSSFCellStyle
        Dim font1 As HSSFFont

        'font formate and style 
        font1 = wb.CreateFont
        font1.FontName = "Calibri"
        font1.Color = HSSFColor.BLACK.index
        font1.Boldweight = CType(1, Short)
        font1.Underline = NPOI.SS.UserModel.FontUnderlineType.Single

        font1.FontHeightInPoints = CType(11, Short)
        style1 = wb.CreateCellStyle

        style1.SetFont(font1)

        style1.VerticalAlignment = CellVerticalAlignment.CENTER
        style1.Alignment = CellHorizontalAlignment.LEFT

        cells.CellStyle = style1

    End Sub

    Sub BoldTextFontL(ByVal wb As HSSFWorkbook, ByVal cells As NPOI.HSSF.UserModel.HSSFCell)
        Dim style1 As HSSFCellStyle
        Dim font1 As HSSFFont

        'font formate and style 
        font1 = wb.CreateFont
        font1.FontName = "Calibri"
        font1.Color = HSSFColor.BLACK.index
        font1.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Bold
        font1.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font1.FontHeightInPoints = CType(11, Short)

        style1 = wb.CreateCellStyle
        style1.SetFont(font1)

        style1.VerticalAlignment = CellVerticalAlignment.CENTER
        style1.Alignment = CellHorizontalAlignment.LEFT

        cells.CellStyle = style1

    End Sub

    Sub BoldUnTextFontL(ByVal wb As HSSFWorkbook, ByVal cells As NPOI.HSSF.UserModel.HSSFCell)
        Dim style1 As HSSFCellStyle
        Dim font1 As HSSFFont

        'font formate and style 
        font1 = wb.CreateFont
        font1.FontName = "Calibri"
        font1.Color = HSSFColor.BLACK.index
        font1.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Bold
        font1.Underline = NPOI.SS.UserModel.FontUnderlineType.Single
        font1.FontHeightInPoints = CType(11, Short)

        style1 = wb.CreateCellStyle
        style1.SetFont(font1)

        style1.VerticalAlignment = CellVerticalAlignment.CENTER
        style1.Alignment = CellHorizontalAlignment.LEFT

        cells.CellStyle = style1

    End Sub

    Sub BoldTextFontC(ByVal wb As HSSFWorkbook, ByVal cells As NPOI.HSSF.UserModel.HSSFCell)
        Dim style1 As HSSFCellStyle
        Dim font1 As HSSFFont

        'font formate and style 
        font1 = wb.CreateFont
        font1.FontName = "Calibri"
        font1.Color = HSSFColor.BLACK.index
        font1.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Bold
        font1.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font1.FontHeightInPoints = CType(11, Short)

        style1 = wb.CreateCellStyle
        style1.SetFont(font1)

        style1.VerticalAlignment = CellVerticalAlignment.CENTER
        style1.Alignment = CellHorizontalAlignment.CENTER

        cells.CellStyle = style1

    End Sub

    Sub NormalTextFontR(ByVal wb As HSSFWorkbook, ByVal cells As NPOI.HSSF.UserModel.HSSFCell)
        Dim style1 As HSSFCellStyle
        Dim font1 As HSSFFont

        'font formate and style 
        font1 = wb.CreateFont
        font1.FontName = "Calibri"
        font1.Color = HSSFColor.BLACK.index
        font1.Boldweight = CType(1, Short)
        font1.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font1.FontHeightInPoints = CType(11, Short)

        style1 = wb.CreateCellStyle
        style1.SetFont(font1)

        style1.VerticalAlignment = CellVerticalAlignment.CENTER
        style1.Alignment = CellHorizontalAlignment.RIGHT

        cells.CellStyle = style1

    End Sub

    ''' <summary>
    ''' Unlike the helpers above, this changes the cell's existing style object instead of creating
    ''' one. Every cell sharing that style therefore also gets the new font, thin borders and
    ''' centring.
    ''' </summary>
    Sub TableTitleTextFontCC(ByVal wb As HSSFWorkbook, ByVal cells As NPOI.HSSF.UserModel.HSSFCell)
        Dim style1 As HSSFCellStyle
        Dim font1 As HSSFFont

        'font formate and style 
        font1 = wb.CreateFont
        font1.FontName = "Calibri"
        font1.Color = HSSFColor.BLACK.index
        font1.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Normal
        font1.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font1.FontHeightInPoints = CType(11, Short)

        ' No new style is created: the object comes from the cell, and the assignment at the end
        ' hands back that same object.
        style1 = cells.CellStyle

        style1.SetFont(font1)

        style1.BorderTop = CellBorderType.THIN
        style1.BorderBottom = CellBorderType.THIN
        style1.BorderLeft = CellBorderType.THIN
        style1.BorderRight = CellBorderType.THIN

        style1.VerticalAlignment = CellVerticalAlignment.CENTER
        style1.Alignment = CellHorizontalAlignment.CENTER

        cells.CellStyle = style1

    End Sub
    ''' <summary>
    ''' The same in-place edit as TableTitleTextFontCC. The two differ only in the Boldweight value
    ''' they set.
    ''' </summary>
    Sub TableNTextFontCC(ByVal wb As HSSFWorkbook, ByVal cells As NPOI.HSSF.UserModel.HSSFCell)
        Dim style1 As HSSFCellStyle
        Dim font1 As HSSFFont

        'font formate and style 
        font1 = wb.CreateFont
        font1.FontName = "Calibri"
        font1.Color = HSSFColor.BLACK.index
        font1.Boldweight = CType(1, Short)
        font1.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font1.FontHeightInPoints = CType(11, Short)

        style1 = cells.CellStyle

        style1.SetFont(font1)

        style1.BorderTop = CellBorderType.THIN
        style1.BorderBottom = CellBorderType.THIN
        style1.BorderLeft = CellBorderType.THIN
        style1.BorderRight = CellBorderType.THIN

        style1.VerticalAlignment = CellVerticalAlignment.CENTER
        style1.Alignment = CellHorizontalAlignment.CENTER

        cells.CellStyle = style1

    End Sub

    ''' <summary>
    ''' HLeftAlign, HCenterAlign and HRightAlign change the alignment on the cell's current style
    ''' object, so any cell sharing that style is realigned as well.
    ''' </summary>
    Sub HLeftAlign(ByVal cell As NPOI.HSSF.UserModel.HSSFCell)
        cell.CellStyle.Alignment = CellHorizontalAlignment.LEFT
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
    End Sub

    Sub HCenterAlign(ByVal cell As NPOI.HSSF.UserModel.HSSFCell)
        cell.CellStyle.Alignment = CellHorizontalAlignment.CENTER
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
    End Sub
    Sub HRightAlign(ByVal cell As NPOI.HSSF.UserModel.HSSFCell)
        cell.CellStyle.Alignment = CellHorizontalAlignment.RIGHT
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
    End Sub
    ''' <summary>
    ''' Puts medium black borders, centring and a new Calibri 11 font onto the cell's current style
    ''' in place, which affects every cell sharing it.
    ''' </summary>
    Sub TableTitleCellMBorderCenter(ByVal wb As HSSFWorkbook, ByVal cell As NPOI.HSSF.UserModel.HSSFCell)
        Dim style1 As HSSFCellStyle = cell.CellStyle

        style1.BorderBottom = CellBorderType.MEDIUM
        style1.BorderTop = CellBorderType.MEDIUM
        style1.BorderRight = CellBorderType.MEDIUM
        style1.BorderLeft = CellBorderType.MEDIUM

        style1.BottomBorderColor = HSSFColor.BLACK.index
        style1.LeftBorderColor = HSSFColor.BLACK.index
        style1.TopBorderColor = HSSFColor.BLACK.index
        style1.RightBorderColor = HSSFColor.BLACK.index

        style1.VerticalAlignment = CellVerticalAlignment.CENTER
        style1.Alignment = CellHorizontalAlignment.CENTER

        Dim font1 As HSSFFont
        font1 = wb.CreateFont
        font1.FontName = "Calibri"
        font1.Color = HSSFColor.BLACK.index
        font1.Boldweight = 2
        font1.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font1.FontHeightInPoints = CType(11, Short)

        style1.SetFont(font1)

        cell.CellStyle = style1

    End Sub

    ''' <summary>
    ''' The same as TableTitleCellMBorderCenter, with thin borders instead of medium ones.
    ''' </summary>
    Sub TableNCellMBorderCenter(ByVal wb As HSSFWorkbook, ByVal cell As NPOI.HSSF.UserModel.HSSFCell)
        Dim style1 As HSSFCellStyle = cell.CellStyle

        style1.BorderBottom = CellBorderType.THIN
        style1.BorderTop = CellBorderType.THIN
        style1.BorderRight = CellBorderType.THIN
        style1.BorderLeft = CellBorderType.THIN

        style1.BottomBorderColor = HSSFColor.BLACK.index
        style1.LeftBorderColor = HSSFColor.BLACK.index
        style1.TopBorderColor = HSSFColor.BLACK.index
        style1.RightBorderColor = HSSFColor.BLACK.index

        style1.VerticalAlignment = CellVerticalAlignment.CENTER
        style1.Alignment = CellHorizontalAlignment.CENTER

        Dim font1 As HSSFFont
        font1 = wb.CreateFont
        font1.FontName = "Calibri"
        font1.Color = HSSFColor.BLACK.index
        font1.Boldweight = 2
        font1.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font1.FontHeightInPoints = CType(11, Short)

        style1.SetFont(font1)

        cell.CellStyle = style1

    End Sub
    ''' <summary>
    ''' CellRangeAddress takes both rows first and then both columns, which is why the arguments are
    ''' reordered. After merging, a new cell is created at the top-left corner (FRow, FCol), the
    ''' cell a merged region shows, and the alignment goes onto the style read back after OwnStyle.
    ''' </summary>
    Sub NMergeCellsCAlign(ByVal ws As NPOI.HSSF.UserModel.HSSFSheet, ByVal FRow As Integer, ByVal FCol As Integer, ByVal LRow As Integer, ByVal LCol As Integer)
        'Merge a cell range and then align it to center
        ws.AddMergedRegion(New CellRangeAddress(FRow, LRow, FCol, LCol))
        Dim cell As HSSFCell = ws.GetOrCreateRow(FRow).CreateCell(FCol)
        OwnStyle(cell)
        Dim cs As HSSFCellStyle = cell.CellStyle
        cs.Alignment = CellHorizontalAlignment.CENTER
        cs.VerticalAlignment = CellVerticalAlignment.CENTER
        cell.CellStyle = cs

    End Sub
    ''' <summary>
    ''' The left-aligned twin of NMergeCellsCAlign.
    ''' </summary>
    Sub NMergeCellsLAlign(ByVal ws As NPOI.HSSF.UserModel.HSSFSheet, ByVal FRow As Integer, ByVal FCol As Integer, ByVal LRow As Integer, ByVal LCol As Integer)
        'Merge a cell range and then align it to left
        ws.AddMergedRegion(New CellRangeAddress(FRow, LRow, FCol, LCol))
        Dim cell As HSSFCell = ws.GetOrCreateRow(FRow).CreateCell(FCol)
        OwnStyle(cell)
        Dim cs As HSSFCellStyle = cell.CellStyle
        cs.Alignment = CellHorizontalAlignment.LEFT
        cs.VerticalAlignment = CellVerticalAlignment.CENTER
        cell.CellStyle = cs

    End Sub
    ''' <summary>
    ''' The right-aligned twin of NMergeCellsCAlign.
    ''' </summary>
    Sub NMergeCellsRAlign(ByVal ws As NPOI.HSSF.UserModel.HSSFSheet, ByVal FRow As Integer, ByVal FCol As Integer, ByVal LRow As Integer, ByVal LCol As Integer)
        'Merge a cell range and then align it to right
        ws.AddMergedRegion(New CellRangeAddress(FRow, LRow, FCol, LCol))
        Dim cell As HSSFCell = ws.GetOrCreateRow(FRow).CreateCell(FCol)
        OwnStyle(cell)
        Dim cs As HSSFCellStyle = cell.CellStyle
        cs.Alignment = CellHorizontalAlignment.RIGHT
        cs.VerticalAlignment = CellVerticalAlignment.CENTER
        cell.CellStyle = cs

    End Sub
    ''' <summary>
    ''' Merges the range and draws thin borders along its outer edges through HSSFRegionUtil, which
    ''' sets them on the edge cells. It passes the field wb, so the workbook must already be loaded.
    ''' </summary>
    Sub MergeCellsWithThinBorder(ByVal ws As NPOI.HSSF.UserModel.HSSFSheet, ByVal FRow As Integer, ByVal FCol As Integer, ByVal LRow As Integer, ByVal LCol As Integer)
        Dim region As New CellRangeAddress(FRow, LRow, FCol, LCol)
        ws.AddMergedRegion(region)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderBottom(CellBorderType.THIN, region, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderLeft(CellBorderType.THIN, region, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderRight(CellBorderType.THIN, region, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderTop(CellBorderType.THIN, region, ws, wb)
    End Sub

    ''' <summary>
    ''' The same as MergeCellsWithThinBorder, with medium borders.
    ''' </summary>
    Sub MergeCellsWithMediumBorder(ByVal ws As NPOI.HSSF.UserModel.HSSFSheet, ByVal FRow As Integer, ByVal FCol As Integer, ByVal LRow As Integer, ByVal LCol As Integer)
        Dim region As New CellRangeAddress(FRow, LRow, FCol, LCol)
        ws.AddMergedRegion(region)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderBottom(CellBorderType.MEDIUM, region, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderLeft(CellBorderType.MEDIUM, region, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderRight(CellBorderType.MEDIUM, region, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderTop(CellBorderType.MEDIUM, region, ws, wb)
    End Sub

    ''' <summary>
    ''' Merges a title region, gives it thin borders, then builds a bold, centred font and style for
    ''' its first cell, on a copy of that cell's border style, which other cells share.
    ''' </summary>
    Sub MCThinBorderTaTitleCC(ByVal ws As NPOI.HSSF.UserModel.HSSFSheet, ByVal FRow As Integer, ByVal FCol As Integer, ByVal LRow As Integer, ByVal LCol As Integer)
        ' For example, the E* writer passes (5, 2, 5, iNF + 2), which with iNF = 5 merges and
        ' borders C6:H6.
        Dim region As New CellRangeAddress(FRow, LRow, FCol, LCol)
        ws.AddMergedRegion(region)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderBottom(CellBorderType.THIN, region, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderLeft(CellBorderType.THIN, region, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderRight(CellBorderType.THIN, region, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderTop(CellBorderType.THIN, region, ws, wb)


        Dim cell As HSSFCell
        ' GetRow and GetCell return Nothing for rows or cells the sheet does not define, so the
        ' top-left cell must already exist in the template.
        cell = ws.GetRow(FRow).GetCell(FCol)
        OwnStyle(cell)
        Dim cs As HSSFCellStyle = cell.CellStyle
        Dim font1 As HSSFFont

        font1 = wb.CreateFont
        font1.FontName = "Calibri"
        font1.Color = HSSFColor.BLACK.index
        font1.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Bold
        font1.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font1.FontHeightInPoints = CType(11, Short)

        cs.SetFont(font1)

        cs.VerticalAlignment = CellVerticalAlignment.CENTER
        cs.Alignment = CellHorizontalAlignment.CENTER
        cell.CellStyle = cs

    End Sub

    ''' <summary>
    ''' The same merge and borders as MCThinBorderTaTitleCC, but the text is justified and wrapped,
    ''' so long titles break over several lines inside the region.
    ''' </summary>
    Sub MCThinBorderTaTitleCJW(ByVal ws As NPOI.HSSF.UserModel.HSSFSheet, ByVal FRow As Integer, ByVal FCol As Integer, ByVal LRow As Integer, ByVal LCol As Integer)
        Dim region As New CellRangeAddress(FRow, LRow, FCol, LCol)
        ws.AddMergedRegion(region)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderBottom(CellBorderType.THIN, region, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderLeft(CellBorderType.THIN, region, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderRight(CellBorderType.THIN, region, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderTop(CellBorderType.THIN, region, ws, wb)


        Dim cell As HSSFCell
        cell = ws.GetRow(FRow).GetCell(FCol)
        OwnStyle(cell)
        Dim cs As HSSFCellStyle = cell.CellStyle
        Dim font1 As HSSFFont

        font1 = wb.CreateFont
        font1.FontName = "Calibri"
        font1.Color = HSSFColor.BLACK.index
        font1.Boldweight = NPOI.SS.UserModel.FontBoldWeight.Bold
        font1.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font1.FontHeightInPoints = CType(11, Short)

        cs.SetFont(font1)

        cs.VerticalAlignment = CellVerticalAlignment.CENTER
        cs.Alignment = CellHorizontalAlignment.JUSTIFY
        cs.WrapText = True
        cell.CellStyle = cs

    End Sub

    ''' <summary>
    ''' The same merge and borders, with a centred Calibri 11 font whose Boldweight is set to 1 in
    ''' place of FontBoldWeight.Bold.
    ''' </summary>
    Sub MCThinBorderTaNText(ByVal ws As NPOI.HSSF.UserModel.HSSFSheet, ByVal FRow As Integer, ByVal FCol As Integer, ByVal LRow As Integer, ByVal LCol As Integer)
        Dim region As New CellRangeAddress(FRow, LRow, FCol, LCol)
        ws.AddMergedRegion(region)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderBottom(CellBorderType.THIN, region, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderLeft(CellBorderType.THIN, region, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderRight(CellBorderType.THIN, region, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderTop(CellBorderType.THIN, region, ws, wb)


        Dim cell As HSSFCell
        cell = ws.GetRow(FRow).GetCell(FCol)
        OwnStyle(cell)
        Dim cs As HSSFCellStyle = cell.CellStyle
        Dim font1 As HSSFFont

        font1 = wb.CreateFont
        font1.FontName = "Calibri"
        font1.Color = HSSFColor.BLACK.index
        font1.Boldweight = CType(1, Short)
        font1.Underline = NPOI.SS.UserModel.FontUnderlineType.None
        font1.FontHeightInPoints = CType(11, Short)

        cs.SetFont(font1)

        cs.VerticalAlignment = CellVerticalAlignment.CENTER
        cs.Alignment = CellHorizontalAlignment.CENTER
        cell.CellStyle = cs

    End Sub

    ''' <summary>
    ''' Draws a medium frame around the range without merging it. Only the edge cells of the range
    ''' are changed.
    ''' </summary>
    Sub OutLineBorder(ByVal ws As NPOI.HSSF.UserModel.HSSFSheet, ByVal FRow As Integer, ByVal FCol As Integer, ByVal LRow As Integer, ByVal LCol As Integer)
        Dim region As New CellRangeAddress(FRow, LRow, FCol, LCol)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderBottom(CellBorderType.MEDIUM, region, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderLeft(CellBorderType.MEDIUM, region, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderRight(CellBorderType.MEDIUM, region, ws, wb)
        NPOI.HSSF.Util.HSSFRegionUtil.SetBorderTop(CellBorderType.MEDIUM, region, ws, wb)
    End Sub

    ''' <summary>
    ''' CCenterAlign, LCenterAlign and RCenterAlign repeat HCenterAlign, HLeftAlign and HRightAlign,
    ''' and they also edit the shared style object in place.
    ''' </summary>
    Sub CCenterAlign(ByVal cell As NPOI.HSSF.UserModel.HSSFCell)
        cell.CellStyle.Alignment = CellHorizontalAlignment.CENTER
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
    End Sub
    Sub LCenterAlign(ByVal cell As NPOI.HSSF.UserModel.HSSFCell)
        cell.CellStyle.Alignment = CellHorizontalAlignment.LEFT
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
    End Sub
    Sub RCenterAlign(ByVal cell As NPOI.HSSF.UserModel.HSSFCell)
        cell.CellStyle.Alignment = CellHorizontalAlignment.RIGHT
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.CENTER
    End Sub


    ''' <summary>
    ''' The Justify variants set the horizontal alignment as named and justify vertically, which
    ''' spreads wrapped lines over the cell height, again on the shared style in place.
    ''' </summary>
    Sub CJustifyAlign(ByVal cell As NPOI.HSSF.UserModel.HSSFCell)
        cell.CellStyle.Alignment = CellHorizontalAlignment.CENTER
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.JUSTIFY
    End Sub

    Sub LJustifyAlign(ByVal cell As NPOI.HSSF.UserModel.HSSFCell)
        cell.CellStyle.Alignment = CellHorizontalAlignment.LEFT
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.JUSTIFY
    End Sub

    Sub RJustifyAlign(ByVal cell As NPOI.HSSF.UserModel.HSSFCell)
        cell.CellStyle.Alignment = CellHorizontalAlignment.RIGHT
        cell.CellStyle.VerticalAlignment = CellVerticalAlignment.JUSTIFY
    End Sub

End Class
