' Validates the load and dimension boxes of the form as they are typed and recomputes the front
' and rear axle loads from them. Each handler parses its own box, colours it black or red, and
' sets a 0/1 flag (a, b, c, d, f or g) held in shared form fields. It then tests flag sums. When
' a, b, c, d, f and h total 6, the total weight is split by the two axle percentages. When the
' product ID is 10, a, b, c, g and h total 5 and L1 is nonzero, a moment formula over L1, the load
' centre and the edge distance overwrites that split. The edge and L1 handlers call the front tire
' handler, and the load-centre handler reruns the payload check for forklifts, so the results that
' depend on them refresh.
#Region "Imports"

Imports Microsoft.Office.Interop
Imports Microsoft
Imports System.IO
Imports System.Runtime.InteropServices
Imports System
Imports Microsoft.Win32

#End Region

Partial Public Class frm07_05nonhigh
    Inherits System.Windows.Forms.Form

#Region "Controls"

#End Region

#Region "Private Variables"

#End Region

#Region "Front Tire(C) Load"

    ''' <summary>
    ''' A front tire load is valid only when it is numeric and above zero, which sets a to 1. Both
    ''' result blocks below then read every input box again, so editing any single input refreshes
    ''' both axle loads.
    ''' </summary>
    Private Sub txtFrontTireELoad_TextChanged(ByVal sender As System.Object, _
                                              ByVal e As System.EventArgs) Handles txtFrontTireELoad.TextChanged

        'Tables from table 5 to table 8
        If (IsNumeric(txtFrontTireELoad.Text)) Then
            ' Zero or a negative value turns the box red just like non-numeric text, but
            ' d_FrontTELoad keeps its last valid value.
            If (CDbl(txtFrontTireELoad.Text)) > 0 Then
                d_FrontTELoad = CDbl(txtFrontTireELoad.Text)
                txtFrontTireELoad.ForeColor = Color.Black
                a = 1
            Else
                txtFrontTireELoad.ForeColor = Color.Red
                a = 0
            End If
        Else
            txtFrontTireELoad.ForeColor = Color.Red
            a = 0
        End If

        ' Percentage split: the total of front tires, rear tires and payload is multiplied by each
        ' axle's share. Example: 1000 per front tire on 2 tires, 800 per rear tire on 2 tires and
        ' a payload of 3000 give 6600; at 60 and 40 percent that is 3960.0 front and 2640.0 rear.
        ' The boxes are parsed here again because the flags were set from those same boxes.
        If (a + b + c + d + f + h = 6) Then          ' loadY click needed
            d_FrontTELoad = CDbl(txtFrontTireELoad.Text)
            d_RearTELoad = CDbl(txtRearTireELoad.Text)
            d_PayLoad = CDbl(txtPayLoad.Text)
            d_FrontALoadP = CDbl(txtFrontAxleLoadPer.Text)
            d_RearALoadP = CDbl(txtRearAxleLoadPer.Text)
            d_FrontALoad = (d_FrontTELoad * i_NoofFTire + d_RearTELoad * i_NoofRTire + d_PayLoad) * _
                        d_FrontALoadP / 100
            d_RearALoad = (d_FrontTELoad * i_NoofFTire + d_RearTELoad * i_NoofRTire + d_PayLoad) * _
                        d_RearALoadP / 100
            ' FormatNumber adds thousands separators (12345.67 becomes "12,345.7"), so grouping
            ' is turned off to keep the box text plain.
            txtFrontAxleLoad.Text = FormatNumber(d_FrontALoad, 1, , , TriState.False)
            txtRearAxleLoad.Text = FormatNumber(d_RearALoad, 1, , , TriState.False)
            btnNext.Enabled = True
        Else
            ' If any flag fails, both results are cleared and btnNext is disabled, so the next
            ' step cannot go on with axle loads left over from earlier input.
            txtFrontAxleLoad.Text = ""
            txtRearAxleLoad.Text = ""
            btnNext.Enabled = False
        End If


        'Tables from 33 to 53
        If (i_listProductID = 10) Then
            ' For product 10 this block runs after the percentage block and fills or clears the
            ' same boxes and btnNext, so the percentage result never stays on screen for that
            ' product.
            If (a + b + c + g + h = 5) And d_L1 <> 0 Then
                d_FrontTELoad = CDbl(txtFrontTireELoad.Text)
                d_RearTELoad = CDbl(txtRearTireELoad.Text)
                d_PayLoad = CDbl(txtPayLoad.Text)
                ' The front axle load is a moment balance over L1: the front tires act at L1 and
                ' the payload at L1 plus the load centre plus the edge distance. Example: 1000 on
                ' 2 front tires, payload 2000, L1 1.5, load centre 0.5 and edge 0.3 give (3000 +
                ' 4600) / 1.5 = 5066.7.
                d_FrontALoad = (d_FrontTELoad * i_NoofFTire * d_L1 + d_PayLoad * (d_L1 + d_LoadCenter + d_edgetoflface)) / d_L1
                ' The rear axle takes the total weight minus the front share. With the example
                ' above and 800 on 2 rear tires, 5600 - 5066.7 = 533.3. The result goes negative
                ' when the front moment exceeds the total.
                d_RearALoad = d_FrontTELoad * i_NoofFTire + d_PayLoad + d_RearTELoad * i_NoofRTire - d_FrontALoad
                txtFrontAxleLoad.Text = FormatNumber(d_FrontALoad, 1, , , TriState.False)
                txtRearAxleLoad.Text = FormatNumber(d_RearALoad, 1, , , TriState.False)
                btnNext.Enabled = True
            Else
                txtFrontAxleLoad.Text = ""
                txtRearAxleLoad.Text = ""
                btnNext.Enabled = False
            End If
        End If
    End Sub
#End Region

#Region "Rear Tire(C) Load"

    ''' <summary>
    ''' Mirrors the front tire handler for the rear tire box and flag b. Both result blocks are
    ''' repeated so that completing either box can produce the axle loads.
    ''' </summary>
    Private Sub txtRearTireELoad_TextChanged(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) Handles txtRearTireELoad.TextChanged

        'Tables from table 5 to table 8
        If (IsNumeric(txtRearTireELoad.Text)) Then
            If (CDbl(txtRearTireELoad.Text)) > 0 Then
                d_RearTELoad = CDbl(txtRearTireELoad.Text)
                txtRearTireELoad.ForeColor = Color.Black
                b = 1
            Else
                txtRearTireELoad.ForeColor = Color.Red
                b = 0
            End If
        Else
            txtRearTireELoad.ForeColor = Color.Red
            b = 0
        End If

        If (a + b + c + d + f + h = 6) Then        ' loadY click needed
            d_FrontTELoad = CDbl(txtFrontTireELoad.Text)
            d_RearTELoad = CDbl(txtRearTireELoad.Text)
            d_PayLoad = CDbl(txtPayLoad.Text)
            d_FrontALoadP = CDbl(txtFrontAxleLoadPer.Text)
            d_RearALoadP = CDbl(txtRearAxleLoadPer.Text)
            d_FrontALoad = (d_FrontTELoad * i_NoofFTire + d_RearTELoad * i_NoofRTire + d_PayLoad) * _
                        d_FrontALoadP / 100
            d_RearALoad = (d_FrontTELoad * i_NoofFTire + d_RearTELoad * i_NoofRTire + d_PayLoad) * _
                        d_RearALoadP / 100
            txtFrontAxleLoad.Text = FormatNumber(d_FrontALoad, 1, , , TriState.False)
            txtRearAxleLoad.Text = FormatNumber(d_RearALoad, 1, , , TriState.False)
            btnNext.Enabled = True
        Else
            txtFrontAxleLoad.Text = ""
            txtRearAxleLoad.Text = ""
            btnNext.Enabled = False
        End If

        'Tables from 33 to 53
        If (i_listProductID = 10) Then
            ' This test has no parentheses, but VB gives And lower precedence than the
            ' comparisons, so it reads the same as the front tire test.
            If a + b + c + g + h = 5 And d_L1 <> 0 Then
                d_FrontTELoad = CDbl(txtFrontTireELoad.Text)
                d_RearTELoad = CDbl(txtRearTireELoad.Text)
                d_PayLoad = CDbl(txtPayLoad.Text)
                d_FrontALoad = (d_FrontTELoad * i_NoofFTire * d_L1 + d_PayLoad * (d_L1 + d_LoadCenter + d_edgetoflface)) / d_L1
                d_RearALoad = d_FrontTELoad * i_NoofFTire + d_PayLoad + d_RearTELoad * i_NoofRTire - d_FrontALoad
                txtFrontAxleLoad.Text = FormatNumber(d_FrontALoad, 1, , , TriState.False)
                txtRearAxleLoad.Text = FormatNumber(d_RearALoad, 1, , , TriState.False)
                btnNext.Enabled = True
            Else
                txtFrontAxleLoad.Text = ""
                txtRearAxleLoad.Text = ""
                btnNext.Enabled = False
            End If

        End If
    End Sub

#End Region

#Region "Payload"
    ''' <summary>
    ''' The payload is valid when it is numeric, above zero and no greater than a cap chosen by
    ''' vehicle type. Vehicle index 1 uses the load-centre cap d_FliftMaxPayLoadatLC, and any other
    ''' index uses d_maxpayload. Rejected input sets d_PayLoad and c to 0.
    ''' </summary>
    Private Sub txtPayLoad_TextChanged(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) Handles txtPayLoad.TextChanged

        If (IsNumeric(txtPayLoad.Text)) Then
            If CDbl(txtPayLoad.Text) > 0 Then
                If lbTypeVehicle.SelectedIndex = 1 Then           '1 for forklift
                    ' The cap is inclusive. Example: with a cap of 2500, a payload of 2500 passes
                    ' and 2501 turns red.
                    If CDbl(txtPayLoad.Text) > 0 And d_FliftMaxPayLoadatLC < CDbl(txtPayLoad.Text) Then
                        d_PayLoad = 0
                        c = 0
                        txtPayLoad.ForeColor = Color.Red
                    Else
                        d_PayLoad = CDbl(txtPayLoad.Text)
                        c = 1
                        txtPayLoad.ForeColor = Color.Black
                    End If
                Else
                    If CDbl(txtPayLoad.Text) <= d_maxpayload Then
                        d_PayLoad = CDbl(txtPayLoad.Text)
                        c = 1
                        txtPayLoad.ForeColor = Color.Black

                    Else
                        d_PayLoad = 0
                        c = 0
                        txtPayLoad.ForeColor = Color.Red
                    End If
                End If
            Else
                d_PayLoad = 0
                c = 0
                txtPayLoad.ForeColor = Color.Red
            End If
        Else
            d_PayLoad = 0
            c = 0
            txtPayLoad.ForeColor = Color.Red
        End If

        If (a + b + c + d + f + h = 6) Then         'loadY click needed
            d_FrontTELoad = CDbl(txtFrontTireELoad.Text)
            d_RearTELoad = CDbl(txtRearTireELoad.Text)
            d_PayLoad = CDbl(txtPayLoad.Text)
            d_FrontALoadP = CDbl(txtFrontAxleLoadPer.Text)
            d_RearALoadP = CDbl(txtRearAxleLoadPer.Text)
            d_FrontALoad = (d_FrontTELoad * i_NoofFTire + d_RearTELoad * i_NoofRTire + d_PayLoad) * _
                        d_FrontALoadP / 100
            d_RearALoad = (d_FrontTELoad * i_NoofFTire + d_RearTELoad * i_NoofRTire + d_PayLoad) * _
                        d_RearALoadP / 100

            ' These two calls leave digit grouping at its default, unlike the other handlers, so
            ' large results can show separators here.
            txtFrontAxleLoad.Text = FormatNumber(d_FrontALoad, 1)
            txtRearAxleLoad.Text = FormatNumber(d_RearALoad, 1)
            btnNext.Enabled = True
        Else
            txtFrontAxleLoad.Text = ""
            txtRearAxleLoad.Text = ""
            btnNext.Enabled = False
        End If

        'Tables from 33 to 53

        If (i_listProductID = 10) Then
            If (a + b + c + g + h = 5) And d_L1 <> 0 Then
                d_FrontTELoad = CDbl(txtFrontTireELoad.Text)
                d_RearTELoad = CDbl(txtRearTireELoad.Text)
                d_PayLoad = CDbl(txtPayLoad.Text)
                d_FrontALoad = (d_FrontTELoad * i_NoofFTire * d_L1 + d_PayLoad * (d_L1 + d_LoadCenter + d_edgetoflface)) / d_L1
                d_RearALoad = d_FrontTELoad * i_NoofFTire + d_PayLoad + d_RearTELoad * i_NoofRTire - d_FrontALoad
                txtFrontAxleLoad.Text = FormatNumber(d_FrontALoad, 1)
                txtRearAxleLoad.Text = FormatNumber(d_RearALoad, 1)
                btnNext.Enabled = True
            Else
                txtFrontAxleLoad.Text = ""
                txtRearAxleLoad.Text = ""
                btnNext.Enabled = False
            End If
        End If

    End Sub

