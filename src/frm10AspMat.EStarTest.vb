' Manages the direct-test input page of the asphalt material form. Checking its radio shows the
' tab and loads the stored frequencies, temperatures, E* values and phase-damping values into two
' grids, while the text and combo handlers write edits back into the form's arrays. Every input
' keeps a 0/1 completion flag. After each change the flags are summed and compared with the total
' number of inputs expected, and OK is enabled only when the two match and iANALYSIS is 0. When
' i_SolverMonitor is 1 or 2 and i_frmloadindicator is 1, an edit first asks for confirmation, and
' a refusal writes the stored value back with the indicator briefly at 0 so the re-raised event is
' ignored.
Partial Public Class frm10AspMat
    Inherits System.Windows.Forms.Form

    'Class variables
    ' VISCOELASTIC MATERIAL VARIABLES
    ' frmVMatProp_dt variables
    ''' <summary>
    ''' Fields named i_mon_ hold 1 when an input is entered and 0 when it is not.
    ''' i_mon_vmatdtestatt, i_mon_vmatdtpdampt, i_mon_vmatdtestatfreqt and i_mon_vmatdtestattempt
    ''' hold the sums over the flag arrays.
    ''' </summary>

    Private Sub rbVMatDTest_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles rbVMatDTest.CheckedChanged
        ' The same event fires when the radio is unchecked, and that case does nothing; the work
        ' below runs only when the radio becomes checked.
        If (rbVMatDTest.Checked = True) Then
            'frmVMatProperties_DT variables
            Dim si As Integer, sj As Integer, st As Integer, st0 As Integer

            'set the i_aspVMattype
            i_aspVMattype = 0

            ' Only one material tab control stays visible: the direct-test one is placed at a
            ' fixed point and brought forward, and the other three are hidden and sent back.
            With Me
                ' bring tcVMatDTest to front
                .tcVMatDTest.Visible = True
                .tcVMatDTest.BringToFront()
                .tcVMatDTest.Location = New Point(12, 153)
                .tcVMatWModel.Visible = False
                .tcVMatWModel.SendToBack()
                .tcLMat.Visible = False
                .tcLMat.SendToBack()
                .tcVMatUser.Visible = False
                .tcVMatUser.SendToBack()

                ' iUNITS 1 picks the SI unit-weight label, and any other value gets the US label.
                If GlobVar_frm02.iUNITS = 1 Then 'SI units 
                    lblVMatDTUWu.Text = "kN/m³"
                Else
                    lblVMatDTUWu.Text = "lb/in³"
                End If

                'write control
                If i_dtevdnofreq > 0 And i_dtevdnotemp > 0 Then
                    ' Combo items start at a count of 3, so a stored count of 4 selects index 1.
                    ' Setting the indexes here, before the fill loop, lets the frequency-count
                    ' handler resize the arrays and grid columns when the index actually changes.
                    .cbbVMatDTEvDNoFreq.SelectedIndex = Me.i_dtevdnofreq - 3
                    .cbbVMatDTEvDNoTemp.SelectedIndex = Me.i_dtevdnotemp - 3

                    ' transfer results from data array to dg
                    For si = 0 To Me.i_dtevdnotemp + 1
                        ' Grid layout: row 1 holds frequency headers in columns 1 to n, column 0
                        ' of rows 2 and up holds temperatures, and cell (sj, si) holds the value
                        ' for temperature si-2 at frequency sj-1. Row 0 and cell (0,1) are never
                        ' written. With 2 temperatures and 3 frequencies, si runs from 0 to 3 and
                        ' sj from 0 to 3.
                        For sj = 0 To Me.i_dtevdnofreq
                            If si = 1 And sj > 0 Then
                                ' A stored 0 counts as not entered, so the cell is blanked and its
                                ' flag cleared instead of showing 0.
                                If Me.d_dtevdfreq(sj - 1) <> 0 Then
                                    .dgVMatDTEStar.Item(sj, 1).Value = Me.d_dtevdfreq(sj - 1) & " Hz"
                                    Me.i_mon_vmatdtestatfreq(sj - 1) = 1
                                    ' The phase-damping grid copies the headers only under damping
                                    ' type 1; under any other type it is left as it is.
                                    If Me.i_vmatdtdamptype = 1 Then
                                        .dgVMatDTPhaseDamp.Item(sj, 1).Value = Me.d_dtevdfreq(sj - 1) & " Hz"
                                    End If
                                Else
                                    .dgVMatDTEStar.Item(sj, 1).Value = String.Empty
                                    Me.i_mon_vmatdtestatfreq(sj - 1) = 0
                                    If Me.i_vmatdtdamptype = 1 Then
                                        .dgVMatDTPhaseDamp.Item(sj, 1).Value = String.Empty
                                    End If
                                End If
                            ElseIf si > 1 And sj = 0 Then
                                ' The temperature column follows the same rule: nonzero values are
                                ' shown and flagged, and zero gives a blank cell with flag 0.
                                If Me.d_dtevdtemp(si - 2) <> 0 Then
                                    .dgVMatDTEStar.Item(0, si).Value = CStr(Me.d_dtevdtemp(si - 2))
                                    Me.i_mon_vmatdtestattemp(si - 2) = 1
                                    If Me.i_vmatdtdamptype = 1 And Me.d_dtevdtemp(si - 2) <> 0 Then
                                        .dgVMatDTPhaseDamp.Item(0, si).Value = CStr(Me.d_dtevdtemp(si - 2))
                                    End If
                                Else
                                    .dgVMatDTEStar.Item(0, si).Value = String.Empty
                                    Me.i_mon_vmatdtestattemp(si - 2) = 0
                                    If Me.i_vmatdtdamptype = 1 Then
                                        .dgVMatDTPhaseDamp.Item(0, si).Value = String.Empty
                                    End If
                                End If
                            ElseIf si > 1 And sj > 0 Then
                                ' E* cells are filled and flagged under every damping type. Only
                                ' the damping grid depends on the damping type.
                                If Me.d_vmatdtestar(si - 2)(sj - 1) <> 0 Then
                                    .dgVMatDTEStar.Item(sj, si).Value = CStr(Me.d_vmatdtestar(si - 2)(sj - 1))
                                    Me.i_mon_vmatdtestar(si - 2)(sj - 1) = 1
                                Else
                                    Me.i_mon_vmatdtestar(si - 2)(sj - 1) = 0
                                    .dgVMatDTEStar.Item(sj, si).Value = String.Empty
                                End If
                                ' Outside damping type 1 every damping flag is cleared here, but
                                ' the damping total is overridden further down so these cleared
                                ' flags do not block OK.
                                If Me.i_vmatdtdamptype = 1 And Me.d_vmatdtphasedamp(si - 2)(sj - 1) <> 0 Then
                                    .dgVMatDTPhaseDamp.Item(sj, si).Value = Me.d_vmatdtphasedamp(si - 2)(sj - 1)
                                    Me.i_mon_vmatdtpdamp(si - 2)(sj - 1) = 1
                                Else
                                    Me.i_mon_vmatdtpdamp(si - 2)(sj - 1) = 0
                                    .dgVMatDTPhaseDamp.Item(sj, si).Value = String.Empty
                                End If
                            End If
                        Next
                    Next
                End If

                ' Poisson types 0, 1 and 2 check the constant, model or frequency radio. Any other
                ' value leaves all three radios untouched.
                If Me.i_vmatdtpoisstype = 0 Then
                    .rbVMatDTConstPoiss.Checked = True
                ElseIf Me.i_vmatdtpoisstype = 1 Then
                    .rbVMatDTModelPoiss.Checked = True
                ElseIf Me.i_vmatdtpoisstype = 2 Then
                    .rbVMatDTFreqPoiss.Checked = True
                End If

                'damping type
                If Me.i_vmatdtdamptype = 0 Then
                    ' Both damping radios are set explicitly, so any nonzero damping type shows as
                    ' phase damping.
                    .rbVMatDTCostDamp.Checked = True
                    .rbVMatDTPhaseDamp.Checked = False
                Else
                    .rbVMatDTCostDamp.Checked = False
                    .rbVMatDTPhaseDamp.Checked = True
                End If

                ' Zero means not entered, so the box is left blank instead of showing 0. The
                ' Double becomes text through implicit conversion.
                If Me.d_vmatdtreftemp <> 0 Then
                    .txtVMatDTEvDRefTemp.Text = Me.d_vmatdtreftemp
                Else
                    .txtVMatDTEvDRefTemp.Text = ""
                End If

                ' The unit weight uses the same zero-as-blank rule.
                If Me.d_vmatdtuw <> 0 Then
                    .txtVMatDTUW.Text = Me.d_vmatdtuw
                Else
                    .txtVMatDTUW.Text = ""
                End If

                ' The level combo is cleared first, so a binder type outside 1 to 5 leaves no
                ' level selected. Types 1 and 2 sit under level index 0, types 3 to 5 under index
                ' 1, and each type also checks its own radio.
                .cbbVMatDTAsBPILevel.SelectedIndex = -1
                If Me.i_vmatdtasbptype = 1 Then
                    .cbbVMatDTAsBPILevel.SelectedIndex = 0
                    .rbVMatDTAsBPSuperBT.Checked = True
                ElseIf Me.i_vmatdtasbptype = 2 Then
                    .cbbVMatDTAsBPILevel.SelectedIndex = 0
                    .rbVMatDTAsBPConvBT.Checked = True
                ElseIf Me.i_vmatdtasbptype = 3 Then
                    .cbbVMatDTAsBPILevel.SelectedIndex = 1
                    .rbVMatDTAsBPSuperBG.Checked = True
                ElseIf Me.i_vmatdtasbptype = 4 Then
                    .cbbVMatDTAsBPILevel.SelectedIndex = 1
                    .rbVMatDTAsBPACG.Checked = True
                ElseIf Me.i_vmatdtasbptype = 5 Then
                    .cbbVMatDTAsBPILevel.SelectedIndex = 1
                    .rbVMatDTAsBPPenG.Checked = True
                End If

                ' The analysis temperature and viscosity follow the zero-as-blank rule too.
                If Me.d_vmatdtanatemp <> 0 Then
                    .txtVMatDTAsGenAnaTemp.Text = Me.d_vmatdtanatemp
                Else
                    .txtVMatDTAsGenAnaTemp.Text = ""
                End If
                If Me.d_vmatdtanavisc <> 0 Then
                    .txtVMatDTAsGenAnaVisco.Text = Me.d_vmatdtanavisc
                Else
                    .txtVMatDTAsGenAnaVisco.Text = ""
                End If

                'set the tp teme
                If Me.i_vmatdttpno = 0 Then
                    ' i_vmatdttpno runs from 0 to 4. The first page disables Previous, page 4
                    ' disables Next, and every other page enables both.
                    .btnPrevious.Enabled = False
                    .btnNext.Enabled = True
                ElseIf Me.i_vmatdttpno = 4 Then
                    .btnPrevious.Enabled = True
                    .btnNext.Enabled = False
                Else
                    .btnPrevious.Enabled = True
                    .btnNext.Enabled = True
                End If


                ' The totals are rebuilt from the per-cell flag arrays rather than kept running,
                ' so they agree with what the fill loop just set. Frequency flags are added only
                ' while on the first temperature row. For example, 3 temperatures by 4
                ' frequencies, all entered, give 12 E* flags, 4 frequency flags and 3 temperature
                ' flags.
                Me.i_mon_vmatdtestatt = 0
                Me.i_mon_vmatdtpdampt = 0
                Me.i_mon_vmatdtestatfreqt = 0
                Me.i_mon_vmatdtestattempt = 0
                For st = 0 To Me.i_dtevdnotemp - 1
                    For st0 = 0 To Me.i_dtevdnofreq - 1
                        Me.i_mon_vmatdtestatt += Me.i_mon_vmatdtestar(st)(st0)
                        Me.i_mon_vmatdtpdampt += Me.i_mon_vmatdtpdamp(st)(st0)
                        If st = 0 Then Me.i_mon_vmatdtestatfreqt += Me.i_mon_vmatdtestatfreq(st0)
                    Next
                    Me.i_mon_vmatdtestattempt += Me.i_mon_vmatdtestattemp(st)
                Next

                ' Damping type 0 needs no phase-damping cells, so its total is set to the full
                ' temperature-by-frequency count. Otherwise an empty damping grid would keep OK
                ' disabled.
                If Me.i_vmatdtdamptype = 0 Then Me.i_mon_vmatdtpdampt = Me.i_dtevdnotemp * Me.i_dtevdnofreq


                ' The plot is drawn only once every frequency, temperature and E* cell is entered.
                ' For example, 4 frequencies and 3 temperatures need 4 + 3 + 12 = 19 flags.
                If Me.i_mon_vmatdtestatfreqt + Me.i_mon_vmatdtestattempt + Me.i_mon_vmatdtestatt = _
                    Me.i_dtevdnofreq + Me.i_dtevdnotemp + Me.i_dtevdnofreq * Me.i_dtevdnotemp Then
                    Dim sstemp As String
                    If GlobVar_frm02.iUNITS = 0 Then
                        sstemp = Me.s_ustemp
                    Else
                        sstemp = Me.s_sitemp
                    End If
                    Call drawEvsfreq() 'plot Dynamic Modulus vs Frequency at each Refrence Temperature
                End If

                ' OK needs every input flag set and iANALYSIS at 0, as in the other handlers.
                ' Example: 5 temperatures, 4 frequencies, i_vmatdtfreqnoofcol 3 and supertest count
                ' 2 give 1+20+4+5+3+4+20+1+6+6+1 = 71.
                If Me.h + Me.i_mon_vmatdtestatt + Me.i_mon_vmatdtestatfreqt + Me.i_mon_vmatdtestattempt + _
                Me.i_mon_vmatdtreftemp + i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + Me.i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + _
                Me.i_mon_vmatdtuw + Me.i_mon_vmatdtsbtt + Me.i_mon_vmatdtcbtt + Me.i_mon_vmatdtanatemp = _
                    1 + Me.i_dtevdnotemp * Me.i_dtevdnofreq + Me.i_dtevdnofreq + Me.i_dtevdnotemp + 1 + 1 + 1 + (Me.i_vmatdtfreqnoofcol - 1) * 2 + _
                    Me.i_dtevdnotemp * Me.i_dtevdnofreq + 1 + Me.i_vmatdt_supertest_nooftemp * 3 + 6 + 1 _
                    And Globvar_frm01.iANALYSIS = 0 Then
                    .btnOK.Enabled = True
                Else
                    .btnOK.Enabled = False
                End If

                ' Focus moves to the E* grid so values can be typed straight away.
                .dgVMatDTEStar.Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Validates the reference temperature as it is typed. A numeric value above 0 is shown in
    ''' black, stored in d_vmatdtreftemp and flagged. Anything else is shown in red and its flag
    ''' cleared, which leaves the last stored value in place. Either way, the OK state is then
    ''' worked out again from the flag totals.
    ''' </summary>
    Private Sub txtVMatDTEvDRefTemp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtVMatDTEvDRefTemp.TextChanged
        Dim imodifyrefT As Integer, isaveref_asgenanatemp As Integer

        ' With i_SolverMonitor at 0 the edit is applied at once. With 1 or 2 it goes through the
        ' confirmation branch below, and with any other state nothing happens.
        If Me.i_SolverMonitor = 0 Then
            'Jobcontrol
            If IsNumeric(Me.txtVMatDTEvDRefTemp.Text) Then
                ' Blanks fail IsNumeric, and zero or negative numbers fail this test, so all of
                ' them turn the box red and clear the flag.
                If CDbl(Me.txtVMatDTEvDRefTemp.Text) > 0 Then
                    Me.txtVMatDTEvDRefTemp.ForeColor = System.Drawing.Color.Black

                    If Me.i_SolverMonitor = 0 Then
                        Me.d_vmatdtreftemp = CDbl(Me.txtVMatDTEvDRefTemp.Text)
                    ElseIf Me.i_SolverMonitor = 1 Or Me.i_SolverMonitor = 2 Then
                        imodifyrefT = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", _
                        MsgBoxStyle.YesNoCancel, MessageBoxDefaultButton.Button2)
                        If imodifyrefT = vbYes Then
                            Me.d_vmatdtreftemp = CDbl(Me.txtVMatDTEvDRefTemp.Text)
                            Me.i_SolverMonitor = 0
                        ElseIf imodifyrefT = vbNo Then
                            Exit Sub
                        End If 'if imodifyrefT = vbYes
                    End If 'if Ievd_solvermonitor = 0
                    ' The flag is set whenever the value passes the positive-number test.
                    Me.i_mon_vmatdtreftemp = 1
                Else
                    Me.txtVMatDTEvDRefTemp.ForeColor = System.Drawing.Color.Red
                    Me.i_mon_vmatdtreftemp = 0
                End If
            Else
                Me.txtVMatDTEvDRefTemp.ForeColor = System.Drawing.Color.Red
                Me.i_mon_vmatdtreftemp = 0
            End If

            ' This is the same completeness test as in the other handlers. It also runs after an
            ' invalid entry, so clearing the flag here turns OK off.
            If Me.h + Me.i_mon_vmatdtestatt + Me.i_mon_vmatdtestatfreqt + Me.i_mon_vmatdtestattempt + _
                Me.i_mon_vmatdtreftemp + Me.i_mon_vmatdtpoiss(0) + Me.i_mon_vmatdtpoiss(1) + _
                Me.i_mon_vmatdtfreqpoisst + Me.i_mon_vmatdtpdampt + Me.i_mon_vmatdtuw + Me.i_mon_vmatdtsbtt + _
                Me.i_mon_vmatdtcbtt + Me.i_mon_vmatdtanatemp = 1 + Me.i_dtevdnotemp * Me.i_dtevdnofreq + _
                Me.i_dtevdnofreq + Me.i_dtevdnotemp + 1 + 1 + 1 + (Me.i_vmatdtfreqnoofcol - 1) * 2 + _
                Me.i_dtevdnotemp * Me.i_dtevdnofreq + 1 + Me.i_vmatdt_supertest_nooftemp * 3 + 6 + 1 _
                And Globvar_frm01.iANALYSIS = 0 Then
                Me.btnOK.Enabled = True
            Else
                Me.btnOK.Enabled = False
            End If
        ElseIf (Me.i_SolverMonitor = 1 And Me.i_frmloadindicator = 1) Or _
        (Me.i_SolverMonitor = 2 And Me.i_frmloadindicator = 1) Then
            'check messagebox
            isaveref_asgenanatemp = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, _
            "3D-Move Analysis Warning")
            ' This branch runs only with monitor 1 or 2 and the form loaded. Yes empties the
            ' analysis temperature box and sets the monitor back to 0, then applies the same
            ' validation and OK check as the direct branch.
            If isaveref_asgenanatemp = vbYes Then
                Me.txtVMatDTAsGenAnaTemp.Text = ""
                Me.i_SolverMonitor = 0
                'jobcontrol
                If IsNumeric(Me.txtVMatDTEvDRefTemp.Text) Then
                    If CDbl(Me.txtVMatDTEvDRefTemp.Text) > 0 Then
                        Me.txtVMatDTEvDRefTemp.ForeColor = System.Drawing.Color.Black

                        If Me.i_SolverMonitor = 0 Then
                            Me.d_vmatdtreftemp = CDbl(Me.txtVMatDTEvDRefTemp.Text)
                        ElseIf Me.i_SolverMonitor = 1 Or Me.i_SolverMonitor = 2 Then
                            imodifyrefT = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", _
                            MsgBoxStyle.YesNoCancel, MessageBoxDefaultButton.Button2)
                            If imodifyrefT = vbYes Then
                                Me.d_vmatdtreftemp = CDbl(Me.txtVMatDTEvDRefTemp.Text)
                                Me.i_SolverMonitor = 0
                            ElseIf imodifyrefT = vbNo Then
                                Exit Sub
                            End If 'if imodifyrefT = vbYes
                        End If 'if Ievd_solvermonitor = 0
                        Me.i_mon_vmatdtreftemp = 1
                    Else
                        Me.txtVMatDTEvDRefTemp.ForeColor = System.Drawing.Color.Red
                        Me.i_mon_vmatdtreftemp = 0
                    End If
                Else
                    Me.txtVMatDTEvDRefTemp.ForeColor = System.Drawing.Color.Red
                    Me.i_mon_vmatdtreftemp = 0
                End If

                ' The OK test runs again because the reference-temperature flag may have changed.
                If Me.h + Me.i_mon_vmatdtestatt + Me.i_mon_vmatdtestatfreqt + Me.i_mon_vmatdtestattempt + _
                    Me.i_mon_vmatdtreftemp + Me.i_mon_vmatdtpoiss(0) + Me.i_mon_vmatdtpoiss(1) + _
                    Me.i_mon_vmatdtfreqpoisst + Me.i_mon_vmatdtpdampt + Me.i_mon_vmatdtuw + Me.i_mon_vmatdtsbtt + _
                    Me.i_mon_vmatdtcbtt + Me.i_mon_vmatdtanatemp = 1 + Me.i_dtevdnotemp * Me.i_dtevdnofreq + _
                    Me.i_dtevdnofreq + Me.i_dtevdnotemp + 1 + 1 + 1 + (Me.i_vmatdtfreqnoofcol - 1) * 2 + _
                    Me.i_dtevdnotemp * Me.i_dtevdnofreq + 1 + Me.i_vmatdt_supertest_nooftemp * 3 + 6 + 1 _
                    And Globvar_frm01.iANALYSIS = 0 Then
                    Me.btnOK.Enabled = True
                Else
                    Me.btnOK.Enabled = False
                End If
            Else
                ' No puts the stored value back. The indicator drops to 0 around the assignment,
                ' so the TextChanged event it raises matches neither branch and cannot prompt
                ' again. The indicator is then set back to 1.
                Me.i_frmloadindicator = 0
                Me.txtVMatDTEvDRefTemp.Text = Me.d_vmatdtreftemp
                Me.i_frmloadindicator = 1
                Exit Sub
            End If 'If isaveref_asgenanatemp=vbYes
        End If 'If Me.i_SolverMonitor = 0
    End Sub

    ''' <summary>
    ''' Applies a new frequency count from the combo. The arrays keep their existing values, the two
    ''' grids gain or lose columns at the right end, and the flag totals and OK state are
    ''' recomputed. The temperature count is not changed; arrays indexed by temperature are only
    ''' redimensioned to their current size.
    ''' </summary>
    Private Sub cbbVMatDTEvDNoFreq_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles cbbVMatDTEvDNoFreq.SelectedIndexChanged
        Dim ii, jj, jjjj As Integer, icolum1 As Integer, ij As Integer
        Dim itemp(7) As Integer
        Dim idchangefreqno As Integer

        Dim isaveno_asgenanatemp As Integer

        ' With the monitor at 0 the change applies at once. The ElseIf branch asks the user first.
        If Me.i_SolverMonitor = 0 Then
            ' These are default header frequencies for new columns, indexed by grid column: column
            ' 4 gets 5, column 5 gets 10 and column 6 gets 25. Every other entry stays 0.
            itemp(4) = 5 : itemp(5) = 10 : itemp(6) = 25
            ' This is the column count before the change and includes the temperature column 0, so
            ' the old frequency count is this value minus 1.
            idchangefreqno = dgVMatDTEStar.ColumnCount

            ' The combo's item text is the frequency count itself.
            Me.i_dtevdnofreq = CInt(cbbVMatDTEvDNoFreq.SelectedItem.ToString)
            ' Each grid gets 100 pixels per column plus 3, so 4 frequencies give 100 * 5 + 3 =
            ' 503.
            Me.i_dgvmatdtestarwidth = 100 * (Me.i_dtevdnofreq + 1) + 3
            Me.i_dgvmatdtphdampwidth = 100 * (Me.i_dtevdnofreq + 1) + 3

            'make sure the size is correct
            ReDim Preserve Me.d_dtevdfreq(Me.i_dtevdnofreq - 1)
            ' ReDim Preserve keeps existing values and fills new slots with 0, which the rest of
            ' the code reads as not entered. Shrinking drops the values at the end.
            ReDim Preserve Me.d_dtevdtemp(Me.i_dtevdnotemp - 1)
            ' The jagged E* array is resized by temperature first, then each row by frequency. The
            ' phase-damping rows are resized the same way, row by row.
            ReDim Preserve Me.d_vmatdtestar(Me.i_dtevdnotemp - 1)
            For ii = 0 To Me.i_dtevdnotemp - 1
                ReDim Preserve Me.d_vmatdtestar(ii)(Me.i_dtevdnofreq - 1)
                ReDim Preserve Me.d_vmatdtphasedamp(ii)(Me.i_dtevdnofreq - 1)
            Next
            ' The flag arrays are resized to match the data arrays, so the summing loops below
            ' stay within bounds.
            ReDim Preserve Me.i_mon_vmatdtestattemp(Me.i_dtevdnotemp - 1)
            ReDim Preserve Me.i_mon_vmatdtestatfreq(Me.i_dtevdnofreq - 1)
            ReDim Preserve Me.i_mon_vmatdtestar(Me.i_dtevdnotemp - 1)
            ReDim Preserve Me.i_mon_vmatdtpdamp(Me.i_dtevdnotemp - 1)
            ' A frequency counts as entered only when its column holds a valid one (a blank or
            ' new column holds 0; a new column's default is counted when it is written below).
            For jjjj = 0 To Me.i_dtevdnofreq - 1
                Me.i_mon_vmatdtestatfreq(jjjj) = If(Me.d_dtevdfreq(jjjj) <> 0, 1, 0)
            Next
            ' The per-row flag arrays get the new frequency length, and new cells start at 0.
            For ij = 0 To Me.i_dtevdnotemp - 1
                ReDim Preserve Me.i_mon_vmatdtestar(ij)(Me.i_dtevdnofreq - 1)
                ReDim Preserve Me.i_mon_vmatdtpdamp(ij)(Me.i_dtevdnofreq - 1)
            Next

            'adjust dgvEStar and dgvPhaseDamp Columns
            If Me.i_dtevdnofreq - idchangefreqno + 1 > 0 Then
                ' The number of columns to add is the new count minus the old one. For example, 4
                ' columns (3 frequencies) and a new count of 5 add columns 4 and 5, with headers 5
                ' and 10 and row 1 set to "5 Hz" and "10 Hz".
                For jjj = 1 To Me.i_dtevdnofreq - idchangefreqno + 1
                    Me.dgVMatDTEStar.Columns.Add((idchangefreqno - 1 + jjj).ToString, itemp(idchangefreqno - 1 + jjj))
                    Me.dgVMatDTPhaseDamp.Columns.Add((idchangefreqno - 1 + jjj).ToString, itemp(idchangefreqno - 1 + jjj))

                    Me.dgVMatDTEStar.Columns(idchangefreqno - 1 + jjj).Width = 100
                    Me.dgVMatDTPhaseDamp.Columns(idchangefreqno - 1 + jjj).Width = 100

                    ' Only the grid header rows get these defaults. d_dtevdfreq for the new
                    ' columns keeps 0, so their frequency flags stay 0.
                    Me.dgVMatDTEStar.Item(idchangefreqno - 1 + jjj, 1).Value = itemp(idchangefreqno - 1 + jjj) & " Hz"
                    Me.dgVMatDTPhaseDamp.Item(idchangefreqno - 1 + jjj, 1).Value = itemp(idchangefreqno - 1 + jjj) & " Hz"
                Next
            ElseIf Me.i_dtevdnofreq - idchangefreqno + 1 < 0 Then
                ' Columns are removed from the right end, highest index first, so the indexes
                ' still to be removed stay valid. For example, 6 columns and a new count of 3
                ' remove indexes 5 and then 4. An unchanged count adds and removes nothing.
                For jjj = 1 To idchangefreqno - Me.i_dtevdnofreq - 1
                    Me.dgVMatDTEStar.Columns.RemoveAt(idchangefreqno - jjj)
                    Me.dgVMatDTPhaseDamp.Columns.RemoveAt(idchangefreqno - jjj)
                Next
            End If
            ' The grid widths are applied after the column changes, using the values computed
            ' above.
            Me.dgVMatDTEStar.Width = Me.i_dgvmatdtestarwidth
            Me.dgVMatDTPhaseDamp.Width = Me.i_dgvmatdtphdampwidth

            'reset first row to disabled
            For icolum1 = 0 To Me.i_dtevdnofreq
                ' Rows 0 and 1 of the damping grid (row 1 is the frequency row) are locked in
                ' every column, new ones included, so only the data rows can be edited.
                For jj = 0 To 1
                    Me.dgVMatDTPhaseDamp.Item(icolum1, jj).ReadOnly = True
                Next
            Next

            ' The totals are rebuilt against the new dimensions. Frequency flags are counted on
            ' the first temperature row only.
            Me.i_mon_vmatdtestatt = 0
            Me.i_mon_vmatdtpdampt = 0
            Me.i_mon_vmatdtestatfreqt = 0
            Me.i_mon_vmatdtestattempt = 0
            For ii = 0 To Me.i_dtevdnotemp - 1
                For jj = 0 To Me.i_dtevdnofreq - 1
                    Me.i_mon_vmatdtestatt += Me.i_mon_vmatdtestar(ii)(jj)
                    Me.i_mon_vmatdtpdampt += Me.i_mon_vmatdtpdamp(ii)(jj)
                    If ii = 0 Then Me.i_mon_vmatdtestatfreqt += Me.i_mon_vmatdtestatfreq(jj)
                Next
                Me.i_mon_vmatdtestattempt += Me.i_mon_vmatdtestattemp(ii)
            Next


            ' As on load, damping type 0 fills the damping total so it cannot block OK.
            If Me.i_vmatdtdamptype = 0 Then Me.i_mon_vmatdtpdampt = Me.i_dtevdnotemp * Me.i_dtevdnofreq

            ' Any change in the count changes the expected total, so OK is re-evaluated even when
            ' no values were edited.
            If Me.h + Me.i_mon_vmatdtestatt + Me.i_mon_vmatdtestatfreqt + Me.i_mon_vmatdtestattempt + _
                Me.i_mon_vmatdtreftemp + Me.i_mon_vmatdtpoiss(0) + Me.i_mon_vmatdtpoiss(1) + _
                Me.i_mon_vmatdtfreqpoisst + Me.i_mon_vmatdtpdampt + Me.i_mon_vmatdtuw + Me.i_mon_vmatdtsbtt + _
                Me.i_mon_vmatdtcbtt + Me.i_mon_vmatdtanatemp = 1 + Me.i_dtevdnotemp * Me.i_dtevdnofreq + _
                Me.i_dtevdnofreq + Me.i_dtevdnotemp + 1 + 1 + 1 + (Me.i_vmatdtfreqnoofcol - 1) * 2 + _
                Me.i_dtevdnotemp * Me.i_dtevdnofreq + 1 + Me.i_vmatdt_supertest_nooftemp * 3 + 6 + 1 _
                And Globvar_frm01.iANALYSIS = 0 Then
                Me.btnOK.Enabled = True
            Else
                Me.btnOK.Enabled = False
            End If
        ElseIf (Me.i_SolverMonitor = 1 And Me.i_frmloadindicator = 1) Or _
        (Me.i_SolverMonitor = 2 And Me.i_frmloadindicator = 1) Then
            'check messagebox
            isaveno_asgenanatemp = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, _
            "3D-Move Analysis Warning")
            ' Yes repeats the monitor-0 steps after emptying the analysis temperature box and
            ' setting the monitor to 0. The stored count changes only in this path, after
            ' confirmation.
            If isaveno_asgenanatemp = vbYes Then
                Me.txtVMatDTAsGenAnaTemp.Text = ""
                Me.i_SolverMonitor = 0

                itemp(4) = 5 : itemp(5) = 10 : itemp(6) = 25
                idchangefreqno = dgVMatDTEStar.ColumnCount

                Me.i_dtevdnofreq = CInt(cbbVMatDTEvDNoFreq.SelectedItem.ToString)
                Me.i_dgvmatdtestarwidth = 100 * (Me.i_dtevdnofreq + 1) + 3
                Me.i_dgvmatdtphdampwidth = 100 * (Me.i_dtevdnofreq + 1) + 3

                'make sure the size is correct
                ReDim Preserve Me.d_dtevdfreq(Me.i_dtevdnofreq - 1)
                ReDim Preserve Me.d_dtevdtemp(Me.i_dtevdnotemp - 1)
                ReDim Preserve Me.d_vmatdtestar(Me.i_dtevdnotemp - 1)
                For ii = 0 To Me.i_dtevdnotemp - 1
                    ReDim Preserve Me.d_vmatdtestar(ii)(Me.i_dtevdnofreq - 1)
                    ReDim Preserve Me.d_vmatdtphasedamp(ii)(Me.i_dtevdnofreq - 1)
                Next
                ReDim Preserve Me.i_mon_vmatdtestattemp(Me.i_dtevdnotemp - 1)
                ReDim Preserve Me.i_mon_vmatdtestatfreq(Me.i_dtevdnofreq - 1)
                ReDim Preserve Me.i_mon_vmatdtestar(Me.i_dtevdnotemp - 1)
                ReDim Preserve Me.i_mon_vmatdtpdamp(Me.i_dtevdnotemp - 1)
                For jjjj = 0 To Me.i_dtevdnofreq - 1
                    ' The frequency flags are recomputed from the stored frequencies, the same as
                    ' in the direct branch.
                    Me.i_mon_vmatdtestatfreq(jjjj) = If(Me.d_dtevdfreq(jjjj) <> 0, 1, 0)
                Next
                For ij = 0 To Me.i_dtevdnotemp - 1
                    ReDim Preserve Me.i_mon_vmatdtestar(ij)(Me.i_dtevdnofreq - 1)
                    ReDim Preserve Me.i_mon_vmatdtpdamp(ij)(Me.i_dtevdnofreq - 1)
                Next

                'adjust dgvEStar and dgvPhaseDamp Columns
                If Me.i_dtevdnofreq - idchangefreqno + 1 > 0 Then
                    ' Columns are added or removed here by the same arithmetic as in the direct
                    ' branch.
                    For jjj = 1 To Me.i_dtevdnofreq - idchangefreqno + 1
                        Me.dgVMatDTEStar.Columns.Add((idchangefreqno - 1 + jjj).ToString, itemp(idchangefreqno - 1 + jjj))
                        Me.dgVMatDTPhaseDamp.Columns.Add((idchangefreqno - 1 + jjj).ToString, itemp(idchangefreqno - 1 + jjj))

                        Me.dgVMatDTEStar.Columns(idchangefreqno - 1 + jjj).Width = 100
                        Me.dgVMatDTPhaseDamp.Columns(idchangefreqno - 1 + jjj).Width = 100

                        Me.dgVMatDTEStar.Item(idchangefreqno - 1 + jjj, 1).Value = itemp(idchangefreqno - 1 + jjj) & " Hz"
                        Me.dgVMatDTPhaseDamp.Item(idchangefreqno - 1 + jjj, 1).Value = itemp(idchangefreqno - 1 + jjj) & " Hz"
                    Next
                ElseIf Me.i_dtevdnofreq - idchangefreqno + 1 < 0 Then
                    For jjj = 1 To idchangefreqno - Me.i_dtevdnofreq - 1
                        Me.dgVMatDTEStar.Columns.RemoveAt(idchangefreqno - jjj)
                        Me.dgVMatDTPhaseDamp.Columns.RemoveAt(idchangefreqno - jjj)
                    Next
                End If
                Me.dgVMatDTEStar.Width = Me.i_dgvmatdtestarwidth
                Me.dgVMatDTPhaseDamp.Width = Me.i_dgvmatdtphdampwidth

                'reset first row to disabled
                For icolum1 = 0 To Me.i_dtevdnofreq
                    For jj = 0 To 1
                        Me.dgVMatDTPhaseDamp.Item(icolum1, jj).ReadOnly = True
                    Next
                Next

                Me.i_mon_vmatdtestatt = 0
                Me.i_mon_vmatdtpdampt = 0
                Me.i_mon_vmatdtestatfreqt = 0
                Me.i_mon_vmatdtestattempt = 0
                For ii = 0 To Me.i_dtevdnotemp - 1
                    For jj = 0 To Me.i_dtevdnofreq - 1
                        Me.i_mon_vmatdtestatt += Me.i_mon_vmatdtestar(ii)(jj)
                        Me.i_mon_vmatdtpdampt += Me.i_mon_vmatdtpdamp(ii)(jj)
                        If ii = 0 Then Me.i_mon_vmatdtestatfreqt += Me.i_mon_vmatdtestatfreq(jj)
                    Next
                    Me.i_mon_vmatdtestattempt += Me.i_mon_vmatdtestattemp(ii)
                Next

                If Me.i_vmatdtdamptype = 0 Then Me.i_mon_vmatdtpdampt = Me.i_dtevdnotemp * Me.i_dtevdnofreq

                If Me.h + Me.i_mon_vmatdtestatt + Me.i_mon_vmatdtestatfreqt + Me.i_mon_vmatdtestattempt + _
                    Me.i_mon_vmatdtreftemp + Me.i_mon_vmatdtpoiss(0) + Me.i_mon_vmatdtpoiss(1) + _
                    Me.i_mon_vmatdtfreqpoisst + Me.i_mon_vmatdtpdampt + Me.i_mon_vmatdtuw + Me.i_mon_vmatdtsbtt + _
                    Me.i_mon_vmatdtcbtt + Me.i_mon_vmatdtanatemp = 1 + Me.i_dtevdnotemp * Me.i_dtevdnofreq + _
                    Me.i_dtevdnofreq + Me.i_dtevdnotemp + 1 + 1 + 1 + (Me.i_vmatdtfreqnoofcol - 1) * 2 + _
                    Me.i_dtevdnotemp * Me.i_dtevdnofreq + 1 + Me.i_vmatdt_supertest_nooftemp * 3 + 6 + 1 _
                    And Globvar_frm01.iANALYSIS = 0 Then
                    Me.btnOK.Enabled = True
                Else
                    Me.btnOK.Enabled = False
                End If
            Else
                ' No restores the previous selection. i_dtevdnofreq still holds the old count, so
                ' index old minus 3 is selected again, and the indicator at 0 makes the event this
                ' raises do nothing.
                Me.i_frmloadindicator = 0
                Me.cbbVMatDTEvDNoFreq.SelectedIndex = Me.i_dtevdnofreq - 3
                Me.i_frmloadindicator = 1
                Exit Sub
            End If 'If isaveno_asgenanatemp=vbYes
        End If 'If Me.i_SolverMonitor = 0
    End Sub
End Class
