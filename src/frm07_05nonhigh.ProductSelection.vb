' Fills the vehicle-data part of this form whenever an entry in lbProductID is picked. The
' selected indices of the type, manufacturer and product lists are joined into one number, and a
' Select Case maps that number to a fixed table row: picture, axle text, dimensions, tire list,
' empty tire loads, axle load split and payload or rated load. Lengths are scaled by d_lfactor and
' forces by d_ffactor, then formatted with i_noofldigits or i_nooffdigits, so those fields and
' GlobVar_frm02's unit settings must be set before a pick. For dump-truck rows, loads saved in
' GlobVar_frm07_05 for the same key replace the defaults.
Imports System.Data.OleDb
Imports CarlosAg.ExcelXmlWriter
Imports NPOI.HSSF
Imports NPOI
Partial Public Class frm07_05nonhigh
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every change of lbProductID's selection, including a change to no selection (-1);
    ''' the two guards below stop that case before any index is read. It reads the selected indices
    ''' of lbTypeVehicle and lbManufact as they stand, so those two lists decide which table row is
    ''' used together with this one.
    ''' </summary>
    Private Sub lbProductID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbProductID.SelectedIndexChanged

        ' An empty list has nothing to look up; with no items the handler changes nothing on the
        ' form, not even the group enables below.
        If lbProductID.Items.Count > 0 Then
            ' SelectedIndex is -1 when no row is selected; passing it on would put "-1" into the
            ' product key and match no Case, so it is filtered out here and the groups keep their
            ' current enabled state.
            If lbProductID.SelectedIndex <> -1 Then
                ' Key of the product whose loads were last stored in GlobVar_frm07_05. The three
                ' saved indices are joined as text and the result is converted by the Integer
                ' declaration, so leading zeros vanish. Saved indices 0, 2 and 3 give "023", which
                ' becomes 23; saved 0, 2 and 10 give "0210", which becomes 210.
                Dim i_currentproductid As Integer = GlobVar_frm07_05.iVEHICLETYPEINDEX & GlobVar_frm07_05.iVEHICLEMANUINDEX & GlobVar_frm07_05.iVEHICLEPIDINDEX
                ' Key of the product now picked, built the same way from the three lists so it can
                ' be compared with i_currentproductid and with the Case values. Type 1,
                ' manufacturer 0, product 4 joins to "104"; type 0, manufacturer 1, product 5
                ' joins to "015", compared as 15. If lbTypeVehicle or lbManufact has no selection,
                ' its -1 leads the text, e.g. "-103", and no Case below matches.
                i_selectedProductID = lbTypeVehicle.SelectedIndex & lbManufact.SelectedIndex & lbProductID.SelectedIndex

                ' These enables run before the Select Case, so the dimension, wheel-load and tire
                ' groups become usable for any key, including one that no Case handles.
                lbProductID.Enabled = True
                gbVehicleDim.Enabled = True
                gbWheelLoad.Enabled = True
                gbTire.Enabled = True

                ' Each Case is one machine. Dump-truck keys are 0 to 4, 10 to 15, 20 to 29 plus
                ' 210, and 30 to 35; forklift keys are 100 to 108. A key with no Case leaves
                ' everything else as the previous pick left it. Control visibility, pbAxle,
                ' i_frontimage, i_rearimage, txtEdgeFtoLC and the axle-percentage boxes are
                ' written only by some rows, so their state carries over from earlier picks.
                Select Case i_selectedProductID
                    Case 0
                        ' Key 0: type 0, manufacturer 0, product 0. The picture path is a plain
                        ' concatenation onto sIMAGESFOLDER, so that folder string must end with a
                        ' path separator. A missing or unreadable file makes the Bitmap
                        ' constructor throw, and nothing in this handler catches it.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Belaz/Belaz7513.jpg")
                        ' Axle descriptions are display text only; all five manufacturer-0 rows
                        ' (keys 0 to 4) describe a single rear axle with dual tires.
                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Single Axle - Dual Tire"
                        ' Dimensions are held in one base unit and multiplied by d_lfactor for
                        ' display. With d_lfactor 1 and i_noofldigits 2, L1 shows 5.30 and S1
                        ' below shows 1.42. Rows for this manufacturer fill txtL1 and txtS1 and
                        ' never txtL2, and they do not change which of those boxes is visible.
                        txtL1.Text = FormatNumber(5.3 * d_lfactor, i_noofldigits)
                        txtS1.Text = FormatNumber(1.42 * d_lfactor, i_noofldigits)

                        ' The tire list is rebuilt from scratch for each machine. Clear also
                        ' resets SelectedIndex to -1, so whichever branch runs below has to set it
                        ' again. Every list in this handler ends with "Other", so its index is one
                        ' less than the item count, 3 here.
                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 33.00-51")
                        cbbTireType.Items.Add("GoodYear 33.00R51")
                        cbbTireType.Items.Add("BridgeStone 33.00R51")
                        cbbTireType.Items.Add("Other")

                        ' Defaults are used when nothing has been stored (iFRM07_05NOOFLOAD = 0)
                        ' or when the stored loads belong to another key. For example, stored key
                        ' 1 and a new pick of key 0 take this branch even though loads exist. A
                        ' negative count satisfies neither this test nor the ElseIf, so the tire
                        ' list stays with no selection and the load boxes keep their previous
                        ' text.
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            ' Setting SelectedIndex on the freshly filled list raises
                            ' cbbTireType's SelectedIndexChanged, so any handler attached to it
                            ' runs now, before the empty loads and axle split below are written.
                            cbbTireType.SelectedIndex = 0
                            ' Default empty loads are base values times d_ffactor, shown with
                            ' i_nooffdigits decimals. With d_ffactor 1 and two digits, the front
                            ' box reads 267.00 and the rear 128.75.
                            txtFrontTireELoad.Text = FormatNumber(267 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(128.75 * d_ffactor, i_nooffdigits)
                            ' FormatNumber with zero digits rounds the scaled payload to whole
                            ' units, and sFORCEUNIT supplies the unit text. With d_ffactor 1 and
                            ' comma grouping, the label reads "(Max Pay Load is 1,275 " followed
                            ' by the unit and " )".
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(1275 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            ' Default axle split in percent. The two strings add to 100 (33 + 67),
                            ' and every dump-truck default pair below keeps that sum.
                            txtFrontAxleLoadPer.Text = "33"
                            txtRearAxleLoadPer.Text = "67"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            ' Restore path, reached only when loads exist and the stored key
                            ' equals this one. iTIRETYPEINDEX must be below the item count just
                            ' added (0 to 3 here), or the ComboBox throws
                            ' ArgumentOutOfRangeException.
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            ' Stored empty loads are formatted as they are, without d_ffactor,
                            ' unlike the defaults above; only the digit count is applied.
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            ' The payload label does not depend on stored data, so both branches
                            ' write the same text.
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(1275 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            ' Stored percentages go straight into Text through VB's default
                            ' conversion, not through FormatNumber, so they show whatever digits
                            ' the stored value carries.
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If

                        ' d_maxpayload receives FormatNumber's zero-decimal result, the same
                        ' rounded figure shown in the label, rather than the unrounded product. It
                        ' is written after the branch, so it is set whichever branch ran, and even
                        ' when neither did.
                        d_maxpayload = FormatNumber(1275 * d_ffactor, 0)
                        ' Dump-truck rows make both axle-percentage boxes editable. The forklift
                        ' rows further down never touch these boxes, so after a forklift pick they
                        ' keep whatever state the last dump-truck pick left.
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        ' Tire counts per end for this row: two front, four rear. Every dump-truck
                        ' row uses this pair, and every forklift row reverses it to four and two.
                        i_NoofFTire = 2
                        i_NoofRTire = 4

                    Case 1
                        ' Key 1: type 0, manufacturer 0, product 1, joined as "001". The layout is
                        ' the same as key 0 with larger figures. This row changes no control
                        ' visibility and no axle diagram, so those stay as an earlier pick set
                        ' them.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Belaz/Belaz7530.jpg")
                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Single Axle - Dual Tire"

                        ' With d_lfactor 1 and two digits, L1 reads 6.10 and S1 1.52.
                        txtL1.Text = FormatNumber(6.1 * d_lfactor, i_noofldigits)
                        txtS1.Text = FormatNumber(1.52 * d_lfactor, i_noofldigits)

                        ' Five entries here, so a restored iTIRETYPEINDEX can be 0 to 4, and
                        ' "Other" sits at index 4.
                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 37.00R57")
                        cbbTireType.Items.Add("GoodYear 40.00R57")
                        cbbTireType.Items.Add("BridgeStone 37.00R57")
                        cbbTireType.Items.Add("BridgeStone 40.00R57")
                        cbbTireType.Items.Add("Other")
                        ' Same default-or-restore test as key 0, now matched against key 1.
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            ' Defaults of 322.5 front and 182 rear before scaling; with d_ffactor
                            ' 2 they would read 645.00 and 364.00 at two digits.
                            txtFrontTireELoad.Text = FormatNumber(322.5 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(182 * d_ffactor, i_nooffdigits)
                            ' Payload base 1766; the same constant feeds d_maxpayload after the
                            ' branch.
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(1766 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = "33"
                            txtRearAxleLoadPer.Text = "67"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            ' The restored index points into this row's five-entry list, not into
                            ' the list of whichever product was stored.
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(1766 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If
                        ' 1766 times d_ffactor, rounded to whole units; with d_ffactor 1 this is
                        ' 1766.
                        d_maxpayload = FormatNumber(1766 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        ' Same two-front, four-rear counts as key 0.
                        i_NoofFTire = 2
                        i_NoofRTire = 4

                    Case 2
                        ' Key 2, joined as "002". It has the smallest payload base among the
                        ' manufacturer-0 rows, 221.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Belaz/Belaz7540.jpg")
                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Single Axle - Dual Tire"

                        ' L1 3.35 and S1 0.84 in base units; they overwrite any L1 or S1 text left
                        ' by an earlier pick, while txtL2 is left untouched.
                        txtL1.Text = FormatNumber(3.35 * d_lfactor, i_noofldigits)
                        txtS1.Text = FormatNumber(0.84 * d_lfactor, i_noofldigits)


                        ' Three tire entries, so restorable indices are 0 to 2.
                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 18.00-25")
                        cbbTireType.Items.Add("BridgeStone 18.00-25")
                        cbbTireType.Items.Add("Other")
                        ' Key 2 compared with the stored key; a mismatch resets the tire choice
                        ' even if the stored index would fit this list.
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            ' Defaults of 71.5 front and 38 rear; with d_ffactor 1 and two digits
                            ' they read 71.50 and 38.00.
                            txtFrontTireELoad.Text = FormatNumber(71.5 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(38 * d_ffactor, i_nooffdigits)
                            ' Payload base 221; with d_ffactor 1 the label shows 221.
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(221 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = "33"
                            txtRearAxleLoadPer.Text = "67"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(221 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If

                        ' 221 times d_ffactor, rounded, the same figure as in the label.
                        d_maxpayload = FormatNumber(221 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        i_NoofFTire = 2
                        i_NoofRTire = 4

                    Case 3
                        ' Key 3, joined as "003". The picture is a .PNG file; Bitmap reads it the
                        ' same way as the .jpg files.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Belaz/Belaz7547.PNG")
                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Single Axle - Dual Tire"

                        ' S1 base 0.5 appears as 0.50 with d_lfactor 1 and two digits; L1 is 4.20.
                        txtL1.Text = FormatNumber(4.2 * d_lfactor, i_noofldigits)
                        txtS1.Text = FormatNumber(0.5 * d_lfactor, i_noofldigits)


                        ' Three entries, restorable indices 0 to 2.
                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 21.00-35")
                        cbbTireType.Items.Add("BridgeStone 21.0035")
                        cbbTireType.Items.Add("Other")
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            ' Defaults of 73 front and 44.5 rear, with the 33/67 split used by
                            ' every manufacturer-0 row.
                            txtFrontTireELoad.Text = FormatNumber(73 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(44.5 * d_ffactor, i_nooffdigits)
                            ' Payload base 441.
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(441 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = "33"
                            txtRearAxleLoadPer.Text = "67"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(441 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If

                        ' 441 times d_ffactor, rounded to whole units.
                        d_maxpayload = FormatNumber(441 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        i_NoofFTire = 2
                        i_NoofRTire = 4

                    Case 4
                        ' Key 4, joined as "004", the last manufacturer-0 row. A product index of
                        ' 5 or more for this manufacturer gives a key with no Case.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Belaz/Belaz7555.jpg")
                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Single Axle - Dual Tire"

                        ' L1 4.2 as in key 3, but S1 1.42 as in key 0.
                        txtL1.Text = FormatNumber(4.2 * d_lfactor, i_noofldigits)
                        txtS1.Text = FormatNumber(1.42 * d_lfactor, i_noofldigits)

                        ' Three entries: two named sizes and "Other".
                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 24.00-35")
                        cbbTireType.Items.Add("BridgeStone 24.00-35")
                        cbbTireType.Items.Add("Other")
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            ' Defaults of 88.5 front and 54.25 rear; at two digits with d_ffactor
                            ' 1 they read 88.50 and 54.25.
                            txtFrontTireELoad.Text = FormatNumber(88.5 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(54.25 * d_ffactor, i_nooffdigits)
                            ' Payload base 540.
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(540 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = "33"
                            txtRearAxleLoadPer.Text = "67"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(540 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If

                        ' 540 times d_ffactor, rounded.
                        d_maxpayload = FormatNumber(540 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        i_NoofFTire = 2
                        i_NoofRTire = 4


                        'for Cat 

                    Case 10
                        ' Key 10: type 0, manufacturer 1, product 0 joins to "010", read as 10.
                        ' From here on the rear axle is tandem with single tires, and this row
                        ' fills txtL1 and txtL2 instead of txtS1. It neither toggles which of
                        ' those boxes is visible nor sets pbAxle or the image indices, so those
                        ' follow the previous pick.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Cat/Cat730E.jpg")
                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Tandem Axle - Single Tire"

                        ' With d_lfactor 1 and two digits, L1 reads 3.82 (3.819 rounded) and L2
                        ' reads 1.70.
                        txtL1.Text = FormatNumber(3.819 * d_lfactor, i_noofldigits)
                        txtL2.Text = FormatNumber(1.7 * d_lfactor, i_noofldigits)

                        ' Three entries, restorable indices 0 to 2.
                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 23.5R25")
                        cbbTireType.Items.Add("BridgeStone 23.5R25")
                        cbbTireType.Items.Add("Other")
                        ' Same stored-versus-new test, keyed on 10.
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            ' Defaults of 64 front and 22.5 rear, with the same 33/67 split as the
                            ' manufacturer-0 rows.
                            txtFrontTireELoad.Text = FormatNumber(64 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(22.5 * d_ffactor, i_nooffdigits)
                            ' Payload base 231.
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(231 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = "33"
                            txtRearAxleLoadPer.Text = "67"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(231 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If

                        ' 231 times d_ffactor, rounded.
                        d_maxpayload = FormatNumber(231 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        ' Two front, four rear, as in every dump-truck row, even though the rear
                        ' is described as a tandem axle.
                        i_NoofFTire = 2
                        i_NoofRTire = 4

                    Case 11
                        ' Key 11, joined as "011". Same picture, dimensions and tire list as key
                        ' 10; only the empty loads and the payload base, 276, differ.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Cat/Cat730E.jpg")
                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Tandem Axle - Single Tire"

                        ' Same L1 and L2 constants as key 10.
                        txtL1.Text = FormatNumber(3.819 * d_lfactor, i_noofldigits)
                        txtL2.Text = FormatNumber(1.7 * d_lfactor, i_noofldigits)

                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 23.5R25")
                        cbbTireType.Items.Add("BridgeStone 23.5R25")
                        cbbTireType.Items.Add("Other")
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            ' Defaults of 64.5 and 23.75; at two digits with d_ffactor 1 they read
                            ' 64.50 and 23.75.
                            txtFrontTireELoad.Text = FormatNumber(64.5 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(23.75 * d_ffactor, i_nooffdigits)
                            ' Payload base 276.
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(276 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = "33"
                            txtRearAxleLoadPer.Text = "67"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(276 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If

                        ' 276 times d_ffactor, rounded.
                        d_maxpayload = FormatNumber(276 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        i_NoofFTire = 2
                        i_NoofRTire = 4

                    Case 12
                        ' Key 12, joined as "012". Same picture and L1/L2 as keys 10 and 11, but
                        ' with a two-entry tire list.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Cat/Cat730E.jpg")
                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Tandem Axle - Single Tire"

                        txtL1.Text = FormatNumber(3.819 * d_lfactor, i_noofldigits)
                        txtL2.Text = FormatNumber(1.7 * d_lfactor, i_noofldigits)

                        cbbTireType.Items.Clear()
                        ' Only one named tire plus "Other", so a restored iTIRETYPEINDEX must be 0
                        ' or 1.
                        cbbTireType.Items.Add("GoodYear 750/65/R25")
                        cbbTireType.Items.Add("Other")
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            ' Defaults of 68.5 front and 28.25 rear.
                            txtFrontTireELoad.Text = FormatNumber(68.5 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(28.25 * d_ffactor, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(276 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            ' Default split of 28/72 here, unlike the 33/67 of keys 10 and 11;
                            ' still adds to 100.
                            txtFrontAxleLoadPer.Text = "28"
                            txtRearAxleLoadPer.Text = "72"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(276 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If
                        ' 276 times d_ffactor, the same payload base as key 11.
                        d_maxpayload = FormatNumber(276 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        i_NoofFTire = 2
                        i_NoofRTire = 4

                    Case 13
                        ' Key 13, joined as "013". It uses longer L1 and L2 than keys 10 to 12 and
                        ' a default split of 35/65.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Cat/Cat730E.jpg")
                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Tandem Axle - Single Tire"

                        ' 4.244 and 1.966 in base units; at two digits with d_lfactor 1 they read
                        ' 4.24 and 1.97.
                        txtL1.Text = FormatNumber(4.244 * d_lfactor, i_noofldigits)
                        txtL2.Text = FormatNumber(1.966 * d_lfactor, i_noofldigits)

                        cbbTireType.Items.Clear()
                        ' Three entries, restorable indices 0 to 2.
                        cbbTireType.Items.Add("GoodYear 26.5R25")
                        cbbTireType.Items.Add("BridgeStone 26.5R25")
                        cbbTireType.Items.Add("Other")
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            ' Defaults of 93 front and 30.25 rear.
                            txtFrontTireELoad.Text = FormatNumber(93 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(30.25 * d_ffactor, i_nooffdigits)
                            ' Payload base 321.
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(321 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            ' Front share of 35, the largest default front share in the table.
                            txtFrontAxleLoadPer.Text = "35"
                            txtRearAxleLoadPer.Text = "65"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(321 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If

                        ' 321 times d_ffactor, rounded.
                        d_maxpayload = FormatNumber(321 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        i_NoofFTire = 2
                        i_NoofRTire = 4

                    Case 14
                        ' Key 14, joined as "014". Same L1 and L2 as key 13, but with a larger
                        ' tire size and a payload base of 387.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Cat/Cat730E.jpg")
                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Tandem Axle - Single Tire"

                        txtL1.Text = FormatNumber(4.244 * d_lfactor, i_noofldigits)
                        txtL2.Text = FormatNumber(1.966 * d_lfactor, i_noofldigits)

                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 29.5R25")
                        cbbTireType.Items.Add("BridgeStone 29.5R25")
                        cbbTireType.Items.Add("Other")
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            ' Defaults of 95 front and 33.75 rear, with the 33/67 split.
                            txtFrontTireELoad.Text = FormatNumber(95 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(33.75 * d_ffactor, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(387 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = "33"
                            txtRearAxleLoadPer.Text = "67"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(387 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If

                        ' 387 times d_ffactor, rounded.
                        d_maxpayload = FormatNumber(387 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        i_NoofFTire = 2
                        i_NoofRTire = 4

                    Case 15
                        ' Key 15, joined as "015". L1 grows to 4.596 and L2 stays 1.966. Product
                        ' indices of 6 or more for this manufacturer give keys with no Case.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Cat/Cat730E.jpg")
                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Tandem Axle - Single Tire"

                        ' At two digits with d_lfactor 1, L1 reads 4.60.
                        txtL1.Text = FormatNumber(4.596 * d_lfactor, i_noofldigits)
                        txtL2.Text = FormatNumber(1.966 * d_lfactor, i_noofldigits)

                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 29.5R25")
                        cbbTireType.Items.Add("BridgeStone 29.5R25")
                        cbbTireType.Items.Add("Other")
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            ' Defaults of 97 front and 38.75 rear.
                            txtFrontTireELoad.Text = FormatNumber(97 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(38.75 * d_ffactor, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(373 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            ' Default split 29/71.
                            txtFrontAxleLoadPer.Text = "29"
                            txtRearAxleLoadPer.Text = "71"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(373 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If

                        ' 373 times d_ffactor, rounded.
                        d_maxpayload = FormatNumber(373 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        i_NoofFTire = 2
                        i_NoofRTire = 4


                    Case 20
                        ' Key 20: type 0, manufacturer 2, product 0, joined as "020". Unlike the
                        ' rows above, this group sets the dimension controls' visibility itself,
                        ' so switching here from a manufacturer-1 row hides the L2 controls and
                        ' shows the S1 controls.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Komatsu/K730E.jpg")

                        ' L1's label, unit label and box are shown, L2's three controls are hidden
                        ' and S1's three are shown, matching the diagram loaded next.
                        lblL1.Visible = True
                        lblL1u.Visible = True
                        txtL1.Visible = True
                        lblL2.Visible = False
                        lblL2U.Visible = False
                        txtL2.Visible = False
                        lblS1.Visible = True
                        lblS1u.Visible = True
                        txtS1.Visible = True
                        ' AxleDia1.bmp goes with this L1 plus S1 layout; keys 28, 29 and 210
                        ' switch to AxleDia2.bmp together with the L1 plus L2 layout.
                        pbAxle.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia1.bmp")

                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Single Axle - Dual Tire"

                        ' 5.89 and 1.24 in base units; at two digits with d_lfactor 1 they read
                        ' 5.89 and 1.24.
                        txtL1.Text = FormatNumber(5.89 * d_lfactor, i_noofldigits)
                        txtS1.Text = FormatNumber(1.24 * d_lfactor, i_noofldigits)
                        ' i_frontimage and i_rearimage are written only by this manufacturer's
                        ' rows and the forklift rows; other rows keep the last values assigned.
                        ' Here they are 1 and 2.
                        i_frontimage = 1
                        i_rearimage = 2

                        ' Three entries, restorable indices 0 to 2.
                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 37.00R57")
                        cbbTireType.Items.Add("BridgeStone 37.00R57")
                        cbbTireType.Items.Add("Other")
                        ' Default-or-restore test keyed on 20.
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            ' Defaults of 331 front and 179.25 rear.
                            txtFrontTireELoad.Text = FormatNumber(331 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(179.25 * d_ffactor, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(1802 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            ' Default split 31/69.
                            txtFrontAxleLoadPer.Text = "31"
                            txtRearAxleLoadPer.Text = "69"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(1802 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If

                        ' 1802 times d_ffactor, rounded.
                        d_maxpayload = FormatNumber(1802 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        i_NoofFTire = 2
                        i_NoofRTire = 4


                    Case 21
                        ' Key 21, joined as "021". Same control layout and diagram as key 20, with
                        ' a longer L1 (6.35) and S1 (1.32).
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Komatsu/K830E-AC.jpg")
                        lblL1.Visible = True
                        lblL1u.Visible = True
                        txtL1.Visible = True
                        lblL2.Visible = False
                        lblL2U.Visible = False
                        txtL2.Visible = False
                        lblS1.Visible = True
                        lblS1u.Visible = True
                        txtS1.Visible = True
                        pbAxle.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia1.bmp")

                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Single Axle - Dual Tire"

                        ' At two digits with d_lfactor 1, these read 6.35 and 1.32.
                        txtL1.Text = FormatNumber(6.35 * d_lfactor, i_noofldigits)
                        txtS1.Text = FormatNumber(1.32 * d_lfactor, i_noofldigits)
                        i_frontimage = 1
                        i_rearimage = 2

                        cbbTireType.Items.Clear()
                        ' Five entries, restorable indices 0 to 4; "Other" is at 4.
                        cbbTireType.Items.Add("GoodYear 40.00R57")
                        cbbTireType.Items.Add("GoodYear 46/90R57")
                        cbbTireType.Items.Add("BridgeStone 40.00R57")
                        cbbTireType.Items.Add("BridgeStone 46/90R57")
                        cbbTireType.Items.Add("Other")
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            ' Defaults of 398.5 front and 203.25 rear.
                            txtFrontTireELoad.Text = FormatNumber(398.5 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(203.25 * d_ffactor, i_nooffdigits)
                            ' Payload base 2174.
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(2174 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = "33"
                            txtRearAxleLoadPer.Text = "67"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(2174 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If

                        ' 2174 times d_ffactor, rounded; with d_ffactor 1 and comma grouping the
                        ' label reads 2,174.
                        d_maxpayload = FormatNumber(2174 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        i_NoofFTire = 2
                        i_NoofRTire = 4


                    Case 22
                        ' Key 22, joined as "022". Same L1 as key 21, with S1 1.6 and a list of
                        ' two named tires.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Komatsu/K930E-4.jpg")
                        lblL1.Visible = True
                        lblL1u.Visible = True
                        txtL1.Visible = True
                        lblL2.Visible = False
                        lblL2U.Visible = False
                        txtL2.Visible = False
                        lblS1.Visible = True
                        lblS1u.Visible = True
                        txtS1.Visible = True
                        pbAxle.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia1.bmp")

                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Single Axle - Dual Tire"

                        txtL1.Text = FormatNumber(6.35 * d_lfactor, i_noofldigits)
                        ' S1 1.6 reads 1.60 at two digits with d_lfactor 1.
                        txtS1.Text = FormatNumber(1.6 * d_lfactor, i_noofldigits)
                        i_frontimage = 1
                        i_rearimage = 2

                        cbbTireType.Items.Clear()
                        ' Three entries, restorable indices 0 to 2.
                        cbbTireType.Items.Add("GoodYear 53/80R63")
                        cbbTireType.Items.Add("BridgeStone 53/80R63")
                        cbbTireType.Items.Add("Other")
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            ' Defaults of 489 front and 271 rear.
                            txtFrontTireELoad.Text = FormatNumber(489 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(271 * d_ffactor, i_nooffdigits)
                            ' Payload base 2862, the figure written to both the label and
                            ' d_maxpayload.
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(2862 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = "33"
                            txtRearAxleLoadPer.Text = "67"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(2862 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If

                        ' 2862 times d_ffactor, rounded.
                        d_maxpayload = FormatNumber(2862 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        i_NoofFTire = 2
                        i_NoofRTire = 4


                    Case 23
                        ' Key 23, joined as "023". It reuses key 22's picture file but has its own
                        ' dimensions (6.65 and 1.7) and tires.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Komatsu/K930E-4.jpg")
                        lblL1.Visible = True
                        lblL1u.Visible = True
                        txtL1.Visible = True
                        lblL2.Visible = False
                        lblL2U.Visible = False
                        txtL2.Visible = False
                        lblS1.Visible = True
                        lblS1u.Visible = True
                        txtS1.Visible = True
                        pbAxle.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia1.bmp")

                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Single Axle - Dual Tire"

                        ' At two digits with d_lfactor 1, these read 6.65 and 1.70.
                        txtL1.Text = FormatNumber(6.65 * d_lfactor, i_noofldigits)
                        txtS1.Text = FormatNumber(1.7 * d_lfactor, i_noofldigits)
                        i_frontimage = 1
                        i_rearimage = 2

                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 56/80R63")
                        cbbTireType.Items.Add("BridgeStone 56/80R63")
                        cbbTireType.Items.Add("Other")
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            ' Defaults of 605.5 and 309; with d_ffactor 1 and one digit they show
                            ' 605.5 and 309.0.
                            txtFrontTireELoad.Text = FormatNumber(605.5 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(309 * d_ffactor, i_nooffdigits)
                            ' Payload base 3204, the largest among the dump-truck rows.
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(3204 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = "33"
                            txtRearAxleLoadPer.Text = "67"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(3204 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If

                        ' 3204 times d_ffactor, rounded.
                        d_maxpayload = FormatNumber(3204 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        i_NoofFTire = 2
                        i_NoofRTire = 4


                    Case 24
                        ' Key 24, joined as "024". A smaller machine; its S1 of 0.588 shows as
                        ' 0.59 at two digits with d_lfactor 1.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Komatsu/KHD325-7.jpg")
                        lblL1.Visible = True
                        lblL1u.Visible = True
                        txtL1.Visible = True
                        lblL2.Visible = False
                        lblL2U.Visible = False
                        txtL2.Visible = False
                        lblS1.Visible = True
                        lblS1u.Visible = True
                        txtS1.Visible = True
                        pbAxle.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia1.bmp")

                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Single Axle - Dual Tire"

                        ' L1 3.75 reads 3.75 at two digits.
                        txtL1.Text = FormatNumber(3.75 * d_lfactor, i_noofldigits)
                        txtS1.Text = FormatNumber(0.588 * d_lfactor, i_noofldigits)
                        i_frontimage = 1
                        i_rearimage = 2

                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 18.00R33")
                        cbbTireType.Items.Add("BridgeStone 18.00R33")
                        cbbTireType.Items.Add("Other")
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            ' Defaults of 80 front and 37.5 rear.
                            txtFrontTireELoad.Text = FormatNumber(80 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(37.5 * d_ffactor, i_nooffdigits)
                            ' Payload base 370.
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(370 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = "33"
                            txtRearAxleLoadPer.Text = "67"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(370 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If

                        ' 370 times d_ffactor, rounded.
                        d_maxpayload = FormatNumber(370 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        i_NoofFTire = 2
                        i_NoofRTire = 4


                    Case 25
                        ' Key 25, joined as "025". Same dimensions and tire list as key 24, with
                        ' heavier defaults (85.5 and 41.5) and a payload base of 399.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Komatsu/KHD405-7.jpg")
                        lblL1.Visible = True
                        lblL1u.Visible = True
                        txtL1.Visible = True
                        lblL2.Visible = False
                        lblL2U.Visible = False
                        txtL2.Visible = False
                        lblS1.Visible = True
                        lblS1u.Visible = True
                        txtS1.Visible = True
                        pbAxle.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia1.bmp")

                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Single Axle - Dual Tire"

                        txtL1.Text = FormatNumber(3.75 * d_lfactor, i_noofldigits)
                        txtS1.Text = FormatNumber(0.588 * d_lfactor, i_noofldigits)
                        i_frontimage = 1
                        i_rearimage = 2

                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 18.00R33")
                        cbbTireType.Items.Add("BridgeStone 18.00R33")
                        cbbTireType.Items.Add("Other")
                        ' Default-or-restore test keyed on 25; stored data for key 24 does not
                        ' carry over even though the tire lists match.
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            txtFrontTireELoad.Text = FormatNumber(85.5 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(41.5 * d_ffactor, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(399 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = "33"
                            txtRearAxleLoadPer.Text = "67"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(399 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If

                        ' 399 times d_ffactor, rounded.
                        d_maxpayload = FormatNumber(399 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        i_NoofFTire = 2
                        i_NoofRTire = 4


                    Case 26
                        ' Key 26, joined as "026". L1 4.3 and S1 0.796, which reads 0.80 at two
                        ' digits with d_lfactor 1.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Komatsu/KHD465-7.jpg")
                        lblL1.Visible = True
                        lblL1u.Visible = True
                        txtL1.Visible = True
                        lblL2.Visible = False
                        lblL2U.Visible = False
                        txtL2.Visible = False
                        lblS1.Visible = True
                        lblS1u.Visible = True
                        txtS1.Visible = True
                        pbAxle.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia1.bmp")

                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Single Axle - Dual Tire"

                        txtL1.Text = FormatNumber(4.3 * d_lfactor, i_noofldigits)
                        txtS1.Text = FormatNumber(0.796 * d_lfactor, i_noofldigits)
                        i_frontimage = 1
                        i_rearimage = 2

                        cbbTireType.Items.Clear()
                        ' Only one named tire plus "Other", so a restored index must be 0 or 1.
                        cbbTireType.Items.Add("GoodYear 24.00-35")
                        cbbTireType.Items.Add("Other")
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            ' Defaults of 99.5 front and 56 rear.
                            txtFrontTireELoad.Text = FormatNumber(99.5 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(56 * d_ffactor, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(555 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            ' Default split 32/68.
                            txtFrontAxleLoadPer.Text = "32"
                            txtRearAxleLoadPer.Text = "68"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(555 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If

                        ' 555 times d_ffactor, rounded.
                        d_maxpayload = FormatNumber(555 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        i_NoofFTire = 2
                        i_NoofRTire = 4

                    Case 27
                        ' Key 27, joined as "027". Same dimensions as key 26 with three tire
                        ' entries; its payload base of 555 matches key 26.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Komatsu/KHD605-7.jpg")
                        lblL1.Visible = True
                        lblL1u.Visible = True
                        txtL1.Visible = True
                        lblL2.Visible = False
                        lblL2U.Visible = False
                        txtL2.Visible = False
                        lblS1.Visible = True
                        lblS1u.Visible = True
                        txtS1.Visible = True
                        pbAxle.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia1.bmp")

                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Single Axle - Dual Tire"

                        txtL1.Text = FormatNumber(4.3 * d_lfactor, i_noofldigits)
                        txtS1.Text = FormatNumber(0.796 * d_lfactor, i_noofldigits)
                        i_frontimage = 1
                        i_rearimage = 2

                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 24.00R35")
                        cbbTireType.Items.Add("BridgeStone 24.00R35")
                        cbbTireType.Items.Add("Other")
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            ' Defaults of 106.5 front and 60 rear, with the same 32/68 split as
                            ' key 26.
                            txtFrontTireELoad.Text = FormatNumber(106.5 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(60 * d_ffactor, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(555 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = "32"
                            txtRearAxleLoadPer.Text = "68"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(555 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If
                        ' 555 times d_ffactor, rounded.
                        d_maxpayload = FormatNumber(555 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        i_NoofFTire = 2
                        i_NoofRTire = 4

                    Case 28
                        ' Key 28, joined as "028". It switches the layout to L1 plus L2 with S1
                        ' hidden, loads AxleDia2.bmp, and describes a tandem rear axle.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Komatsu/KHM300-2.jpg")
                        lblL1.Visible = True
                        lblL1u.Visible = True
                        txtL1.Visible = True
                        ' L2's controls are now shown and S1's hidden, the reverse of keys 20 to
                        ' 27. txtS1 is not cleared, so it still holds the last value written to it
                        ' while hidden.
                        lblL2.Visible = True
                        lblL2U.Visible = True
                        txtL2.Visible = True
                        lblS1.Visible = False
                        lblS1u.Visible = False
                        txtS1.Visible = False
                        pbAxle.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia2.bmp")

                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Tandem Axle - Single Tire"

                        ' 4.1 and 1.71 in base units; at two digits with d_lfactor 1 they read
                        ' 4.10 and 1.71.
                        txtL1.Text = FormatNumber(4.1 * d_lfactor, i_noofldigits)
                        txtL2.Text = FormatNumber(1.71 * d_lfactor, i_noofldigits)
                        ' Image indices 3 and 4, paired with the tandem layout.
                        i_frontimage = 3
                        i_rearimage = 4

                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 23.5R25")
                        cbbTireType.Items.Add("BridgeStone 23.5R25")
                        cbbTireType.Items.Add("Other")
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            ' Defaults of 66 front and 26.25 rear.
                            txtFrontTireELoad.Text = FormatNumber(66 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(26.25 * d_ffactor, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(269 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            ' Default split 30/70.
                            txtFrontAxleLoadPer.Text = "30"
                            txtRearAxleLoadPer.Text = "70"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(269 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If

                        ' 269 times d_ffactor, rounded.
                        d_maxpayload = FormatNumber(269 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        i_NoofFTire = 2
                        i_NoofRTire = 4

                    Case 29
                        ' Key 29, joined as "029". Same layout, diagram and image indices as key
                        ' 28.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Komatsu/KHM350-2.jpg")
                        lblL1.Visible = True
                        lblL1u.Visible = True
                        txtL1.Visible = True
                        lblL2.Visible = True
                        lblL2U.Visible = True
                        txtL2.Visible = True
                        lblS1.Visible = False
                        lblS1u.Visible = False
                        txtS1.Visible = False
                        pbAxle.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia2.bmp")

                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Tandem Axle - Single Tire"

                        ' At two digits with d_lfactor 1, these read 4.35 and 1.85.
                        txtL1.Text = FormatNumber(4.35 * d_lfactor, i_noofldigits)
                        txtL2.Text = FormatNumber(1.85 * d_lfactor, i_noofldigits)
                        i_frontimage = 3
                        i_rearimage = 4

                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 26.5R25")
                        cbbTireType.Items.Add("BridgeStone 26.5R25")
                        cbbTireType.Items.Add("Other")
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            ' Defaults of 87.5 front and 32.5 rear, with a 32/68 split and a
                            ' payload base of 318.
                            txtFrontTireELoad.Text = FormatNumber(87.5 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(32.5 * d_ffactor, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(318 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = "32"
                            txtRearAxleLoadPer.Text = "68"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(318 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If

                        ' 318 times d_ffactor, rounded.
                        d_maxpayload = FormatNumber(318 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        i_NoofFTire = 2
                        i_NoofRTire = 4
                    Case 210
                        ' Key 210: type 0, manufacturer 2, product 10 joins to "0210", read as
                        ' 210. Once a product index reaches 10 it adds a digit to the key, so the
                        ' key for this manufacturer's eleventh product is three digits long
                        ' instead of following 29.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Komatsu/KHM400-2.jpg")
                        lblL1.Visible = True
                        lblL1u.Visible = True
                        txtL1.Visible = True
                        lblL2.Visible = True
                        lblL2U.Visible = True
                        txtL2.Visible = True
                        lblS1.Visible = False
                        lblS1u.Visible = False
                        txtS1.Visible = False
                        pbAxle.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia2.bmp")

                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Tandem Axle - Single Tire"

                        ' L1 4.35 as in key 29; L2 1.97 reads 1.97 at two digits.
                        txtL1.Text = FormatNumber(4.35 * d_lfactor, i_noofldigits)
                        txtL2.Text = FormatNumber(1.97 * d_lfactor, i_noofldigits)
                        i_frontimage = 3
                        i_rearimage = 4

                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 29.5R25")
                        cbbTireType.Items.Add("BridgeStone 29.5R25")
                        cbbTireType.Items.Add("Other")
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            ' Defaults of 87.5 front and 35.75 rear.
                            txtFrontTireELoad.Text = FormatNumber(87.5 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(35.75 * d_ffactor, i_nooffdigits)
                            ' Payload base 359.
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(359 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = "33"
                            txtRearAxleLoadPer.Text = "67"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(359 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If

                        ' 359 times d_ffactor, rounded.
                        d_maxpayload = FormatNumber(359 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        i_NoofFTire = 2
                        i_NoofRTire = 4

                        '------------------ For Terex -----------------------------------------
                    Case 30
                        ' Key 30: type 0, manufacturer 3, product 0, joined as "030". These rows
                        ' load an axle diagram but, like the manufacturer-1 rows, leave control
                        ' visibility, i_frontimage and i_rearimage unchanged.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Terex/TA25.jpg")
                        ' Key 30 loads AxleDia2.bmp, as does key 32; keys 31, 33, 34 and 35 load
                        ' AxleDia1.bmp.
                        pbAxle.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia2.bmp")

                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Tandem Axle - Single Tire"

                        ' 3.71 and 1.69 in base units; keys 31 and 32 use the same pair.
                        txtL1.Text = FormatNumber(3.71 * d_lfactor, i_noofldigits)
                        txtL2.Text = FormatNumber(1.69 * d_lfactor, i_noofldigits)


                        cbbTireType.Items.Clear()
                        ' Five entries, two sizes from each of two makers plus "Other"; restorable
                        ' indices 0 to 4.
                        cbbTireType.Items.Add("GoodYear 23.5R25")
                        cbbTireType.Items.Add("GoodYear 750/65R25")
                        cbbTireType.Items.Add("BridgeStone 23.5R25")
                        cbbTireType.Items.Add("BridgeStone 750/65R25")
                        cbbTireType.Items.Add("Other")
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            ' Defaults of 52.5 front and 24 rear.
                            txtFrontTireELoad.Text = FormatNumber(52.5 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(24 * d_ffactor, i_nooffdigits)
                            ' Payload base 226, shared by keys 30 to 32.
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(226 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = "33"
                            txtRearAxleLoadPer.Text = "67"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(226 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If

                        ' 226 times d_ffactor, rounded.
                        d_maxpayload = FormatNumber(226 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        i_NoofFTire = 2
                        i_NoofRTire = 4

                    Case 31
                        ' Key 31, joined as "031". Same picture and dimensions as key 30, with a
                        ' different diagram file and different defaults.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Terex/TA25.jpg")
                        pbAxle.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia1.bmp")

                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Tandem Axle - Single Tire"

                        txtL1.Text = FormatNumber(3.71 * d_lfactor, i_noofldigits)
                        txtL2.Text = FormatNumber(1.69 * d_lfactor, i_noofldigits)

                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 23.5R25")
                        cbbTireType.Items.Add("GoodYear 750/65R25")
                        cbbTireType.Items.Add("BridgeStone 23.5R25")
                        cbbTireType.Items.Add("BridgeStone 750/65R25")
                        cbbTireType.Items.Add("Other")
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            ' Defaults of 57.5 front and 25.75 rear.
                            txtFrontTireELoad.Text = FormatNumber(57.5 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(25.75 * d_ffactor, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(226 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            ' Default split 34/66.
                            txtFrontAxleLoadPer.Text = "34"
                            txtRearAxleLoadPer.Text = "66"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(226 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If

                        ' 226 times d_ffactor, the same payload as key 30.
                        d_maxpayload = FormatNumber(226 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        i_NoofFTire = 2
                        i_NoofRTire = 4

                    Case 32
                        ' Key 32, joined as "032". Same picture, diagram and dimensions as key 30.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Terex/TA25.jpg")
                        pbAxle.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia2.bmp")

                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Tandem Axle - Single Tire"

                        txtL1.Text = FormatNumber(3.71 * d_lfactor, i_noofldigits)
                        txtL2.Text = FormatNumber(1.69 * d_lfactor, i_noofldigits)


                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 23.5R25")
                        cbbTireType.Items.Add("GoodYear 750/65R25")
                        cbbTireType.Items.Add("BridgeStone 23.5R25")
                        cbbTireType.Items.Add("BridgeStone 750/65R25")
                        cbbTireType.Items.Add("Other")
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            ' Defaults of 57.5 front and 26.25 rear, with the 33/67 split.
                            txtFrontTireELoad.Text = FormatNumber(57.5 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(26.25 * d_ffactor, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(226 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = "33"
                            txtRearAxleLoadPer.Text = "67"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(226 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If

                        ' 226 times d_ffactor, rounded.
                        d_maxpayload = FormatNumber(226 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        i_NoofFTire = 2
                        i_NoofRTire = 4

                    Case 33
                        ' Key 33, joined as "033". L1 lengthens to 4.255, and the payload base
                        ' rises to 495 while the empty-load defaults stay equal to key 32's.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Terex/TA25.jpg")
                        pbAxle.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia1.bmp")

                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Tandem Axle - Single Tire"

                        txtL1.Text = FormatNumber(4.255 * d_lfactor, i_noofldigits)
                        txtL2.Text = FormatNumber(1.69 * d_lfactor, i_noofldigits)


                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 23.5R25")
                        cbbTireType.Items.Add("GoodYear 750/65R25")
                        cbbTireType.Items.Add("BridgeStone 23.5R25")
                        cbbTireType.Items.Add("BridgeStone 750/65R25")
                        cbbTireType.Items.Add("Other")
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            ' Same 57.5 and 26.25 defaults as key 32.
                            txtFrontTireELoad.Text = FormatNumber(57.5 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(26.25 * d_ffactor, i_nooffdigits)
                            ' Payload base 495.
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(495 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = "33"
                            txtRearAxleLoadPer.Text = "67"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(495 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If

                        ' 495 times d_ffactor, rounded.
                        d_maxpayload = FormatNumber(495 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        i_NoofFTire = 2
                        i_NoofRTire = 4

                    Case 34
                        ' Key 34, joined as "034". L1 4.3 and L2 2, which reads 2.00 at two digits
                        ' with d_lfactor 1.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Terex/TA25.jpg")
                        pbAxle.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia1.bmp")

                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Tandem Axle - Single Tire"

                        txtL1.Text = FormatNumber(4.3 * d_lfactor, i_noofldigits)
                        txtL2.Text = FormatNumber(2 * d_lfactor, i_noofldigits)


                        cbbTireType.Items.Clear()
                        ' Three entries, restorable indices 0 to 2.
                        cbbTireType.Items.Add("GoodYear 26.5R25")
                        cbbTireType.Items.Add("BridgeStone 26.5R25")
                        cbbTireType.Items.Add("Other")
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            ' Defaults of 74 front and 34.75 rear.
                            txtFrontTireELoad.Text = FormatNumber(74 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(34.75 * d_ffactor, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(621 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            ' Default split 27/73, the largest rear share among the defaults.
                            txtFrontAxleLoadPer.Text = "27"
                            txtRearAxleLoadPer.Text = "73"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(621 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If

                        ' 621 times d_ffactor, rounded.
                        d_maxpayload = FormatNumber(621 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        i_NoofFTire = 2
                        i_NoofRTire = 4

                    Case 35
                        ' Key 35, joined as "035". Same dimensions as key 34, with a larger tire
                        ' size and a payload base of 373.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/EndDumpTruck/Terex/TA25.jpg")
                        pbAxle.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia1.bmp")

                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Tandem Axle - Single Tire"

                        txtL1.Text = FormatNumber(4.3 * d_lfactor, i_noofldigits)
                        txtL2.Text = FormatNumber(2 * d_lfactor, i_noofldigits)


                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 29.5R25")
                        cbbTireType.Items.Add("BridgeStone 29.5R25")
                        cbbTireType.Items.Add("Other")
                        If GlobVar_frm07_05.iFRM07_05NOOFLOAD = 0 OrElse (GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID <> i_currentproductid) Then
                            cbbTireType.SelectedIndex = 0
                            ' Defaults of 78 front and 36.75 rear, with a 33/67 split.
                            txtFrontTireELoad.Text = FormatNumber(78 * d_ffactor, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(36.75 * d_ffactor, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(373 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = "33"
                            txtRearAxleLoadPer.Text = "67"
                        ElseIf GlobVar_frm07_05.iFRM07_05NOOFLOAD > 0 And i_selectedProductID = i_currentproductid Then
                            cbbTireType.SelectedIndex = GlobVar_frm07_05.iTIRETYPEINDEX
                            txtFrontTireELoad.Text = FormatNumber(GlobVar_frm07_05.dFRONTEMPTYLOAD, i_nooffdigits)
                            txtRearTireELoad.Text = FormatNumber(GlobVar_frm07_05.dREAREMPTYLOAD, i_nooffdigits)
                            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(373 * d_ffactor, 0) & " " & GlobVar_frm02.sFORCEUNIT & " )"
                            txtFrontAxleLoadPer.Text = GlobVar_frm07_05.dFRONTAXLELOADP
                            txtRearAxleLoadPer.Text = GlobVar_frm07_05.dREARAXLELOADP
                        End If

                        ' 373 times d_ffactor, rounded.
                        d_maxpayload = FormatNumber(373 * d_ffactor, 0)
                        txtFrontAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Enabled = True
                        i_NoofFTire = 2
                        i_NoofRTire = 4

                        'For Forklifts

                    Case 100
                        ' Key 100: type 1, manufacturer 0, product 0 joins to "100". Forklift rows
                        ' always take the default tire choice and empty loads, whatever
                        ' GlobVar_frm07_05 holds. They fill the rated-load fields, leave
                        ' d_maxpayload and the axle-percentage boxes as they were, and set no
                        ' control visibility.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/Forklift/Hyster/H170HD.GIF")
                        ' AxleDia3.bmp is the diagram for every forklift row.
                        pbAxle.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia3.bmp")
                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Single Axle - Dual Tire"

                        ' L1 2.7 and S1 0.552 in base units; at two digits with d_lfactor 1 they
                        ' read 2.70 and 0.55.
                        txtL1.Text = FormatNumber(2.7 * d_lfactor, i_noofldigits)
                        txtS1.Text = FormatNumber(0.552 * d_lfactor, i_noofldigits)
                        ' txtEdgeFtoLC is written only by forklift rows, so after a dump-truck
                        ' pick it keeps its last forklift value. Here it is 0.725 times d_lfactor.
                        txtEdgeFtoLC.Text = FormatNumber(0.725 * d_lfactor, i_noofldigits)


                        ' Three tire entries, of which only index 0 is ever selected here.
                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 10.00-20 16PLY")
                        cbbTireType.Items.Add("BridgeStone 10.00-20 16PLY")
                        cbbTireType.Items.Add("Other")

                        ' Set unconditionally, so picking a forklift always resets the tire
                        ' choice. The combo's SelectedIndexChanged fires before the loads below
                        ' are written.
                        cbbTireType.SelectedIndex = 0
                        ' Defaults of 15 front and 28 rear, scaled by d_ffactor like the
                        ' dump-truck defaults.
                        txtFrontTireELoad.Text = FormatNumber(15 * d_ffactor, i_nooffdigits)
                        txtRearTireELoad.Text = FormatNumber(28 * d_ffactor, i_nooffdigits)
                        ' Rated loads are not scaled by d_ffactor. Instead one of two fixed sets
                        ' is chosen by GlobVar_frm02.iUNITS; any value other than 0 or 1 matches
                        ' neither branch, and the three fields keep their earlier values.
                        If GlobVar_frm02.iUNITS = 0 Then
                            ' Unit set 0: 17000 rated, the same at the minimum load center, and
                            ' 8000 at the maximum load center.
                            d_FLiftRatedLoad = 17000
                            d_FLiftLoadatMinLC = 17000
                            d_FLiftLoadatMaxLC = 8000
                        ElseIf GlobVar_frm02.iUNITS = 1 Then
                            ' Unit set 1: 76 rated, 76 at the minimum load center, 36 at the
                            ' maximum.
                            d_FLiftRatedLoad = 76
                            d_FLiftLoadatMinLC = 76
                            d_FLiftLoadatMaxLC = 36
                        End If
                        ' FormatNumber(17000, 0) gives 17,000 with comma grouping.
                        ' d_RatedLoadCenter is joined raw, so it shows through VB's default
                        ' number-to-text conversion; this row does not assign it.
                        lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(d_FLiftRatedLoad, 0) & " " & GlobVar_frm02.sFORCEUNIT & " at " & d_RatedLoadCenter & " " & GlobVar_frm02.sLENGTHUNIT & " Rated Load Center)"

                        ' Image indices 5 and 6, shared by every forklift row.
                        i_frontimage = 5
                        i_rearimage = 6
                        ' Four front tires and two rear, the reverse of the dump-truck rows.
                        i_NoofFTire = 4
                        i_NoofRTire = 2

                    Case 101

                        ' Key 101, joined as "101". Same geometry and tire list as key 100; the
                        ' rear empty load is 29.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/Forklift/Hyster/H190HD.JPG")
                        pbAxle.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia3.bmp")
                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Single Axle - Dual Tire"

                        txtL1.Text = FormatNumber(2.7 * d_lfactor, i_noofldigits)
                        txtS1.Text = FormatNumber(0.552 * d_lfactor, i_noofldigits)
                        txtEdgeFtoLC.Text = FormatNumber(0.725 * d_lfactor, i_noofldigits)


                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 10.00-20 16PLY")
                        cbbTireType.Items.Add("BridgeStone 10.00-20 16PLY")
                        cbbTireType.Items.Add("Other")

                        cbbTireType.SelectedIndex = 0
                        ' Defaults of 15 front and 29 rear.
                        txtFrontTireELoad.Text = FormatNumber(15 * d_ffactor, i_nooffdigits)
                        txtRearTireELoad.Text = FormatNumber(29 * d_ffactor, i_nooffdigits)
                        ' Rated figures 19000, 19000 and 9500, or 85, 85 and 43; the
                        ' maximum-center load is about half the rated load.
                        If GlobVar_frm02.iUNITS = 0 Then
                            d_FLiftRatedLoad = 19000
                            d_FLiftLoadatMinLC = 19000
                            d_FLiftLoadatMaxLC = 9500
                        ElseIf GlobVar_frm02.iUNITS = 1 Then
                            d_FLiftRatedLoad = 85
                            d_FLiftLoadatMinLC = 85
                            d_FLiftLoadatMaxLC = 43
                        End If
                        ' Same label format as key 100, now with 19,000 or 85.
                        lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(d_FLiftRatedLoad, 0) & " " & GlobVar_frm02.sFORCEUNIT & " at " & d_RatedLoadCenter & " " & GlobVar_frm02.sLENGTHUNIT & " Rated Load Center)"

                        i_frontimage = 5
                        i_rearimage = 6
                        i_NoofFTire = 4
                        i_NoofRTire = 2

                    Case 102
                        ' Key 102, joined as "102". Same geometry as keys 100 and 101; the rear
                        ' empty load is 31.5.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/Forklift/Hyster/H210HD.JPG")
                        pbAxle.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia3.bmp")
                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Single Axle - Dual Tire"

                        txtL1.Text = FormatNumber(2.7 * d_lfactor, i_noofldigits)
                        txtS1.Text = FormatNumber(0.552 * d_lfactor, i_noofldigits)
                        txtEdgeFtoLC.Text = FormatNumber(0.725 * d_lfactor, i_noofldigits)


                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 10.00-20 16PLY")
                        cbbTireType.Items.Add("BridgeStone 10.00-20 16PLY")
                        cbbTireType.Items.Add("Other")

                        cbbTireType.SelectedIndex = 0
                        txtFrontTireELoad.Text = FormatNumber(15 * d_ffactor, i_nooffdigits)
                        ' Rear 31.5 reads 31.50 at two digits with d_ffactor 1.
                        txtRearTireELoad.Text = FormatNumber(31.5 * d_ffactor, i_nooffdigits)
                        ' 21000 and 10500, or 94 and 47; in both sets the maximum-center figure is
                        ' exactly half the rated one.
                        If GlobVar_frm02.iUNITS = 0 Then
                            d_FLiftRatedLoad = 21000
                            d_FLiftLoadatMinLC = 21000
                            d_FLiftLoadatMaxLC = 10500
                        ElseIf GlobVar_frm02.iUNITS = 1 Then
                            d_FLiftRatedLoad = 94
                            d_FLiftLoadatMinLC = 94
                            d_FLiftLoadatMaxLC = 47
                        End If
                        lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(d_FLiftRatedLoad, 0) & " " & GlobVar_frm02.sFORCEUNIT & " at " & d_RatedLoadCenter & " " & GlobVar_frm02.sLENGTHUNIT & " Rated Load Center)"

                        i_frontimage = 5
                        i_rearimage = 6
                        i_NoofFTire = 4
                        i_NoofRTire = 2

                    Case 103
                        ' Key 103, joined as "103". L1 grows to 2.9 and edge-to-load-center to
                        ' 0.76; front load 17, rear 35.5.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/Forklift/Hyster/H230HD.GIF")
                        pbAxle.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia3.bmp")
                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Single Axle - Dual Tire"

                        ' At two digits with d_lfactor 1, L1 reads 2.90 and S1 0.55.
                        txtL1.Text = FormatNumber(2.9 * d_lfactor, i_noofldigits)
                        txtS1.Text = FormatNumber(0.552 * d_lfactor, i_noofldigits)
                        txtEdgeFtoLC.Text = FormatNumber(0.76 * d_lfactor, i_noofldigits)


                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 10.00-20 16PLY")
                        cbbTireType.Items.Add("BridgeStone 10.00-20 16PLY")
                        cbbTireType.Items.Add("Other")

                        cbbTireType.SelectedIndex = 0
                        txtFrontTireELoad.Text = FormatNumber(17 * d_ffactor, i_nooffdigits)
                        txtRearTireELoad.Text = FormatNumber(35.5 * d_ffactor, i_nooffdigits)
                        ' 23000 and 11500, or 103 and 51.
                        If GlobVar_frm02.iUNITS = 0 Then
                            d_FLiftRatedLoad = 23000
                            d_FLiftLoadatMinLC = 23000
                            d_FLiftLoadatMaxLC = 11500
                        ElseIf GlobVar_frm02.iUNITS = 1 Then
                            d_FLiftRatedLoad = 103
                            d_FLiftLoadatMinLC = 103
                            d_FLiftLoadatMaxLC = 51
                        End If
                        lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(d_FLiftRatedLoad, 0) & " " & GlobVar_frm02.sFORCEUNIT & " at " & d_RatedLoadCenter & " " & GlobVar_frm02.sLENGTHUNIT & " Rated Load Center)"

                        i_frontimage = 5
                        i_rearimage = 6
                        i_NoofFTire = 4
                        i_NoofRTire = 2

                    Case 104
                        ' Key 104, joined as "104". Geometry as key 103; front 17, rear 36.5.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/Forklift/Hyster/H250HD.JPG")
                        pbAxle.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia3.bmp")
                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Single Axle - Dual Tire"

                        txtL1.Text = FormatNumber(2.9 * d_lfactor, i_noofldigits)
                        txtS1.Text = FormatNumber(0.552 * d_lfactor, i_noofldigits)
                        txtEdgeFtoLC.Text = FormatNumber(0.76 * d_lfactor, i_noofldigits)


                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 10.00-20 16PLY")
                        cbbTireType.Items.Add("BridgeStone 10.00-20 16PLY")
                        cbbTireType.Items.Add("Other")

                        cbbTireType.SelectedIndex = 0
                        txtFrontTireELoad.Text = FormatNumber(17 * d_ffactor, i_nooffdigits)
                        txtRearTireELoad.Text = FormatNumber(36.5 * d_ffactor, i_nooffdigits)
                        ' Rated load rises to 25000 (112 in set 1) while the maximum-center figure
                        ' stays 11500 (51), as in key 103.
                        If GlobVar_frm02.iUNITS = 0 Then
                            d_FLiftRatedLoad = 25000
                            d_FLiftLoadatMinLC = 25000
                            d_FLiftLoadatMaxLC = 11500
                        ElseIf GlobVar_frm02.iUNITS = 1 Then
                            d_FLiftRatedLoad = 112
                            d_FLiftLoadatMinLC = 112
                            d_FLiftLoadatMaxLC = 51
                        End If
                        lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(d_FLiftRatedLoad, 0) & " " & GlobVar_frm02.sFORCEUNIT & " at " & d_RatedLoadCenter & " " & GlobVar_frm02.sLENGTHUNIT & " Rated Load Center)"

                        i_frontimage = 5
                        i_rearimage = 6
                        i_NoofFTire = 4
                        i_NoofRTire = 2

                    Case 105
                        ' Key 105, joined as "105". Geometry as keys 103 and 104; the picture is
                        ' key 100's file name with a lowercase .gif extension.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/Forklift/Hyster/H170HD.gif")
                        pbAxle.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia3.bmp")
                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Single Axle - Dual Tire"

                        txtL1.Text = FormatNumber(2.9 * d_lfactor, i_noofldigits)
                        txtS1.Text = FormatNumber(0.552 * d_lfactor, i_noofldigits)
                        txtEdgeFtoLC.Text = FormatNumber(0.76 * d_lfactor, i_noofldigits)


                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 10.00-20 16PLY")
                        cbbTireType.Items.Add("BridgeStone 10.00-20 16PLY")
                        cbbTireType.Items.Add("Other")

                        cbbTireType.SelectedIndex = 0
                        ' Defaults of 18.5 front and 41 rear.
                        txtFrontTireELoad.Text = FormatNumber(18.5 * d_ffactor, i_nooffdigits)
                        txtRearTireELoad.Text = FormatNumber(41 * d_ffactor, i_nooffdigits)
                        ' 28000 rated in set 0, with the maximum-center load still 11500; set 1
                        ' gives 125 and 51.
                        If GlobVar_frm02.iUNITS = 0 Then
                            d_FLiftRatedLoad = 28000
                            d_FLiftLoadatMinLC = 28000
                            d_FLiftLoadatMaxLC = 11500
                        ElseIf GlobVar_frm02.iUNITS = 1 Then
                            d_FLiftRatedLoad = 125
                            d_FLiftLoadatMinLC = 125
                            d_FLiftLoadatMaxLC = 51
                        End If
                        lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(d_FLiftRatedLoad, 0) & " " & GlobVar_frm02.sFORCEUNIT & " at " & d_RatedLoadCenter & " " & GlobVar_frm02.sLENGTHUNIT & " Rated Load Center)"

                        i_frontimage = 5
                        i_rearimage = 6
                        i_NoofFTire = 4
                        i_NoofRTire = 2


                    Case 106

                        ' Key 106, joined as "106". L1 3.3, S1 0.592 and edge-to-load-center
                        ' 0.862.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/Forklift/Hyster/H170HD.gif")
                        pbAxle.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia3.bmp")
                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Single Axle - Dual Tire"

                        txtL1.Text = FormatNumber(3.3 * d_lfactor, i_noofldigits)
                        txtS1.Text = FormatNumber(0.592 * d_lfactor, i_noofldigits)
                        txtEdgeFtoLC.Text = FormatNumber(0.862 * d_lfactor, i_noofldigits)


                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 10.00-20 16PLY")
                        cbbTireType.Items.Add("BridgeStone 10.00-20 16PLY")
                        cbbTireType.Items.Add("Other")

                        cbbTireType.SelectedIndex = 0
                        ' Front 23 and rear 19.5, so the rear default is below the front, unlike
                        ' keys 100 to 105.
                        txtFrontTireELoad.Text = FormatNumber(23 * d_ffactor, i_nooffdigits)
                        txtRearTireELoad.Text = FormatNumber(19.5 * d_ffactor, i_nooffdigits)
                        ' 30000 and 16000, or 134 and 71.
                        If GlobVar_frm02.iUNITS = 0 Then
                            d_FLiftRatedLoad = 30000
                            d_FLiftLoadatMinLC = 30000
                            d_FLiftLoadatMaxLC = 16000
                        ElseIf GlobVar_frm02.iUNITS = 1 Then
                            d_FLiftRatedLoad = 134
                            d_FLiftLoadatMinLC = 134
                            d_FLiftLoadatMaxLC = 71
                        End If
                        lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(d_FLiftRatedLoad, 0) & " " & GlobVar_frm02.sFORCEUNIT & " at " & d_RatedLoadCenter & " " & GlobVar_frm02.sLENGTHUNIT & " Rated Load Center)"

                        i_frontimage = 5
                        i_rearimage = 6
                        i_NoofFTire = 4
                        i_NoofRTire = 2

                    Case 107

                        ' Key 107, joined as "107". Identical to key 106 except for the rated
                        ' figures.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/Forklift/Hyster/H170HD.gif")
                        pbAxle.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia3.bmp")
                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Single Axle - Dual Tire"

                        txtL1.Text = FormatNumber(3.3 * d_lfactor, i_noofldigits)
                        txtS1.Text = FormatNumber(0.592 * d_lfactor, i_noofldigits)
                        txtEdgeFtoLC.Text = FormatNumber(0.862 * d_lfactor, i_noofldigits)


                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 10.00-20 16PLY")
                        cbbTireType.Items.Add("BridgeStone 10.00-20 16PLY")
                        cbbTireType.Items.Add("Other")

                        cbbTireType.SelectedIndex = 0
                        txtFrontTireELoad.Text = FormatNumber(23 * d_ffactor, i_nooffdigits)
                        txtRearTireELoad.Text = FormatNumber(19.5 * d_ffactor, i_nooffdigits)

                        ' 33000 or 147 rated; the maximum-center loads 16000 and 71 are unchanged
                        ' from key 106.
                        If GlobVar_frm02.iUNITS = 0 Then
                            d_FLiftRatedLoad = 33000
                            d_FLiftLoadatMinLC = 33000
                            d_FLiftLoadatMaxLC = 16000
                        ElseIf GlobVar_frm02.iUNITS = 1 Then
                            d_FLiftRatedLoad = 147
                            d_FLiftLoadatMinLC = 147
                            d_FLiftLoadatMaxLC = 71
                        End If
                        lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(d_FLiftRatedLoad, 0) & " " & GlobVar_frm02.sFORCEUNIT & " at " & d_RatedLoadCenter & " " & GlobVar_frm02.sLENGTHUNIT & " Rated Load Center)"

                        i_frontimage = 5
                        i_rearimage = 6
                        i_NoofFTire = 4
                        i_NoofRTire = 2

                    Case 108
                        ' Key 108, joined as "108". Same geometry and loads as keys 106 and 107;
                        ' keys from 109 upward have no Case.
                        pbVehicelImage.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay/Forklift/Hyster/H170HD.gif")
                        pbAxle.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia3.bmp")
                        txtFrontAxle.Text = "Single Axle - Single Tire"
                        txtRearAxle.Text = "Single Axle - Dual Tire"

                        txtL1.Text = FormatNumber(3.3 * d_lfactor, i_noofldigits)
                        txtS1.Text = FormatNumber(0.592 * d_lfactor, i_noofldigits)
                        txtEdgeFtoLC.Text = FormatNumber(0.862 * d_lfactor, i_noofldigits)


                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 10.00-20 16PLY")
                        cbbTireType.Items.Add("BridgeStone 10.00-20 16PLY")
                        cbbTireType.Items.Add("Other")

                        cbbTireType.SelectedIndex = 0
                        txtFrontTireELoad.Text = FormatNumber(23 * d_ffactor, i_nooffdigits)
                        txtRearTireELoad.Text = FormatNumber(19.5 * d_ffactor, i_nooffdigits)
                        ' 36000 or 160 rated, with 16000 or 71 at the maximum load center.
                        If GlobVar_frm02.iUNITS = 0 Then
                            d_FLiftRatedLoad = 36000
                            d_FLiftLoadatMinLC = 36000
                            d_FLiftLoadatMaxLC = 16000
                        ElseIf GlobVar_frm02.iUNITS = 1 Then
                            d_FLiftRatedLoad = 160
                            d_FLiftLoadatMinLC = 160
                            d_FLiftLoadatMaxLC = 71
                        End If
                        ' With unit set 0 and comma grouping, the label starts "(Max Pay Load is
                        ' 36,000".
                        lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(d_FLiftRatedLoad, 0) & " " & GlobVar_frm02.sFORCEUNIT & " at " & d_RatedLoadCenter & " " & GlobVar_frm02.sLENGTHUNIT & " Rated Load Center)"

                        i_frontimage = 5
                        i_rearimage = 6
                        i_NoofFTire = 4
                        i_NoofRTire = 2

                End Select

            End If

        End If
    End Sub

End Class