#End Region

#Region "Axle Load Percentage"

    ''' <summary>
    ''' The front percentage only has to be above zero. A value over 100 is still accepted here; the
    ''' rear handler rejects the negative remainder.
    ''' </summary>
    Private Sub txtFrontAxleLoadPer_TextChanged(ByVal sender As System.Object, _
                                                ByVal e As System.EventArgs) Handles txtFrontAxleLoadPer.TextChanged

        If (IsNumeric(txtFrontAxleLoadPer.Text)) Then
            If (CDbl(txtFrontAxleLoadPer.Text)) > 0 Then
                d_FrontALoadP = CDbl(txtFrontAxleLoadPer.Text)
                ' Writing the rear box raises its TextChanged handler and range check. Example:
                ' 120 writes "-20", the rear handler sets f to 0, and the axle loads stay blank.
                txtRearAxleLoadPer.Text = CStr(100 - d_FrontALoadP)
                txtFrontAxleLoadPer.ForeColor = Color.Black
                d = 1
            Else
                txtFrontAxleLoadPer.ForeColor = Color.Red
                d = 0
            End If
        Else
            txtFrontAxleLoadPer.ForeColor = Color.Red
            d = 0
        End If


        If (a + b + c + d + f + h = 6) Then         'loadY click needed
            d_FrontTELoad = CDbl(txtFrontTireELoad.Text)
            d_RearTELoad = CDbl(txtRearTireELoad.Text)
            d_PayLoad = CDbl(txtPayLoad.Text)
            d_FrontALoadP = CDbl(txtFrontAxleLoadPer.Text)
            d_RearALoadP = CDbl(txtRearAxleLoadPer.Text)
            d_FrontALoad = (d_FrontTELoad * i_NoofFTire + d_RearTELoad * i_NoofRTire + d_PayLoad) * _
                        d_FrontALoadP / 100
            d_RearALoad = (d_FrontTELoad * i_NoofFTire + d_RearTELoad * i_NoofRTire + d_PayLoad) * _
                        d_RearALoadP / 100
            txtFrontAxleLoad.Text = FormatNumber(d_FrontALoad, 1, , , TriState.False)
            txtRearAxleLoad.Text = FormatNumber(d_RearALoad, 1, , , TriState.False)
            btnNext.Enabled = True
        Else
            txtFrontAxleLoad.Text = ""
            txtRearAxleLoad.Text = ""
            btnNext.Enabled = False
        End If

    End Sub

    Private Sub txtRearAxleLoadPer_TextChanged(ByVal sender As System.Object, _
                                               ByVal e As System.EventArgs) Handles txtRearAxleLoadPer.TextChanged

        If (IsNumeric(txtRearAxleLoadPer.Text)) Then
            ' The rear percentage must lie strictly between 0 and 100. Writing 100 minus it into
            ' the front box runs the front handler in turn.
            If CDbl(txtRearAxleLoadPer.Text) > 0 And CDbl(txtRearAxleLoadPer.Text) < 100 Then
                d_RearALoadP = CDbl(txtRearAxleLoadPer.Text)
                txtFrontAxleLoadPer.Text = CStr(100 - d_RearALoadP)
                txtRearAxleLoadPer.ForeColor = Color.Black
                f = 1
            Else
                txtRearAxleLoadPer.ForeColor = Color.Red
                f = 0
            End If
        Else
            txtRearAxleLoadPer.ForeColor = Color.Red
            f = 0
        End If

        If (a + b + c + d + f + h = 6) Then         'loadY click needed
            d_FrontTELoad = CDbl(txtFrontTireELoad.Text)
            d_RearTELoad = CDbl(txtRearTireELoad.Text)
            d_PayLoad = CDbl(txtPayLoad.Text)
            d_FrontALoadP = CDbl(txtFrontAxleLoadPer.Text)
            d_RearALoadP = CDbl(txtRearAxleLoadPer.Text)
            d_FrontALoad = (d_FrontTELoad * i_NoofFTire + d_RearTELoad * i_NoofRTire + d_PayLoad) * _
                        d_FrontALoadP / 100
            d_RearALoad = (d_FrontTELoad * i_NoofFTire + d_RearTELoad * i_NoofRTire + d_PayLoad) * _
                        d_RearALoadP / 100
            txtFrontAxleLoad.Text = FormatNumber(d_FrontALoad, 1, , , TriState.False)
            txtRearAxleLoad.Text = FormatNumber(d_RearALoad, 1, , , TriState.False)
            btnNext.Enabled = True
        Else
            txtFrontAxleLoad.Text = ""
            txtRearAxleLoad.Text = ""
            btnNext.Enabled = False
        End If
    End Sub

