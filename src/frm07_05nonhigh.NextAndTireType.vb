Partial Public Class frm07_05nonhigh
    Inherits System.Windows.Forms.Form


    'This value will store the no

    'counters

    'Lead 4.0 / Rear Motor Case

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        frm07_06.txtTypeVehi.Text = lbTypeVehicle.SelectedItem
        frm07_06.txtManufact.Text = lbManufact.SelectedItem
        frm07_06.txtTireType.Text = cbbTireType.SelectedItem
        frm07_06.txtTireLoad.Text = txtPayLoad.Text

        'populate the GLOBVar

        sVEHICLETYPEc = lbTypeVehicle.SelectedItem
        sVEHICLEMANUc = lbManufact.SelectedItem
        sVEHICLEPIDc = lbProductID.SelectedItem

        iVEHICLETYPEINDEXc = lbTypeVehicle.SelectedIndex
        iVEHICLEMANUINDEXc = lbManufact.SelectedIndex
        iVEHICLEPIDINDEXc = lbProductID.SelectedIndex

        sFRONTAXLECONFIGc = txtFrontAxle.Text
        sREARAXLECONFIGc = txtRearAxle.Text
        iNOOFFRONTTIRESc = i_NoofFTire
        iNOOFREARTIRESc = i_NoofRTire

        GlobVar_frm07_05.sTIRETYPEc = cbbTireType.SelectedItem
        iTIRETYPEINDEXc = cbbTireType.SelectedIndex


        dLOADEDAREAc = d_TireLoadedArea

        dFRONTEMPTYLOADc = d_FrontTELoad
        dREAREMPTYLOADc = d_RearTELoad

        dPAYLOADc = d_PayLoad

        dFRONTAXLELOADc = d_FrontALoad
        dREARAXLELOADc = d_RearALoad

        dFRONTAXLELOADPc = d_FrontALoadP
        dREARAXLELOADPc = d_RearALoadP

        ' The per-tire load is the axle load split evenly over that axle's tires, e.g. 6120 / 2 =
        ' 3060. With a tire count of 0, Double division gives Infinity or NaN rather than an
        ' error.
        dFRONTTIRELOADc = dFRONTAXLELOADc / iNOOFFRONTTIRESc
        dREARTIRELOADc = dREARAXLELOADc / iNOOFREARTIRESc
        'Remedy on 18Jul2011, GLOBAL VARIABLE REWRITTEN.

        iFRONTWHEELTOANALYSISc = i_frontimage
        iREARWHEELTOANALYSISc = i_rearimage

        'FRM05_06['DELIVER TO FRM07_05 FOR rear motor type
        If lbTypeVehicle.SelectedIndex = 0 Then
            ' For the rear motor type (index 0), the manufacturer decides whether the second
            ' dimension passed on is L2 or S1. The other one is sent as 0.
            If lbManufact.SelectedIndex = 0 Then
                dL1c = d_L1
                dL2c = 0
                dS1c = d_S1
            ElseIf lbManufact.SelectedIndex = 1 Then
                dL1c = d_L1
                dL2c = d_L2
                dS1c = 0
            ElseIf lbManufact.SelectedIndex = 2 Then
                ' For this manufacturer, products up to index 7 use S1 and later products use L2.
                If lbProductID.SelectedIndex <= 7 Then
                    dL1c = d_L1
                    dL2c = 0
                    dS1c = d_S1

                ElseIf lbProductID.SelectedIndex > 7 Then
                    dL1c = d_L1
                    dL2c = d_L2
                    dS1c = 0

                End If
            ElseIf lbManufact.SelectedIndex = 3 Then
                dL1c = d_L1
                dL2c = d_L2
                dS1c = 0
            End If
        ElseIf lbTypeVehicle.SelectedIndex = 1 Then 'mid motor case
            ' Only the mid motor type passes the edge distance and load center. In the rear motor
            ' branch dEDGETOLCc and dLOADCENTERc keep whatever they held before. For any other
            ' type index, dL1c, dL2c and dS1c are not set here either.
            dL1c = d_L1
            dL2c = 0
            dS1c = d_S1
            dEDGETOLCc = d_edgetoflface
            dLOADCENTERc = d_LoadCenter
        End If

        ' The count goes up on every click, so pressing Next twice records two loads.
        iFRM07_05DONE = 1
        iFRM07_05NOOFLOAD = iFRM07_05NOOFLOAD + 1

        ' frm07_06 is shown with frm01NEW as its owner. Its text boxes were filled above before it
        ' appears.
        frm07_06.Show(frm01NEW)


    End Sub

    Private Sub cbbTireType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbTireType.SelectedIndexChanged
        Dim iVehManuPIDTT As Integer

        ' The tire list may be empty, or may have no selection while it is being refilled. Nothing
        ' is computed until an item is actually selected.
        If cbbTireType.Items.Count > 0 Then

            If cbbTireType.SelectedIndex <> -1 Then

                'first, ensure that we are not in accidental situation by checking cbbTireType <>""
                iVehManuPIDTT = lbTypeVehicle.SelectedIndex + 1 & lbManufact.SelectedIndex + 1 & lbProductID.SelectedIndex + 1 & cbbTireType.SelectedIndex + 1

                ' iVehManuPIDTT was built by joining the 1-based indexes of vehicle type,
                ' manufacturer, product and tire as text and converting the result to Integer. For
                ' example, indexes 0, 2, 9 and 1 give "1" & "3" & "10" & "2" = 13102. That is why
                ' some keys have five digits. A list with no selection adds a "0" digit.
                If cbbTireType.SelectedIndex >= 0 Then
                    If cbbTireType.SelectedItem = "Other" Then
                        txtLoadedarea.Enabled = True
                        txtLoadedarea.Focus()
                        ' h is one of the flags summed at the readiness checks below. Setting it
                        ' to 0 for "Other" keeps this handler from filling the axle loads or
                        ' enabling Next.
                        h = 0
                    Else
                        txtLoadedarea.Enabled = False
                        h = 1
                    End If

                    'This is the Code when Explicit available Load Capacity Available
                    'Copy from the good code from mid mto alone
                    Select Case iVehManuPIDTT

                        ' Each entry is a base area times d_afactor. A key with no matching Case,
                        ' including "Other", sets d_TireLoadedArea to 0 and h to 0.
                        Case 1111 : d_TireLoadedArea = 965 * d_afactor '11.0/32.0-16 14PR, 5.16, Bridgestone, R291A
                        Case 1112 : d_TireLoadedArea = 1014 * d_afactor '11R22.5, 5.50, Bridgestone, R192 GBI
                        Case 1113 : d_TireLoadedArea = 1014 * d_afactor '11R22.5, 5.50, Bridgestone, R192 GBAI
                        Case 1121 : d_TireLoadedArea = 1350 * d_afactor '10.00R20, 5.90, Michelin, XZA2 KF5
                        Case 1122 : d_TireLoadedArea = 1460 * d_afactor '11.00R20, 5.90, Michelin, XZA2 KF5
                        Case 1123 : d_TireLoadedArea = 1350 * d_afactor '10.00R20, 5.90, Michelin, XZA2 KF5
                        Case 1124 : d_TireLoadedArea = 1460 * d_afactor '11.00R20, 5.90, Michelin, XZA2 KF5

                        Case 1131 : d_TireLoadedArea = 279 * d_afactor '11.0/32.0-16 14PR, 5.16, Bridgestone, R291A
                        Case 1132 : d_TireLoadedArea = 279 * d_afactor '11.0/32.0-16 14PR, 5.16, Bridgestone, R291A
                        Case 1141 : d_TireLoadedArea = 366 * d_afactor '11.0/32.0-16 14PR, 5.16, Bridgestone, R291A
                        Case 1142 : d_TireLoadedArea = 366 * d_afactor '11.0/32.0-16 14PR, 5.16, Bridgestone, R291A
                        Case 1151 : d_TireLoadedArea = 439 * d_afactor '11.0/32.0-16 14PR, 5.16, Bridgestone, R291A
                        Case 1152 : d_TireLoadedArea = 439 * d_afactor '11.0/32.0-16 14PR, 5.16, Bridgestone, R291A
                            d_TireLoadedArea = 439 * d_afactor '11.0/32.0-16 14PR, 5.16, Bridgestone, R291A

                        Case 1211 : d_TireLoadedArea = 316 * d_afactor '11.0/32.0-16 14PR, 5.16, Bridgestone, R291A
                        Case 1212 : d_TireLoadedArea = 316 * d_afactor '11.0/32.0-16 14PR, 5.16, Bridgestone, R291A
                        Case 1221 : d_TireLoadedArea = 316 * d_afactor '11.0/32.0-16 14PR, 5.16, Bridgestone, R291A
                        Case 1222 : d_TireLoadedArea = 316 * d_afactor '11.0/32.0-16 14PR, 5.16, Bridgestone, R291A
                        Case 1231 : d_TireLoadedArea = 466 * d_afactor '11.0/32.0-16 14PR, 5.16, Bridgestone, R291A
                        Case 1241 : d_TireLoadedArea = 400 * d_afactor '11.0/32.0-16 14PR, 7.5, Bridgestone, R291A
                        Case 1242 : d_TireLoadedArea = 400 * d_afactor '11.0/32.0-16 14PR, 7.5, Bridgestone, R291A
                        Case 1251 : d_TireLoadedArea = 418 * d_afactor '11.0/32.0-16 14PR, 7.5, Bridgestone, R291A
                        Case 1252 : d_TireLoadedArea = 418 * d_afactor '11.0/32.0-16 14PR, 7.5, Bridgestone, R291A
                        Case 1261 : d_TireLoadedArea = 418 * d_afactor '11.0/32.0-16 14PR, 7.5, Bridgestone, R291A
                        Case 1262 : d_TireLoadedArea = 418 * d_afactor '11.0/32.0-16 14PR, 7.5, Bridgestone, R291A

                        Case 1311 : d_TireLoadedArea = 1285 * d_afactor '27/63R51, 19.00, Trelleborg, TR 430
                        Case 1312 : d_TireLoadedArea = 1285 * d_afactor '27/63R51, 19.00, Trelleborg, TR 430
                        Case 1321 : d_TireLoadedArea = 1460 * d_afactor '11R22.5
                        Case 1322 : d_TireLoadedArea = 1925 * d_afactor '13R22.5, 10.0, Michelin, XFA2-KF5
                        Case 1323 : d_TireLoadedArea = 1460 * d_afactor '11R22.5
                        Case 1324 : d_TireLoadedArea = 1925 * d_afactor '13R22.5, 10.0, Michelin, XFA2-KF5
                        Case 1331 : d_TireLoadedArea = 1460 * d_afactor '11R22.5
                        Case 1332 : d_TireLoadedArea = 1460 * d_afactor '11R22.5
                        Case 1341 : d_TireLoadedArea = 1460 * d_afactor '11R22.5
                        Case 1342 : d_TireLoadedArea = 1460 * d_afactor '11R22.5
                        Case 1351 : d_TireLoadedArea = 295 * d_afactor '275/70R22.5, 6.75, Michelin, XZY-3 LRG

                        Case 1352 : d_TireLoadedArea = 295 * d_afactor '275/70R22.5, 6.75, Michelin, XZY-3 LRG
                        Case 1361 : d_TireLoadedArea = 295 * d_afactor '275/70R22.5, 6.75, Michelin, XZY-3 LRG
                        Case 1362 : d_TireLoadedArea = 295 * d_afactor '275/70R22.5, 6.75, Michelin, XZY-3 LRG
                        Case 1371 : d_TireLoadedArea = 439 * d_afactor '11.0/32.0-16 14PR, 5.16, Bridgestone, R291A
                        Case 1381 : d_TireLoadedArea = 439 * d_afactor '11.0/32.0-16 14PR, 5.16, Bridgestone, R291A
                        Case 1382 : d_TireLoadedArea = 439 * d_afactor '11.0/32.0-16 14PR, 5.16, Bridgestone, R291A
                        Case 1391 : d_TireLoadedArea = 316 * d_afactor '11.0/32.0-16 14PR, 5.16, Bridgestone, R291A
                        Case 1392 : d_TireLoadedArea = 316 * d_afactor '11.0/32.0-16 14PR, 5.16, Bridgestone, R291A
                        Case 13101 : d_TireLoadedArea = 400 * d_afactor '11.0/32.0-16 14PR, 7.5, Bridgestone, R291A
                        Case 13102 : d_TireLoadedArea = 400 * d_afactor '11.0/32.0-16 14PR, 7.5, Bridgestone, R291A
                        Case 13111 : d_TireLoadedArea = 418 * d_afactor '11.0/32.0-16 14PR, 7.5, Bridgestone, R291A
                        Case 13112 : d_TireLoadedArea = 418 * d_afactor '11.0/32.0-16 14PR, 7.5, Bridgestone, R291A

                        Case 1411 : d_TireLoadedArea = 316 * d_afactor '11.0/32.0-16" 14PR, 5.16, Bridgestone, R291A
                        Case 1412 : d_TireLoadedArea = 461 * d_afactor '14+.00R24, 7.00, Michelin, 4690-2 A3
                        Case 1413 : d_TireLoadedArea = 316 * d_afactor '11.0/32.0-16" 14PR, 5.16, Bridgestone, R291A
                        Case 1414 : d_TireLoadedArea = 461 * d_afactor '14+.00R24, 7.00, Michelin, 4690-2 A3
                        Case 1421 : d_TireLoadedArea = 316 * d_afactor '11.0/32.0-16" 14PR, 5.16, Bridgestone, R291A
                        Case 1422 : d_TireLoadedArea = 461 * d_afactor '14+.00R24, 7.00, Michelin, 4690-2 A3
                        Case 1423 : d_TireLoadedArea = 316 * d_afactor '11.0/32.0-16" 14PR, 5.16, Bridgestone, R291A
                        Case 1424 : d_TireLoadedArea = 461 * d_afactor '14+.00R24, 7.00, Michelin, 4690-2 A3
                        Case 1431 : d_TireLoadedArea = 316 * d_afactor '11.0/32.0-16" 14PR, 5.16, Bridgestone, R291A
                        Case 1432 : d_TireLoadedArea = 461 * d_afactor '14+.00R24, 7.00, Michelin, 4690-2 A3
                        Case 1433 : d_TireLoadedArea = 316 * d_afactor '11.0/32.0-16" 14PR, 5.16, Bridgestone, R291A
                        Case 1434 : d_TireLoadedArea = 461 * d_afactor '14+.00R24, 7.00, Michelin, 4690-2 A3
                        Case 1441 : d_TireLoadedArea = 316 * d_afactor '11.0/32.0-16" 14PR, 5.16, Bridgestone, R291A
                        Case 1442 : d_TireLoadedArea = 461 * d_afactor '14+.00R24, 7.00, Michelin, 4690-2 A3
                        Case 1443 : d_TireLoadedArea = 316 * d_afactor '11.0/32.0-16" 14PR, 5.16, Bridgestone, R291A
                        Case 1444 : d_TireLoadedArea = 461 * d_afactor '14+.00R24, 7.00, Michelin, 4690-2 A3
                        'In MidTire Case, the format is Vehicle Type: 1=Yard, 2=Mid; Manufacturer: 1= terex; after that 111
                        Case 1451  'YALE 200 Series (inner & outer),
                            'RIM: 11.00-16 14PR 7.5 Bridgestone : 400 cm2
                            d_TireLoadedArea = 400 * d_afactor '11.0/32.0-16 14PR, 5.16, Bridgestone, R291A

                        Case 1452  'YALE 200 Series (inner & outer),
                            'RIM: 11.00-16 14PR 7.5 Bridgestone : 400 cm2
                            d_TireLoadedArea = 400 * d_afactor '11.0/32.0-16 14PR, 5.16, Bridgestone, R291A
                        Case 1461  'YALE 200 Series (inner & outer),
                            'RIM: 11.00-16 14PR 7.5 Bridgestone : 418 cm2
                            d_TireLoadedArea = 418 * d_afactor '11.0/32.0-16" 14PR, 5.16, Bridgestone, R291A

                        Case 1462  'YALE 200 Series (inner & outer),
                            'RIM: 11.00-16 14PR 7.5 Bridgestone : 418 cm2
                            d_TireLoadedArea = 418 * d_afactor '11.0/32.0-16" 14PR, 7.5, Bridgestone, R291A

                        'Begin from here to duplicate the code from frm07_05 with rear motor case set as "2" in condition for SVS.
                        Case 2111 'PM 2MT4 DND & 2MS, SVS-20 & SVS-25 : 6.5/80-14 14PR, 5.51, Bridgestone, RD6 GCS
                            d_TireLoadedArea = 165 * d_afactor

                        Case 2112 'PM 2MT4 DND & 2MS, SVS-20 & SVS-25 : 6.5/80-14 14PR, 5.51, Bridgestone, RD6 GCS
                            d_TireLoadedArea = 165 * d_afactor

                        Case 2121 'PM 2MT4 DND & 2MS, SVS-20 & SVS-25 : 6.5/80-14 14PR, 5.51, Bridgestone, RD6 GCS
                            d_TireLoadedArea = 165 * d_afactor

                        Case 2122 'PM 2MT4 DND & 2MS, SVS-20 & SVS-25 : 6.5/80-14 14PR, 5.51, Bridgestone, RD6 GCS
                            d_TireLoadedArea = 165 * d_afactor

                        Case 2131 'PM 2MT4 DND & 2MS, SVS-20 & SVS-25 : 6.5/80-14 14PR, 5.51, Bridgestone, RD6 GCS
                            d_TireLoadedArea = 165 * d_afactor

                        Case 2132 'PM 2MT4 DND & 2MS, SVS-20 & SVS-25 : 6.5/80-14 14PR, 5.51, Bridgestone, RD6 GCS
                            d_TireLoadedArea = 165 * d_afactor

                        Case 2141 'PM 2MT4 DND & 2MS, SVS-20 & SVS-25 : 6.5/80-14 14PR, 5.51, Bridgestone, RD6 GCS
                            d_TireLoadedArea = 165 * d_afactor

                        Case 2142 'PM 2MT4 DND & 2MS, SVS-20 & SVS-25 : 6.5/80-14 14PR, 5.51, Bridgestone, RD6 GCS
                            d_TireLoadedArea = 165 * d_afactor

                        Case 2151 'PM 2MT4 DND & 2MS, SVS-20 & SVS-25 : 6.5/80-14 14PR, 5.51, Bridgestone, RD6 GCS
                            d_TireLoadedArea = 165 * d_afactor

                        Case 2152 'PM 2MT4 DND & 2MS, SVS-20 & SVS-25 : 6.5/80-14 14PR, 5.51, Bridgestone, RD6 GCS
                            d_TireLoadedArea = 165 * d_afactor

                        Case 2161 'PM 2MT4 DND & 2MS, SVS-20 & SVS-25 : 6.5/80-14 14PR, 5.51, Bridgestone, RD6 GCS
                            d_TireLoadedArea = 165 * d_afactor

                        Case 2162 'PM 2MT4 DND & 2MS, SVS-20 & SVS-25 : 6.5/80-14 14PR, 5.51, Bridgestone, RD6 GCS
                            d_TireLoadedArea = 165 * d_afactor

                        Case 2171 'PM 2MT4 DND & 2MS, SVS-20 & SVS-25 : 6.5/80-14 14PR, 5.51, Bridgestone, RD6 GCS
                            d_TireLoadedArea = 165 * d_afactor

                        Case 2172 'PM 2MT4 DND & 2MS, SVS-20 & SVS-25 : 6.5/80-14 14PR, 5.51, Bridgestone, RD6 GCS
                            d_TireLoadedArea = 165 * d_afactor

                        Case 2181 'PM 2MT4 DND & 2MS, SVS-20 & SVS-25 : 6.5/80-14 14PR, 5.51, Bridgestone, RD6 GCS
                            d_TireLoadedArea = 165 * d_afactor

                        Case 2182 'PM 2MT4 DND & 2MS, SVS-20 & SVS-25 : 6.5/80-14 14PR, 5.51, Bridgestone, RD6 GCS
                            d_TireLoadedArea = 165 * d_afactor

                        Case 2191 'PM 2MT4 DND & 2MS, SVS-20 & SVS-25 : 6.5/80-14 14PR, 5.51, Bridgestone, RD6 GCS
                            d_TireLoadedArea = 165 * d_afactor

                        Case 2192 'PM 2MT4 DND & 2MS, SVS-20 & SVS-25 : 6.5/80-14 14PR, 5.51, Bridgestone, RD6 GCS
                            d_TireLoadedArea = 165 * d_afactor

                        Case Else
                            d_TireLoadedArea = 0
                            h = 0

                    End Select


                    ' When iUNITS is 0 the area is shown as a whole number. Otherwise it is shown
                    ' with three decimals.
                    If iUNITS = 0 Then
                        txtLoadedarea.Text = FormatNumber(d_TireLoadedArea, 0)
                    Else
                        txtLoadedarea.Text = FormatNumber(d_TireLoadedArea, 3)
                    End If


                    ' The six flags must add up to 6 before any load is computed. Otherwise the
                    ' loads are blanked and Next stays disabled.
                    If (a + b + c + d + f + h) = 6 Then

                        ' CDbl throws on empty or non-numeric text. So every one of these boxes
                        ' must hold a number once the flags add up.
                        d_FrontTELoad = CDbl(txtFrontTireELoad.Text)
                        d_RearTELoad = CDbl(txtRearTireELoad.Text)
                        d_PayLoad = CDbl(txtPayLoad.Text)
                        d_FrontALoadP = CDbl(txtFrontAxleLoadPer.Text)
                        d_RearALoadP = CDbl(txtRearAxleLoadPer.Text)

                        'The following should return to the config of each set d_FrontALoad and d_RearALoad
                        'calculate the front/rear axle load through 3Dmove parameter and empty load and rating load.
                        d_FrontALoad = ((d_FrontTELoad * i_NoofFTire) + (d_RearTELoad * i_NoofRTire) + d_PayLoad) * d_FrontALoadP / 100
                        d_RearALoad = ((d_FrontTELoad * i_NoofFTire) + (d_RearTELoad * i_NoofRTire) + d_PayLoad) * d_RearALoadP / 100

                        ' With grouping turned off, FormatNumber gives "6120.0"
                        ' rather than "6,120.0" in the box.
                        txtFrontAxleLoad.Text = FormatNumber(d_FrontALoad, 1, , , TriState.False)
                        txtRearAxleLoad.Text = FormatNumber(d_RearALoad, 1, , , TriState.False)

                        btnNext.Enabled = True

                    Else
                        txtFrontAxleLoad.Text = ""
                        txtRearAxleLoad.Text = ""

                        btnNext.Enabled = False

                    End If 'Textboxs changed.

                    'Recalibrating the code for lead 4 case, number differen
                    If i_listProductID = 10 Then
                        If (a + b + c + g + h) = 5 And d_L1 <> 0 Then

                            d_FrontTELoad = CDbl(txtFrontTireELoad.Text)
                            d_RearTELoad = CDbl(txtRearTireELoad.Text)
                            d_PayLoad = CDbl(txtPayLoad.Text)

                            ' All of the front empty weight stays on the front axle, since the L1
                            ' factors cancel. The payload acts at L1 + load center + edge distance
                            ' and is divided by L1, so L1 must not be zero. Example: (1000×2×100 +
                            ' 1000×(100+20+10))/100 = 3300.
                            d_FrontALoad = (d_FrontTELoad * i_NoofFTire * d_L1 + _
                                    d_PayLoad * (d_L1 + d_LoadCenter + d_edgetoflface)) / d_L1

                            ' The rear axle gets the total weight minus the front axle load, so
                            ' the two always add up to the total. Example: 2000 + 1000 + 800×2 −
                            ' 3300 = 1300. The result drops below zero when the payload term
                            ' outweighs the rear empty weight.
                            d_RearALoad = d_FrontTELoad * i_NoofFTire + d_PayLoad + _
                            d_RearTELoad * i_NoofRTire - d_FrontALoad

                            txtFrontAxleLoad.Text = FormatNumber(d_FrontALoad, 1, , , TriState.False)
                            txtRearAxleLoad.Text = FormatNumber(d_RearALoad, 1, , , TriState.False)

                            btnNext.Enabled = True

                        Else
                            txtFrontAxleLoad.Text = ""
                            txtRearAxleLoad.Text = ""

                            btnNext.Enabled = False
                        End If
                    End If


                End If

            End If

        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' Each keystroke replaces the product list with this one entry. That clears the product
        ' selection, so its index is -1 until an item is picked again.
        lbProductID.Items.Clear()
        lbProductID.Items.Add(TextBox1.Text)
    End Sub

End Class
