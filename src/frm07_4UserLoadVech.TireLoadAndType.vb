' Holds two handlers of the vehicle-load form, both working through form-level fields. The first
' turns the tire load and tire pressure into the size of the tire's contact patch for the circle,
' ellipse or rectangle shape chosen by radio button, and shows the result to three decimals. The
' second maps the chosen tire to an index and type number and sets a rolling radius. It then
' rebuilds the measurement-configuration list from the load held in d_tireload and clears every
' later choice so it has to be made again.
Partial Public Class frm07_4UserLoadVech
    Inherits System.Windows.Forms.Form

    Private Sub txtTireLoad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        d_tireload = txtTireLoad1.Text
        ' A pressure that is not numeric or is zero or below would make the divisions below fail
        ' or give nonsense, so the shape's size fields are zeroed and painted red instead.
        If (Not IsNumeric(txtTirePressure.Text)) OrElse (IsNumeric(txtTirePressure.Text) And txtTirePressure.Text <= 0) Then
            txtTirePressure.ForeColor = Color.Red
            If rbCircle.Checked = True Then
                d_cirr = 0
                txtCircleCalR.ForeColor = Color.Red
                txtCircleCalR.Text = FormatNumber(d_cirr, 3)
            ElseIf rbEllipse.Checked = True Then
                d_elll = 0
                txtEllipseCalL.Text = FormatNumber(d_elll, 3)
                txtEllipseCalL.ForeColor = Color.Red
            ElseIf rbRectangle.Checked = True Then
                d_recta = 0
                d_rectb = 0
                txtRectCala.Text = FormatNumber(d_recta, 3)
                txtRectCalb.Text = FormatNumber(d_rectb, 3)
                txtRectCala.ForeColor = Color.Red
                txtRectCalb.ForeColor = Color.Red
            End If
        ElseIf IsNumeric(txtTirePressure.Text) Then
            txtTirePressure.ForeColor = Color.Black
            d_tirepressure = txtTirePressure.Text
            If rbCircle.Checked = True Then
                ' Contact area is load over pressure, and the radius comes from pi r squared; for
                ' example load 100 and pressure 4 give area 25, so r = sqrt(25/pi), about 2.821.
                d_cirr = Math.Sqrt(d_tireload / (Math.PI * d_tirepressure))
                txtCircleCalR.Text = FormatNumber(d_cirr, 3)
                txtCircleCalR.ForeColor = Color.Black
            ElseIf rbEllipse.Checked = True Then
                ' The ellipse length uses 0.5227 in place of pi in the same area relation.
                d_elll = Math.Sqrt(d_tireload / (0.5227 * d_tirepressure)) 'ellipse major radius length 
                txtEllipseCalL.Text = FormatNumber(d_elll, 3)
                txtEllipseCalL.ForeColor = Color.Black
            ElseIf rbRectangle.Checked = True Then
                ' The aspect ratio is a divisor below, so a non-numeric or non-positive value
                ' zeroes both sides and shows them in red.
                If (Not IsNumeric(txtRectAspRatio.Text)) OrElse (IsNumeric(txtRectAspRatio.Text) And txtRectAspRatio.Text <= 0) Then
                    d_recta = 0
                    d_rectb = 0
                    txtRectCala.Text = FormatNumber(d_recta, 3)
                    txtRectCalb.Text = FormatNumber(d_rectb, 3)
                    txtRectCala.ForeColor = Color.Red
                    txtRectCalb.ForeColor = Color.Red
                Else
                    d_rectasp = txtRectAspRatio.Text
                    ' Side a is sqrt(area / ratio) and b = ratio times a, so a times b gives back
                    ' the area; load 100, pressure 4 and ratio 4 give a = 2.5 and b = 10.
                    d_recta = Math.Sqrt(d_tireload / d_tirepressure / d_rectasp)
                    d_rectb = d_rectasp * d_recta
                    txtRectCala.Text = FormatNumber(d_recta, 3)
                    txtRectCalb.Text = FormatNumber(d_rectb, 3)
                    txtRectCala.ForeColor = Color.Black
                    txtRectCalb.ForeColor = Color.Black
                End If
            End If
        End If
    End Sub

    Private Sub lbTireType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbTireType.SelectedIndexChanged
        If lbTireType.Items.Count > 0 Then
            ' Acts only on a real selection that differs from the one last handled, so picking the
            ' same tire again keeps the later choices.
            If lbTireType.SelectedIndex <> -1 And lbTireType.SelectedIndex <> i_tireindextomonitor Then
                ' Text that matches none of these entries leaves tireindex and selectedmeasdevice
                ' at their previous values, and the Select below then rebuilds that earlier list.
                If lbTireType.SelectedItem.ToString = "GoodYear G159 A,11R22.5 Tire" Then
                    tireindex = 1
                    s_tiretypeno = "2"
                    selectedmeasdevice = tireindex
                ElseIf lbTireType.SelectedItem.ToString = "GoodYear 385/65R22.5 G178 Tire" Then
                    tireindex = 3
                    s_tiretypeno = "6"
                    selectedmeasdevice = tireindex
                ElseIf lbTireType.SelectedItem.ToString = "GoodYear 295/75R22.5 Tire" Then
                    tireindex = 4
                    s_tiretypeno = "5"
                    selectedmeasdevice = tireindex
                ElseIf lbTireType.SelectedItem.ToString = "GoodYear 425/65R22.5 Wide Base Tire" Then
                    tireindex = 5
                    s_tiretypeno = "4"
                    selectedmeasdevice = tireindex
                End If

                ' Remembers this tire and sets the config, pressure and speed indices to -1, then
                ' locks those lists and OK until choices are made again.
                i_tireindextomonitor = lbTireType.SelectedIndex
                i_deviceindextomonitor = -1
                i_pressureindextomonitor = -1
                i_speedindextomonitor = -1
                lbTireConfig.Enabled = False
                lbTirePressure.Enabled = False
                lbSpeed.Enabled = False
                btnOK.Enabled = False

                Select Case selectedmeasdevice
                    Case 1
                        lbTireConfig.Items.Clear()
                        lbTireConfig.Items.Add("VRSPTA")
                        d_rollingradius = 21
                    Case 3
                        lbTireConfig.Items.Clear()
                        lbTireConfig.Items.Add("VRSPTA")
                        d_rollingradius = 23
                    Case 4
                        lbTireConfig.Items.Clear()
                        ' Each configuration is offered only when the load lies in its range,
                        ' scaled by d_loadfactor and rounded to a whole number; with factor 1 a
                        ' load of 30 gets all three entries, while 40 gets only the first.
                        If (d_tireload >= FormatNumber(26 * d_loadfactor, 0)) And (d_tireload <= FormatNumber(41 * d_loadfactor, 0)) Then lbTireConfig.Items.Add("VRSPTA")
                        If (d_tireload >= FormatNumber(4.45 * d_loadfactor, 0)) And (d_tireload <= FormatNumber(36 * d_loadfactor, 0)) Then lbTireConfig.Items.Add("Kistler (Dual Tire Mode)")
                        If (d_tireload >= FormatNumber(26 * d_loadfactor, 0)) And (d_tireload <= FormatNumber(36 * d_loadfactor, 0)) Then lbTireConfig.Items.Add("Kistler (Singled out Dual Tire Mode)")
                        d_rollingradius = 24
                    Case 5
                        lbTireConfig.Items.Clear()
                        If (d_tireload >= FormatNumber(8.6 * d_loadfactor, 0)) And (d_tireload <= FormatNumber(62 * d_loadfactor, 0)) Then lbTireConfig.Items.Add("VRSPTA(Single)")
                        If (d_tireload >= FormatNumber(26 * d_loadfactor, 0)) And (d_tireload <= FormatNumber(106 * d_loadfactor, 0)) Then lbTireConfig.Items.Add("Kistler(Single)")
                        d_rollingradius = 25
                End Select
                ' Clearing the selections and emptying the pressure and speed lists keeps choices
                ' made for the old tire from carrying over.
                lbTireConfig.Enabled = True
                lbTireConfig.SelectedIndex = -1
                lbTirePressure.SelectedIndex = -1
                lbSpeed.SelectedIndex = -1
                lbTirePressure.Items.Clear()
                lbSpeed.Items.Clear()

                'rolling friction setup
                If i_friccondition = 0 Then 'reset rolling resistance data
                    gbFricDLoad.Enabled = False
                    chbRollFricDLoad.Checked = False
                    txtRollFricDLoadV.Text = ""
                    txtRollFricDLoadV.Enabled = False
                    txtBrakeFricDLoadV.Text = ""
                    txtBrakeFricDLoadV.Enabled = False
                    If (i_tiredataunitype = 0) And (rbPreDefinedTire.Checked = True) Then i_fricdtype = 0
                    If (i_tiredataunitype = 1) And (rbTireData.Checked = True) Then i_fricdtype = 0

                End If

            End If
        End If
    End Sub

End Class