#End Region

#Region "LOAD CENTER"

    Private Sub txtLoadCenter_TextChanged(ByVal sender As System.Object, _
                                          ByVal e As System.EventArgs) Handles txtLoadCenter.TextChanged

        If (IsNumeric(txtLoadCenter.Text)) Then
            If CDbl(txtLoadCenter.Text) > 0 Then
                ' g is set for a positive value and cleared again above the maximum. The range
                ' checks below also set the label, the colour and the forklift payload cap.
                g = 1

                d_LoadCenter = CDbl(txtLoadCenter.Text)
                If d_LoadCenter > d_RatedLoadCenter And d_LoadCenter <= d_MaxLoadCenter Then
                    ' Between the rated and maximum load centre, the cap falls linearly from the
                    ' load at the minimum centre to the load at the maximum centre, rounded to a
                    ' whole number. Example: minimum 500, maximum 1000, loads 3000 and 2000, and
                    ' load centre 750 give 3000 - 1000 / 500 * 250 = 2500.
                    d_FliftMaxPayLoadatLC = CDbl(FormatNumber(d_FLiftLoadatMinLC - (d_FLiftLoadatMinLC - d_FLiftLoadatMaxLC) / (d_MaxLoadCenter - d_MinLoadCenter) * (d_LoadCenter - d_MinLoadCenter), 0))
                    lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(d_FliftMaxPayLoadatLC, 0) & " " & sFORCEUNIT & " at " & d_LoadCenter & " " & sLENGTHUNIT & " Load Center.)"
                    txtLoadCenter.ForeColor = Color.Black
                Else
                    ' At or below the rated centre, the cap is the full load at the minimum
                    ' centre. The label quotes the rated centre instead of the typed one.
                    If d_LoadCenter <= d_RatedLoadCenter And d_LoadCenter < d_MaxLoadCenter Then
                        d_FliftMaxPayLoadatLC = d_FLiftLoadatMinLC
                        lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(d_FliftMaxPayLoadatLC, 0) & " " & sFORCEUNIT & " at " & d_RatedLoadCenter & " " & sLENGTHUNIT & " Rated Load Center.)"
                        txtLoadCenter.ForeColor = Color.Black
                    Else
                        ' Above the maximum, the cap keeps its previous value; g is cleared and
                        ' the label and colour change.
                        If d_LoadCenter > d_MaxLoadCenter Then
                            g = 0
                            lblMaxPayLoad.Text = "(Max Load center is " & FormatNumber(d_MaxLoadCenter, 0) & " .)"
                            txtLoadCenter.ForeColor = Color.Red
                            MsgBox("Loadcenter cannot be greater than Maximum Load Center.", MsgBoxStyle.OkOnly, "Warning")
                        End If
                    End If
                End If
            Else

                txtLoadCenter.ForeColor = Color.Red
                g = 0
            End If
        Else
            ' Non-numeric text also zeroes d_LoadCenter and resets the label to the rated load. A
            ' numeric value of zero or less only turns the box red and keeps the previous
            ' d_LoadCenter.
            g = 0
            d_LoadCenter = 0
            lblMaxPayLoad.Text = "(Max Pay Load is " & FormatNumber(d_FLiftRatedLoad, 0) & " " & sFORCEUNIT & " at " & d_RatedLoadCenter & " " & sLENGTHUNIT & " Rated Load Center.)"
            txtLoadCenter.ForeColor = Color.Red
        End If

        ' The forklift payload cap follows the load centre, so the payload is checked again.
        If lbTypeVehicle.SelectedIndex = 1 Then
            txtPayLoad_TextChanged(txtPayLoad, EventArgs.Empty)
        End If

        'Tables from 33 to 53
        If (i_listProductID = 10) Then
            ' This check omits h and only disables btnNext, unlike the tire and payload
            ' handlers.
            If (a + b + c + g = 4) And d_L1 <> 0 Then
                d_FrontTELoad = CDbl(txtFrontTireELoad.Text)
                d_RearTELoad = CDbl(txtRearTireELoad.Text)
                d_PayLoad = CDbl(txtPayLoad.Text)
                d_FrontALoad = (d_FrontTELoad * i_NoofFTire * d_L1 + d_PayLoad * (d_L1 + d_LoadCenter + d_edgetoflface)) / d_L1
                d_RearALoad = d_FrontTELoad * i_NoofFTire + d_PayLoad + d_RearTELoad * i_NoofRTire - d_FrontALoad
                txtFrontAxleLoad.Text = FormatNumber(d_FrontALoad, 1, , , TriState.False)
                txtRearAxleLoad.Text = FormatNumber(d_RearALoad, 1, , , TriState.False)
            Else
                txtFrontAxleLoad.Text = ""
                txtRearAxleLoad.Text = ""
                btnNext.Enabled = False
            End If
        End If

    End Sub
