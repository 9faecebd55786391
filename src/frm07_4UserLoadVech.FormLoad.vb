Partial Public Class frm07_4UserLoadVech
    Inherits System.Windows.Forms.Form

    Private Sub frm07_4UserLoadVech_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.BringToFront()
        frm07_3UserLoadVech.Close()
        ' The main form and its three tree views are disabled here, and nothing in this handler
        ' enables them again.
        frm01NEW.Enabled = False : frm01NEW.tvInput.Enabled = False : frm01NEW.tvProject.Enabled = False : frm01NEW.tvResults.Enabled = False

        ' iUNITS 1 selects SI and 0 selects US customary. Any other value leaves the unit strings
        ' and unit codes as they were.
        If iUNITS = 1 Then
            sSTRESSUNIT = "kPa" : sFORCEUNIT = "kN" : sLENGTHUNIT = "m" : sLENGTHUNITMM = "mm" : sSPEEDUNIT = "km/h"
            sTEMPUNIT = "°C"
            sSYSUNITS = "SI Units"
            iTFUNIT = 1 : iTLUNIT = 1 : iTVLUNIT = 6 : iTVTUNIT = 1
        ElseIf iUNITS = 0 Then
            iTFUNIT = 5 : iTLUNIT = 5 : iTVLUNIT = 7 : iTVTUNIT = 1
            sSYSUNITS = "US Customary Units"
            sSTRESSUNIT = "psi" : sFORCEUNIT = "lb" : sLENGTHUNIT = "in" : sLENGTHUNITMM = "in" : sSPEEDUNIT = "mph" : sTEMPUNIT = "°F"
        End If

        ' Every control the restore below may set is reset first, so a choice that is not restored
        ' stays unselected instead of keeping its state from an earlier opening.
        cbbSelAxle.SelectedIndex = -1
        rbPreDefinedTire.Checked = False
        rbTireData.Checked = False
        rbCircle.Checked = False
        rbRectangle.Checked = False
        rbEllipse.Checked = False
        btnNext.Enabled = False
        btnOK.Enabled = False
        lbTireType.Items.Clear()
        lbTireConfig.Items.Clear()
        lbTirePressure.Items.Clear()
        lbSpeed.Items.Clear()

        ' The SI factors are 1.0, so values are held in kPa, kN and mph and scaled for display.
        ' For example, 100 kPa × 0.145038 ≈ 14.5 psi, 40 kN × 224.809 ≈ 8992 lb, and 60 mph ×
        ' 1.609344 ≈ 96.6 km/h. Any iUNITS other than 0 or 1 keeps the factors from before.
        If iUNITS = 0 Then
            d_pressurefactor = 0.14503773773020923
            d_speedfactor = 1.0
            d_loadfactor = 224.8089431
            d_loadArealength = 202
            s_loadunit = "  lb"
            s_pressureunit = "  psi"
            s_speedunit = "  mph"
            i_pressuredigit = 1
        ElseIf iUNITS = 1 Then
            d_pressurefactor = 1.0
            d_speedfactor = 1.609344
            d_loadfactor = 1.0
            d_loadArealength = 5.12
            s_loadunit = "  kN"
            s_pressureunit = "  kPa"
            s_speedunit = "  km/h"
            i_pressuredigit = 0
        End If
        lblTirePressureU.Text = sSTRESSUNIT
        ' The load label shows s_loadunit with its two leading spaces, while the pressure and
        ' length labels use the unspaced sSTRESSUNIT and sLENGTHUNIT.
        lblTireLoadU.Text = s_loadunit
        lblCircleCalRU.Text = sLENGTHUNIT
        lblEllipseCalLU.Text = sLENGTHUNIT
        lblRectCalaUnits.Text = sLENGTHUNIT
        lblRectCalbUnits.Text = sLENGTHUNIT

        ' Get Data from frm07_3 from last time 

        d_stireload = dSTEERTIRELOADc
        d_sfbc = dSTEERFBCc
        d_dtireload = dDRIVETIRELOADc
        d_dfbc = dDRIVEFBCc
        d_ttireload = dTRAILTIRELOADc
        d_tfbc = dTRAILFBCc
        i_friccondition = iBRAKINGCONDTIONc

        ' A count of zero means no load has been defined yet, so the form defaults to a predefined
        ' tire on axle index 0 with the friction group disabled. OK stays disabled, because it is
        ' enabled only in the positive-count block. A negative count restores nothing.
        If iFRM07_4NOOFLOAD = 0 Then ' This is the first session, no vehicle load condition has been specified yet, set the axle and tire type to steer axle
            rbPreDefinedTire.Checked = True
            cbbSelAxle.SelectedIndex = 0
            gbFricDLoad.Enabled = False
        ElseIf iFRM07_4NOOFLOAD > 0 Then ' The tire and load information has already been defined for prior to this loading of frm07_4
            ' iPRECLICK = 1 marks a return after the number of loading conditions changed. In that
            ' case the database branch checks whether the saved list selections still apply.
            If GlobVar_frm07_4.iPRECLICK <> 1 Then
                If iSELLOADTYPE = 0 Then    ' iSELLOADTYPE = 0 here, meaning the selected loading type is a predefined tire.

                    cbbSelAxle.SelectedIndex = GlobVar_frm07_4.iSELAXLE
                    d_tireload = GlobVar_frm07_4.dTIRELOAD                  ' Get the value of tireload from frm007_4 from previous setting
                    d_tirepressure = GlobVar_frm07_4.dTIREPRESSURE          ' Get the value of tire pressure from frm007_4 from previous setting
                    i_seluserpreloadgeo = iSELLOADGEO       ' Get the value of loading area geometry from frm007_4 from previous setting
                    rbPreDefinedTire.Checked = True         ' Set the adio button of the tire load to checked
                    ' Geometry codes are 0 for circle, 1 for ellipse and 2 for rectangle. Any
                    ' other code leaves all three shape buttons unchecked from the reset above.
                    If iSELLOADGEO = 0 Then                 '  Circle
                        rbCircle.Checked = True             ' Circle radio button checked
                        txtCircleCalR.Text = dCIRCALR       ' Defined the circle radius 
                    ElseIf iSELLOADGEO = 1 Then             '  Ellipse
                        rbEllipse.Checked = True            ' Ellipse radio button checked
                        txtEllipseCalL.Text = dELLIPSEL     ' Defined the ellipse divemeter
                    ElseIf iSELLOADGEO = 2 Then             ' Rectangular 
                        rbRectangle.Checked = True          ' Rectangular checked
                        txtRectAspRatio.Text = dRECTASPRATIO ' Defined the rectangular bAspect Ratio
                        txtRectCala.Text = dRECTCALA        ' define the horizontal diameter
                        txtRectCalb.Text = dRECTCALB        ' define the horizontal diameter
                    End If

                    ' Only i_friccondition = 0 restores anything here, and another value leaves
                    ' the upper friction controls as they are. Type 1 has no case, so
                    ' chbRollFriULoad keeps its current state.
                    If i_friccondition = 0 Then             ' Braking condition only = 0, and rolling conditio part or both = 1
                        ' Upper friction load parameter
                        i_fricutype = iROLLFRICTYPE ' Get the value of upper friction load type from frm007_4 from previous setting
                        d_fricur = dFC
                        If i_fricutype = 0 Then             ' The upper roll friction load type
                            chbRollFriULoad.Checked = False ' No rolling friction type has chosen
                            txtRollFriULoad.Enabled = False ' Text box of user define rolling friction load is disabled.
                            txtRollFriULoad.Text = ""       ' Text box of user define rolling friction load is empty
                        ElseIf i_fricutype = 2 Then         ' The upper rolling friction load type
                            chbRollFriULoad.Checked = True  ' The user define rolling friction load type
                        End If
                    End If
                ElseIf iSELLOADTYPE = 1 Then    ' iSELLOADTYPE = 1 here, meaning the selected loading type is from the treadmill database.
                    cbbSelAxle.SelectedIndex = GlobVar_frm07_4.iSELAXLE
                    rbTireData.Checked = True
                    ' The lists were emptied above, so these indexes hold only if choosing the
                    ' axle and checking rbTireData have refilled them. A ListBox throws
                    ' ArgumentOutOfRangeException for an index at or past its item count. Type,
                    ' configuration, pressure and speed are set in that order.
                    lbTireType.SelectedIndex = GlobVar_frm07_4.iTIRETYPEINDEX
                    lbTireConfig.SelectedIndex = iMEASDEVICEINDEX
                    lbTirePressure.SelectedIndex = iTIREPRESSUREINDEX
                    lbSpeed.SelectedIndex = iSPEEDINDEX
                    ' dFC carries the rolling friction value when i_friccondition is 0 and the
                    ' braking friction value otherwise.
                    If i_friccondition = 0 Then ' Space for both sides and only one side
                        i_fricdtype = iROLLFRICTYPE ' Get the value of upper friction load type from frm007_4 from previous setting
                        d_fricdr = dFC
                        chbRollFricDLoad.Enabled = True    ' The enable parameter of chbrolling friction types for passing through by Move Forward
                        If i_fricdtype = 0 Then             ' The lower rolling friction load type
                            chbRollFricDLoad.Checked = False  ' No rolling friction type
                        ElseIf i_fricdtype = 1 Then         ' The lower rolling friction load type
                            chbRollFricDLoad.Checked = True  ' The check box of rolling friction load type
                            ' The types map 0 to none, 1 to the default box (D) and 2 to the user
                            ' value box (V). Only the matching box is checked, and the other is
                            ' not cleared here.
                            chbRollFricDLoadD.Checked = True  ' The Default rolling friction type 
                        ElseIf i_fricdtype = 2 Then         ' The lower rolling friction load type
                            chbRollFricDLoad.Checked = True  ' The check box of rolling friction load type
                            chbRollFricDLoadV.Checked = True ' The User define rolling friction type 
                        End If
                    Else
                        d_fricdb = dFC
                        chbBrakeFricDLoad.Checked = True
                        ' The number is turned into text with the current culture, so the decimal
                        ' separator follows the user's locale.
                        txtBrakeFricDLoadV.Text = d_fricdb
                    End If
                End If
            ElseIf GlobVar_frm07_4.iPRECLICK = 1 Then              ' Changes to the numbers of loading conditions
                '   Checking what is the previous vehicle loading condition is (predefined tire or treadmill database tire?)
                If iSELLOADTYPE = 0 Then
                    d_tireload = GlobVar_frm07_4.dTIRELOAD                  ' Get the value of tireload from frm007_4 from previous setting
                    d_tirepressure = GlobVar_frm07_4.dTIREPRESSURE          ' Get the value of tire pressure from frm007_4 from previous setting
                    i_seluserpreloadgeo = iSELLOADGEO       ' Get the value of loading area geometry from frm007_4 from previous setting
                    rbPreDefinedTire.Checked = True         ' Set the adio button of the tire load to checked
                    cbbSelAxle.SelectedIndex = GlobVar_frm07_4.iSELAXLE
                    If iSELLOADGEO = 0 Then                 '  Circle
                        rbCircle.Checked = True             ' Circle radio button checked
                        txtCircleCalR.Text = dCIRCALR       ' Defined the circle radius 
                    ElseIf iSELLOADGEO = 1 Then             '  Ellipse
                        rbEllipse.Checked = True            ' Ellipse radio button checked
                        txtEllipseCalL.Text = dELLIPSEL     ' Defined the ellipse divemeter
                    ElseIf iSELLOADGEO = 2 Then             ' Rectangular 
                        rbRectangle.Checked = True          ' Rectangular checked
                        txtRectAspRatio.Text = dRECTASPRATIO ' Defined the rectangular bAspect Ratio
                        txtRectCala.Text = dRECTCALA        ' define the horizontal diameter
                        txtRectCalb.Text = dRECTCALB        ' define the horizontal diameter
                    End If
                    If i_friccondition = 0 Then             ' Braking condition only = 0, and rolling condition part or both = 1
                        ' Upper friction load parameter
                        i_fricutype = iROLLFRICTYPE ' Get the value of upper friction load type from frm007_4 from previous setting
                        d_fricur = dFC
                        If i_fricutype = 0 Then             ' The upper roll friction load type
                            chbRollFriULoad.Checked = False ' No rolling friction type has chosen
                            txtRollFriULoad.Enabled = False ' text box of user define rolling friction load is disabled.
                            txtRollFriULoad.Text = ""       ' Text box of user define rolling friction load is empty.
                        ElseIf i_fricutype = 2 Then         ' The upper rolling friction load type
                            chbRollFriULoad.Checked = True  ' The user define rolling friction load type
                        End If
                    End If
                ElseIf iSELLOADTYPE = 1 Then
                    Dim s_axle As String = ""
                    rbTireData.Checked = True
                    cbbSelAxle.SelectedIndex = GlobVar_frm07_4.iSELAXLE

                    ' Axle indexes 0, 1 and 2 pick sSAXLECONFIGc, sDAXLECONFIGc or sTAXLECONFIGc.
                    ' Any other index leaves s_axle empty for the comparison below.
                    If GlobVar_frm07_4.iSELAXLE = 0 Then
                        s_axle = sSAXLECONFIGc
                    ElseIf GlobVar_frm07_4.iSELAXLE = 1 Then
                        s_axle = sDAXLECONFIGc
                    ElseIf GlobVar_frm07_4.iSELAXLE = 2 Then
                        s_axle = sTAXLECONFIGc
                    End If
                    ' If List (treadmill) has changed since last setting, make the selection of treadmill = -1
                    If dTIRELOADpx <> d_tireload Or sSELAXLETYPEpx <> s_axle Then
                        dTIRELOADpx = d_tireload
                        sSELAXLETYPEpx = s_axle
                        lbTireType.SelectedIndex = -1
                        lbTireConfig.SelectedIndex = -1
                        lbTirePressure.SelectedIndex = -1
                        lbSpeed.SelectedIndex = -1
                    Else
                        lbTireType.SelectedIndex = GlobVar_frm07_4.iTIRETYPEINDEX
                        lbTireConfig.SelectedIndex = iMEASDEVICEINDEX
                        lbTirePressure.SelectedIndex = iTIREPRESSUREINDEX
                        lbSpeed.SelectedIndex = iSPEEDINDEX
                    End If

                    ' This is the same friction restore as in the database branch of the normal
                    ' path above.
                    If i_friccondition = 0 Then      ' No braking friction loading 
                        i_fricdtype = iROLLFRICTYPE   ' Get the value of upper friction load type from frm007_4 from previous setting
                        d_fricdr = dFC
                        chbRollFricDLoad.Enabled = True    ' The enable parameter of chbrolling friction types for passing through by Move Forward
                        If i_fricdtype = 0 Then             ' The lower rolling friction load type
                            chbRollFricDLoad.Checked = False  ' No rolling friction type
                        ElseIf i_fricdtype = 1 Then         ' The lower rolling friction load type
                            chbRollFricDLoad.Checked = True  ' The check box of rolling friction load type
                            chbRollFricDLoadD.Checked = True  ' The Default rolling friction type 
                        ElseIf i_fricdtype = 2 Then         ' The lower rolling friction load type
                            chbRollFricDLoad.Checked = True  ' The check box of rolling friction load type
                            chbRollFricDLoadV.Checked = True ' The User define rolling friction type 
                        End If
                    Else
                        d_fricdb = dFC
                        chbBrakeFricDLoad.Checked = True
                        txtBrakeFricDLoadV.Text = d_fricdb
                    End If
                    ' iPRECLICK is cleared only in this database branch, so a later opening takes
                    ' the normal restore path. The predefined-tire branch leaves it at 1.
                    GlobVar_frm07_4.iPRECLICK = 0
                End If
            End If

            ' OK is enabled only when a load already exists and iANALYSIS is not 1000.
            If Globvar_frm01.iANALYSIS = 1000 Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If
        End If

        SetFonts() '''''''''''''''''Define fonts''''''''''''''''''''''''''''''''''''''''''''

    End Sub

#Region "Font Sets"
    ''' <summary>
    ''' Uses the app's second font family (Families(1)), so the collection must hold at least two
    ''' families or the indexing throws. The form is set to 8.25 pt first, and controls without
    ''' their own font inherit it. The listed controls are then set to 9 pt. Each call creates new
    ''' Font objects.
    ''' </summary>
    Private Sub SetFonts()

        Me.Font = New Font(CGetFonts.FntFC.Families(1), 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)
        gbAxleSel.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        gbDatabaseTire.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        gbFricDLoad.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)             ' Friction  loading
        gbFriction.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        gbGeoLoadArea.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)           ' Tire loading
        gbPreDefinedTire.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        gbRectCalValueab.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        gbTireSel.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)

        Label1.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)               ' Driven axle friction is same as above
        Label2.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        Label29.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        Label4.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        Label5.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        Label7.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        Label8.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        Label9.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        lblCircleCalR.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        lblCircleCalRU.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        lblEllipseCalL.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        lblEllipseCalLU.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        lblRectAspRatio.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        lblRectCala.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        lblRectCalaUnits.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        lblRectCalb.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        lblRectCalbUnits.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        lblTireLoad1.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        lblTireLoadU.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        lblTirePressureU.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)

        lbSpeed.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        lbTireConfig.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        lbTirePressure.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        lbTireType.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        txtBrakeFricDLoadV.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        txtBrakeFriULoad.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        txtCircleCalR.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        txtEllipseCalL.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        txtRectAspRatio.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        txtRectCala.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        txtRectCalb.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        txtRollFricDLoadV.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        txtRollFriULoad.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        txtTireLoad1.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)

        txtTirePressure.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        rbCircle.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        rbEllipse.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        rbPreDefinedTire.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        rbRectangle.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        rbTireData.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)

        chbBrackFriULoad.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        chbBrakeFricDLoad.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)

        chbRollFricDLoad.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        chbRollFricDLoadD.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        chbRollFricDLoadV.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        chbRollFriULoad.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)


        btnNext.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        btnOK.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        btnPrevious.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        btnCancel.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)

    End Sub
#End Region '''''''''''''''''''''''''''''''''''''

End Class
