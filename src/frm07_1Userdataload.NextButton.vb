' Handles the Next click of a tire data-load form. It checks, in a fixed chain, that tire type,
' measurement device, pressure, speed and a load are chosen. A load picked from lbTireLoad leads
' to one data file name; a typed load with chbInterLoad checked leads to the two file names whose
' list loads bracket it. The friction checkboxes pick one of four modes, stored in iTYPREFRICc
' together with dFRDc, dFRCc and dFBCc. Every accepted pass copies the choices into shared
' c-suffixed variables, bumps iFRM07_1NOOFLOAD, sets iFRM07_1DONE and shows frm07_2Userdataload.
' The tree view selection on frm01NEW is cleared at the end of every click.
Imports System.IO.Directory
Imports System.Math
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports TabControlC
Imports MultiEditGridTest
Imports ZedGraph
Partial Public Class frm07_1Userdataload
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The first missing selection decides the message and stops the chain, so nothing after it is
    ''' checked. Failing paths only show a message box and store nothing; accepted paths end by
    ''' showing frm07_2Userdataload.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Dim sMIN, sMAX As String
        Dim dMIN, dMAX As Double
        Dim sXMIN, sXMAX As String
        Dim iXIN As Integer
        Dim iINTERYIN As Integer
        ' Holds the pieces of a range message; each branch fills it and String.Concat joins the
        ' pieces into one text.
        Dim adLuckQuotes() As String
        ' Zero is only a starting value; the bounds get real values only in the interpolation
        ' branch, where they frame every load message.
        dMIN = 0 : dMAX = 0
        ' Each message names the missing selection plus every selection after it in the chain,
        ' since those have not been checked yet.
        If lbTireType.SelectedIndex = -1 Then
            MsgBox("Select the tire type , measurement device,Tire pressure Speed and Tire Load", vbCritical)
        ElseIf lbTireConfig.SelectedIndex = -1 Then
            MsgBox("Select the measurement device,Tire pressure Speed and Tire Load", vbCritical)
        ElseIf lbTirePressure.SelectedIndex = -1 Then
            MsgBox("Select the Tire pressure Speed and Tire Load", vbCritical)
        ElseIf lbSpeed.SelectedIndex = -1 Then
            MsgBox("Select the Speed and Tire Load", vbCritical)
        ElseIf lbTireLoad.SelectedIndex = -1 And chbInterLoad.Checked = False Then
            MsgBox("Select the Tire Load", vbCritical)
        ElseIf lbTireLoad.SelectedIndex = -1 And chbInterLoad.Checked = True Then

            ' The allowed interpolation range runs from the first list entry to the last, so the
            ' list must hold at least one item; indexing an empty list throws. With a single
            ' entry, dMIN equals dMAX and only that exact load passes.
            dMIN = LoadNumberSplit(lbTireLoad.Items(0))
            dMAX = LoadNumberSplit(lbTireLoad.Items(lbTireLoad.Items.Count - 1))
            ' Friction precedence holds in every branch below. With both main boxes unchecked the
            ' mode is 0, whatever chbRollFricD or chbRollFricV say. Otherwise, rolling friction
            ' without a sub-option stops with a message. After that, chbRollFricD wins over
            ' chbRollFricV, and braking is reached only when neither rolling sub-option is set.
            If chbRollFri.Checked = False And chbBrackFri.Checked = False Then

                ' The load checks run in order: non-numeric, negative, outside [dMIN, dMAX],
                ' inside. Since the non-numeric case is caught first, the later CDbl calls on the
                ' text only see numbers.
                If Not IsNumeric(txtInterLoad.Text) Then
                    ' The Double bounds become strings inside the String array. With dMIN 20 and
                    ' dMAX 40, the joined message reads "...between 20 ", then the unit, " and 40
                    ' ", the unit and a full stop.
                    adLuckQuotes = {"Enter a numeric value for Tire Load between ", dMIN, " ", sFORCEUNIT, " and ", dMAX, " ", sFORCEUNIT, "."}
                    MsgBox(String.Concat(adLuckQuotes), vbCritical)
                ElseIf IsNumeric(txtInterLoad.Text) And CDbl(txtInterLoad.Text) < 0 Then
                    adLuckQuotes = {"Enter a positive value for Tire Load between ", dMIN, " ", sFORCEUNIT, " and ", dMAX, " ", sFORCEUNIT, "."}
                    MsgBox(String.Concat(adLuckQuotes), vbCritical)
                ElseIf (IsNumeric(txtInterLoad.Text) And CDbl(txtInterLoad.Text) < dMIN) Or CDbl(txtInterLoad.Text) > dMAX Then
                    adLuckQuotes = {"Enter a value for Tire Load between ", dMIN, " ", sFORCEUNIT, " and ", dMAX, " ", sFORCEUNIT, "."}
                    MsgBox(String.Concat(adLuckQuotes), vbCritical)
                ElseIf IsNumeric(txtInterLoad.Text) And CDbl(txtInterLoad.Text) >= dMIN And CDbl(txtInterLoad.Text) <= dMAX Then
                    sXMIN = ""
                    sXMAX = ""
                    ' Finds the first pair of neighbouring entries that brackets intertireload,
                    ' ends included. For example, entries "20 kN", "30 kN", "40 kN" and a load of
                    ' 25 give 20 and 30. If no pair brackets it (a one-entry list), the four
                    ' interpolation fields keep whatever they held before.
                    For iXIN = 1 To lbTireLoad.Items.Count - 1
                        sXMIN = lbTireLoad.Items(iXIN - 1).ToString()
                        ' Strips k, N, l, b and spaces so that "20 kN" becomes "20" and "4500 lb"
                        ' becomes "4500". Replace is case-sensitive, and any other character left
                        ' in the entry makes the CDbl below throw.
                        sXMIN = sXMIN.Replace("k", "").Replace(("N"), String.Empty).Replace((" "), String.Empty)
                        sXMIN = sXMIN.Replace("l", "").Replace(("b"), String.Empty).Replace((" "), String.Empty)
                        sXMAX = lbTireLoad.Items(iXIN).ToString()
                        sXMAX = sXMAX.Replace("k", "").Replace(("N"), String.Empty).Replace((" "), String.Empty)
                        sXMAX = sXMAX.Replace("l", "").Replace(("b"), String.Empty).Replace((" "), String.Empty)
                        ' The test compares against intertireload, not against the text box. When
                        ' the load equals an inner entry, e.g. 30 with entries 20, 30, 40, the
                        ' first pair (20 and 30) matches and the loop stops there.
                        If CDbl(sXMIN) <= intertireload And CDbl(sXMAX) >= intertireload Then

                            ' The numeric bounds are kept in shared variables. The LoadCharr codes
                            ' of the same two entries, formatted by iUNITS, go into the two file
                            ' names built below.
                            dTIREINTERMINLOADc = CDbl(sXMIN)
                            dTIREINTERMAXLOADc = CDbl(sXMAX)
                            sTIREINTERMINLOADNOc = LoadCharr(lbTireLoad.Items(iXIN - 1), iUNITS)
                            sTIREINTERMAXLOADNOc = LoadCharr(lbTireLoad.Items(iXIN), iUNITS)

                            Exit For
                        End If
                    Next
                    ' The selections are copied into shared variables rather than passed to the
                    ' next form, and all of them are set before the Show call at the end of this
                    ' branch.
                    iLOADTYPEc = loadtype
                    GlobVar_frm07_1.sTIRETYPEc = lbTireType.SelectedItem
                    sTIRETYPENOc = s_tiretypeno
                    sMEASDEVICEc = lbTireConfig.SelectedItem
                    sMEASDEVICESDUALc = s_measurementdevice
                    sTIREPRESSUREc = lbTirePressure.SelectedItem
                    ' PressureChar and SpeedChar turn the selected list text into the short codes
                    ' used in the file name.
                    sTIREPRESSURENOc = PressureChar(lbTirePressure.SelectedItem)
                    sTIRELOADc = s_tireload
                    ' In this branch the stored load comes from s_tireload through
                    ' LoadNumberSplit, not from txtInterLoad.
                    dTIREINTERLOADc = LoadNumberSplit(s_tireload)
                    sSPEEDc = lbSpeed.SelectedItem
                    sSPEEDNOc = SpeedChar(lbSpeed.SelectedItem)
                    sDATABASENAMEc = s_database

                    ' Mode 0, no friction: the type and all three friction factors are zero.
                    iTYPREFRICc = 0
                    dFRICCOEFFc = 0
                    dFRDc = 0
                    dFRCc = 0
                    dFBCc = 0
                    ' Names follow tire type code, device code, "_P", pressure code, "L", load
                    ' code, "S", speed code, "_", database name. The two names differ only in the
                    ' load code, lower then upper. Here the names carry no extension, and ".txt"
                    ' is added only to the paths.
                    s_file = sTIRETYPENOc & sMEASDEVICESDUALc & "_" & "P" & sTIREPRESSURENOc & "L" & sTIREINTERMINLOADNOc & "S" & sSPEEDNOc & "_" & sDATABASENAMEc
                    sINTER_FILENAME1c = s_file
                    sINTERFILENAMEPATH1c = sDATALOADFOLDER & s_file & ".txt"
                    s_file = sTIRETYPENOc & sMEASDEVICESDUALc & "_" & "P" & sTIREPRESSURENOc & "L" & sTIREINTERMAXLOADNOc & "S" & sSPEEDNOc & "_" & sDATABASENAMEc
                    sINTER_FILENAME2c = s_file
                    sINTERFILENAMEPATH2c = sDATALOADFOLDER & s_file & ".txt"

                    ' Incremented on each accepted pass, so repeated Next clicks keep adding to
                    ' the count.
                    iFRM07_1NOOFLOAD = iFRM07_1NOOFLOAD + 1
                    iFRM07_1DONE = 1
                    ' Show with an owner is non-modal, so this handler goes straight on to clear
                    ' the tree view selection once the form appears.
                    frm07_2Userdataload.Show(frm01NEW)
                End If
            ElseIf chbRollFri.Checked = True And chbRollFricD.Checked = False And chbRollFricV.Checked = False Then
                If Not IsNumeric(txtInterLoad.Text) Then
                    adLuckQuotes = {"Enter a numeric value for Tire Load between ", dMIN, " ", sFORCEUNIT, " and ", dMAX, " ", sFORCEUNIT, "."}
                    MsgBox(String.Concat(adLuckQuotes), vbCritical)
                ElseIf IsNumeric(txtInterLoad.Text) And CDbl(txtInterLoad.Text) < 0 Then
                    adLuckQuotes = {"Enter a positive value for Tire Load between ", dMIN, " ", sFORCEUNIT, " and ", dMAX, " ", sFORCEUNIT, "."}
                    MsgBox(String.Concat(adLuckQuotes), vbCritical)
                ElseIf (IsNumeric(txtInterLoad.Text) And CDbl(txtInterLoad.Text) < dMIN) Or CDbl(txtInterLoad.Text) > dMAX Then
                    adLuckQuotes = {"Enter a value for Tire Load between ", dMIN, " ", sFORCEUNIT, " and ", dMAX, " ", sFORCEUNIT, "."}
                    MsgBox(String.Concat(adLuckQuotes), vbCritical)
                ElseIf IsNumeric(txtInterLoad.Text) And CDbl(txtInterLoad.Text) >= dMIN And CDbl(txtInterLoad.Text) <= dMAX Then
                    MsgBox("check the selecton for rolling friction", vbCritical)
                End If
            ElseIf chbRollFricD.Checked = True Then
                ' These branches repeat the same four load checks, but their messages are shown
                ' without the critical style.
                If Not IsNumeric(txtInterLoad.Text) Then
                    adLuckQuotes = {"Enter a numeric value for Tire Load between ", dMIN, " ", sFORCEUNIT, " and ", dMAX, " ", sFORCEUNIT, "."}
                    MsgBox(String.Concat(adLuckQuotes))
                ElseIf IsNumeric(txtInterLoad.Text) And CDbl(txtInterLoad.Text) < 0 Then
                    adLuckQuotes = {"Enter a positive value for Tire Load between ", dMIN, " ", sFORCEUNIT, " and ", dMAX, " ", sFORCEUNIT, "."}
                    MsgBox(String.Concat(adLuckQuotes))
                ElseIf (IsNumeric(txtInterLoad.Text) And CDbl(txtInterLoad.Text) < dMIN) Or CDbl(txtInterLoad.Text) > dMAX Then
                    adLuckQuotes = {"Enter a value for Tire Load between ", dMIN, " ", sFORCEUNIT, " and ", dMAX, " ", sFORCEUNIT, "."}
                    MsgBox(String.Concat(adLuckQuotes))
                ElseIf IsNumeric(txtInterLoad.Text) And CDbl(txtInterLoad.Text) >= dMIN And CDbl(txtInterLoad.Text) <= dMAX Then
                    sMin = ""
                    sMax = ""
                    ' Same bracket search as in the no-friction branch. sMin takes the lower
                    ' neighbour and sMax the upper one.
                    For iINTERYIN = 1 To lbTireLoad.Items.Count - 1
                        sMin = lbTireLoad.Items(iINTERYIN - 1).ToString()
                        sMin = sMin.Replace("k", "").Replace(("N"), String.Empty).Replace((" "), String.Empty)
                        sMin = sMin.Replace("l", "").Replace(("b"), String.Empty).Replace((" "), String.Empty)
                        sMax = lbTireLoad.Items(iINTERYIN).ToString()
                        sMax = sMax.Replace("k", "").Replace(("N"), String.Empty).Replace((" "), String.Empty)
                        sMax = sMax.Replace("l", "").Replace(("b"), String.Empty).Replace((" "), String.Empty)
                        If CDbl(sMin) <= intertireload And CDbl(sMax) >= intertireload Then

                            dTIREINTERMINLOADc = CDbl(sMin)
                            dTIREINTERMAXLOADc = CDbl(sMax)
                            sTIREINTERMINLOADNOc = LoadCharr(lbTireLoad.Items(iINTERYIN - 1), iUNITS)
                            sTIREINTERMAXLOADNOc = LoadCharr(lbTireLoad.Items(iINTERYIN), iUNITS)
                            Exit For
                        End If
                    Next
                    iLOADTYPEc = loadtype
                    GlobVar_frm07_1.sTIRETYPEc = lbTireType.SelectedItem
                    sTIRETYPENOc = s_tiretypeno
                    sMEASDEVICEc = lbTireConfig.SelectedItem
                    sMEASDEVICESDUALc = s_measurementdevice
                    sTIREPRESSUREc = lbTirePressure.SelectedItem
                    sTIREPRESSURENOc = PressureChar(lbTirePressure.SelectedItem)
                    sTIRELOADc = s_tireload
                    dTIREINTERLOADc = LoadNumberSplit(s_tireload)
                    sSPEEDc = lbSpeed.SelectedItem
                    sSPEEDNOc = SpeedChar(lbSpeed.SelectedItem)
                    sDATABASENAMEc = s_database

                    ' Mode 1: dFRDc is 1 and no coefficient is read. This mode is chosen whenever
                    ' chbRollFricD is checked, even if chbBrackFri is checked too.
                    iTYPREFRICc = 1
                    dFRICCOEFFc = 0
                    dFRDc = 1
                    dFRCc = 0
                    dFBCc = 0
                    ' Both names use the same pattern as the no-friction branch; only the friction
                    ' fields above differ.
                    s_file = sTIRETYPENOc & sMEASDEVICESDUALc & "_" & "P" & sTIREPRESSURENOc & "L" & sTIREINTERMINLOADNOc & "S" & sSPEEDNOc & "_" & sDATABASENAMEc
                    sINTER_FILENAME1c = s_file
                    sINTERFILENAMEPATH1c = sDATALOADFOLDER & s_file & ".txt"
                    s_file = sTIRETYPENOc & sMEASDEVICESDUALc & "_" & "P" & sTIREPRESSURENOc & "L" & sTIREINTERMAXLOADNOc & "S" & sSPEEDNOc & "_" & sDATABASENAMEc
                    sINTER_FILENAME2c = s_file
                    sINTERFILENAMEPATH2c = sDATALOADFOLDER & s_file & ".txt"

                    iFRM07_1NOOFLOAD = iFRM07_1NOOFLOAD + 1
                    iFRM07_1DONE = 1
                    frm07_2Userdataload.Show(frm01NEW)
                End If
            ElseIf chbRollFricV.Checked = True Then
                If Not IsNumeric(txtInterLoad.Text) Then
                    adLuckQuotes = {"Enter a numeric value for Tire Load between ", dMIN, " ", sFORCEUNIT, " and ", dMAX, " ", sFORCEUNIT, "."}
                    MsgBox(String.Concat(adLuckQuotes))
                ElseIf IsNumeric(txtInterLoad.Text) And CDbl(txtInterLoad.Text) < 0 Then
                    adLuckQuotes = {"Enter a positive value for Tire Load between ", dMIN, " ", sFORCEUNIT, " and ", dMAX, " ", sFORCEUNIT, "."}
                    MsgBox(String.Concat(adLuckQuotes))
                ElseIf (IsNumeric(txtInterLoad.Text) And CDbl(txtInterLoad.Text) < dMIN) Or CDbl(txtInterLoad.Text) > dMAX Then
                    adLuckQuotes = {"Enter a value for Tire Load between ", dMIN, " ", sFORCEUNIT, " and ", dMAX, " ", sFORCEUNIT, "."}
                    MsgBox(String.Concat(adLuckQuotes))
                ElseIf IsNumeric(txtInterLoad.Text) And CDbl(txtInterLoad.Text) >= dMIN And CDbl(txtInterLoad.Text) <= dMAX Then
                    ' The rolling coefficient is checked only after the load has passed its range
                    ' check; a bad coefficient stops the pass before anything is stored.
                    If Not IsNumeric(txtRollFri.Text) Then
                        MsgBox("Enter a numeric value for Rolling friction coefficient")
                    ElseIf IsNumeric(txtRollFri.Text) And CDbl(txtRollFri.Text) < 0 Then
                        MsgBox("Rolling friction coefficient should be positive")
                    ElseIf IsNumeric(txtRollFri.Text) And CDbl(txtRollFri.Text) <= 0 Or CDbl(txtRollFri.Text) >= 1 Then
                        MsgBox("Rolling friction coefficient should be less than 1")
                    ElseIf IsNumeric(txtRollFri.Text) And CDbl(txtRollFri.Text) > 0 And CDbl(txtRollFri.Text) < 1 Then
                        Dim iXIN1 As Integer
                        Dim iXIN11 As String
                        Dim sDXMIN1 As String
                        iXIN11 = ""
                        sDXMIN1 = ""
                        ' Same bracket search with its own locals: iXIN11 holds the lower entry
                        ' and sDXMIN1 the upper one.
                        For iXIN1 = 1 To lbTireLoad.Items.Count - 1
                            iXIN11 = lbTireLoad.Items(iXIN1 - 1).ToString()
                            iXIN11 = iXIN11.Replace("k", "").Replace(("N"), String.Empty).Replace((" "), String.Empty)
                            iXIN11 = iXIN11.Replace("l", "").Replace(("b"), String.Empty).Replace((" "), String.Empty)
                            sDXMIN1 = lbTireLoad.Items(iXIN1).ToString()
                            sDXMIN1 = sDXMIN1.Replace("k", "").Replace(("N"), String.Empty).Replace((" "), String.Empty)
                            sDXMIN1 = sDXMIN1.Replace("l", "").Replace(("b"), String.Empty).Replace((" "), String.Empty)

                            If CDbl(iXIN11) <= intertireload And CDbl(sDXMIN1) >= intertireload Then

                                dTIREINTERMINLOADc = CDbl(iXIN11)
                                dTIREINTERMAXLOADc = CDbl(sDXMIN1)
                                sTIREINTERMINLOADNOc = LoadCharr(lbTireLoad.Items(iXIN1 - 1), iUNITS)
                                sTIREINTERMAXLOADNOc = LoadCharr(lbTireLoad.Items(iXIN1), iUNITS)
                                Exit For
                            End If
                        Next
                        iLOADTYPEc = loadtype
                        GlobVar_frm07_1.sTIRETYPEc = lbTireType.SelectedItem
                        sTIRETYPENOc = s_tiretypeno
                        sMEASDEVICEc = lbTireConfig.SelectedItem
                        sMEASDEVICESDUALc = s_measurementdevice
                        sTIREPRESSUREc = lbTirePressure.SelectedItem
                        sTIREPRESSURENOc = PressureChar(lbTirePressure.SelectedItem)
                        sTIRELOADc = s_tireload
                        dTIREINTERLOADc = LoadNumberSplit(s_tireload)
                        sSPEEDc = lbSpeed.SelectedItem
                        sSPEEDNOc = SpeedChar(lbSpeed.SelectedItem)
                        sDATABASENAMEc = s_database

                        ' Mode 2: the coefficient goes negated into dFRCc, and dFBCc is 1. For 0.3
                        ' this gives dFRCc = -0.3 and dFBCc = 1. dFRICCOEFFc receives the text box
                        ' value itself.
                        iTYPREFRICc = 2
                        dFRICCOEFFc = txtRollFri.Text
                        dFRDc = 0
                        dFRCc = CDbl(txtRollFri.Text) * (-1)
                        dFBCc = 1
                        s_file = sTIRETYPENOc & sMEASDEVICESDUALc & "_" & "P" & sTIREPRESSURENOc & "L" & sTIREINTERMINLOADNOc & "S" & sSPEEDNOc & "_" & sDATABASENAMEc
                        sINTER_FILENAME1c = s_file
                        sINTERFILENAMEPATH1c = sDATALOADFOLDER & s_file & ".txt"
                        s_file = sTIRETYPENOc & sMEASDEVICESDUALc & "_" & "P" & sTIREPRESSURENOc & "L" & sTIREINTERMAXLOADNOc & "S" & sSPEEDNOc & "_" & sDATABASENAMEc
                        sINTER_FILENAME2c = s_file
                        sINTERFILENAMEPATH2c = sDATALOADFOLDER & s_file & ".txt"

                        ' Reached only after both the load and the coefficient have passed their
                        ' checks.
                        iFRM07_1NOOFLOAD = iFRM07_1NOOFLOAD + 1
                        iFRM07_1DONE = 1
                        frm07_2Userdataload.Show(frm01NEW)
                    End If
                End If
            ElseIf chbBrackFri.Checked = True Then
                If Not IsNumeric(txtInterLoad.Text) Then
                    adLuckQuotes = {"Enter a numeric value for Tire Load between ", dMIN, " ", sFORCEUNIT, " and ", dMAX, " ", sFORCEUNIT, "."}
                    MsgBox(String.Concat(adLuckQuotes))
                ElseIf IsNumeric(txtInterLoad.Text) And CDbl(txtInterLoad.Text) < 0 Then
                    adLuckQuotes = {"Enter a positive value for Tire Load between ", dMIN, " ", sFORCEUNIT, " and ", dMAX, " ", sFORCEUNIT, "."}
                    MsgBox(String.Concat(adLuckQuotes))
                ElseIf (IsNumeric(txtInterLoad.Text) And CDbl(txtInterLoad.Text) < dMIN) Or CDbl(txtInterLoad.Text) > dMAX Then

                    adLuckQuotes = {"Enter a value for Tire Load between ", dMIN, " ", sFORCEUNIT, " and ", dMAX, " ", sFORCEUNIT, "."}
                    MsgBox(String.Concat(adLuckQuotes))
                ElseIf IsNumeric(txtInterLoad.Text) And CDbl(txtInterLoad.Text) >= dMIN And CDbl(txtInterLoad.Text) <= dMAX Then
                    ' The braking coefficient follows the same rules as the rolling one: only
                    ' values strictly between 0 and 1 are accepted.
                    If Not IsNumeric(txtBrakeFri.Text) Then
                        MsgBox("Enter a numeric value for Bracking friction coefficient")
                    ElseIf IsNumeric(txtBrakeFri.Text) And CDbl(txtBrakeFri.Text) < 0 Then
                        MsgBox("Bracking friction coefficient should be positive")
                    ElseIf IsNumeric(txtBrakeFri.Text) And CDbl(txtBrakeFri.Text) <= 0 Or CDbl(txtBrakeFri.Text) >= 1 Then
                        MsgBox("Bracking friction coefficient should be less than 1")

                    ElseIf IsNumeric(txtBrakeFri.Text) And CDbl(txtBrakeFri.Text) > 0 And CDbl(txtBrakeFri.Text) < 1 Then
                        Dim iXIN1 As Integer
                        Dim iXIN12 As String
                        Dim sDXMIN21 As String
                        iXIN12 = ""
                        sDXMIN21 = ""

                        ' Same bracket search again: iXIN12 holds the lower neighbour and sDXMIN21
                        ' the upper one.
                        For iXIN1 = 1 To lbTireLoad.Items.Count - 1
                            iXIN12 = lbTireLoad.Items(iXIN1 - 1).ToString()
                            iXIN12 = iXIN12.Replace("k", "").Replace(("N"), String.Empty).Replace((" "), String.Empty)
                            iXIN12 = iXIN12.Replace("l", "").Replace(("b"), String.Empty).Replace((" "), String.Empty)
                            sDXMIN21 = lbTireLoad.Items(iXIN1).ToString()
                            sDXMIN21 = sDXMIN21.Replace("k", "").Replace(("N"), String.Empty).Replace((" "), String.Empty)
                            sDXMIN21 = sDXMIN21.Replace("l", "").Replace(("b"), String.Empty).Replace((" "), String.Empty)

                            If CDbl(iXIN12) <= intertireload And CDbl(sDXMIN21) >= intertireload Then

                                dTIREINTERMINLOADc = CDbl(iXIN12)
                                dTIREINTERMAXLOADc = CDbl(sDXMIN21)
                                sTIREINTERMINLOADNOc = LoadCharr(lbTireLoad.Items(iXIN1 - 1), iUNITS)
                                sTIREINTERMAXLOADNOc = LoadCharr(lbTireLoad.Items(iXIN1), iUNITS)
                                Exit For
                            End If
                        Next
                        iLOADTYPEc = loadtype
                        GlobVar_frm07_1.sTIRETYPEc = lbTireType.SelectedItem
                        sTIRETYPENOc = s_tiretypeno
                        sMEASDEVICEc = lbTireConfig.SelectedItem
                        sMEASDEVICESDUALc = s_measurementdevice
                        sTIREPRESSUREc = lbTirePressure.SelectedItem
                        sTIREPRESSURENOc = PressureChar(lbTirePressure.SelectedItem)
                        sTIRELOADc = s_tireload
                        dTIREINTERLOADc = LoadNumberSplit(s_tireload)
                        sSPEEDc = lbSpeed.SelectedItem
                        sSPEEDNOc = SpeedChar(lbSpeed.SelectedItem)
                        sDATABASENAMEc = s_database

                        ' Mode 3 mirrors mode 2: dFRCc is fixed at 1 and the coefficient goes
                        ' unchanged into dFBCc. For 0.3 this gives dFRCc = 1 and dFBCc = 0.3.
                        iTYPREFRICc = 3
                        dFRICCOEFFc = txtBrakeFri.Text
                        dFRDc = 0
                        dFRCc = 1
                        dFBCc = CDbl(txtBrakeFri.Text)
                        ' The lower and upper names again differ only in the LoadCharr code of the
                        ' bracketing entries.
                        s_file = sTIRETYPENOc & sMEASDEVICESDUALc & "_" & "P" & sTIREPRESSURENOc & "L" & sTIREINTERMINLOADNOc & "S" & sSPEEDNOc & "_" & sDATABASENAMEc
                        sINTER_FILENAME1c = s_file
                        sINTERFILENAMEPATH1c = sDATALOADFOLDER & s_file & ".txt"
                        s_file = sTIRETYPENOc & sMEASDEVICESDUALc & "_" & "P" & sTIREPRESSURENOc & "L" & sTIREINTERMAXLOADNOc & "S" & sSPEEDNOc & "_" & sDATABASENAMEc
                        sINTER_FILENAME2c = s_file
                        sINTERFILENAMEPATH2c = sDATALOADFOLDER & s_file & ".txt"

                        iFRM07_1NOOFLOAD = iFRM07_1NOOFLOAD + 1
                        iFRM07_1DONE = 1
                        frm07_2Userdataload.Show(frm01NEW)
                    End If
                End If
            End If
        Else
            ' Reached whenever a load is selected, so a selected list load wins over a typed load,
            ' even with chbInterLoad checked.
            If lbTireLoad.SelectedIndex <> -1 Then

                ' The friction branches below follow the same precedence as in the interpolation
                ' branch, but with no load range or bracket checks.
                If chbRollFri.Checked = False And chbBrackFri.Checked = False Then
                    iLOADTYPEc = loadtype
                    GlobVar_frm07_1.sTIRETYPEc = lbTireType.SelectedItem
                    sTIRETYPENOc = s_tiretypeno
                    sMEASDEVICEc = lbTireConfig.SelectedItem
                    sMEASDEVICESDUALc = s_measurementdevice
                    sTIREPRESSUREc = lbTirePressure.SelectedItem
                    sTIREPRESSURENOc = PressureChar(lbTirePressure.SelectedItem)
                    sTIRELOADc = s_tireload
                    ' A single list load: its LoadCharr code goes straight into the one file name.
                    sTIRELOADNOc = LoadCharr(s_tireload, iUNITS)
                    sSPEEDc = lbSpeed.SelectedItem
                    sSPEEDNOc = SpeedChar(lbSpeed.SelectedItem)
                    sDATABASENAMEc = s_database

                    iTYPREFRICc = 0
                    dFRICCOEFFc = 0
                    dFRDc = 0
                    dFRCc = 0
                    dFBCc = 0
                    ' Unlike the interpolation branch, ".txt" is part of s_file here. So
                    ' sINTER_FILENAME1c carries the extension and the path only prepends the
                    ' folder.
                    s_file = sTIRETYPENOc & sMEASDEVICESDUALc & "_" & "P" & sTIREPRESSURENOc & "L" & sTIRELOADNOc & "S" & sSPEEDNOc & "_" & sDATABASENAMEc & ".txt"
                    sINTER_FILENAME1c = s_file
                    ' An empty second name marks the single-file case. sINTERFILENAMEPATH2c is not
                    ' assigned here and keeps whatever it held before.
                    sINTER_FILENAME2c = ""
                    sINTERFILENAMEPATH1c = sDATALOADFOLDER & s_file
                    iFRM07_1NOOFLOAD = iFRM07_1NOOFLOAD + 1
                    iFRM07_1DONE = 1
                    frm07_2Userdataload.Show(frm01NEW)
                ElseIf chbRollFri.Checked = True And chbRollFricD.Checked = False And chbRollFricV.Checked = False Then
                    ' Rolling friction without a sub-option stops here as well, and nothing is
                    ' stored.
                    MsgBox("check the selecton for rolling friction")

                ElseIf chbRollFricD.Checked = True Then
                    ' Mode 1 with a selected load: no coefficient needs checking, so this path
                    ' always reaches the Show call.
                    iLOADTYPEc = loadtype
                    GlobVar_frm07_1.sTIRETYPEc = lbTireType.SelectedItem
                    sTIRETYPENOc = s_tiretypeno
                    sMEASDEVICEc = lbTireConfig.SelectedItem
                    sMEASDEVICESDUALc = s_measurementdevice
                    sTIREPRESSUREc = lbTirePressure.SelectedItem
                    sTIREPRESSURENOc = PressureChar(lbTirePressure.SelectedItem)
                    sTIRELOADc = s_tireload
                    sTIRELOADNOc = LoadCharr(s_tireload, iUNITS)
                    sSPEEDc = lbSpeed.SelectedItem
                    sSPEEDNOc = SpeedChar(lbSpeed.SelectedItem)
                    sDATABASENAMEc = s_database

                    iTYPREFRICc = 1
                    dFRICCOEFFc = 0
                    dFRDc = 1
                    dFRCc = 0
                    dFBCc = 0
                    s_file = sTIRETYPENOc & sMEASDEVICESDUALc & "_" & "P" & sTIREPRESSURENOc & "L" & sTIRELOADNOc & "S" & sSPEEDNOc & "_" & sDATABASENAMEc & ".txt"
                    sINTER_FILENAME1c = s_file
                    sINTER_FILENAME2c = ""
                    sINTERFILENAMEPATH1c = sDATALOADFOLDER & s_file
                    iFRM07_1NOOFLOAD = iFRM07_1NOOFLOAD + 1
                    iFRM07_1DONE = 1
                    frm07_2Userdataload.Show(frm01NEW)
                ElseIf chbRollFricV.Checked = True Then
                    ' Coefficient rules match the interpolation branch: non-numeric, negative,
                    ' then anything outside the open interval (0, 1) is rejected.
                    If Not IsNumeric(txtRollFri.Text) Then
                        MsgBox("Enter a numeric value for Rolling friction coefficient")
                    ElseIf IsNumeric(txtRollFri.Text) And CDbl(txtRollFri.Text) < 0 Then
                        MsgBox("Rolling friction coefficient should be positive")
                    ElseIf IsNumeric(txtRollFri.Text) And CDbl(txtRollFri.Text) <= 0 Or CDbl(txtRollFri.Text) >= 1 Then
                        MsgBox("Rolling friction coefficient should be less than 1")
                    ElseIf IsNumeric(txtRollFri.Text) And CDbl(txtRollFri.Text) > 0 And CDbl(txtRollFri.Text) < 1 Then
                        iLOADTYPEc = loadtype
                        GlobVar_frm07_1.sTIRETYPEc = lbTireType.SelectedItem
                        sTIRETYPENOc = s_tiretypeno
                        sMEASDEVICEc = lbTireConfig.SelectedItem
                        sMEASDEVICESDUALc = s_measurementdevice
                        sTIREPRESSUREc = lbTirePressure.SelectedItem
                        sTIREPRESSURENOc = PressureChar(lbTirePressure.SelectedItem)
                        sTIRELOADc = s_tireload
                        sTIRELOADNOc = LoadCharr(s_tireload, iUNITS)
                        sSPEEDc = lbSpeed.SelectedItem
                        sSPEEDNOc = SpeedChar(lbSpeed.SelectedItem)
                        sDATABASENAMEc = s_database

                        ' Mode 2 factors, stored as in the interpolation branch: dFRCc is the
                        ' negated coefficient and dFBCc is 1.
                        iTYPREFRICc = 2
                        dFRICCOEFFc = txtRollFri.Text
                        dFRDc = 0
                        dFRCc = CDbl(txtRollFri.Text) * (-1)
                        dFBCc = 1
                        s_file = sTIRETYPENOc & sMEASDEVICESDUALc & "_" & "P" & sTIREPRESSURENOc & "L" & sTIRELOADNOc & "S" & sSPEEDNOc & "_" & sDATABASENAMEc & ".txt"
                        sINTER_FILENAME1c = s_file
                        sINTER_FILENAME2c = ""
                        sINTERFILENAMEPATH1c = sDATALOADFOLDER & s_file
                        iFRM07_1NOOFLOAD = iFRM07_1NOOFLOAD + 1
                        iFRM07_1DONE = 1
                        frm07_2Userdataload.Show(frm01NEW)
                    End If
                ElseIf chbBrackFri.Checked = True Then
                    ' Braking coefficient checks, same order and range as the rolling ones above.
                    If Not IsNumeric(txtBrakeFri.Text) Then
                        MsgBox("Enter a numeric value for Bracking friction coefficient")

                    ElseIf IsNumeric(txtBrakeFri.Text) And CDbl(txtBrakeFri.Text) < 0 Then
                        MsgBox("Bracking friction coefficient should be positive")

                    ElseIf IsNumeric(txtBrakeFri.Text) And CDbl(txtBrakeFri.Text) <= 0 Or CDbl(txtBrakeFri.Text) >= 1 Then
                        MsgBox("Bracking friction coefficient should be less than 1")

                    ElseIf IsNumeric(txtBrakeFri.Text) And CDbl(txtBrakeFri.Text) > 0 And CDbl(txtBrakeFri.Text) < 1 Then

                        iLOADTYPEc = loadtype

                        GlobVar_frm07_1.sTIRETYPEc = lbTireType.SelectedItem
                        sTIRETYPENOc = s_tiretypeno
                        sMEASDEVICEc = lbTireConfig.SelectedItem
                        sMEASDEVICESDUALc = s_measurementdevice
                        sTIREPRESSUREc = lbTirePressure.SelectedItem
                        sTIREPRESSURENOc = PressureChar(lbTirePressure.SelectedItem)
                        sTIRELOADc = s_tireload
                        sTIRELOADNOc = LoadCharr(s_tireload, iUNITS)
                        sSPEEDc = lbSpeed.SelectedItem
                        sSPEEDNOc = SpeedChar(lbSpeed.SelectedItem)
                        sDATABASENAMEc = s_database

                        ' Mode 3 factors, as in the interpolation branch: dFRCc is 1 and dFBCc is
                        ' the coefficient itself.
                        iTYPREFRICc = 3
                        dFRICCOEFFc = txtBrakeFri.Text
                        dFRDc = 0
                        dFRCc = 1
                        dFBCc = CDbl(txtBrakeFri.Text)
                        ' Single-file name built from the selected load's code, with the extension
                        ' included as in the other single-load paths.
                        s_file = sTIRETYPENOc & sMEASDEVICESDUALc & "_" & "P" & sTIREPRESSURENOc & "L" & sTIRELOADNOc & "S" & sSPEEDNOc & "_" & sDATABASENAMEc & ".txt"
                        sINTER_FILENAME1c = s_file
                        sINTER_FILENAME2c = ""
                        sINTERFILENAMEPATH1c = sDATALOADFOLDER & s_file
                        iFRM07_1NOOFLOAD = iFRM07_1NOOFLOAD + 1
                        iFRM07_1DONE = 1
                        frm07_2Userdataload.Show(frm01NEW)
                    End If
                End If

            End If
        End If

        ' Runs after every branch, including those that only show a message, so each click clears
        ' the tree view selection on frm01NEW.
        frm01NEW.tvInput.SelectedNode = Nothing
    End Sub
End Class