#End Region

#Region "Distance for Edge to Load C"

    ''' <summary>
    ''' The edge distance has no flag; non-numeric or non-positive text becomes 0, so the payload
    ''' arm in the product-10 formula is then L1 plus the load centre only. For product 10 the front
    ''' tire handler reruns both result blocks with the new value.
    ''' </summary>
    Private Sub txtEdgeFtoLC_TextChanged(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) Handles txtEdgeFtoLC.TextChanged

        If (IsNumeric(txtEdgeFtoLC.Text)) Then
            If (CDbl(txtEdgeFtoLC.Text)) > 0 Then
                d_edgetoflface = CDbl(txtEdgeFtoLC.Text)
                txtEdgeFtoLC.ForeColor = Color.Black
            Else
                d_edgetoflface = 0
                txtEdgeFtoLC.ForeColor = Color.Red
            End If
        Else
            d_edgetoflface = 0
            txtEdgeFtoLC.ForeColor = Color.Red
        End If
        If i_listProductID = 10 Then
            txtFrontTireELoad_TextChanged(txtFrontTireELoad, EventArgs.Empty)
        End If

    End Sub
#End Region

#Region "L1 and L2"
    Private Sub txtL1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtL1.TextChanged
        If IsNumeric(txtL1.Text) Then
            ' L1, L2 and S1 have no validity flags. Non-numeric text becomes 0, and L1 = 0 blocks
            ' the product-10 axle loads.
            d_L1 = CDbl(txtL1.Text)
        Else
            d_L1 = 0
        End If
        ' As in the edge handler, the front tire handler is rerun for product 10 so the L1-based
        ' loads refresh straight away.
        If i_listProductID = 10 Then
            txtFrontTireELoad_TextChanged(txtFrontTireELoad, EventArgs.Empty)
        End If


    End Sub

    ''' <summary>
    ''' L2 and S1 are only stored; changing them recomputes no result.
    ''' </summary>
    Private Sub txtL2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtL2.TextChanged
        If IsNumeric(txtL2.Text) Then
            d_L2 = CDbl(txtL2.Text)
        Else
            d_L2 = 0
        End If

    End Sub

    Private Sub txtS1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtS1.TextChanged
        If IsNumeric(txtS1.Text) Then
            d_S1 = CDbl(txtS1.Text)
        Else
            d_S1 = 0
        End If
    End Sub


