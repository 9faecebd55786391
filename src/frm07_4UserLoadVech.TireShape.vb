' Handles the tire-contact part of the user-load vehicle form. One radio button shows a group for
' choosing tire type, configuration, pressure and speed from lists. The other shows a group where
' the user enters load and pressure and picks a circle, ellipse or rectangle contact shape. For
' entered values the contact area is load divided by pressure, and each shape handler turns that
' area into its dimensions, storing them in shared fields and in text boxes at three decimals.
' Validity is tracked in the shared i_monitoru array: the pressure handler sets index 0, the shape
' and aspect-ratio handlers set index 1, and btnOK is enabled only when the three entries sum to 3
' and iANALYSIS is 0. Selecting the predefined option writes the stored pressure into its box,
' then clears and re-checks the saved shape, so the pressure and shape handlers run again and
' rebuild the dimensions from stored values.
Option Explicit On

Imports System.Data.OleDb

Partial Public Class frm07_4UserLoadVech
    Inherits System.Windows.Forms.Form

#Region " GLOBAL VARIABLES "


#End Region

    ''' <summary>
    ''' Acts only when the button becomes checked; the unchecking event does nothing here. Shows the
    ''' list-based tire group, restores the list selections from the stored index fields and, when
    ''' i_friccondition is 1, switches the friction group to braking only.
    ''' </summary>
    Private Sub rbTireData_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbTireData.CheckedChanged
        ' The friction type and magnitude are captured on entry and written back at the end.
        ' Clearing the uniform-load friction check boxes below raises their CheckedChanged events
        ' when their state changes, and the write-back leaves i_fricutype and d_fricur as they
        ' were on entry.
        Dim iTempTireFriccondition As Integer = i_fricutype
        Dim dTempTireFricu As Double = d_fricur

        If rbTireData.Checked Then
            gbDatabaseTire.Visible = True
            gbDatabaseTire.Enabled = True
            gbPreDefinedTire.Enabled = False
            gbPreDefinedTire.Visible = False
            'populate the form with the units selected in Tire data form
            lbTireType.SelectedIndex = i_tireindextomonitor
            ' A stored index of -1 leaves that list with no selection.
            lbTireConfig.SelectedIndex = i_deviceindextomonitor
            lbTirePressure.SelectedIndex = i_pressureindextomonitor
            lbSpeed.SelectedIndex = i_speedindextomonitor

            'make sure that the friction condition and magnitude are set
            If i_friccondition = 1 Then
                gbFricDLoad.Enabled = True
                chbRollFricDLoad.Enabled = False
                chbRollFricDLoadD.Enabled = False
                chbRollFricDLoadV.Enabled = False

                chbRollFricDLoad.Checked = False
                chbRollFricDLoadD.Checked = False
                chbRollFricDLoadV.Checked = False

                chbBrakeFricDLoad.Checked = True
                chbBrakeFricDLoad.Enabled = True
                ' Shows the stored braking friction value to three decimals, e.g. 0.7 becomes
                ' 0.700.
                txtBrakeFricDLoadV.Text = FormatNumber(d_fricdb, 3)
                txtBrakeFricDLoadV.Enabled = True

                ' On this path OK depends only on a speed being selected, not on the i_monitoru
                ' flags used by the entered-load path.
                If lbSpeed.SelectedIndex <> -1 Then
                    btnOK.Enabled = True
                Else
                    btnOK.Enabled = False
                End If

            End If
            ' Both groups are placed at the same point because only one is shown at a time.
            gbDatabaseTire.Location = New Point(8, 178)

            ' 1 marks list-based tire data; the predefined handler sets 0.
            i_tiredataunitype = 1 'tire data selected

            'disable the rolling and sliding friction load
            chbBrackFriULoad.Enabled = False
            chbBrackFriULoad.Checked = False
            chbRollFriULoad.Enabled = False
            chbRollFriULoad.Checked = False
            i_fricutype = iTempTireFriccondition
            d_fricur = dTempTireFricu
        End If
    End Sub
    ''' <summary>
    ''' Switches to the entered-load path. It shows the shape group, reloads the stored pressure and
    ''' shape, clears all list selections and sets the friction check boxes from i_friccondition and
    ''' i_fricutype. Like the handler above, it does nothing when the button is being unchecked.
    ''' </summary>
    Private Sub rbPreDefinedTire_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbPreDefinedTire.CheckedChanged
        Dim dTempTireFricU As Double
        Dim iTempTireFriccond As Double
        Dim dTempTireLd As Double

        If rbPreDefinedTire.Checked Then
            'store the previous values
            iTempTireFriccond = i_fricutype
            dTempTireFricU = d_fricur
            dTempTireLd = dTempTireFricU + 1
            'disable other form assets
            gbDatabaseTire.Visible = False
            gbDatabaseTire.Enabled = False
            gbPreDefinedTire.Enabled = True
            gbPreDefinedTire.Visible = True
            gbPreDefinedTire.Location = New Point(8, 178)

            ' All three shapes are cleared first because setting Checked to True on a radio button
            ' that is already checked raises no event. After the clear, re-checking the saved
            ' shape reruns its handler.
            rbCircle.Checked = False
            rbEllipse.Checked = False
            rbRectangle.Checked = False

            ' A stored pressure of 0 is shown as an empty box rather than 0. When the text
            ' changes, the pressure handler runs and sets i_monitoru(0) from it, before any shape
            ' handler reads the pressure box.
            If d_tirepressure <> 0 Then
                txtTirePressure.Text = d_tirepressure
            Else
                txtTirePressure.Text = ""
            End If
            ' Values 0, 1 and 2 select circle, ellipse and rectangle, matching what each shape
            ' handler stores. Any other value leaves all three unchecked.
            If i_seluserpreloadgeo = 0 Then
                rbCircle.Checked = True
            ElseIf i_seluserpreloadgeo = 1 Then
                rbEllipse.Checked = True
            ElseIf i_seluserpreloadgeo = 2 Then
                rbRectangle.Checked = True
                ' The rectangle handler has already run on the old box text. Writing the saved
                ' ratio here runs the aspect-ratio handler, which recomputes the sides.
                txtRectAspRatio.Text = d_rectasp
            End If
            ' Clearing every list keeps the list-based choices from carrying over into this path.
            lbTireType.SelectedIndex = -1
            lbTirePressure.SelectedIndex = -1
            lbTireConfig.SelectedIndex = -1
            lbSpeed.SelectedIndex = -1
            i_tiredataunitype = 0

            chbRollFricDLoadD.Checked = False
            chbRollFricDLoadV.Checked = False
            chbRollFricDLoad.Checked = False

            chbBrakeFricDLoad.Checked = False

            'start at rsm fric condition
            gbFriction.Enabled = True
            ' With i_friccondition 0, braking friction is turned off and the rolling box is
            ' enabled. The rolling box ends checked only when i_fricutype is 2; for type 0 it is
            ' left enabled but unchecked.
            If i_friccondition = 0 Then
                chbBrackFriULoad.Enabled = False
                chbBrackFriULoad.Checked = False
                txtBrakeFriULoad.Enabled = False
                txtBrakeFriULoad.Text = ""
                If i_fricutype = 0 Then
                    chbRollFriULoad.Enabled = True
                    chbRollFriULoad.Checked = True

                    chbRollFriULoad.Checked = False

                ElseIf i_fricutype = 2 Then

                    chbRollFriULoad.Enabled = True
                    chbRollFriULoad.Checked = True
                End If
            ElseIf i_friccondition = 1 Then
                ' With i_friccondition 1 only braking friction is allowed, so rolling is disabled
                ' and cleared.
                chbBrackFriULoad.Enabled = True
                chbBrackFriULoad.Checked = True
                chbRollFriULoad.Enabled = False
                chbRollFriULoad.Checked = False
            End If

            ' Like the shape handlers, this check also requires iANALYSIS to be 0.
            If i_monitoru(0) + i_monitoru(1) + i_monitoru(2) = 3 And iANALYSIS = 0 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If

        End If
    End Sub
    ''' <summary>
    ''' Shows the circle picture, equation and radius field, and hides the ellipse and rectangle
    ''' fields. The radius follows from area = load / pressure = pi r squared, so r = sqrt(load /
    ''' (pi x pressure)). For example, load 1000 and pressure 100 give area 10 and r = 1.784.
    ''' </summary>
    Private Sub rbCircle_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCircle.CheckedChanged
        If rbCircle.Checked = True Then
            pbGeometry.Size = New System.Drawing.Size(127, 127)
            ' The previous bitmap is disposed before being replaced so its memory and file handle
            ' are released; each shape handler does this.
            If pbGeometry.Image IsNot Nothing Then pbGeometry.Image.Dispose()
            pbGeometry.Image = New Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "circle.jpg")
            pbGeometry.Location = New Point(114, 13)
            pbCircleEqn.Visible = True
            lblCircleCalR.Visible = True
            txtCircleCalR.Visible = True
            lblCircleCalRU.Visible = True
            lblCircleCalRU.Text = sLENGTHUNIT

            pbEllipseEqn.Visible = False
            lblEllipseCalL.Visible = False
            lblEllipseCalLU.Visible = False
            txtEllipseCalL.Visible = False
            txtRectAspRatio.Visible = False
            lblRectAspRatio.Visible = False
            gbRectCalValueab.Visible = False

            txtRectCala.Visible = False
            lblRectCala.Visible = False
            lblRectCalaUnits.Visible = False
            txtRectCalb.Visible = False
            lblRectCalb.Visible = False
            lblRectCalbUnits.Visible = False

            s_seluserpreloadgeo = rbCircle.Text

            ' The text boxes only decide whether to calculate. The values used are the stored
            ' d_tireload and d_tirepressure, which the pressure handler updates.
            If IsNumeric(txtTireLoad1.Text) And IsNumeric(txtTirePressure.Text) Then
                If CDbl(txtTireLoad1.Text) > 0 And CDbl(txtTirePressure.Text) > 0 Then
                    d_cirr = Math.Sqrt(d_tireload / (Math.PI * d_tirepressure))
                    txtCircleCalR.Text = FormatNumber(d_cirr, 3)
                End If
            End If
            ' Circle needs no extra input, so the shape flag is set whether or not a radius could
            ' be computed.
            i_monitoru(1) = 1
            ' Overwrites the caption stored above with a fixed name. i_seluserpreloadgeo 0 is what
            ' the predefined handler uses to re-check this shape.
            s_seluserpreloadgeo = "Circle"
            i_seluserpreloadgeo = 0

            ' OK needs the pressure flag (index 0), the shape flag (index 1) and index 2 to sum to
            ' 3, and iANALYSIS to equal 0. This file sets only indices 0 and 1.
            If i_monitoru(0) + i_monitoru(1) + i_monitoru(2) = 3 And iANALYSIS = 0 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same layout switch as the circle handler, for the ellipse. The length is sqrt(load / (0.5227
    ''' x pressure)); for example, load 1000 and pressure 100 give 10 / 0.5227 = 19.131 and a length
    ''' of 4.374.
    ''' </summary>
    Private Sub rbELLIPSE_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbEllipse.CheckedChanged
        If rbEllipse.Checked = True Then
            'Equations and picture are resized and placed using the option<1>
            pbGeometry.Size = New System.Drawing.Size(200, 120)
            If pbGeometry.Image IsNot Nothing Then pbGeometry.Image.Dispose()
            pbGeometry.Image = New Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "ellipse.jpg")
            pbGeometry.Location = New Point(114, 13)
            pbCircleEqn.Visible = False
            lblCircleCalR.Visible = False
            lblCircleCalRU.Visible = False
            txtCircleCalR.Visible = False
            lblCircleCalRU.Text = sLENGTHUNIT

            pbEllipseEqn.Visible = True
            lblEllipseCalL.Visible = True
            txtEllipseCalL.Visible = True
            lblEllipseCalLU.Visible = True
            lblEllipseCalLU.Text = sLENGTHUNIT

            txtRectAspRatio.Visible = False
            lblRectAspRatio.Visible = False
            gbRectCalValueab.Visible = False

            txtRectCala.Visible = False
            lblRectCala.Visible = False
            lblRectCalaUnits.Visible = False
            txtRectCalb.Visible = False
            lblRectCalb.Visible = False
            lblRectCalbUnits.Visible = False

            ' As with the circle, the shape flag is set before any length is computed.
            i_monitoru(1) = 1

            If IsNumeric(txtTireLoad1.Text) And IsNumeric(txtTirePressure.Text) Then
                If CDbl(txtTireLoad1.Text) > 0 And CDbl(txtTirePressure.Text) > 0 Then
                    d_elll = Math.Sqrt(d_tireload / (0.5227 * d_tirepressure))
                    txtEllipseCalL.Text = FormatNumber(d_elll, 3)
                End If
            End If

            s_seluserpreloadgeo = "Ellipse"
            i_seluserpreloadgeo = 1
            If i_monitoru(0) + i_monitoru(1) + i_monitoru(2) = 3 And iANALYSIS = 0 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the rectangle fields, whose sides come from area = load / pressure = a x b with b =
    ''' aspect x a. The shape flag is set only when the aspect-ratio box holds a positive number.
    ''' </summary>
    Private Sub rbRECTANGLE_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbRectangle.CheckedChanged
        If rbRectangle.Checked = True Then
            'Equations and picture are resized and placed using the option<1>

            pbGeometry.Size = New System.Drawing.Size(200, 127)
            If pbGeometry.Image IsNot Nothing Then pbGeometry.Image.Dispose()
            pbGeometry.Image = New Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "rectangle.jpg")

            pbGeometry.Location = New Point(114, 13)
            pbCircleEqn.Visible = False
            lblCircleCalR.Visible = False
            lblCircleCalRU.Visible = False
            txtCircleCalR.Visible = False
            lblCircleCalRU.Text = sLENGTHUNIT

            pbEllipseEqn.Visible = False
            lblEllipseCalL.Visible = False
            lblEllipseCalLU.Visible = False
            txtEllipseCalL.Visible = False

            txtRectAspRatio.Visible = True
            lblRectAspRatio.Visible = True
            gbRectCalValueab.Visible = True

            txtRectCala.Visible = True
            lblRectCala.Visible = True
            lblRectCalaUnits.Visible = True
            txtRectCalb.Visible = True
            lblRectCalb.Visible = True
            lblRectCalbUnits.Visible = True

            lblRectCalaUnits.Text = sLENGTHUNIT
            lblRectCalbUnits.Text = sLENGTHUNIT
            'to display with the previous ratio
            If iFRM07_4NOOFLOAD > 0 Then
                ' When loads already exist, d_rectasp is taken from dRECTASPRATIO; the box text
                ' itself is not changed here.
                d_rectasp = dRECTASPRATIO
            End If

            ' Same validation as the aspect-ratio TextChanged handler. It is repeated here because
            ' checking the shape does not change the box text and so does not raise that handler.
            i_monitoru(1) = 0
            ' A non-numeric or non-positive ratio turns the fields red and zeroes both sides, but
            ' the side boxes keep their old text.
            If Not IsNumeric(txtRectAspRatio.Text) Then
                txtRectAspRatio.ForeColor = Color.Red
                d_recta = 0
                d_rectb = 0
                txtRectCala.ForeColor = Color.Red
                txtRectCalb.ForeColor = Color.Red
            ElseIf IsNumeric(txtRectAspRatio.Text) Then
                If CDbl(txtRectAspRatio.Text) <= 0 Then
                    txtRectAspRatio.ForeColor = Color.Red
                    d_recta = 0
                    d_rectb = 0
                    txtRectCala.ForeColor = Color.Red
                    txtRectCalb.ForeColor = Color.Red
                ElseIf CDbl(txtRectAspRatio.Text) > 0 Then
                    txtRectAspRatio.ForeColor = Color.Black
                    ' Assigning the text to a Double field converts it implicitly; the numeric
                    ' check above lets that conversion succeed.
                    d_rectasp = txtRectAspRatio.Text
                    i_monitoru(1) = 1
                    If IsNumeric(txtTirePressure.Text) And IsNumeric(txtTireLoad1.Text) Then
                        If CDbl(txtTirePressure.Text) > 0 And CDbl(txtTireLoad1.Text) > 0 Then
                            ' Unlike the circle and ellipse handlers, this path reads load and
                            ' pressure from the boxes and stores them before computing.
                            d_tireload = txtTireLoad1.Text
                            d_tirepressure = txtTirePressure.Text
                            ' a = sqrt(load / pressure / aspect) and b = aspect x a, so a x b
                            ' equals the area. For example, load 1000, pressure 100 and aspect 2.5
                            ' give 10 / 2.5 = 4, a = 2.000 and b = 5.000.
                            d_recta = (d_tireload / d_tirepressure / d_rectasp) ^ 0.5
                            d_rectb = d_rectasp * d_recta

                            txtRectCala.Text = FormatNumber(d_recta, 3)
                            txtRectCalb.Text = FormatNumber(d_rectb, 3)
                            txtRectCala.ForeColor = Color.Black
                            txtRectCalb.ForeColor = Color.Black
                        Else
                            ' With a valid ratio but missing or non-positive load or pressure, the
                            ' sides are blanked and zeroed, yet the shape flag stays 1.
                            d_recta = 0
                            d_rectb = 0
                            txtRectCala.Text = "" 'prevented code
                            txtRectCalb.Text = "" 'prevented code
                        End If
                    Else
                        d_recta = 0
                        d_rectb = 0
                        txtRectCala.Text = "" 'prevented code
                        txtRectCalb.Text = "" 'prevented code
                    End If
                End If
            End If
            s_seluserpreloadgeo = "Rectangle"
            i_seluserpreloadgeo = 2
            ' Focus moves to the aspect-ratio box because it is the one extra input this shape
            ' needs.
            txtRectAspRatio.Focus()
            If i_monitoru(0) + i_monitoru(1) + i_monitoru(2) = 3 And iANALYSIS = 0 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs on every edit of the ratio, whichever shape is selected, so an invalid ratio also
    ''' clears the shape flag while circle or ellipse is checked. Valid positive text recomputes
    ''' both sides from the boxes, the same way the rectangle handler does.
    ''' </summary>
    Private Sub txtRectAspRatio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRectAspRatio.TextChanged
        ' The flag starts cleared and is set again only on the positive-ratio branch.
        i_monitoru(1) = 0
        If Not IsNumeric(txtRectAspRatio.Text) Then
            txtRectAspRatio.ForeColor = Color.Red
            d_recta = 0
            d_rectb = 0
            txtRectCala.ForeColor = Color.Red
            txtRectCalb.ForeColor = Color.Red
        ElseIf IsNumeric(txtRectAspRatio.Text) Then
            If CDbl(txtRectAspRatio.Text) <= 0 Then
                txtRectAspRatio.ForeColor = Color.Red
                d_recta = 0
                d_rectb = 0
                txtRectCala.ForeColor = Color.Red
                txtRectCalb.ForeColor = Color.Red
            ElseIf CDbl(txtRectAspRatio.Text) > 0 Then
                txtRectAspRatio.ForeColor = Color.Black
                d_rectasp = txtRectAspRatio.Text
                i_monitoru(1) = 1
                ' A valid ratio sets the shape flag even when load or pressure is not yet usable;
                ' in that case the side boxes are blanked and both sides zeroed.
                If IsNumeric(txtTirePressure.Text) And IsNumeric(txtTireLoad1.Text) Then
                    If CDbl(txtTirePressure.Text) > 0 And CDbl(txtTireLoad1.Text) > 0 Then
                        d_tireload = txtTireLoad1.Text
                        d_tirepressure = txtTirePressure.Text
                        d_recta = (d_tireload / d_tirepressure / d_rectasp) ^ 0.5
                        d_rectb = d_rectasp * d_recta

                        txtRectCala.Text = FormatNumber(d_recta, 3)
                        txtRectCalb.Text = FormatNumber(d_rectb, 3)
                        txtRectCala.ForeColor = Color.Black
                        txtRectCalb.ForeColor = Color.Black
                    Else
                        txtRectCala.Text = "" 'prevented code
                        txtRectCalb.Text = "" 'prevented code
                        d_recta = 0
                        d_rectb = 0
                    End If
                Else
                    txtRectCala.Text = "" 'prevented code
                    txtRectCalb.Text = "" 'prevented code
                    d_recta = 0
                    d_rectb = 0
                End If
            End If
        End If
        If i_monitoru(0) + i_monitoru(1) + i_monitoru(2) = 3 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Validates the pressure, sets i_monitoru(0) only for a positive number, and recomputes the
    ''' dimension of whichever shape is checked. Invalid or non-positive pressure shows 0.000 in red
    ''' for that shape, so no formula in this handler divides by a zero pressure.
    ''' </summary>
    Private Sub txtTirePressure_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTirePressure.TextChanged
        i_monitoru(0) = 0

        ' Runs before the pressure checks; load text that is not numeric leaves the stored load
        ' as it was.
        If IsNumeric(txtTireLoad1.Text) Then
            d_tireload = txtTireLoad1.Text
        End If
        If Not IsNumeric(txtTirePressure.Text) Then
            txtTirePressure.ForeColor = Color.Red

            If rbCircle.Checked Then
                d_cirr = 0
                txtCircleCalR.ForeColor = Color.Red
                txtCircleCalR.Text = FormatNumber(d_cirr, 3)
            ElseIf rbEllipse.Checked Then
                d_elll = 0
                txtEllipseCalL.Text = FormatNumber(d_elll, 3)
                txtEllipseCalL.ForeColor = Color.Red
            ElseIf rbRectangle.Checked Then
                d_recta = 0
                d_rectb = 0
                txtRectCala.Text = FormatNumber(d_recta, 3)
                txtRectCalb.Text = FormatNumber(d_rectb, 3)
                txtRectCala.ForeColor = Color.Red
                txtRectCalb.ForeColor = Color.Red
            End If
        ElseIf IsNumeric(txtTirePressure.Text) Then
            If CDbl(txtTirePressure.Text) > 0 Then
                txtTirePressure.ForeColor = Color.Black
                ' The stored pressure is updated only when positive, so the last good value stays
                ' in d_tirepressure while the box is red.
                d_tirepressure = txtTirePressure.Text
                i_monitoru(0) = 1
                If rbCircle.Checked Then
                    d_cirr = Math.Sqrt(d_tireload / (Math.PI * d_tirepressure))
                    txtCircleCalR.Text = FormatNumber(d_cirr, 3)
                    txtCircleCalR.ForeColor = Color.Black
                ElseIf rbEllipse.Checked Then
                    d_elll = Math.Sqrt(d_tireload / (0.5227 * d_tirepressure))
                    txtEllipseCalL.Text = FormatNumber(d_elll, 3)
                    txtEllipseCalL.ForeColor = Color.Black
                ElseIf rbRectangle.Checked Then
                    ' OrElse stops before CDbl when the text is not numeric. The And on the right
                    ' evaluates both sides, but it is reached only for numeric text, so CDbl
                    ' cannot fail there.
                    If (Not (IsNumeric(txtRectAspRatio.Text))) OrElse (IsNumeric(txtRectAspRatio.Text) And CDbl(txtRectAspRatio.Text) <= 0) Then
                        d_recta = 0
                        d_rectb = 0
                        txtRectCala.Text = FormatNumber(d_recta, 3)
                        txtRectCalb.Text = FormatNumber(d_rectb, 3)
                        txtRectCala.ForeColor = Color.Red
                        txtRectCalb.ForeColor = Color.Red
                    Else
                        d_rectasp = txtRectAspRatio.Text
                        ' Same sides as the rectangle handler, but the load comes from d_tireload,
                        ' which is refreshed at the top only when the load box is numeric.
                        d_recta = Math.Sqrt(d_tireload / d_tirepressure / d_rectasp)
                        d_rectb = d_rectasp * d_recta
                        txtRectCala.Text = FormatNumber(d_recta, 3)
                        txtRectCalb.Text = FormatNumber(d_rectb, 3)
                        txtRectCala.ForeColor = Color.Black
                        txtRectCalb.ForeColor = Color.Black
                    End If
                End If
            Else
                ' Zero or negative pressure is treated like non-numeric text: the box turns red,
                ' the flag stays 0 and the shape dimension is zeroed.
                txtTirePressure.ForeColor = Color.Red
                If rbCircle.Checked Then
                    d_cirr = 0
                    txtCircleCalR.ForeColor = Color.Red
                    txtCircleCalR.Text = FormatNumber(d_cirr, 3)
                ElseIf rbEllipse.Checked Then
                    d_elll = 0
                    txtEllipseCalL.Text = FormatNumber(d_elll, 3)
                    txtEllipseCalL.ForeColor = Color.Red
                ElseIf rbRectangle.Checked Then
                    d_recta = 0
                    d_rectb = 0
                    txtRectCala.Text = FormatNumber(d_recta, 3)
                    txtRectCalb.Text = FormatNumber(d_rectb, 3)
                    txtRectCala.ForeColor = Color.Red
                    txtRectCalb.ForeColor = Color.Red
                End If
            End If
        End If
        ' Same OK rule as the shape handlers, checked again after the pressure flag changes.
        If i_monitoru(0) + i_monitoru(1) + i_monitoru(2) = 3 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

End Class
