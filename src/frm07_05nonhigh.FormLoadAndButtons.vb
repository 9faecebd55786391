' Collects a non-highway vehicle's selection, tire empty loads, payload and axle load shares, and
' turns them into front and rear axle loads. Load locks the main form frm01NEW, sets unit factors
' and labels from iUNITS, and refills the fields from module-level globals when iFRM07_05NOOFLOAD
' is above zero. The TextChanged handler of txtLoadedarea recomputes the axle loads once the input
' flags add up, and enables btnNext only then. Cancel and Previous both restore the previous load
' case's description and done flags from iLCASENO; Cancel then unlocks the main form, while
' Previous reopens frm04LoadCases.
Partial Public Class frm07_05nonhigh
    Inherits System.Windows.Forms.Form

    Private Sub frm07_05nonhigh_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim iType, iManu, iPID, iTire As Integer
        Dim dFront, dRear, dPay, dFrontP, dRearP, dLC, dArea As Double

        Me.BringToFront()
        ' frm04LoadCases is closed while this form is open, and btnPrevious_Click shows it again.
        frm04LoadCases.Close()
        ' The main form and its trees stay disabled until btnCancel_Click re-enables them;
        ' btnPrevious_Click does not re-enable them itself.
        frm01NEW.Enabled = False
        frm01NEW.tvInput.Enabled = False
        frm01NEW.tvProject.Enabled = False
        frm01NEW.tvProInfo.Enabled = False
        frm01NEW.tvResults.Enabled = False
        frm01NEW.tvInput.Nodes.Item(0).Nodes(0).BackColor = Color.FromKnownColor(KnownColor.Highlight)
        ' Marks loading as unfinished; both Cancel and Previous set it back to 1.
        iFRMLOADFINISH = 0

        ' The catalogue gives lengths in m, loads in kN and loaded areas in sq.in.
        If iUNITS = 1 Then
            ' Metric output: lengths and forces already match the catalogue's m and kN, and
            ' 0.00064516 (0.0254 squared) turns sq.in into sq.m.
            d_lfactor = 1
            d_ffactor = 1
            d_afactor = 0.00064516
            i_noofldigits = 2
            i_nooffdigits = 2
            lblLoadAreaU.Text = "sq.m"
        Else
            ' Imperial output: 39.37007874 in per m and 224.8089431 lbf per kN, with areas left in
            ' sq.in. For example, 2.5 m shows as 98.4 in at one digit, and loads show with no
            ' decimals.
            d_lfactor = 39.37007874
            d_ffactor = 224.8089431
            d_afactor = 1
            i_noofldigits = 1
            i_nooffdigits = 0
            lblLoadAreaU.Text = "sq.in"
        End If
        lblL1u.Text = sLENGTHUNIT
        lblL2U.Text = sLENGTHUNIT
        lblS1u.Text = sLENGTHUNIT
        lblEdgeFtoLCU.Text = sLENGTHUNIT
        lblLoadCenterU.Text = sLENGTHUNIT
        lblFrontLoadEU.Text = sFORCEUNIT
        lblRearLoadEU.Text = sFORCEUNIT
        lblPayLoadU.Text = sFORCEUNIT
        lblFrontAxleLU.Text = sFORCEUNIT
        lblRearAxleLU.Text = sFORCEUNIT

        ' Everything after the vehicle type list starts disabled, including both buttons; the axle
        ' load recompute below is what enables btnNext.
        lbManufact.Enabled = False
        lbProductID.Enabled = False
        gbVehicleDim.Enabled = False
        gbWheelLoad.Enabled = False
        gbTire.Enabled = False
        btnNext.Enabled = False
        btnOK.Enabled = False

        If iFRM07_05NOOFLOAD > 0 Then
            ' Previous on frm07_06 brings back the values of the last Next, otherwise those of
            ' the last OK.
            If GlobVar_frm07_06.iPRECLICK = 1 Then
                ' The flag is cleared so the Next values are restored only once; a later reopen
                ' falls back to the values saved by OK.
                GlobVar_frm07_06.iPRECLICK = 0
                iType = iVEHICLETYPEINDEXc : iManu = iVEHICLEMANUINDEXc : iPID = iVEHICLEPIDINDEXc : iTire = iTIRETYPEINDEXc
                dFront = dFRONTEMPTYLOADc : dRear = dREAREMPTYLOADc : dPay = dPAYLOADc
                dFrontP = dFRONTAXLELOADPc : dRearP = dREARAXLELOADPc : dLC = dLOADCENTERc : dArea = dLOADEDAREAc
            Else
                iType = iVEHICLETYPEINDEX : iManu = iVEHICLEMANUINDEX : iPID = iVEHICLEPIDINDEX : iTire = GlobVar_frm07_05.iTIRETYPEINDEX
                dFront = dFRONTEMPTYLOAD : dRear = dREAREMPTYLOAD : dPay = dPAYLOAD
                dFrontP = dFRONTAXLELOADP : dRearP = dREARAXLELOADP : dLC = dLOADCENTER : dArea = dLOADEDAREA
            End If
            ' Selections are assigned in order (type, manufacturer, product ID, tire) before the
            ' numeric boxes are filled.
            lbTypeVehicle.SelectedIndex = iType
            lbManufact.SelectedIndex = iManu
            lbProductID.SelectedIndex = iPID
            cbbTireType.SelectedIndex = iTire
            ' The loaded area is restored only for the "Other" tire type, and the load center only
            ' when iType is 1.
            If cbbTireType.SelectedItem = "Other" Then txtLoadedarea.Text = dArea
            ' Only the empty tire loads go through FormatNumber with i_nooffdigits; the other
            ' values are written unformatted.
            txtFrontTireELoad.Text = FormatNumber(dFront, i_nooffdigits)
            txtRearTireELoad.Text = FormatNumber(dRear, i_nooffdigits)
            If iType = 1 Then txtLoadCenter.Text = dLC
            txtFrontAxleLoadPer.Text = dFrontP
            txtRearAxleLoadPer.Text = dRearP
            txtPayLoad.Text = dPay
        End If
    End Sub

    Private Sub txtLoadedarea_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLoadedarea.TextChanged

        ' h becomes 1 only for numeric text above zero; blank, zero, negative or non-numeric text
        ' turns the box red and sets h to 0.
        If IsNumeric(txtLoadedarea.Text) Then
            If txtLoadedarea.Text > 0 Then
                d_TireLoadedArea = txtLoadedarea.Text
                txtLoadedarea.ForeColor = Color.Black
                h = 1
            Else
                txtLoadedarea.ForeColor = Color.Red
                h = 0
            End If
        Else
            txtLoadedarea.ForeColor = Color.Red
            h = 0
        End If


        ' Axle loads are computed only when a+b+c+d+f+h reaches 6. Otherwise both axle boxes are
        ' emptied and btnNext is disabled.
        If a + b + c + d + f + h = 6 Then
            d_FrontTELoad = txtFrontTireELoad.Text
            d_RearTELoad = txtRearTireELoad.Text
            d_PayLoad = txtPayLoad.Text

            d_FrontALoadP = txtFrontAxleLoadPer.Text
            d_RearALoadP = txtRearAxleLoadPer.Text

            ' Gross load is the front tire empty load times the front tire count, plus the rear
            ' tire empty load times the rear tire count, plus the payload, split by the
            ' percentages. For example, with 10×2 + 12×4 + 50 = 118 and 40 percent at the front,
            ' the front axle load is 47.2.
            d_FrontALoad = (d_FrontTELoad * i_NoofFTire + d_RearTELoad * i_NoofRTire + d_PayLoad) * d_FrontALoadP / 100
            d_RearALoad = (d_FrontTELoad * i_NoofFTire + d_RearTELoad * i_NoofRTire + d_PayLoad) * d_RearALoadP / 100

            ' Rounds to one decimal and strips grouping commas, so 1234.56 displays as 1234.6
            ' instead of 1,234.6.
            txtFrontAxleLoad.Text = FormatNumber(d_FrontALoad, 1).Replace(",", "")
            txtRearAxleLoad.Text = FormatNumber(d_RearALoad, 1).Replace(",", "")

            btnNext.Enabled = True
        Else
            txtFrontAxleLoad.Text = ""
            txtRearAxleLoad.Text = ""
            btnNext.Enabled = False
        End If


        ' For product ID index 10, this block runs after the general one. It overwrites the axle
        ' boxes and the btnNext state, checking a+b+c+g+h against 5 instead.
        If i_listProductID = 10 Then        'Legato Lowbed Semi-trailer w/ Extendable Neck

            If a + b + c + g + h = 5 Then
                d_FrontTELoad = txtFrontTireELoad.Text
                d_RearTELoad = txtRearTireELoad.Text
                d_PayLoad = txtPayLoad.Text

                ' Front load comes from a moment balance over d_L1, with the payload acting at
                ' d_L1 + d_LoadCenter + d_edgetoflface. For example, tires 10×2, L1 5, payload 50,
                ' LC 1 and edge 0.5 give (100 + 325)/5 = 85.
                d_FrontALoad = (d_FrontTELoad * i_NoofFTire * d_L1 + d_PayLoad * (d_L1 + d_LoadCenter + d_edgetoflface)) / d_L1
                ' Rear load is the gross load minus the front load. With the numbers above and
                ' rear tires 12×4, that is 20 + 50 + 48 − 85 = 33.
                d_RearALoad = d_FrontTELoad * i_NoofFTire + d_PayLoad + d_RearTELoad * i_NoofRTire - d_FrontALoad

                txtFrontAxleLoad.Text = FormatNumber(d_FrontALoad, 1).Replace(",", "")
                txtRearAxleLoad.Text = FormatNumber(d_RearALoad, 1).Replace(",", "")

                btnNext.Enabled = True
            Else
                txtFrontAxleLoad.Text = ""
                txtRearAxleLoad.Text = ""
                btnNext.Enabled = False
            End If
        End If


    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        'Back to old selection of Truck and Trailer
        If iLCASENO <> 5 Then iFRM07_05DONE = 0

        ' Restores the previous load case: its description goes to column 1, row 3 of dgProInfo,
        ' its done flags and iFRMLOADFINISH are set to 1, and case 5 keeps iFRM07_05DONE at 1.
        If iLCASENO = 1 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "Pre-Defined Load Cases"
            iFRM05DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 2 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "User-Selected  Pre-Defined " & vbCrLf & "Axle/Tire Configuration (Uniform Pressure)"
            iFRM07DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 3 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "User-Selected Tire Configuration and Contact Pressure Distribution from Database"
            iFRM07_1DONE = 1
            iFRM07_2DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 4 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "Semi-Trailor Truck Including Vehicle Dynamics"
            iFRM07_3DONE = 1
            iFRM07_4DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 5 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "Special Non-Highway Vehicles"
            iFRM07_05DONE = 1
            iFRM07_06DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 6 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "User-Input Tire Configuration and Contact Pressure Distribution"
            iFRM06DONE = 1
            iFRM06DONE = 1
            iFRMLOADFINISH = 1
        End If

        ' Unlocks the main form and its trees that Load disabled, and clears the tree selection.
        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvResults.Enabled = True
        frm01NEW.tvInput.SelectedNode = Nothing

        ' ** END **   Unload form and free memory
        GC.Collect()
        Me.Close()

    End Sub

    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click

        'Back to old selection of Truck and Trailer

        If iLCASENO <> 5 Then iFRM07_05DONE = 0

        ' Performs the same restoration of the previous load case as btnCancel_Click.
        If iLCASENO = 1 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "Pre-Defined Load Cases"
            iFRM05DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 2 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "User-Selected  Pre-Defined " & vbCrLf & "Axle/Tire Configuration (Uniform Pressure)"
            iFRM07DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 3 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "User-Selected Tire Configuration and Contact Pressure Distribution from Database"
            iFRM07_1DONE = 1
            iFRM07_2DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 4 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "Semi-Trailor Truck Including Vehicle Dynamics"
            iFRM07_3DONE = 1
            iFRM07_4DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 5 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "Special Non-Highway Vehicles"
            iFRM07_05DONE = 1
            iFRM07_06DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 6 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "User-Input Tire Configuration and Contact Pressure Distribution"
            iFRM06DONE = 1
            iFRM06DONE = 1
            iFRMLOADFINISH = 1
        End If

        ' Reopens the load case form owned by frm01NEW, which stays disabled while it is shown.
        frm04LoadCases.Show(frm01NEW)
        frm04LoadCases.BringToFront()

        Me.Close()

    End Sub

End Class
