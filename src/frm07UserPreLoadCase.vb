''' <summary>
''' A Windows Forms dialog that collects one axle's uniform-pressure tire load case. The user enters
''' tire load, tire pressure, the spacings L1, L2 and S1, a contact shape, and an optional friction
''' coefficient. Each change handler validates its own box, recomputes the contact dimension for the
''' checked shape, and updates one slot of i_monitor. btnOK is enabled only when all nine slots read
''' 1 and iANALYSIS is 0. On OK the values are copied into shared globals and GlobVar_frm07, and the
''' loading-area size and grid count are derived from them. On a later visit the Load handler
''' refills the controls from those globals.
''' </summary>
Public Class frm07UserPreLoadCase
    ''' <summary>
    ''' Mirrors txtAXLENAME. It is only overwritten when the box holds non-empty text, and OK
    ''' reloads it from the box before committing.
    ''' </summary>
    Dim s_axlename As String
    Dim d_tirepressure As Double
    Dim d_tireload As Double
    Dim d_l1 As Double
    Dim d_l2 As Double
    Dim d_s1 As Double

    ''' <summary>
    ''' Circle contact radius, sqrt(load / (PI * pressure)), so that PI * r^2 * pressure equals the
    ''' tire load. It is kept as the last computed value and read by btnOK on commit.
    ''' </summary>
    Dim d_cirr As Double
    ''' <summary>
    ''' Ellipse contact dimension, sqrt(load / (0.5227 * pressure)), so that 0.5227 * L^2 * pressure
    ''' equals the tire load.
    ''' </summary>
    Dim d_elll As Double

    ''' <summary>
    ''' Rectangle side a, sqrt(load * ratio / pressure). Side b below is a / ratio, so a * b *
    ''' pressure equals the tire load.
    ''' </summary>
    Dim d_recta As Double
    Dim d_rectb As Double
    ''' <summary>
    ''' Last accepted positive value from txtRectAspRatio. Side b is computed as d_recta divided by
    ''' this value.
    ''' </summary>
    Dim d_rectasp As Double

    ''' <summary>
    ''' Set to "Circle", "Ellipse" or "Rectangle" by the shape handlers. On OK it is copied to
    ''' sSELUSERPRELOADGEO, which the Load handler reads to choose which shape to restore.
    ''' </summary>
    Dim s_seluserpreloadgeo As String

    Dim d_LoadAreaLength As Double

    ''' <summary>
    ''' Friction coefficient from whichever friction box last held a valid value in 0..1. OK copies
    ''' it to dFRICTION.
    ''' </summary>
    Dim d_friccoeff As Double = 0
    ''' <summary>
    ''' Friction mode copied to iFRICTION on OK. It is 1 after chbRollFri is checked, 2 after
    ''' chbBrackFri is checked, -1 after either is unchecked, and 0 if neither checkbox was touched.
    ''' </summary>
    Dim i_fric As Integer = 0
    ''' <summary>
    ''' Readiness flags, one per input group, where 1 means acceptable. Slot 0 is pressure, 1 is
    ''' load, 2 is L1, 3 is L2, 4 is S1, 5 is the shape (the aspect ratio for the rectangle), 6 is
    ''' txtRollFri and 7 is txtBrackFri. Slot 8 is only ever set, to 1, in the Load handler. Most
    ''' handlers enable btnOK only when the nine slots sum to 9.
    ''' </summary>
    Dim i_monitor(8) As Integer

    ''' <summary>
    ''' Switches the layout to the circle shape: it shows the radius equation and result box, hides
    ''' the ellipse and rectangle controls, and recomputes the radius from the current text. The
    ''' handler also runs when rbCircle becomes unchecked, so the same work repeats as another shape
    ''' is selected.
    ''' </summary>
    Private Sub rbCircle_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCircle.CheckedChanged
        '                 $$IDSTARTCaseP4


        pbGeometry.Size = New System.Drawing.Size(127, 127)
        ' SetPictureImage is given a file name and the picture box to fill. The axle picture
        ' changes with the shape along with the geometry picture.
        SetPictureImage(pbGeometry, "circle.jpg")
        SetPictureImage(pbAxleConfig, "LOAD AXLECIR.jpg")
        pbGeometry.Location = New System.Drawing.Point(114, 13)

        pbCircleEqn.Visible = True
        pbCircleEqn.Location = New System.Drawing.Point(320, 44)
        lblCircleCalR.Visible = True
        lblCircleCalR.Location = New System.Drawing.Point(313, 117)
        txtCircleCalR.Visible = True
        txtCircleCalR.Location = New System.Drawing.Point(392, 114)
        lblCircleCalRU.Visible = True
        lblCircleCalRU.Location = New System.Drawing.Point(446, 117)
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

        ' Overwritten with the literal "Circle" at the end of the handler. The committed value
        ' therefore does not depend on the radio button's caption.
        s_seluserpreloadgeo = rbCircle.Text
        ' A circle needs no extra input, so the shape slot counts as ready as soon as this shape
        ' is chosen.
        i_monitor(5) = 1

        ' A friction checkbox that is not checked needs no coefficient, so its slot is marked
        ' ready. A checked box keeps whatever its text handler last set.
        If chbBrackFri.Checked = False Then
            i_monitor(7) = 1
        End If
        If chbRollFri.Checked = False Then
            i_monitor(6) = 1
        End If

        ' The = binds tighter than And, so this reads IsNumeric(load) And (IsNumeric(pressure) =
        ' True), which means both must be numeric. And does not short-circuit, but the inner
        ' comparisons only run after both texts are known to be numeric.
        If IsNumeric(txtTireLoad.Text) And IsNumeric(txtTirePressure.Text) = True Then
            If txtTireLoad.Text > 0 And txtTirePressure.Text > 0 Then
                s_axlename = txtAXLENAME.Text
                d_tirepressure = txtTirePressure.Text
                d_tireload = txtTireLoad.Text

                ' Example: a load of 40 and a pressure of 700 give sqrt(40 / (PI * 700)) =
                ' sqrt(0.018189) = 0.13487, which FormatNumber shows as 0.135. Only the text is
                ' rounded; d_cirr keeps full precision for OK.
                d_cirr = Math.Sqrt(d_tireload / (Math.PI * d_tirepressure))  'second
                txtCircleCalR.Text = FormatNumber(d_cirr, 3)
            Else
                txtCircleCalR.Text = ""
            End If
        Else
            txtCircleCalR.Text = ""
        End If
        ' The same nine-slot readiness test is repeated in most handlers. A nonzero iANALYSIS
        ' keeps OK disabled even when every input is valid.
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) = 9 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
        s_seluserpreloadgeo = "Circle"

        '        $$IDENDCaseP4
    End Sub
    ''' <summary>
    ''' Ellipse counterpart of the circle handler. It shows the ellipse equation and result box,
    ''' hides the other shapes' controls, and recomputes the ellipse dimension.
    ''' </summary>
    Private Sub rbELLIPSE_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbEllipse.CheckedChanged
        '                 $$IDSTARTCaseP4


        pbGeometry.Size = New System.Drawing.Size(200, 120)
        SetPictureImage(pbGeometry, "ellipse.jpg")
        SetPictureImage(pbAxleConfig, "LOAD AXLEELLIPSE.jpg")
        pbGeometry.Location = New System.Drawing.Point(114, 13)

        pbCircleEqn.Visible = False
        lblCircleCalR.Visible = False
        lblCircleCalRU.Visible = False
        txtCircleCalR.Visible = False
        lblCircleCalRU.Text = sLENGTHUNIT

        pbEllipseEqn.Visible = True
        pbEllipseEqn.Location = New System.Drawing.Point(310, 44)
        lblEllipseCalL.Visible = True
        lblEllipseCalL.Location = New System.Drawing.Point(313, 117)
        txtEllipseCalL.Visible = True
        txtEllipseCalL.Location = New System.Drawing.Point(392, 114)
        lblEllipseCalLU.Visible = True
        lblEllipseCalLU.Location = New System.Drawing.Point(446, 117)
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

        i_monitor(5) = 1

        If chbBrackFri.Checked = False Then
            i_monitor(7) = 1
        End If
        If chbRollFri.Checked = False Then
            i_monitor(6) = 1
        End If
        If IsNumeric(txtTireLoad.Text) And IsNumeric(txtTirePressure.Text) = True Then
            If txtTireLoad.Text > 0 And txtTirePressure.Text > 0 Then
                s_axlename = txtAXLENAME.Text
                d_tirepressure = txtTirePressure.Text
                d_tireload = txtTireLoad.Text

                ' Example: a load of 40 and a pressure of 700 give sqrt(40 / (0.5227 * 700)) =
                ' sqrt(40 / 365.89) = sqrt(0.10932) = 0.3306, shown as 0.331.
                d_elll = Math.Sqrt(d_tireload / (0.5227 * d_tirepressure))  'second
                txtEllipseCalL.Text = FormatNumber(d_elll, 3)
            Else
                txtEllipseCalL.Text = ""
            End If
        Else
            txtEllipseCalL.Text = ""
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) = 9 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
        s_seluserpreloadgeo = "Ellipse"

        '        $$IDENDCaseP4
    End Sub
    ''' <summary>
    ''' Rectangle counterpart. It also shows the aspect-ratio box and both side results, and it
    ''' makes the shape slot depend on that ratio being a positive number.
    ''' </summary>
    Private Sub rbRECTANGLE_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbRectangle.CheckedChanged
        '                 $$IDSTARTCaseP4


        pbGeometry.Size = New System.Drawing.Size(200, 127)
        SetPictureImage(pbGeometry, "rectangle.jpg")
        SetPictureImage(pbAxleConfig, "LOAD AXLERECT.jpg")
        pbGeometry.Location = New System.Drawing.Point(114, 13)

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

        ' Reset first. The slot only returns to 1 in the branch below that accepts a positive
        ' ratio, so an empty or invalid ratio leaves OK disabled.
        i_monitor(5) = 0

        If chbBrackFri.Checked = False Then
            i_monitor(7) = 1
        End If
        If chbRollFri.Checked = False Then
            i_monitor(6) = 1
        End If

        ' Repeats the validation in txtRectAspRatio_TextChanged. Selecting the shape then
        ' evaluates a ratio that was typed earlier without waiting for another keystroke.
        If IsNumeric(txtRectAspRatio.Text) = True Then
            If txtRectAspRatio.Text <= 0 Then
                txtRectAspRatio.ForeColor = System.Drawing.Color.Red
                txtRectCala.Text = ""
                txtRectCalb.Text = ""
                ToolTip1.SetToolTip(txtRectAspRatio, "b/a>0")
            Else
                txtRectAspRatio.ForeColor = System.Drawing.Color.Black
                d_rectasp = txtRectAspRatio.Text
                i_monitor(5) = 1
                If IsNumeric(txtTirePressure.Text) And IsNumeric(txtTireLoad.Text) = True Then
                    If txtTirePressure.Text > 0 And txtTireLoad.Text > 0 Then
                        ' Uses the stored d_tireload and d_tirepressure fields, not the text
                        ' boxes. These hold the last values that the load and pressure handlers
                        ' accepted. Example: load 40, pressure 700 and ratio 0.5 give a = sqrt(40
                        ' * 0.5 / 700) = 0.16903.
                        d_recta = Math.Sqrt(d_tireload * d_rectasp / d_tirepressure)  'second
                        ' Continuing the example, b = 0.16903 / 0.5 = 0.33806. Then a * b =
                        ' 0.05714, which equals 40 / 700.
                        d_rectb = d_recta / d_rectasp
                        txtRectCala.Text = FormatNumber(d_recta, 3)
                        txtRectCalb.Text = FormatNumber(d_rectb, 3)
                    Else
                        txtRectCala.Text = ""
                        txtRectCalb.Text = ""
                    End If
                Else
                    txtRectCala.Text = ""
                    txtRectCalb.Text = ""
                End If
            End If
        Else
            ToolTip1.SetToolTip(txtRectAspRatio, "b/a>0")
            txtRectAspRatio.ForeColor = System.Drawing.Color.Red
            txtRectCala.Text = ""
            txtRectCalb.Text = ""
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) = 9 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
        s_seluserpreloadgeo = "Rectangle"

        ' Moves the cursor to the ratio box, since that is the one extra input this shape needs.
        txtRectAspRatio.Focus()
        '        $$IDENDCaseP4
    End Sub

    ''' <summary>
    ''' Prepares the dialog. It closes the load-case chooser, locks the main form, sets unit strings
    ''' from iUNITS, and seeds the readiness slots. It then either starts fresh with the circle
    ''' shape or, when iFRM07NOOFLOAD is above 0, restores the previously committed values. Writing
    ''' those values into the controls fires their change handlers, which recompute the derived
    ''' sizes.
    ''' </summary>
    Private Sub frm07USERPRELOADCASE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '             $$IDSTARTCaseP4


        Me.BringToFront()
        ' The chooser is closed here. btnPrevious shows frm04LoadCases again to go back.
        frm04LoadCases.Close()

        ' The main form stays disabled while this dialog is open. Both btnOK and btnCancel
        ' re-enable it and its tree views before closing.
        frm01NEW.Enabled = False

        frm01NEW.tvInput.Enabled = False
        frm01NEW.tvProject.Enabled = False
        frm01NEW.tvProInfo.Enabled = False
        frm01NEW.tvResults.Enabled = False

        ' Highlights the first child of the first input node in the main form's tree.
        frm01NEW.tvInput.Nodes(0).Nodes(0).BackColor = Color.FromKnownColor(KnownColor.Highlight)

        ' Unit labels elsewhere in the form, including the result-unit labels set by the shape
        ' handlers, read the strings assigned here. The block must therefore run before any shape
        ' is selected. Any other iUNITS value leaves the previous strings unchanged.
        If iUNITS = 1 Then   ' Code 0=US, 1= SI
            sSTRESSUNIT = "kPa"
            sFORCEUNIT = "kN"
            sLENGTHUNIT = "m"
            sLENGTHUNITMM = "mm"
            sSPEEDUNIT = "km/h"
            sTEMPUNIT = "°C"
            sSYSUNITS = "SI Units"
            iTFUNIT = 1  'SI unit
            iTLUNIT = 1  'SI unit
            iTVLUNIT = 6 'SI unit
            iTVTUNIT = 1  'SI unit
        ElseIf iUNITS = 0 Then  ' Code 0=US, 1= SI
            iTFUNIT = 5  'US Custom units
            iTLUNIT = 5  'US Custom units
            iTVLUNIT = 7 'US Custom units
            iTVTUNIT = 1  'US Custom units
            sSYSUNITS = "US Customary Units"
            sSTRESSUNIT = "psi"
            sFORCEUNIT = "lb"
            sLENGTHUNIT = "in"
            sLENGTHUNITMM = "in"
            sSPEEDUNIT = "mph"
            sTEMPUNIT = "°F"
        End If

        '             $$IDSTARTCaseP4
        iFRMLOADFINISH = 0
        ' Slots 5 to 8 start ready. Slots 0 to 4 stay 0 until the pressure, load, L1, L2 and S1
        ' boxes receive valid text, so a fresh form starts with OK disabled.
        i_monitor(8) = 1
        i_monitor(5) = 1
        i_monitor(6) = 1
        i_monitor(7) = 1
        btnOK.Enabled = False
        btnNext.Enabled = False

        ToolTip1.SetToolTip(txtTireLoad, "Tire Load>0")
        ToolTip1.SetToolTip(txtTirePressure, "Tire Pressure>0")
        ToolTip1.SetToolTip(txtS1, "S1>=0")
        ToolTip1.SetToolTip(txtL1, "L1>=0")

        ToolTip1.SetToolTip(txtL2, "L2>=0")
        ToolTip1.SetToolTip(txtBrackFri, "1>= Friction Coefficeint >=0")
        ToolTip1.SetToolTip(txtRollFri, "1>= Friction Coefficeint >=0")

        ' A zero count means this case has never been committed. Checking rbCircle fires its
        ' handler, which lays out the circle controls and marks the shape and friction slots
        ' ready.
        If iFRM07NOOFLOAD = 0 Then
            rbCircle.Checked = True
            chbBrackFri.Checked = False
            chbRollFri.Checked = False

            txtRollFri.Enabled = False
            txtBrackFri.Enabled = False
        ElseIf iFRM07NOOFLOAD > 0 Then
            ' The restore path marks slots 0 to 7 ready up front. Each text assignment below then
            ' fires its handler, which resets and re-checks its own slot against the restored
            ' value.
            For i As Integer = 0 To 7
                i_monitor(i) = 1
            Next
            btnOK.Enabled = True

            ' Text is assigned before the radio button is checked, so the shape handler finds load
            ' and pressure already filled and can compute the result. Assigning a Double to Text
            ' relies on implicit conversion to String.
            If sSELUSERPRELOADGEO = "Circle" Then
                txtAXLENAME.Text = sAXLEID
                txtTirePressure.Text = GlobVar_frm07.dTIREPRESSURE
                txtTireLoad.Text = GlobVar_frm07.dTIRELOAD
                txtL1.Text = GlobVar_frm07.dL1
                txtL2.Text = GlobVar_frm07.dL2
                txtS1.Text = GlobVar_frm07.dS1

                txtCircleCalR.Text = GlobVar_frm07.dCIRR
                rbCircle.Checked = True
            ElseIf sSELUSERPRELOADGEO = "Ellipse" Then
                txtAXLENAME.Text = sAXLEID
                txtTirePressure.Text = GlobVar_frm07.dTIREPRESSURE
                txtTireLoad.Text = GlobVar_frm07.dTIRELOAD
                txtL1.Text = GlobVar_frm07.dL1
                txtL2.Text = GlobVar_frm07.dL2
                txtS1.Text = GlobVar_frm07.dS1

                txtEllipseCalL.Text = GlobVar_frm07.dELLL
                rbEllipse.Checked = True
            ElseIf sSELUSERPRELOADGEO = "Rectangle" Then
                txtAXLENAME.Text = sAXLEID
                txtTirePressure.Text = GlobVar_frm07.dTIREPRESSURE
                txtTireLoad.Text = GlobVar_frm07.dTIRELOAD
                txtRectAspRatio.Text = GlobVar_frm07.dRECTASP
                txtL1.Text = GlobVar_frm07.dL1
                txtL2.Text = GlobVar_frm07.dL2
                txtS1.Text = GlobVar_frm07.dS1

                txtRectCala.Text = GlobVar_frm07.dRECTA
                txtRectCalb.Text = GlobVar_frm07.dRECTB
                rbRectangle.Checked = True

            End If

            ' The checkbox is set before its coefficient text because each friction CheckedChanged
            ' handler clears both friction boxes. Writing dFRICTION afterwards is what keeps it on
            ' screen. Any iFRICTION other than 1 or 2, including the -1 left by unchecking,
            ' restores the no-friction state.
            If iFRICTION = 1 Then
                chbRollFri.Checked = True
                chbBrackFri.Checked = False

                txtRollFri.Enabled = True
                txtBrackFri.Enabled = False

                txtRollFri.Text = dFRICTION
                txtBrackFri.Text = String.Empty
            ElseIf iFRICTION = 2 Then
                chbRollFri.Checked = False
                chbBrackFri.Checked = True

                txtRollFri.Enabled = False
                txtBrackFri.Enabled = True

                txtRollFri.Text = String.Empty
                txtBrackFri.Text = dFRICTION
            Else
                chbRollFri.Checked = False
                chbBrackFri.Checked = False

                txtRollFri.Enabled = False
                txtBrackFri.Enabled = False

                txtRollFri.Text = String.Empty
                txtBrackFri.Text = String.Empty
            End If

            ' Runs after all the handlers triggered above and overrides their result. OK is
            ' enabled for a restored case unless iANALYSIS is 1000.
            If iANALYSIS = 1000 Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If
        End If


        ' Unit labels for the fixed inputs are set last, using the strings chosen at the top of
        ' this handler.
        lblTireLoadU.Text = sFORCEUNIT
        lblTirePressureU.Text = sSTRESSUNIT
        lblL1Units.Text = sLENGTHUNIT
        lblL2Units.Text = sLENGTHUNIT
        lblS1Units.Text = sLENGTHUNIT

        '        $$IDENDCaseP4
        SetFonts()
    End Sub
    ''' <summary>
    ''' Applies the second family of CGetFonts.FntFC (index 1, so the collection needs at least two
    ''' families). The form is set to 8.25 points, and the listed group boxes, labels, text boxes,
    ''' radio buttons, checkboxes and buttons are set to 9 points, all Regular and measured in
    ''' points. Each call creates a new Font object. Controls not listed here keep the font they
    ''' inherit from the form.
    ''' </summary>
    Private Sub SetFonts()
        'https://docs.microsoft.com/en-us/dotnet/api/system.windows.forms.control.family?redirectedfrom=MSDN&view=netframework-4.8
        'https://docs.microsoft.com/en-us/dotnet/api/system.drawing.font.-ctor?view=netframework-4.8#System_Drawing_Font__ctor_System_Drawing_FontFamily_System_Single_System_Drawing_FontStyle_System_Drawing_GraphicsUnit_System_Byte_

        Me.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 8.25, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        gbAxleSpacing.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        gbFriction.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        gbNote.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        gbRectCalValueab.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        gbGeoLoadArea.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label1.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label2.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblCircleCalR.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblCircleCalRU.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblEllipseCalL.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblEllipseCalLU.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblL1.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblL1Units.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblL2.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblL2Units.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblNote.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblRectAspRatio.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblRectCala.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblRectCalaUnits.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblRectCalb.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblRectCalbUnits.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblS1.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblS1Units.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblTireLoad.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblTireLoadU.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblTirePressure.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblUserID.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtAXLENAME.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtBrackFri.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtCircleCalR.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtEllipseCalL.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtL1.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtL2.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtRectAspRatio.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtRectCala.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtRectCalb.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtRollFri.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtS1.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtTireLoad.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtTirePressure.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))


        rbCircle.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        rbEllipse.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        rbRectangle.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        chbBrackFri.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chbRollFri.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        rtxtNote.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        btnNext.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        btnOK.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        btnPrevious.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        btnCancel.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, System.Drawing.FontStyle.Regular,
                                               System.Drawing.GraphicsUnit.Point, CType(0, Byte))

    End Sub
    ''' <summary>
    ''' Commits the load case. It re-validates the text boxes, lists any errors in one message box
    ''' and stops on the first failure. It then publishes the inputs to shared globals, sizes the
    ''' loading area and grid for the selected shape, updates the main form's tree and project info,
    ''' and closes the dialog.
    ''' </summary>
    Private Sub cbtOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        '          $$IDSTARTCaseP13
        Const ERR_ICNT = 6
        ' Six slots, 0 to 5, are used. Each check writes its message into a fixed slot, and the
        ' loop below joins the flagged messages with CR LF.
        Dim k As Integer, errcount As Integer, error_index(ERR_ICNT) As Integer, error_message(ERR_ICNT) As String
        Dim sFinalErrorMsg As String = ""


        Dim d_LoadLength As Double = 0
        Dim i_LoadNoofDiv As Integer = 0
        Dim d_LoadBlock As Double = 0


        '        ******** Validate Geometry form Values ************
        errcount = 0

        ' This check writes slot 0 with an index of 0. The joining loop only collects slots whose
        ' index is 1.
        If txtAXLENAME.Text = "" Then
            error_message(0) = "Ref Title Axle is Missing"
            error_index(0) = 0
        End If

        If txtTirePressure.Text.ToString <> "0" Then
            ' Val reads only a leading number and returns 0 when the text has none, so non-numeric
            ' text counts as not positive here.
            If Val(txtTirePressure.Text.ToString) <= 0 Then
                error_message(1) = "Tire Pressure should be a positive number"
                error_index(1) = 1
            End If
        End If
        If txtTireLoad.Text.ToString <> "0" Then
            If Val(txtTireLoad.Text.ToString) <= 0 Then
                error_message(2) = "Tire Load should be a positive number"
                error_index(2) = 1
            End If
        End If
        ' L1 must not be negative. When L1 is positive, L2 must not be negative either.
        If txtL1.Text.ToString <> "0" Then
            If Val(txtL1.Text.ToString) < 0 Then
                error_message(3) = "L1 should be a positive number"
                error_index(3) = 1
            ElseIf Val(txtL1.Text.ToString) > 0 Then
                If txtL2.Text.ToString <> "0" Then
                    If Val(txtL2.Text.ToString) < 0 Then
                        error_message(4) = "L2 should be a positive Value"
                        error_index(4) = 1
                    End If
                End If

            End If
        End If
        ' When L1 is 0 or has no leading number, L2 must not be positive, so a nonzero L2 is only
        ' accepted alongside a nonzero L1. Slot 4 is shared with the L2 sign check above.
        If Val(txtL1.Text.ToString) = 0 Then
            If txtL2.Text.ToString <> "0" Then
                If Val(txtL2.Text.ToString) > 0 Then
                    error_message(4) = "L2 cannot be greater than zero since L1=0."
                    error_index(4) = 1
                End If
            End If
        End If
        If txtS1.Text.ToString <> "0" Then
            If Val(txtS1.Text.ToString) < 0 Then
                error_message(5) = "S1 should be a positive Value"
                error_index(5) = 1
            End If
        End If

        ' Builds the message in slot order. A flagged slot after an unflagged first slot starts
        ' the message with CR LF.
        For k = 0 To 5
            If error_index(k) = 1 Then
                If k = 0 Then
                    sFinalErrorMsg = error_message(k)
                Else
                    sFinalErrorMsg = sFinalErrorMsg + Chr(13) + Chr(10) + error_message(k)
                End If
                errcount = errcount + error_index(k)
            End If
        Next

        ' Any error ends the click here, before any global is touched. The dialog stays open with
        ' the user's entries.
        If errcount > 0 Then
            MsgBox(sFinalErrorMsg)
            Exit Sub
        End If

        '      ******    Get default values from form. Global variables 

        s_axlename = txtAXLENAME.Text.ToString
        ' Implicit String to Double conversion. It relies on the earlier checks having ruled out
        ' non-numeric text.
        d_tirepressure = txtTirePressure.Text
        d_tireload = txtTireLoad.Text.ToString
        d_l1 = txtL1.Text
        d_l2 = txtL2.Text
        d_s1 = txtS1.Text

        ' A different case number means another load case was active before, so the downstream
        ' forms' done and count flags are reset. Their tree nodes 1 and 2 are returned to image 0.
        If iLCASENO <> iLCASENOc Then
            iFRM12DONE = 0
            iFRM12NOOFLOAD = 0
            iFRM13DONE = 0
            iFRM13NOOFLOAD = 0
            iFRM14DONE = 0
            iFRM14NOOFLOAD = 0

            frm01NEW.tvInput.Nodes(1).SelectedImageIndex = 0
            frm01NEW.tvInput.Nodes(1).ImageIndex = 0
            frm01NEW.tvInput.Nodes(2).SelectedImageIndex = 0
            frm01NEW.tvInput.Nodes(2).ImageIndex = 0
        End If

        ' Makes the chosen case the committed one. btnCancel and btnPrevious later test iLCASENO
        ' to restore their labels.
        sLCASE = sLCASEc
        iLCASENO = iLCASENOc
        sSELUSERPRELOADGEO = s_seluserpreloadgeo

        ' An empty axle name is stored as "Axle 1".
        If s_axlename = Nothing Or s_axlename = String.Empty Then
            sAXLEID = "Axle 1"
        Else
            sAXLEID = s_axlename
        End If
        GlobVar_frm07.dTIREPRESSURE = d_tirepressure
        GlobVar_frm07.dTIRELOAD = d_tireload
        GlobVar_frm07.dL1 = d_l1
        GlobVar_frm07.dL2 = d_l2
        GlobVar_frm07.dS1 = d_s1

        ' Copies the friction mode and coefficient as they stand, whichever box last produced a
        ' valid value.
        dFRICTION = d_friccoeff
        iFRICTION = i_fric
        ' Each shape sets its own grid block size, dimageXC, dimageYC, dimageXE and dimageYE, and
        ' the loading-area width and length. All three then share the same steps: count the
        ' divisions, derive the loaded length, and find the centre.
        If s_seluserpreloadgeo = "Circle" Then
            ' The block size is one ninth of the radius. A zero radius gives a zero block, which
            ' makes the quotient in NoofFourierAreaDiv infinite or NaN, and CInt then throws.
            d_LoadBlock = d_cirr / 9

            GlobVar_frm07.dCIRR = d_cirr

            dimageL1 = d_l1
            dimageL2 = d_l2
            dimageS1 = d_s1
            dimageXC = d_cirr
            dimageYC = d_cirr
            dimageXE = d_cirr
            dimageYE = d_cirr

            'calc. for area loading
            dLOADAREAWIDTH = d_cirr + d_s1 + d_cirr
            ' Length runs along the axle: one diameter plus L1 plus L2. Width is one diameter plus
            ' S1.
            dLOADAREALENGTH = d_cirr + d_cirr + d_l1 + d_l2

            ' Worked example: r = 0.13487, L1 = 1.2, L2 = 0 gives a block of 0.014986 and a length
            ' of 1.46974. The division count is CInt(3.2 * 98.074 - 1) = 313, which is at most
            ' 512, so 513 is returned. The loaded length is then 513 * 0.014986 = 7.6878.
            i_LoadNoofDiv = NoofFourierAreaDiv(dLOADAREALENGTH, d_LoadBlock)
            d_LoadLength = i_LoadNoofDiv * d_LoadBlock
            iLOADNOOFDIVX = i_LoadNoofDiv
            iLOADNOOFDIVY = i_LoadNoofDiv

            ' Continuing the example, the centre is (7.6878 + 1.2 + 0 + 0.26974) * 0.5 = 4.5788.
            ' The same value is copied to dRESDYX after the shape branches.
            dLOADINGAREACENTER = (d_LoadLength + d_l1 + d_l2 + d_cirr * 2) * 0.5
        ElseIf s_seluserpreloadgeo = "Ellipse" Then
            ' The ellipse uses L / 22 as its block size. The drawing and width terms use 0.5 * L
            ' and 0.3 * L.
            d_LoadBlock = d_elll / 22

            GlobVar_frm07.dELLL = d_elll
            dimageL1 = d_l1
            dimageL2 = d_l2
            dimageS1 = d_s1
            dimageXC = d_elll * 0.5
            dimageYC = d_elll * 0.3
            dimageXE = d_elll * 0.5
            dimageYE = d_elll * 0.3

            'calc. for area loading
            dLOADAREAWIDTH = 0.6 * d_elll + d_s1
            ' For the ellipse, length adds L once to L1 and L2, and width is 0.6 * L plus S1.
            dLOADAREALENGTH = d_elll + d_l1 + d_l2

            ' Loading area length is calculated on the basis of longest dimension of the tire.
            i_LoadNoofDiv = NoofFourierAreaDiv(dLOADAREALENGTH, d_LoadBlock)
            d_LoadLength = i_LoadNoofDiv * d_LoadBlock
            iLOADNOOFDIVX = i_LoadNoofDiv
            iLOADNOOFDIVY = i_LoadNoofDiv

            dLOADINGAREACENTER = (d_LoadLength + d_l1 + d_l2 + d_elll) * 0.5
        ElseIf s_seluserpreloadgeo = "Rectangle" Then
            ' The rectangle uses a / 18 as its block size. The drawing offsets are half of a and
            ' half of b.
            d_LoadBlock = d_recta / 18

            'calc. for area loading
            dimageL1 = d_l1
            dimageL2 = d_l2
            dimageS1 = d_s1
            dimageXC = d_recta * 0.5
            dimageYC = d_rectb * 0.5
            dimageXE = d_recta * 0.5
            dimageYE = d_rectb * 0.5
            GlobVar_frm07.dRECTA = d_recta
            GlobVar_frm07.dRECTB = d_rectb
            GlobVar_frm07.dRECTASP = d_rectasp
            'calc. for area loading
            dLOADAREAWIDTH = d_rectb + d_s1
            ' For the rectangle, length is a + L1 + L2 and width is b + S1. The same division
            ' count feeds both the X and Y grid counts.
            dLOADAREALENGTH = d_recta + d_l1 + d_l2

            i_LoadNoofDiv = NoofFourierAreaDiv(dLOADAREALENGTH, d_LoadBlock)
            d_LoadLength = i_LoadNoofDiv * d_LoadBlock
            iLOADNOOFDIVX = i_LoadNoofDiv
            iLOADNOOFDIVY = i_LoadNoofDiv

            dLOADINGAREACENTER = (d_LoadLength + d_l1 + d_l2 + d_recta) * 0.5
        End If
        ' Shared by all three shapes. If no shape branch ran, dLOADINGAREACENTER keeps its
        ' previous global value.
        dRESDYX = dLOADINGAREACENTER
        frm01NEW.dgProInfo(1, 3).Value = "User-Selected  Pre-Defined Axle/Tire Configuration (Uniform Pressure)"
        ' A positive count sends the next Load of this form down the restore path.
        iFRM07NOOFLOAD = iFRM07NOOFLOAD + 1

        ' Marks this form's case done and clears the done flags of the other load-case forms
        ' listed here.
        iFRM05DONE = 0
        iFRM07DONE = 1  '' flag to disable control
        iFRM07_2DONE = 0
        iFRM07_4DONE = 0
        iFRM07_06DONE = 0
        iFRM06DONE = 0

        ' Signals the main form that a load case has been committed.
        iFRMLOADFINISH = 1
        iFRMLOADSIGNAL = 1
        '            $$IDENDCaseP13

        frm01NEW.tvInput.Nodes(0).Nodes(0).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(0).Nodes(0).ImageIndex = 1

        ' Undoes the locking done in the Load handler. Clearing the tree selection leaves no input
        ' node selected when control returns.
        frm01NEW.Enabled = True

        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True

        frm01NEW.tvResults.Enabled = True
        frm01NEW.tvInput.SelectedNode = Nothing
        ' Called after the tree is re-enabled. It receives no argument, so it works from the
        ' globals set above.
        frm01NEW.btnRunAnalysis_enabled()

        GC.Collect()

        ' Dispose is called before Close, so the form instance is released as the click finishes.
        Me.Dispose()
        Me.Close()

    End Sub
    ''' <summary>
    ''' Picks the grid size, in divisions, for the loading area from its length and a block size.
    ''' The estimate is 3.2 * length / block - 1, rounded with CInt, which uses banker's rounding.
    ''' The result is snapped up to 513, 1025 or 2049. Since n_try is an Integer, the three tests
    ''' cover every value, and anything at or above 1025 gives 2049. A zero block gives an infinite
    ''' or NaN quotient, and CInt throws on it.
    ''' </summary>
    Private Function NoofFourierAreaDiv(ByVal _LoadAreaLength As Double, ByVal _Dx As Double) As Integer
        Dim n_try As Integer = 1
        Dim _LoadNoofBlockX As Integer = 1
        ' Example: a length of 1.46974 and a block of 0.014986 give 3.2 * 98.074 - 1 = 312.84,
        ' which rounds to 313.
        n_try = CInt(3.2 * _LoadAreaLength / _Dx - 1)
        ' Each returned count is a power of two plus one: 513 is 512 + 1, 1025 is 1024 + 1 and
        ' 2049 is 2048 + 1.
        If n_try <= 512 Then
            _LoadNoofBlockX = 513

        ElseIf n_try <= 1024 And n_try >= 513 Then
            _LoadNoofBlockX = 1025
        ElseIf n_try >= 1025 Then
            _LoadNoofBlockX = 2049
        End If

        Return _LoadNoofBlockX

    End Function

    ''' <summary>
    ''' Releases a COM runtime-callable wrapper completely through Marshal.FinalReleaseComObject.
    ''' The parameter is ByRef, so the caller's variable is cleared before the release and cannot be
    ''' reused afterwards. The marshal call throws ArgumentException when the object is not a COM
    ''' object.
    ''' </summary>
    Shared Sub FinalReleaseAnyComObject(Of TComType)(ByRef rcw As TComType)
        Dim rcwCache = rcw
        ' The caller's reference is cleared first, and the local copy is the one handed to the
        ' release call.
        rcw = Nothing
        System.Runtime.InteropServices.Marshal.FinalReleaseComObject(rcwCache)
    End Sub

    Private Sub txtRectAspRatio_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtRectAspRatio.MouseUp

    End Sub

    ''' <summary>
    ''' Validates the rectangle aspect ratio as it is typed. A positive ratio is stored and used,
    ''' together with the stored load and pressure, to recompute sides a and b. Anything else
    ''' colours the box red and blanks both sides. Slot 5 ends as 1 only for a positive numeric
    ''' ratio.
    ''' </summary>
    Private Sub txtRectAspRatio_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRectAspRatio.TextChanged
        ' The slot is reset on every change, so a ratio that was once valid does not stay counted
        ' after it is edited to an invalid value.
        i_monitor(5) = 0
        If IsNumeric(txtRectAspRatio.Text) = True Then
            If txtRectAspRatio.Text <= 0 Then
                txtRectAspRatio.ForeColor = System.Drawing.Color.Red
                txtRectCala.Text = ""
                txtRectCalb.Text = ""
                ToolTip1.SetToolTip(txtRectAspRatio, "b/a>0")
            Else
                txtRectAspRatio.ForeColor = System.Drawing.Color.Black
                d_rectasp = txtRectAspRatio.Text
                i_monitor(5) = 1
                If IsNumeric(txtTirePressure.Text) And IsNumeric(txtTireLoad.Text) = True Then
                    If txtTirePressure.Text > 0 And txtTireLoad.Text > 0 Then
                        d_recta = Math.Sqrt(d_tireload * d_rectasp / d_tirepressure)  'second
                        d_rectb = d_recta / d_rectasp
                        txtRectCala.Text = FormatNumber(d_recta, 3)
                        txtRectCalb.Text = FormatNumber(d_rectb, 3)
                    Else
                        txtRectCala.Text = ""
                        txtRectCalb.Text = ""
                    End If
                Else
                    txtRectCala.Text = ""
                    txtRectCalb.Text = ""
                End If
            End If
        Else
            ToolTip1.SetToolTip(txtRectAspRatio, "b/a>0")
            txtRectAspRatio.ForeColor = System.Drawing.Color.Red
            txtRectCala.Text = ""
            txtRectCalb.Text = ""
        End If
        ' Re-evaluates OK after the slot update, whichever branch was taken.
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) = 9 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps s_axlename in step with the box while it holds text. An empty box leaves the previous
    ''' name in the field, and this handler changes no readiness slot.
    ''' </summary>
    Private Sub txtAXLENAME_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAXLENAME.TextChanged
        ' btnOK reads the box again on commit and substitutes "Axle 1" when it is empty.
        If txtAXLENAME.Text <> "" Then
            s_axlename = txtAXLENAME.Text
        Else
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) = 9 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Validates pressure and stores it in d_tirepressure when positive. If the load is also
    ''' positive, it recomputes the result for whichever radio button is checked. Any invalid
    ''' pressure or load blanks every shape's result boxes.
    ''' </summary>
    Private Sub txtTirePressure_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTirePressure.TextChanged

        ' The slot is cleared first and set again only on the positive-pressure path.
        i_monitor(0) = 0

        If IsNumeric(txtTirePressure.Text) = True Then
            ' Numeric text is compared as a Double through implicit conversion, so zero and
            ' negative values both take this branch.
            If txtTirePressure.Text <= 0 Then
                txtTirePressure.ForeColor = System.Drawing.Color.Red
                txtRectCala.Text = ""
                txtRectCalb.Text = ""
                txtEllipseCalL.Text = ""
                txtCircleCalR.Text = ""
                ToolTip1.SetToolTip(txtTirePressure, "Tire Pressure>0")
            Else
                txtTirePressure.ForeColor = System.Drawing.Color.Black
                d_tirepressure = txtTirePressure.Text
                i_monitor(0) = 1
                ' The load is checked from its text, but the formulas use d_tireload, which
                ' txtTireLoad_TextChanged last set from a positive value.
                If IsNumeric(txtTireLoad.Text) = True Then
                    If txtTireLoad.Text > 0 Then

                        If rbCircle.Checked = True Then

                            ' Only the checked shape is recomputed. The other shapes' stored
                            ' results keep their older values until their own radio button is
                            ' selected.
                            d_cirr = Math.Sqrt(d_tireload / (Math.PI * d_tirepressure))  'second
                            txtCircleCalR.Text = FormatNumber(d_cirr, 3)
                        ElseIf rbEllipse.Checked = True Then

                            d_elll = Math.Sqrt(d_tireload / (0.5227 * d_tirepressure))  'second

                            txtEllipseCalL.Text = FormatNumber(d_elll, 3)
                        ElseIf rbRectangle.Checked = True Then

                            ' The rectangle needs a positive ratio as well. Without one, both side
                            ' boxes are cleared and the other shapes' boxes are left as they were.
                            If IsNumeric(txtRectAspRatio.Text) = True Then
                                If txtRectAspRatio.Text > 0 Then
                                    d_rectasp = txtRectAspRatio.Text

                                    d_recta = Math.Sqrt(d_tireload * d_rectasp / d_tirepressure)  'second
                                    d_rectb = d_recta / d_rectasp
                                    txtRectCala.Text = FormatNumber(d_recta, 3)
                                    txtRectCalb.Text = FormatNumber(d_rectb, 3)
                                Else
                                    txtRectCala.Text = ""
                                    txtRectCalb.Text = ""
                                End If
                            Else
                                txtRectCala.Text = ""
                                txtRectCalb.Text = ""
                            End If

                        End If

                    Else
                        txtRectCala.Text = ""
                        txtRectCalb.Text = ""
                        txtEllipseCalL.Text = ""
                        txtCircleCalR.Text = ""
                    End If
                Else
                    txtRectCala.Text = ""
                    txtRectCalb.Text = ""
                    txtEllipseCalL.Text = ""
                    txtCircleCalR.Text = ""
                End If
            End If
        Else
            txtTirePressure.ForeColor = System.Drawing.Color.Red
            txtRectCala.Text = ""
            txtRectCalb.Text = ""
            txtEllipseCalL.Text = ""
            txtCircleCalR.Text = ""
            ToolTip1.SetToolTip(txtTirePressure, "Tire Pressure > 0")
        End If

        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) = 9 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Load counterpart of the pressure handler. It stores a positive load in d_tireload,
    ''' recomputes the checked shape's result when the pressure text is also positive, and otherwise
    ''' blanks every result box.
    ''' </summary>
    Private Sub txtTireLoad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTireLoad.TextChanged

        ' Slot 1 is cleared first and set only once the load is accepted.
        i_monitor(1) = 0
        If IsNumeric(txtTireLoad.Text) = True Then
            If txtTireLoad.Text <= 0 Then
                txtTireLoad.ForeColor = System.Drawing.Color.Red
                txtRectCala.Text = ""
                txtRectCalb.Text = ""
                txtEllipseCalL.Text = ""
                txtCircleCalR.Text = ""
                ToolTip1.SetToolTip(txtTireLoad, "Tire Load >0")
            Else
                txtTireLoad.ForeColor = System.Drawing.Color.Black
                d_tireload = txtTireLoad.Text
                i_monitor(1) = 1
                ' The pressure is checked from its text, but the formulas use the d_tirepressure
                ' field.
                If IsNumeric(txtTirePressure.Text) = True Then
                    If txtTirePressure.Text > 0 Then
                        If rbCircle.Checked = True Then
                            d_cirr = Math.Sqrt(d_tireload / (Math.PI * d_tirepressure))  'second
                            txtCircleCalR.Text = FormatNumber(d_cirr, 3)
                        ElseIf rbEllipse.Checked = True Then
                            d_elll = Math.Sqrt(d_tireload / (0.5227 * d_tirepressure))  'second
                            txtEllipseCalL.Text = FormatNumber(d_elll, 3)
                        ElseIf rbRectangle.Checked = True Then
                            If IsNumeric(txtRectAspRatio.Text) = True Then
                                If txtRectAspRatio.Text > 0 Then
                                    d_rectasp = txtRectAspRatio.Text
                                    d_recta = Math.Sqrt(d_tireload * d_rectasp / d_tirepressure)  'second
                                    d_rectb = d_recta / d_rectasp
                                    txtRectCala.Text = FormatNumber(d_recta, 3)
                                    txtRectCalb.Text = FormatNumber(d_rectb, 3)
                                Else
                                    txtRectCala.Text = ""
                                    txtRectCalb.Text = ""
                                End If
                            Else
                                txtRectCala.Text = ""
                                txtRectCalb.Text = ""
                            End If
                        End If
                    Else
                        txtRectCala.Text = ""
                        txtRectCalb.Text = ""
                        txtEllipseCalL.Text = ""
                        txtCircleCalR.Text = ""
                    End If
                Else
                    txtRectCala.Text = ""
                    txtRectCalb.Text = ""
                    txtEllipseCalL.Text = ""
                    txtCircleCalR.Text = ""
                End If
            End If
        Else
            txtRectCala.Text = ""
            txtRectCalb.Text = ""
            txtEllipseCalL.Text = ""
            txtCircleCalR.Text = ""
            txtTireLoad.ForeColor = System.Drawing.Color.Red
            ToolTip1.SetToolTip(txtTireLoad, "Tire Load >0")
        End If

        If (i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) = 8 And iANALYSIS = 0) Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Accepts any numeric L1 of 0 or more, stores it, and marks slot 2. Negative or non-numeric
    ''' text turns the box red and leaves d_l1 at its previous value.
    ''' </summary>
    Private Sub txtL1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtL1.TextChanged
        i_monitor(2) = 0
        If IsNumeric(txtL1.Text) = True Then
            ' Zero counts as valid here; only negative values are flagged.
            If txtL1.Text < 0 Then
                txtL1.ForeColor = System.Drawing.Color.Red
                ToolTip1.SetToolTip(txtL1, "L1>=0")
            Else
                txtL1.ForeColor = System.Drawing.Color.Black
                d_l1 = Convert.ToDouble(txtL1.Text)
                i_monitor(2) = 1
            End If
        Else
            ToolTip1.SetToolTip(txtL1, "L1>=0")
            txtL1.ForeColor = System.Drawing.Color.Red
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) = 9 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule as L1, applied to L2 and slot 3. The cross-check that L2 must be 0 when L1 is 0
    ''' happens only in btnOK's validation.
    ''' </summary>
    Private Sub txtL2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtL2.TextChanged
        i_monitor(3) = 0
        If IsNumeric(txtL2.Text) = True Then
            If txtL2.Text < 0 Then
                ToolTip1.SetToolTip(txtL2, "L2>=0")
                txtL2.ForeColor = System.Drawing.Color.Red
            Else
                txtL2.ForeColor = System.Drawing.Color.Black
                i_monitor(3) = 1
                d_l2 = Convert.ToDouble(txtL2.Text)
            End If
        Else
            ToolTip1.SetToolTip(txtL2, "L2>=0")
            txtL2.ForeColor = System.Drawing.Color.Red
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) = 9 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule applied to S1 and slot 4. S1 may be 0.
    ''' </summary>
    Private Sub txtS1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtS1.TextChanged
        i_monitor(4) = 0
        If IsNumeric(txtS1.Text) = True Then
            If txtS1.Text < 0 Then
                ToolTip1.SetToolTip(txtS1, "S1>=0")
                txtS1.ForeColor = System.Drawing.Color.Red
            Else
                txtS1.ForeColor = System.Drawing.Color.Black
                d_s1 = Convert.ToDouble(txtS1.Text)
                i_monitor(4) = 1
            End If
        Else
            ToolTip1.SetToolTip(txtS1, "S1>=0")
            txtS1.ForeColor = System.Drawing.Color.Red
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) = 9 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Leaves without committing. It restores the main form's project-info label and done flags for
    ''' the load case numbered by iLCASENO, which is the last committed case, then re-enables the
    ''' main form and closes. The branches cover cases 1 to 6; any other number only re-enables the
    ''' main form.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        '          $$IDSTARTCaseP13

        If iLCASENO <> 2 Then
            ' This form's done flag is kept only when the committed case is case 2, the case this
            ' form edits.
            iFRM07DONE = 0
        End If
        ' Each branch writes the description for its case into row 3, column 1 of dgProInfo and
        ' marks that case's forms done, so the main form again shows what was last committed.
        If iLCASENO = 1 Then
            'Below is for  frm05PREDEFLOADSAS
            frm01NEW.dgProInfo(1, 3).Value = "Pre-Defined Load Cases"

            iFRM05DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 2 Then
            'Below is for  frm07USERPRELOADCASE
            frm01NEW.dgProInfo(1, 3).Value = "User-Selected  Pre-Defined " + vbNewLine + "Axle/Tire Configuration (Uniform Pressure)"
            iFRM07DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 3 Then
            'Below is for  frm072USERTIFEONFIG
            frm01NEW.dgProInfo(1, 3).Value = "User-Selected Tire Configuration and Contact Pressure Distribution from Database"


            iFRM07_1DONE = 1
            iFRM07_2DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 4 Then
            'Below is for  frm073SEMITRAILERTRUCK
            frm01NEW.dgProInfo(1, 3).Value = "Semi-Trailor Truck Including Vehicle Dynamics"

            iFRM07_3DONE = 1
            iFRM07_4DONE = 1
            iFRMLOADFINISH = 1

        ElseIf iLCASENO = 5 Then
            'Below is for  SPECIAL NON-HIGHWAY VEHICLES
            frm01NEW.dgProInfo(1, 3).Value = "Special Non-Highway Vehicles"
            iFRM07_05DONE = 1
            iFRM07_06DONE = 1
            iFRMLOADFINISH = 1
            'Below is for  frm06USERINPUTTIRE
        ElseIf iLCASENO = 6 Then
            frm01NEW.dgProInfo(1, 3).Value = "User-Input Tire Configuration and Contact Pressure Distribution"
            iFRM06DONE = 1
            iFRM06DONE = 1
            iFRMLOADFINISH = 1
        End If
        '          $$IDENDCaseP13

        frm01NEW.Enabled = True

        ' Reverses the disabling done in the Load handler. The same block closes btnOK's path.
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvResults.Enabled = True
        frm01NEW.tvInput.SelectedNode = Nothing
        GC.Collect()

        Me.Dispose()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Toggles the txtRollFri friction input. Checking it enables the box, unchecks chbBrackFri,
    ''' sets i_fric to 1, and makes slot 6 wait for a valid coefficient. Unchecking disables the
    ''' box, sets i_fric to -1, and marks both friction slots ready.
    ''' </summary>
    Private Sub chbRollFri_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbRollFri.CheckedChanged
        ' Clearing the boxes fires their TextChanged handlers, which reset slots 6 and 7. The slot
        ' assignments further down run later and override them.
        txtRollFri.Text = ""
        txtBrackFri.Text = ""
        If chbRollFri.Checked = True Then
            txtRollFri.Enabled = True
            ' If chbBrackFri was checked, unchecking it runs that handler here, which sets i_fric
            ' to -1 and slot 6 to 1. The three lines after this run afterwards and restore this
            ' box's own state.
            chbBrackFri.Checked = False
            txtBrackFri.Enabled = False
            txtRollFri.Focus()
            ' Slot 6 stays 0 until txtRollFri_TextChanged accepts a coefficient between 0 and 1.
            i_monitor(6) = 0
            i_monitor(7) = 1
            i_fric = 1
        ElseIf chbRollFri.Checked = False Then
            txtRollFri.Enabled = False
            i_fric = -1
            i_monitor(6) = 1
            i_monitor(7) = 1
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) = 9 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Mirror of chbRollFri_CheckedChanged for txtBrackFri. It uses i_fric 2 and slot 7, and its
    ''' nested uncheck of chbRollFri is likewise overridden by the assignments that follow.
    ''' </summary>
    Private Sub chbBrackFri_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbBrackFri.CheckedChanged

        txtRollFri.Text = ""
        txtBrackFri.Text = ""
        If chbBrackFri.Checked = True Then
            txtBrackFri.Enabled = True
            ' Unchecking chbRollFri here fires its handler before i_fric and the slots below are
            ' set, so the values written below are the ones that remain.
            chbRollFri.Checked = False
            txtRollFri.Enabled = False
            txtBrackFri.Focus()
            i_fric = 2
            i_monitor(6) = 1
            i_monitor(7) = 0
        ElseIf chbBrackFri.Checked = False Then
            txtBrackFri.Enabled = False
            i_fric = -1
            i_monitor(6) = 1
            i_monitor(7) = 1
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) = 9 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Accepts a coefficient between 0 and 1 inclusive, stores it in d_friccoeff, and marks slot 6.
    ''' Values outside that range, and non-numeric text, turn the box red and leave the slot at 0.
    ''' </summary>
    Private Sub txtRollFri_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRollFri.TextChanged
        i_monitor(6) = 0
        If IsNumeric(txtRollFri.Text) = True Then
            ' The implicit conversion turns the text into a Double. For example, 0.35 passes,
            ' while 1.2 and -0.1 fall to the red branches below.
            If txtRollFri.Text >= 0 And txtRollFri.Text <= 1 Then
                txtRollFri.ForeColor = System.Drawing.Color.Black
                ' Multiplying the text by 1 forces the conversion to a numeric value.
                d_friccoeff = txtRollFri.Text * 1
                i_monitor(6) = 1
            ElseIf txtRollFri.Text < 0 Then
                txtRollFri.ForeColor = System.Drawing.Color.Red
                ToolTip1.SetToolTip(txtRollFri, "1>= Friction Coefficeint >=0")
            ElseIf txtRollFri.Text > 1 Then
                txtRollFri.ForeColor = System.Drawing.Color.Red
                ToolTip1.SetToolTip(txtRollFri, "1>= Friction Coefficeint >=0")
            End If
        Else
            txtRollFri.ForeColor = System.Drawing.Color.Red
            ToolTip1.SetToolTip(txtRollFri, "1>= Friction Coefficeint >=0")
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) = 9 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same 0 to 1 rule for txtBrackFri, recorded in slot 7. It also writes into the shared
    ''' d_friccoeff.
    ''' </summary>
    Private Sub txtBrackFri_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBrackFri.TextChanged
        i_monitor(7) = 0
        If IsNumeric(txtBrackFri.Text) = True Then
            If txtBrackFri.Text >= 0 And txtBrackFri.Text <= 1 Then
                txtBrackFri.ForeColor = System.Drawing.Color.Black
                d_friccoeff = txtBrackFri.Text
                i_monitor(7) = 1
            ElseIf txtBrackFri.Text < 0 Then
                txtBrackFri.ForeColor = System.Drawing.Color.Red
                ToolTip1.SetToolTip(txtBrackFri, "1>= Friction Coefficeint >=0")
            ElseIf txtBrackFri.Text > 1 Then
                txtBrackFri.ForeColor = System.Drawing.Color.Red
                ToolTip1.SetToolTip(txtBrackFri, "1>= Friction Coefficeint >=0")
            End If
        Else
            txtBrackFri.ForeColor = System.Drawing.Color.Red
            ToolTip1.SetToolTip(txtBrackFri, "1>= Friction Coefficeint >=0")
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) + i_monitor(3) + i_monitor(4) + i_monitor(5) + i_monitor(6) + i_monitor(7) + i_monitor(8) = 9 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Returns to the load-case chooser without committing. It restores the project-info label and
    ''' done flags for the committed case exactly as btnCancel does, then shows frm04LoadCases owned
    ''' by the main form.
    ''' </summary>
    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        '    $$IDSTARTCaseP4
        If iLCASENO <> 2 Then
            iFRM07DONE = 0
        End If
        If iLCASENO = 1 Then
            'Below is for  frm05PREDEFLOADSAS
            frm01NEW.dgProInfo(1, 3).Value = "Pre-Defined Load Cases"

            iFRM05DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 2 Then
            'Below is for  frm07USERPRELOADCASE
            frm01NEW.dgProInfo(1, 3).Value = "User-Selected  Pre-Defined " + vbNewLine + "Axle/Tire Configuration (Uniform Pressure)"
            iFRM07DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 3 Then
            'Below is for  frm072USERTIFEONFIG
            frm01NEW.dgProInfo(1, 3).Value = "User-Selected Tire Configuration and Contact Pressure Distribution from Database"


            iFRM07_1DONE = 1
            iFRM07_2DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 4 Then
            'Below is for  frm073SEMITRAILERTRUCK
            frm01NEW.dgProInfo(1, 3).Value = "Semi-Trailor Truck Including Vehicle Dynamics"

            iFRM07_3DONE = 1
            iFRM07_4DONE = 1
            iFRMLOADFINISH = 1

        ElseIf iLCASENO = 5 Then
            'Below is for  SPECIAL NON-HIGHWAY VEHICLES
            frm01NEW.dgProInfo(1, 3).Value = "Special Non-Highway Vehicles"
            iFRM07_05DONE = 1
            iFRM07_06DONE = 1
            iFRMLOADFINISH = 1
            'Below is for  frm06USERINPUTTIRE
        ElseIf iLCASENO = 6 Then
            frm01NEW.dgProInfo(1, 3).Value = "User-Input Tire Configuration and Contact Pressure Distribution"
            iFRM06DONE = 1
            iFRM06DONE = 1
            iFRMLOADFINISH = 1
        End If
        '         $$IDENDCaseP4

        frm04LoadCases.Show(frm01NEW)
        frm04LoadCases.BringToFront()
        ' The main form is not re-enabled here. It stays disabled while the chooser is shown
        ' again.
        Me.Close()
    End Sub

End Class