#End Region

#Region "Button 2 Click "

    'Button for opening the help table (PDF)
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' The reader check looks under HKEY_LOCAL_MACHINE\SOFTWARE for an ADOBE subkey, and then
        ' for a child named exactly "Acrobat Reader". If either lookup fails, the same warning
        ' appears.
        Dim ADOBE As Microsoft.Win32.RegistryKey
        Dim SoftwareKey As Microsoft.Win32.RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE")
        ADOBE = SoftwareKey.OpenSubKey("ADOBE")
        SoftwareKey.Close()

        If ADOBE Is Nothing Then
            MsgBox("Adobe Reader is required to view this table", MsgBoxStyle.Critical, "3D-Move Analysis Warning")
            Exit Sub
        End If
        ' The child names are copied into an array before the key is closed, so the search below
        ' needs no open registry handle.
        Dim ADOBESubKeys As String() = ADOBE.GetSubKeyNames()
        ADOBE.Close()
        ' Process.Start hands the file path to the shell, so the program registered for .pdf files
        ' opens it, which need not be the reader found in the registry.
        If Array.IndexOf(ADOBESubKeys, "Acrobat Reader") <> -1 Then
            ' The path is built from the executable folder. The
            ' PDF must sit at Resources\Pdf\1.pdf under that folder.
            System.Diagnostics.Process.Start(System.Windows.Forms.Application.StartupPath & "\Resources\Pdf" & "\1.pdf")
        Else
            MsgBox("Adobe Reader is required to view this table", MsgBoxStyle.Critical, "3D-Move Analysis Warning")
            Exit Sub
        End If

    End Sub
#End Region


End Class
