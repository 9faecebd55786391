''' <summary>
''' Dialog for a non-highway vehicle load case that turns the chosen axle's tire load and contact
''' pressure into the size of a circular, elliptical or rectangular loaded area, then commits that
''' size and the staged vehicle data to shared globals. On load it reads the staged globals (names
''' ending in c) and fills the unit labels. It then either starts with defaults or restores the
''' shape and friction choice committed by an earlier OK. Choosing an axle sets the working load,
''' pressure and wheel offsets, which the shape and aspect-ratio handlers read to compute
''' dimensions. The three-slot i_monitor array records whether rolling friction, braking friction
''' and geometry inputs are valid, and the shape, ratio and friction handlers enable OK only when
''' all three are set and iANALYSIS is 0. OK derives the grid step and point count, copies staged
''' values into the committed globals, calls GenerateOffTruckLoad_LoadFile and closes the dialog.
''' </summary>
Public Class frm07_06
    Dim s_axlename As String
    ''' <summary>
    ''' Working contact pressure of the selected axle, set only by the axle selection handler as
    ''' tire load divided by loaded area; the shape formulas read this field, not the rounded text
    ''' box.
    ''' </summary>
    Dim d_tirepressure As Double = 0
    ''' <summary>
    ''' Working tire load of the selected axle (front or rear), set only by the axle selection
    ''' handler and used with d_tirepressure in every shape formula.
    ''' </summary>
    Dim d_tireload As Double = 0
    ''' <summary>
    ''' Circle radius from sqrt(load / (π · pressure)), so that π·r² equals load / pressure;
    ''' committed to GlobVar_frm07_06.dCIRR on OK.
    ''' </summary>
    Dim d_cirr As Double = 0
    ''' <summary>
    ''' Ellipse length from sqrt(load / (0.5227 · pressure)); on OK half of it gives the x extent
    ''' and 0.3 of it the y extent.
    ''' </summary>
    Dim d_elll As Double = 0
    ''' <summary>
    ''' Rectangle side a; it is always b divided by the aspect ratio, so a · b equals load /
    ''' pressure.
    ''' </summary>
    Dim d_recta As Double = 0
    ''' <summary>
    ''' Rectangle side b, computed first as sqrt(load · ratio / pressure).
    ''' </summary>
    Dim d_rectb As Double = 0
    ''' <summary>
    ''' Last aspect ratio that passed the positive-number check; a rejected entry leaves it
    ''' unchanged.
    ''' </summary>
    Dim d_rectasp As Double = 0
    Dim d_rollingradius As Double = 0
    Dim s_seluserpreloadgeo As String

    'User Pre-Defined Geometry of Loaded Area
    Dim i_seluserpreloadgeo As Integer
    'selected wheel for loading
    Dim i_finalwheelimage As Integer
    ''' <summary>
    ''' Front and rear wheel codes copied from the staged globals at load; the axle handler copies
    ''' one of them into i_finalwheelimage and maps it to offsets and a picture.
    ''' </summary>
    Dim i_frontimage As Integer
    Dim i_rearimage As Integer
    ''' <summary>
    ''' Staged front and rear tire loads and loaded area, copied once at load so that switching
    ''' axles needs no further reads of the globals.
    ''' </summary>
    Dim d_ftireload As Double
    Dim d_rtireload As Double
    Dim d_loadedarea As Double
    ''' <summary>
    ''' Length offset (d_xl1) and width offset (d_xs1) of the loaded area, chosen by wheel code in
    ''' the axle handler; OK adds them to the area's length and width.
    ''' </summary>
    Dim d_xl1 As Double
    Dim d_xs1 As Double
    ''' <summary>
    ''' Friction coefficient and type; type 0 means none, 1 rolling and 2 braking, matching the
    ''' iFRICTYPE values written on OK.
    ''' </summary>
    Dim d_fric As Double = 0
    Dim i_fric As Integer = 0
    ''' <summary>
    ''' Validity flags: slot 0 rolling friction, slot 1 braking friction, slot 2 geometry; each is 1
    ''' when valid, so a sum of 3 means every input is acceptable.
    ''' </summary>
    Dim i_monitor(2) As Integer


    Private Sub frm07_06_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim d_pressure As Double = 0
        Me.BringToFront()
        ' The main form and its trees stay disabled while this dialog is open; OK and Cancel
        ' re-enable them.
        frm01NEW.Enabled = False
        frm01NEW.tvInput.Enabled = False
        frm01NEW.tvProInfo.Enabled = False
        frm01NEW.tvProject.Enabled = False
        frm01NEW.tvResults.Enabled = False
        ' Clearing all three radio buttons makes the later Checked = True a real change, so that
        ' shape's CheckedChanged handler runs and computes a dimension.
        rbCircle.Checked = False
        rbRectangle.Checked = False
        rbEllipse.Checked = False
        ' iUNITS 1 picks SI labels and unit codes, 0 US customary; any other value leaves the unit
        ' globals as they were.
        If iUNITS = 1 Then 'SI units are selected
            sSTRESSUNIT = "kPa" 'stress unit 
            sFORCEUNIT = "kN"
            sLENGTHUNIT = "m"
            sLENGTHUNITMM = "mm"
            sSPEEDUNIT = "km/h"
            sTEMPUNIT = "°C"
            sSYSUNITS = "SI Units"
            iTFUNIT = 1
            iTLUNIT = 1
            iTVLUNIT = 6
            iTVTUNIT = 1
        ElseIf iUNITS = 0 Then 'US Customary Units are selected
            iTFUNIT = 5
            iTLUNIT = 5
            iTVLUNIT = 7
            iTVTUNIT = 1
            sSYSUNITS = "US Customary Units"
            sSTRESSUNIT = "psi"
            sFORCEUNIT = "lb"
            sLENGTHUNIT = "in"
            sLENGTHUNITMM = "in"
            sSPEEDUNIT = "mph"
            sTEMPUNIT = "°F"
        End If
        btnNext.Enabled = False
        btnOK.Enabled = True
        lblAxleLoadU.Text = sFORCEUNIT
        lblTirePressureU.Text = sSTRESSUNIT
        lblCircleCalRU.Text = sLENGTHUNIT
        lblEllipseCalLU.Text = sLENGTHUNIT
        lblRectCalbUnits.Text = sLENGTHUNIT
        lblRectCalaUnits.Text = sLENGTHUNIT

        ' The staged globals are read only here; the handlers work from these fields afterwards.
        d_ftireload = dFRONTTIRELOADc
        d_rtireload = dREARTIRELOADc
        d_loadedarea = dLOADEDAREAc
        i_frontimage = iFRONTWHEELTOANALYSISc
        i_rearimage = iREARWHEELTOANALYSISc
        txtTypeVehi.Text = sVEHICLETYPEc
        txtManufact.Text = sVEHICLEMANUc
        txtTireLoad.Text = FormatNumber(d_ftireload, 0)
        txtTireType.Text = GlobVar_frm07_05.sTIRETYPEc
        ' Example: a load of 50 over an area of 0.1 gives 500; the axle handler later rewrites
        ' this box for whichever axle is selected.
        d_pressure = dFRONTTIRELOADc / dLOADEDAREAc
        txtTirePressure.Text = FormatNumber(d_pressure, 0)
        ' Both friction flags start valid because no friction box is checked; the shape handler
        ' sets the geometry flag.
        i_monitor(0) = 1
        i_monitor(1) = 1
        ' A count of zero means OK has never been pressed for this form, so defaults are set; a
        ' positive count restores the committed choices.
        If iFRM07_06NOOFLOAD = 0 Then
            btnOK.Enabled = False
            ' The axle index is set before the shape because an index change runs the axle
            ' handler, which fills d_tireload and d_tirepressure; the shape handler needs them to
            ' compute a dimension.
            cbbAxleAnalysis.SelectedIndex = 0
            rbCircle.Checked = True
            chbRollFric.Checked = False
            chbBrakingFric.Checked = False
            txtBreakFric.Enabled = False
            txtRollFric.Enabled = False
        ElseIf iFRM07_06NOOFLOAD > 0 Then
            cbbAxleAnalysis.SelectedIndex = GlobVar_frm07_06.iSELAXLE
            If iLOADSHAPE = 0 Then
                ' Checking the radio runs its handler, which recomputes the radius from the
                ' current load; the lines below then overwrite the field and box with the
                ' committed radius.
                rbCircle.Checked = True
                d_cirr = GlobVar_frm07_06.dCIRR
                If iUNITS = 0 Then
                    ' US values show one decimal and SI values three, the same rule the handlers
                    ' use.
                    txtCircleCalR.Text = FormatNumber(CStr(d_cirr), 1)
                ElseIf iUNITS = 1 Then
                    txtCircleCalR.Text = FormatNumber(CStr(d_cirr), 3)
                End If
            ElseIf iLOADSHAPE = 1 Then
                rbEllipse.Checked = True
                d_elll = GlobVar_frm07_06.dELLL
                If iUNITS = 0 Then
                    txtEllipseCalL.Text = FormatNumber(CStr(d_elll), 1)
                ElseIf iUNITS = 1 Then
                    txtEllipseCalL.Text = FormatNumber(CStr(d_elll), 3)
                End If
            ElseIf iLOADSHAPE = 2 Then
                ' Checking the rectangle radio runs its handler with the ratio box as it stands,
                ' which can leave the geometry flag at 0 until the ratio text below is set.
                rbRectangle.Checked = True
                d_recta = GlobVar_frm07_06.dRECTa
                d_rectb = GlobVar_frm07_06.dRECTb
                d_rectasp = GlobVar_frm07_06.dRECTASP
                ' Assigning the text raises TextChanged, which, when load and pressure are
                ' positive, recomputes d_recta and d_rectb from the restored ratio, so the boxes
                ' below show the recomputed values, not the committed ones.
                txtRectAspRatio.Text = d_rectasp
                If iUNITS = 0 Then
                    txtRectCala.Text = FormatNumber(CStr(d_recta), 1)
                    txtRectCalb.Text = FormatNumber(CStr(d_rectb), 1)
                ElseIf iUNITS = 1 Then
                    txtRectCala.Text = FormatNumber(CStr(d_recta), 3)
                    txtRectCalb.Text = FormatNumber(CStr(d_rectb), 3)
                End If
            End If
            ' Each checkbox is set before its text because checking a box runs a handler that
            ' empties both friction boxes; the text assignment then runs TextChanged, which
            ' validates the restored coefficient.
            i_fric = iFRICTYPE
            d_fric = dFRIC
            If i_fric = 0 Then
                chbRollFric.Checked = False
                chbBrakingFric.Checked = False
                txtRollFric.Enabled = False
                txtRollFric.Text = ""
                txtBreakFric.Enabled = False
                txtBreakFric.Text = ""
            ElseIf i_fric = 1 Then
                chbRollFric.Checked = True
                chbBrakingFric.Checked = False
                txtRollFric.Enabled = True
                txtRollFric.Text = d_fric
                txtBreakFric.Enabled = False
                txtBreakFric.Text = ""
            ElseIf i_fric = 2 Then
                chbRollFric.Checked = False
                chbBrakingFric.Checked = True
                txtRollFric.Enabled = False
                txtRollFric.Text = ""
                txtBreakFric.Enabled = True
                txtBreakFric.Text = d_fric
            End If

            ' After restoring, all three flags are forced to 1, overriding whatever the handlers
            ' set above.
            Dim loop1 As Integer
            For loop1 = 0 To 2
                i_monitor(loop1) = 1
            Next
            ' In this restore path OK depends only on iANALYSIS not being 1000, whereas the
            ' handlers require iANALYSIS to be 0.
            If iANALYSIS = 1000 Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If
        End If
        ' Closes the preceding step's form once this one is filled in; btnPrevious shows it again.
        frm07_05nonhigh.Close()
        SetFonts()
    End Sub
    ''' <summary>
    ''' Applies the second family in FntFC to the form at 8.25 pt and to each listed control at 9
    ''' pt; FntFC must hold at least two families or Families(1) is out of range.
    ''' </summary>
    Private Sub SetFonts()
        Me.Font = New Font(FntFC.Families(1), 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        gbData.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        gbFric.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        gbGeoLoadArea.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        gbPicture.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        gbRectCalValueab.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblAxleLoadU.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblCircleCalR.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblCircleCalRU.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblEllipseCalL.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblEllipseCalLU.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblRectAspRatio.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblRectCala.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblRectCalaUnits.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblRectCalb.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblRectCalbUnits.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblTire.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblTireLoad.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblTirePressure.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblTirePressureU.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblTypeVehicle.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label1.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label2.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label29.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtBreakFric.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtCircleCalR.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtEllipseCalL.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtManufact.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtRectAspRatio.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtRectCala.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtRectCalb.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtRollFric.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtTireLoad.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtTirePressure.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtTireType.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtTypeVehi.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        btnCancel.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnNext.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnOK.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnPrevious.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        btnCancel.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        cbbAxleAnalysis.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        chbBrakingFric.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        chbRollFric.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        rbCircle.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        rbEllipse.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        rbRectangle.Font = New Font(FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    End Sub

    ''' <summary>
    ''' Acts only when the circle becomes checked; the radios that become unchecked run their
    ''' handlers with Checked False, and those do nothing.
    ''' </summary>
    Private Sub rbCircle_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCircle.CheckedChanged
        If rbCircle.Checked = True Then
            pbGeometry.Size = New System.Drawing.Size(127, 127)
            ' The previous bitmap is disposed before it is replaced so that its resources are
            ' released on each shape switch.
            If pbGeometry.Image IsNot Nothing Then pbGeometry.Image.Dispose()
            pbGeometry.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "circle.jpg")
            pbGeometry.Location = New System.Drawing.Point(114, 13)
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
            ' A circle needs no extra input, so geometry counts as valid at once.
            i_monitor(2) = 1
            ' A checked friction box keeps the flag set by its own TextChanged check; an unchecked
            ' box counts as valid.
            If chbRollFric.Checked <> True Then
                i_monitor(0) = 1
            End If
            If chbBrakingFric.Checked <> True Then
                i_monitor(1) = 1
            End If
            ' The positivity test reads the rounded text boxes while the formula uses the fields.
            ' Example: load 50 and pressure 500 give area 0.1 and r = sqrt(0.1 / π) ≈ 0.1784,
            ' shown as 0.178 in SI.
            If IsNumeric(txtTireLoad.Text) = True And IsNumeric(txtTirePressure.Text) = True Then
                If CDbl(txtTireLoad.Text) > 0 And CDbl(txtTirePressure.Text) > 0 Then
                    d_cirr = Math.Sqrt(d_tireload / (Math.PI * d_tirepressure))
                    If iUNITS = 0 Then
                        txtCircleCalR.Text = FormatNumber(d_cirr, 1)
                    Else
                        txtCircleCalR.Text = FormatNumber(d_cirr, 3)
                    End If
                End If
            End If

            ' OK is enabled only when all three flags are 1 and iANALYSIS is 0.
            If i_monitor(0) + i_monitor(1) + i_monitor(2) = 3 And iANALYSIS = 0 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If
            s_seluserpreloadgeo = "Circle"
        End If
    End Sub

    Private Sub rbELLIPSE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbEllipse.CheckedChanged
        If rbEllipse.Checked = True Then
            pbGeometry.Size = New System.Drawing.Size(200, 120)
            If pbGeometry.Image IsNot Nothing Then pbGeometry.Image.Dispose()
            pbGeometry.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "ellipse.jpg")
            pbGeometry.Location = New System.Drawing.Point(114, 13)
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
            i_monitor(2) = 1
            If chbRollFric.Checked <> True Then
                i_monitor(0) = 1
            End If
            If chbBrakingFric.Checked <> True Then
                i_monitor(1) = 1
            End If
            If IsNumeric(txtTireLoad.Text) = True And IsNumeric(txtTirePressure.Text) = True Then
                If CDbl(txtTireLoad.Text) > 0 And CDbl(txtTirePressure.Text) > 0 Then
                    ' The ellipse area is taken as 0.5227 · L²; for area 0.1, L = sqrt(0.1 /
                    ' 0.5227) ≈ 0.437.
                    d_elll = Math.Sqrt(d_tireload / (0.5227 * d_tirepressure))
                    If iUNITS = 0 Then
                        txtEllipseCalL.Text = FormatNumber(d_elll, 1)
                    Else
                        txtEllipseCalL.Text = FormatNumber(d_elll, 3)
                    End If
                End If
            End If
            If i_monitor(0) + i_monitor(1) + i_monitor(2) = 3 And iANALYSIS = 0 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If
            s_seluserpreloadgeo = "Ellipse"

        End If
    End Sub

    Private Sub rbRECTANGLE_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbRectangle.CheckedChanged
        If rbRectangle.Checked = True Then
            pbGeometry.Size = New System.Drawing.Size(200, 127)
            If pbGeometry.Image IsNot Nothing Then pbGeometry.Image.Dispose()
            pbGeometry.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "rectangle.jpg")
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
            ' A rectangle needs a positive aspect ratio, so geometry starts invalid and is set to
            ' 1 only if the ratio box passes the check below.
            i_monitor(2) = 0
            If chbRollFric.Checked <> True Then
                i_monitor(0) = 1
            End If
            If chbBrakingFric.Checked <> True Then
                i_monitor(1) = 1
            End If
            ' This repeats the ratio box's TextChanged logic because switching shape does not
            ' change that text, so the check would not otherwise run.
            If IsNumeric(txtRectAspRatio.Text) = True Then
                If CDbl(txtRectAspRatio.Text) > 0 Then
                    d_rectasp = CDbl(txtRectAspRatio.Text)
                    txtRectAspRatio.ForeColor = Color.Black
                    i_monitor(2) = 1
                    If IsNumeric(txtTireLoad.Text) = True And IsNumeric(txtTirePressure.Text) = True Then
                        If CDbl(txtTireLoad.Text) > 0 And CDbl(txtTirePressure.Text) > 0 Then
                            d_rectasp = CDbl(txtRectAspRatio.Text)
                            ' Example: area 0.1 and ratio 2 give b = sqrt(0.2) ≈ 0.447 and a ≈
                            ' 0.224, whose product is 0.1 and whose ratio b/a is 2.
                            d_rectb = Math.Sqrt(d_tireload * d_rectasp / d_tirepressure)
                            d_recta = d_rectb / d_rectasp
                            If iUNITS = 0 Then
                                txtRectCala.Text = FormatNumber(d_recta, 1)
                                txtRectCalb.Text = FormatNumber(d_rectb, 1)
                            Else
                                txtRectCala.Text = FormatNumber(d_recta, 3)
                                txtRectCalb.Text = FormatNumber(d_rectb, 3)
                            End If
                        Else
                            txtRectCala.Text = ""
                            txtRectCalb.Text = ""
                        End If
                    Else
                        txtRectCala.Text = ""
                        txtRectCalb.Text = ""
                    End If
                Else
                    txtRectCala.Text = ""
                    txtRectCalb.Text = ""
                    ' Red marks a zero or negative ratio; the a and b boxes are blanked, but
                    ' d_recta and d_rectb keep their earlier values.
                    txtRectAspRatio.ForeColor = Color.Red
                End If
            Else
                txtRectCala.Text = ""
                txtRectCalb.Text = ""
                txtRectAspRatio.ForeColor = Color.Red
            End If
            If i_monitor(0) + i_monitor(1) + i_monitor(2) = 3 And iANALYSIS = 0 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If
            s_seluserpreloadgeo = "Rectangle"

        End If
    End Sub

    ''' <summary>
    ''' Commits the dialog by turning the chosen shape into loaded-area extents and a grid, copying
    ''' every staged value into its committed global and then handing control back to the main form.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim d_tempdx As Double = 0
        Dim d_ltmp As Double
        Dim i_tmp As Integer = 512
        Dim _Dx As Double = 0

        ' When the staged load case number differs from the committed one, the done flags and
        ' counts of steps 12 to 14 are reset, and the icons of tree nodes 1 and 2 are set to image
        ' 0.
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

        sLCASE = sLCASEc
        iLCASENO = iLCASENOc
        GlobVar_frm07_06.iSELAXLE = cbbAxleAnalysis.SelectedIndex
        GlobVar_frm07_06.sSELAXLE = cbbAxleAnalysis.SelectedItem
        If chbRollFric.Checked = True Then
            iFRICTYPE = 1
            ' The box text is converted to Double implicitly when assigned to dFRIC.
            dFRIC = txtRollFric.Text
        ElseIf chbBrakingFric.Checked = True Then
            iFRICTYPE = 2
            dFRIC = txtBreakFric.Text
        Else
            iFRICTYPE = 0
            dFRIC = 0
        End If
        ' These boxes hold FormatNumber output with no decimals, so the committed load and
        ' pressure are rounded values, unlike the fields used for the dimensions.
        GlobVar_frm07_06.dTIRELOAD = txtTireLoad.Text
        GlobVar_frm07_06.dTIREPRESSURE = txtTirePressure.Text
        dXL1 = d_xl1
        dXS1 = d_xs1

        ' Each shape takes its grid step from its own size: radius / 9 for a circle, length / 22
        ' for an ellipse and side a / 18 for a rectangle.
        If rbCircle.Checked = True Then
            d_tempdx = d_cirr / 9
            GlobVar_frm07_06.dCIRR = d_cirr
            sLOADSHAPE = "Circle"
            iLOADSHAPE = 0

            dimageL1 = d_xl1
            dimageL2 = 0
            dimageS1 = d_xs1
            ' A circle extends one radius from its center in every direction, so all four extents
            ' equal the radius.
            dimageXC = d_cirr
            dimageYC = d_cirr
            dimageXE = d_cirr
            dimageYE = d_cirr

            ' Width is the two half-widths plus the width offset; length is the two half-lengths
            ' plus the length offset (dimageL2 is 0 here).
            dLOADAREAWIDTH = dimageYC + dimageYE + dimageS1
            dLOADAREALENGTH = dimageXC + dimageXE + dimageL1 + dimageL2
            ' Example: r = 0.178 with no offsets gives length 0.356 and step 0.0198, so 3.2 · 18 −
            ' 1 = 56.6 leads to 513 points; d_ltmp ≈ 10.15 and the center ≈ 5.25. With zero
            ' offsets, length / step is always 18 whatever the radius.
            i_tmp = NoofFourierAreaDiv(dLOADAREALENGTH, d_tempdx)
            d_ltmp = i_tmp * d_tempdx
            iLOADNOOFDIVX = i_tmp
            iLOADNOOFDIVY = i_tmp
            ' The center is the midpoint between the end of the loaded length and the end of the
            ' grid of i_tmp steps.
            dLOADINGAREACENTER = (d_ltmp + dLOADAREALENGTH) * 0.5

        ElseIf rbEllipse.Checked = True Then
            d_tempdx = d_elll / 22
            GlobVar_frm07_06.dELLL = d_elll
            sLOADSHAPE = "Ellipse"
            dimageL1 = d_xl1
            dimageL2 = 0
            dimageS1 = d_xs1
            dimageXC = d_elll * 0.5
            ' The y extents are 0.6 of the x extents, so the ellipse is 0.6 times as wide as it is
            ' long.
            dimageYC = d_elll * 0.5 * 0.6
            dimageXE = d_elll * 0.5
            dimageYE = d_elll * 0.5 * 0.6
            iLOADSHAPE = 1

            dLOADAREAWIDTH = dimageYC + dimageYE + dimageS1
            dLOADAREALENGTH = dimageXC + dimageXE + dimageL1 + dimageL2
            i_tmp = NoofFourierAreaDiv(dLOADAREALENGTH, d_tempdx)
            d_ltmp = i_tmp * d_tempdx
            iLOADNOOFDIVX = i_tmp
            iLOADNOOFDIVY = i_tmp
            dLOADINGAREACENTER = (d_ltmp + dLOADAREALENGTH) * 0.5

        ElseIf rbRectangle.Checked = True Then
            ' With no length offset, length / step is again 18 as for the circle, so the point
            ' count is 513.
            d_tempdx = d_recta / 18
            sLOADSHAPE = "Rectangle"
            GlobVar_frm07_06.dRECTASP = d_rectasp
            GlobVar_frm07_06.dRECTa = d_recta
            GlobVar_frm07_06.dRECTb = d_rectb
            dimageL1 = d_xl1
            dimageL2 = 0
            dimageS1 = d_xs1
            dimageXC = d_recta * 0.5
            dimageYC = d_rectb * 0.5
            dimageXE = d_recta * 0.5
            dimageYE = d_rectb * 0.5
            iLOADSHAPE = 2

            dLOADAREAWIDTH = dimageYC + dimageYE + dimageS1
            dLOADAREALENGTH = dimageXC + dimageXE + dimageL1 + dimageL2
            i_tmp = NoofFourierAreaDiv(dLOADAREALENGTH, d_tempdx)
            d_ltmp = i_tmp * d_tempdx
            iLOADNOOFDIVX = i_tmp
            iLOADNOOFDIVY = i_tmp
            dLOADINGAREACENTER = (d_ltmp + dLOADAREALENGTH) * 0.5

        End If

        ' dRESDYX takes the same center value computed for the selected shape.
        dRESDYX = dLOADINGAREACENTER

        ' Every staged value is copied into its committed global before
        ' GenerateOffTruckLoad_LoadFile is called below.
        sVEHICLETYPE = sVEHICLETYPEc
        iVEHICLETYPEINDEX = iVEHICLETYPEINDEXc
        sVEHICLEMANU = sVEHICLEMANUc
        iVEHICLEMANUINDEX = iVEHICLEMANUINDEXc
        sVEHICLEPID = sVEHICLEPIDc
        iVEHICLEPIDINDEX = iVEHICLEPIDINDEXc
        sVEHICLEUSERID = sVEHICLEUSERIDc
        sFRONTAXLECONFIG = sFRONTAXLECONFIGc
        sREARAXLECONFIG = sREARAXLECONFIGc
        iNOOFFRONTTIRES = iNOOFFRONTTIRESc
        iNOOFREARTIRES = iNOOFREARTIRESc
        GlobVar_frm07_05.dL1 = dL1c
        GlobVar_frm07_05.dL2 = dL2c
        GlobVar_frm07_05.dS1 = dS1c
        iFINALWHEELTOANALYSIS = iFINALWHEELTOANALYSISc
        iREARWHEELTOANALYSIS = iREARWHEELTOANALYSISc
        iFRONTWHEELTOANALYSIS = iFRONTWHEELTOANALYSISc
        dEDGETOLC = dEDGETOLCc
        GlobVar_frm07_05.sTIRETYPE = GlobVar_frm07_05.sTIRETYPEc
        GlobVar_frm07_05.iTIRETYPEINDEX = iTIRETYPEINDEXc
        dLOADEDAREA = dLOADEDAREAc
        dFRONTEMPTYLOAD = dFRONTEMPTYLOADc
        dREAREMPTYLOAD = dREAREMPTYLOADc
        dPAYLOAD = dPAYLOADc
        dLOADCENTER = dLOADCENTERc
        dFRONTAXLELOAD = dFRONTAXLELOADc
        dREARAXLELOAD = dREARAXLELOADc
        dFRONTAXLELOADP = dFRONTAXLELOADPc
        dREARAXLELOADP = dREARAXLELOADPc
        dFRONTTIRELOAD = dFRONTTIRELOADc
        dREARTIRELOAD = dREARTIRELOADc
        Call GenerateOffTruckLoad_LoadFile()
        ' The other load-case forms are marked not done and this one done; the incremented count
        ' makes the next Load restore the committed choices instead of using defaults.
        iFRM05DONE = 0
        iFRM07DONE = 0
        iFRM07_2DONE = 0
        iFRM07_4DONE = 0
        iFRM07_06DONE = 1
        iFRM06DONE = 0
        iFRM07_06NOOFLOAD = iFRM07_06NOOFLOAD + 1
        iFRMLOADFINISH = 1
        iFRMLOADSIGNAL = 1

        ' The first child of input node 0 gets image 1 as both normal and selected icon.
        frm01NEW.tvInput.Nodes(0).Nodes(0).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(0).Nodes(0).ImageIndex = 1

        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvResults.Enabled = True
        frm01NEW.tvInput.SelectedNode = Nothing
        ' The run button check happens after the main form is re-enabled.
        frm01NEW.btnRunAnalysis_enabled()

        ' The form is disposed and then closed, so nothing on it can be read after OK.
        GC.Collect()
        Me.Dispose()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Picks a grid point count of 513, 1025 or 2049 from 3.2 times the loaded length measured in
    ''' steps, minus one. Assigning the Double to an Integer rounds to nearest with ties to even, so
    ''' 56.6 becomes 57 and gives 513, 700 gives 1025 and 1500 gives 2049. A zero _Dx makes the
    ''' quotient infinite, and that conversion throws OverflowException.
    ''' </summary>
    Private Function NoofFourierAreaDiv(ByVal _LoadAreaLength As Double, ByVal _Dx As Double) As Integer
        Dim i_NoDivptsY As Integer = 1
        Dim i_NoDivptsY_temp As Integer = 1
        i_NoDivptsY = CDbl(3.2 * _LoadAreaLength / (_Dx)) - 1
        ' The three ranges cover every integer, so the initial 1 is never returned and each result
        ' is a power of two plus one.
        If i_NoDivptsY <= 512 Then
            i_NoDivptsY_temp = 513
        ElseIf i_NoDivptsY <= 1024 And i_NoDivptsY >= 513 Then
            i_NoDivptsY_temp = 1025
        ElseIf i_NoDivptsY >= 1025 Then
            i_NoDivptsY_temp = 2049
        End If

        Return i_NoDivptsY_temp
    End Function

    ''' <summary>
    ''' Index 0 picks the front axle and index 1 the rear. It sets the working load, pressure, wheel
    ''' offsets and picture, then recomputes the dimension of whichever shape is checked. It does
    ''' not re-evaluate the OK button.
    ''' </summary>
    Private Sub cbbAxleAnalysis_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbbAxleAnalysis.SelectedIndexChanged
        Dim d_pressure As Double
        If cbbAxleAnalysis.SelectedIndex = 0 Then
            txtTireLoad.Text = FormatNumber(d_ftireload, 0)
            txtTirePressure.Text = FormatNumber(d_ftireload / d_loadedarea, 0)
            d_tireload = d_ftireload
            d_tirepressure = d_ftireload / d_loadedarea
            i_finalwheelimage = i_frontimage
            ' Front wheel codes 1 and 3 use no offsets and code 5 uses dS1c as the width offset;
            ' any other code leaves the previous offsets and picture in place.
            If i_finalwheelimage = 1 Then
                d_xl1 = 0
                d_xs1 = 0
                If pbSelAxle.Image IsNot Nothing Then pbSelAxle.Image.Dispose()
                pbSelAxle.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "WL 1.jpg")
            ElseIf i_finalwheelimage = 3 Then
                d_xl1 = 0
                d_xs1 = 0
                If pbSelAxle.Image IsNot Nothing Then pbSelAxle.Image.Dispose()
                pbSelAxle.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "WL 3.jpg")
            ElseIf i_finalwheelimage = 5 Then
                d_xl1 = 0
                d_xs1 = dS1c
                If pbSelAxle.Image IsNot Nothing Then pbSelAxle.Image.Dispose()
                pbSelAxle.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "FL 1.jpg")
            End If
        ElseIf cbbAxleAnalysis.SelectedIndex = 1 Then
            txtTireLoad.Text = FormatNumber(d_rtireload, 0)
            txtTirePressure.Text = FormatNumber(d_rtireload / d_loadedarea, 0)
            d_tireload = d_rtireload
            d_tirepressure = d_rtireload / d_loadedarea
            i_finalwheelimage = i_rearimage
            ' Rear wheel code 2 uses dS1c as the width offset, code 4 uses dL2c as the length
            ' offset, and code 6 uses none.
            If i_finalwheelimage = 2 Then
                d_xl1 = 0
                d_xs1 = dS1c
                If pbSelAxle.Image IsNot Nothing Then pbSelAxle.Image.Dispose()
                pbSelAxle.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "WL 2.jpg")
            ElseIf i_finalwheelimage = 4 Then
                d_xl1 = dL2c
                d_xs1 = 0
                If pbSelAxle.Image IsNot Nothing Then pbSelAxle.Image.Dispose()
                pbSelAxle.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "WL 4.jpg")
            ElseIf i_finalwheelimage = 6 Then
                d_xl1 = 0
                d_xs1 = 0
                If pbSelAxle.Image IsNot Nothing Then pbSelAxle.Image.Dispose()
                pbSelAxle.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "FL 2.jpg")
            End If
        End If
        ' The same formulas as the shape handlers are repeated here so that a shape chosen before
        ' an axle switch follows the new load.
        If rbCircle.Checked = True Then
            If IsNumeric(txtTireLoad.Text) = True And IsNumeric(txtTirePressure.Text) = True Then
                If CDbl(txtTireLoad.Text) > 0 And CDbl(txtTirePressure.Text) > 0 Then
                    d_cirr = Math.Sqrt(d_tireload / (Math.PI * d_tirepressure))
                    If iUNITS = 0 Then
                        txtCircleCalR.Text = FormatNumber(d_cirr, 1)
                    Else
                        txtCircleCalR.Text = FormatNumber(d_cirr, 3)
                    End If
                End If
            End If
        ElseIf rbEllipse.Checked = True Then
            If IsNumeric(txtTireLoad.Text) = True And IsNumeric(txtTirePressure.Text) = True Then
                If CDbl(txtTireLoad.Text) > 0 And CDbl(txtTirePressure.Text) > 0 Then
                    d_elll = Math.Sqrt(d_tireload / (0.5227 * d_tirepressure))
                    If iUNITS = 0 Then
                        txtEllipseCalL.Text = FormatNumber(d_elll, 1)
                    Else
                        txtEllipseCalL.Text = FormatNumber(d_elll, 3)
                    End If
                End If
            End If
        ElseIf rbRectangle.Checked = True Then
            If IsNumeric(txtRectAspRatio.Text) = True Then
                If CDbl(txtRectAspRatio.Text) > 0 Then
                    d_rectasp = CDbl(txtRectAspRatio.Text)
                    txtRectAspRatio.ForeColor = Color.Black
                    i_monitor(2) = 1
                    If IsNumeric(txtTireLoad.Text) = True And IsNumeric(txtTirePressure.Text) = True Then
                        If CDbl(txtTireLoad.Text) > 0 And CDbl(txtTirePressure.Text) > 0 Then
                            d_rectasp = CDbl(txtRectAspRatio.Text)
                            d_rectb = Math.Sqrt(d_tireload * d_rectasp / d_tirepressure)
                            d_recta = d_rectb / d_rectasp
                            If iUNITS = 0 Then
                                txtRectCala.Text = FormatNumber(d_recta, 1)
                                txtRectCalb.Text = FormatNumber(d_rectb, 1)
                            Else
                                txtRectCala.Text = FormatNumber(d_recta, 3)
                                txtRectCalb.Text = FormatNumber(d_rectb, 3)
                            End If
                        Else
                            txtRectCala.Text = ""
                            txtRectCalb.Text = ""
                        End If
                    Else
                        txtRectCala.Text = ""
                        txtRectCalb.Text = ""
                    End If
                Else
                    txtRectCala.Text = ""
                    txtRectCalb.Text = ""
                    txtRectAspRatio.ForeColor = Color.Red
                End If
            Else
                txtRectCala.Text = ""
                txtRectCalb.Text = ""
                txtRectAspRatio.ForeColor = Color.Red
            End If
        End If
    End Sub

    ''' <summary>
    ''' The geometry flag is cleared first and set again only for a positive numeric ratio, so zero,
    ''' negative, empty or non-numeric text leaves OK disabled.
    ''' </summary>
    Private Sub txtRectAspRatio_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRectAspRatio.TextChanged
        i_monitor(2) = 0
        If IsNumeric(txtRectAspRatio.Text) = True Then
            If CDbl(txtRectAspRatio.Text) > 0 Then
                d_rectasp = CDbl(txtRectAspRatio.Text)
                txtRectAspRatio.ForeColor = Color.Black
                i_monitor(2) = 1
                ' If load or pressure is not positive, the a and b boxes are blanked but the ratio
                ' still counts as valid.
                If IsNumeric(txtTireLoad.Text) = True And IsNumeric(txtTirePressure.Text) = True Then
                    If CDbl(txtTireLoad.Text) > 0 And CDbl(txtTirePressure.Text) > 0 Then
                        d_rectasp = CDbl(txtRectAspRatio.Text)
                        d_rectb = Math.Sqrt(d_tireload * d_rectasp / d_tirepressure)
                        d_recta = d_rectb / d_rectasp
                        If iUNITS = 0 Then
                            txtRectCala.Text = FormatNumber(d_recta, 1)
                            txtRectCalb.Text = FormatNumber(d_rectb, 1)
                        Else
                            txtRectCala.Text = FormatNumber(d_recta, 3)
                            txtRectCalb.Text = FormatNumber(d_rectb, 3)
                        End If
                    Else
                        txtRectCala.Text = ""
                        txtRectCalb.Text = ""
                    End If
                Else
                    txtRectCala.Text = ""
                    txtRectCalb.Text = ""
                End If
            Else
                txtRectCala.Text = ""
                txtRectCalb.Text = ""
                txtRectAspRatio.ForeColor = Color.Red
            End If
        Else
            txtRectCala.Text = ""
            txtRectCalb.Text = ""
            txtRectAspRatio.ForeColor = Color.Red
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) = 3 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Puts back the done flag for the committed load case iLCASENO, writes that case's description
    ''' into grid cell (1, 3) and re-enables the main form; nothing entered in this dialog is
    ''' committed.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' For every case except 5, the 07_05 step is marked not done.
        If iLCASENO <> 5 Then
            iFRM07_05DONE = 0
        End If
        If iLCASENO = 1 Then
            frm01NEW.dgProInfo(1, 3).Value = ("Pre-Defined Load Cases")
            iFRM05DONE = 1
            iFRMLOADFINISH = 1
        ElseIf iLCASENO = 2 Then
            frm01NEW.dgProInfo(1, 3).Value = ("User-Selected  Pre-Defined " & vbCrLf & "Axle/Tire Configuration (Uniform Pressure)")
            iFRM07DONE = 1
            iFRMLOADFINISH = 1

        ElseIf iLCASENO = 3 Then
            frm01NEW.dgProInfo(1, 3).Value = ("User-Selected Tire Configuration and Contact Pressure Distribution from Database")
            iFRM07_1DONE = 1
            iFRM07_2DONE = 1
            iFRMLOADFINISH = 1

        ElseIf iLCASENO = 4 Then
            frm01NEW.dgProInfo(1, 3).Value = ("Semi-Trailor Truck Including Vehicle Dynamics")
            iFRM07_3DONE = 1
            iFRM07_4DONE = 1
            iFRMLOADFINISH = 1

        ElseIf iLCASENO = 5 Then
            frm01NEW.dgProInfo(1, 3).Value = ("Special Non-Highway Vehicles")
            iFRM07_05DONE = 1
            iFRM07_06DONE = 1
            iFRMLOADFINISH = 1

        ElseIf iLCASENO = 6 Then
            frm01NEW.dgProInfo(1, 3).Value = ("User-Input Tire Configuration and Contact Pressure Distribution")
            iFRM06DONE = 1
            iFRM06DONE = 1
            iFRMLOADFINISH = 1
        End If

        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvResults.Enabled = True
        frm01NEW.tvInput.SelectedNode = Nothing
        GC.Collect()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Accepts a coefficient from 0 to 1 inclusive; empty, non-numeric or out-of-range text turns
    ''' red and clears flag 0. The checkbox handlers' text clearing also passes through here.
    ''' </summary>
    Private Sub txtRollFric_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRollFric.TextChanged
        i_monitor(0) = 0
        If IsNumeric(txtRollFric.Text) = True Then
            If CDbl(txtRollFric.Text) >= 0 And CDbl(txtRollFric.Text) <= 1 Then
                d_fric = CDbl(txtRollFric.Text)
                txtRollFric.ForeColor = Color.Black
                i_monitor(0) = 1
            Else
                txtRollFric.ForeColor = Color.Red
            End If
        Else
            txtRollFric.ForeColor = Color.Red
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) = 3 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same 0 to 1 check as rolling friction, applied to the braking coefficient and flag 1.
    ''' </summary>
    Private Sub txtBreakFric_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBreakFric.TextChanged
        i_monitor(1) = 0
        If IsNumeric(txtBreakFric.Text) = True Then
            If CDbl(txtBreakFric.Text) >= 0 And CDbl(txtBreakFric.Text) <= 1 Then
                d_fric = CDbl(txtBreakFric.Text)
                txtBreakFric.ForeColor = Color.Black
                i_monitor(1) = 1
            Else
                txtBreakFric.ForeColor = Color.Red
            End If
        Else
            txtBreakFric.ForeColor = Color.Red
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) = 3 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Checking unchecks the braking box, which runs that box's handler first. The flag assignments
    ''' come after the text clears because clearing each box runs its TextChanged and drops its flag
    ''' to 0.
    ''' </summary>
    Private Sub chbRollFric_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbRollFric.CheckedChanged
        If chbRollFric.Checked = True Then
            i_fric = 1
            chbBrakingFric.Checked = False
            txtBreakFric.Enabled = False
            txtRollFric.Enabled = True
            txtBreakFric.Text = ""
            txtRollFric.Text = ""
            txtRollFric.Focus()
            ' Rolling friction stays invalid until a coefficient is typed; braking counts as valid
            ' because it is off.
            i_monitor(0) = 0
            i_monitor(1) = 1
        ElseIf chbRollFric.Checked = False Then
            i_fric = 0
            txtRollFric.Enabled = False
            txtBreakFric.Text = ""
            txtRollFric.Text = ""
            i_monitor(0) = 1
            i_monitor(1) = 1
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) = 3 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    Private Sub chbBrakingFric_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbBrakingFric.CheckedChanged

        ' Mirrors the rolling handler: checking unchecks the rolling box, and the flags are set
        ' after the text clears for the same reason.
        If chbBrakingFric.Checked = True Then
            i_fric = 2
            chbRollFric.Checked = False
            txtBreakFric.Enabled = True
            txtRollFric.Enabled = False
            txtBreakFric.Text = ""
            txtRollFric.Text = ""
            txtBreakFric.Focus()
            i_monitor(0) = 1
            i_monitor(1) = 0
        ElseIf chbBrakingFric.Checked = False Then
            i_fric = 0
            txtBreakFric.Enabled = False
            txtBreakFric.Text = ""
            txtRollFric.Text = ""
            i_monitor(0) = 1
            i_monitor(1) = 1
        End If
        If i_monitor(0) + i_monitor(1) + i_monitor(2) = 3 And iANALYSIS = 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Sets GlobVar_frm07_06.iPRECLICK to 1 and shows the previous step's form owned by frm01NEW;
    ''' unlike OK and Cancel, it leaves the main form disabled.
    ''' </summary>
    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        GlobVar_frm07_06.iPRECLICK = 1
        frm07_05nonhigh.Show(frm01NEW)
        Me.Close()
    End Sub

    Private Sub txtCircleCalR_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCircleCalR.TextChanged

    End Sub
End Class
