' Handles the conventional binder test option of the asphalt material form. Selecting the option
' builds a six-row grid once, fills it with default or saved values, and locks the fixed cells.
' CellBeginEdit stores the edited cell's row and column in shared fields. EditingControlShowing
' attaches the text handler to the editing box, and that handler reads those stored indices. Each
' keystroke updates the shared temperature and viscosity arrays, refits A and VTS, and rechecks
' whether the whole form is complete. When the solver monitor is 1 or 2, both handlers ask first
' and then rerun themselves with the monitor reset to 0.
Imports System.Math
Partial Public Class frm10AspMat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The handler fires on both checking and unchecking, but with the monitor at 0 only a check
    ''' changes anything.
    ''' </summary>
    Private Sub rbVMatDTAsBPConvBT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatDTAsBPConvBT.CheckedChanged
        dgcDTConvTemp.HeaderText = "Temperature (" & sTEMPUNIT & ")"
        Dim i, j As Integer
        ' With the monitor at 0 the change applies at once. Monitor 1 or 2 with the load indicator
        ' at 1 prompts first, and any other combination, such as the indicator at -1 set below,
        ' does nothing.
        If i_SolverMonitor = 0 Then
            If rbVMatDTAsBPConvBT.Checked = True Then
                ' Code 2 stands for this option. The restore chain at the end of this method uses
                ' the same codes 1 to 5.
                i_vmatdtasbptype = 2
                ' A and VTS are cleared here. The text handler refills them once all six entries
                ' are flagged, and the saved-material branch refills them from d_cbta and
                ' d_cbtvts.
                Me.txtVMatDTAsBPA.Text = ""
                Me.txtVMatDTAsBPVTS.Text = ""
                Me.gbVMatDTAsBPSuperBTD.Visible = False
                Me.gbVMatDTAsBPCTestD.Visible = True
                Me.gbVMatDTAsBPCTestD.Location = New Point(11, 124)
                Me.gbVMatDTAsBPSuperG.Visible = False
                Me.gbVMatDTAsBPACG.Visible = False
                Me.gbVMatDTAsBPPenG.Visible = False
                Me.zchtVMatDtL11.Visible = False
                ' There are three cases for the current material index: no stored loads, stored
                ' loads with a material type other than 1, and stored loads with type 1. The first
                ' two get defaults and the third restores saved results.
                If GlobVar_frm10.iFRM10NOOFLOAD(GlobVar_frm10.iASPMATINDEX) = 0 Then
                    ' n is incremented on every selection, so the six rows and defaults are added
                    ' only the first time. Later selections keep whatever the cells already hold.
                    If n = 0 Then
                        dgVMatDTAsBPCTestD.Rows.Add(6)
                        dgVMatDTAsBPCTestD.Rows(0).Height = 20
                        dgVMatDTAsBPCTestD.Rows(1).Height = 20
                        dgVMatDTAsBPCTestD.Rows(2).Height = 20
                        dgVMatDTAsBPCTestD.Rows(3).Height = 20
                        dgVMatDTAsBPCTestD.Rows(4).Height = 20
                        dgVMatDTAsBPCTestD.Rows(5).Height = 20
                        dgVMatDTAsBPCTestD(0, 0).Value = "Softening Point(P)"
                        dgVMatDTAsBPCTestD(0, 1).Value = "Absolute Viscosity(P)"
                        dgVMatDTAsBPCTestD(0, 2).Value = "Kinematic Viscosity(CS)"
                        dgVMatDTAsBPCTestD(0, 3).Value = "Penetration"
                        dgVMatDTAsBPCTestD(0, 4).Value = "Brookfield Viscosity"
                        dgVMatDTAsBPCTestD(0, 5).Value = "Specific Gravity"
                        ' With iUNITS = 1 the temperatures are on the Celsius scale, and otherwise
                        ' on the Fahrenheit scale. The pairs match: 60 and 140, 135 and 275, 25
                        ' and 77.
                        If iUNITS = 1 Then
                            dgVMatDTAsBPCTestD(1, 0).Value = ""
                            dgVMatDTAsBPCTestD(1, 1).Value = "60"
                            dgVMatDTAsBPCTestD(1, 2).Value = "135"
                            dgVMatDTAsBPCTestD(1, 3).Value = "25"
                            dgVMatDTAsBPCTestD(1, 4).Value = "135"
                            dgVMatDTAsBPCTestD(1, 5).Value = "25"
                        Else
                            dgVMatDTAsBPCTestD(1, 0).Value = ""
                            dgVMatDTAsBPCTestD(1, 1).Value = "140"
                            dgVMatDTAsBPCTestD(1, 2).Value = "275"
                            dgVMatDTAsBPCTestD(1, 3).Value = "77"
                            dgVMatDTAsBPCTestD(1, 4).Value = "275"
                            dgVMatDTAsBPCTestD(1, 5).Value = "77"
                        End If
                        ' The row 0 value is fixed at 13000 and locked below, so only its
                        ' temperature is typed.
                        dgVMatDTAsBPCTestD(2, 0).Value = "13000"
                    End If
                    n = n + 1
                ElseIf GlobVar_frm10.iFRM10NOOFLOAD(GlobVar_frm10.iASPMATINDEX) > 0 And Not (GlobVar_frm10.iASPMATTYPE(GlobVar_frm10.iASPMATINDEX) = 1) Then
                    If n = 0 Then
                        dgVMatDTAsBPCTestD.Rows.Add(6)
                        dgVMatDTAsBPCTestD.Rows(0).Height = 20
                        dgVMatDTAsBPCTestD.Rows(1).Height = 20
                        dgVMatDTAsBPCTestD.Rows(2).Height = 20
                        dgVMatDTAsBPCTestD.Rows(3).Height = 20
                        dgVMatDTAsBPCTestD.Rows(4).Height = 20
                        dgVMatDTAsBPCTestD.Rows(5).Height = 20
                        dgVMatDTAsBPCTestD(0, 0).Value = "Softening Point(P)"
                        dgVMatDTAsBPCTestD(0, 1).Value = "Absolute Viscosity(P)"
                        dgVMatDTAsBPCTestD(0, 2).Value = "Kinematic Viscosity(CS)"
                        dgVMatDTAsBPCTestD(0, 3).Value = "Penetration"
                        dgVMatDTAsBPCTestD(0, 4).Value = "Brookfield Viscosity"
                        dgVMatDTAsBPCTestD(0, 5).Value = "Specific Gravity"
                        If iUNITS = 1 Then
                            dgVMatDTAsBPCTestD(1, 0).Value = ""
                            dgVMatDTAsBPCTestD(1, 1).Value = "60"
                            dgVMatDTAsBPCTestD(1, 2).Value = "135"
                            dgVMatDTAsBPCTestD(1, 3).Value = "25"
                            dgVMatDTAsBPCTestD(1, 4).Value = "135"
                            dgVMatDTAsBPCTestD(1, 5).Value = "25"
                        Else
                            dgVMatDTAsBPCTestD(1, 0).Value = ""
                            dgVMatDTAsBPCTestD(1, 1).Value = "140"
                            dgVMatDTAsBPCTestD(1, 2).Value = "275"
                            dgVMatDTAsBPCTestD(1, 3).Value = "77"
                            dgVMatDTAsBPCTestD(1, 4).Value = "275"
                            dgVMatDTAsBPCTestD(1, 5).Value = "77"
                        End If
                        dgVMatDTAsBPCTestD(2, 0).Value = "13000"
                    End If
                    n = n + 1
                ElseIf GlobVar_frm10.iFRM10NOOFLOAD(GlobVar_frm10.iASPMATINDEX) > 0 And GlobVar_frm10.iASPMATTYPE(GlobVar_frm10.iASPMATINDEX) = 1 Then
                    If n = 0 Then
                        dgVMatDTAsBPCTestD.Rows.Add(6)
                        dgVMatDTAsBPCTestD.Rows(0).Height = 20
                        dgVMatDTAsBPCTestD.Rows(1).Height = 20
                        dgVMatDTAsBPCTestD.Rows(2).Height = 20
                        dgVMatDTAsBPCTestD.Rows(3).Height = 20
                        dgVMatDTAsBPCTestD.Rows(4).Height = 20
                        dgVMatDTAsBPCTestD.Rows(5).Height = 20
                        dgVMatDTAsBPCTestD(0, 0).Value = "Softening Point(P)"
                        dgVMatDTAsBPCTestD(0, 1).Value = "Absolute Viscosity(P)"
                        dgVMatDTAsBPCTestD(0, 2).Value = "Kinematic Viscosity(CS)"
                        dgVMatDTAsBPCTestD(0, 3).Value = "Penetration"
                        dgVMatDTAsBPCTestD(0, 4).Value = "Brookfield Viscosity"
                        dgVMatDTAsBPCTestD(0, 5).Value = "Specific Gravity"
                    End If
                    ' Saved results go back into the grid: temperatures into column 1 and values
                    ' into column 2. Row 5 holds the temperature and value of the specific
                    ' gravity.
                    dgVMatDTAsBPCTestD(1, 0).Value = d_vmatdttempcbt(0)
                    dgVMatDTAsBPCTestD(2, 0).Value = d_vmatdtviscbt(0)
                    dgVMatDTAsBPCTestD(1, 1).Value = d_vmatdttempcbt(1)
                    dgVMatDTAsBPCTestD(2, 1).Value = d_vmatdtviscbt(1)
                    dgVMatDTAsBPCTestD(1, 2).Value = d_vmatdttempcbt(2)
                    dgVMatDTAsBPCTestD(2, 2).Value = d_vmatdtviscbt(2)
                    dgVMatDTAsBPCTestD(1, 3).Value = d_vmatdttempcbt(3)
                    dgVMatDTAsBPCTestD(2, 3).Value = d_vmatdtviscbt(3)
                    dgVMatDTAsBPCTestD(1, 4).Value = d_vmatdttempcbt(4)
                    dgVMatDTAsBPCTestD(2, 4).Value = d_vmatdtviscbt(4)
                    dgVMatDTAsBPCTestD(1, 5).Value = d_vmatdtcbtgrat
                    dgVMatDTAsBPCTestD(2, 5).Value = d_vmatdtcbtgra
                    If d_cbta <> 0.0 Or d_cbta = 0 Then Me.txtVMatDTAsBPA.Text = d_cbta
                    If d_cbtvts <> 0.0 Or d_cbtvts = 0 Then Me.txtVMatDTAsBPVTS.Text = d_cbtvts
                    n = n + 1
                End If
                ' After these locks the editable cells are the row 0 temperature and the column 2
                ' values of rows 1 to 5. These are exactly the six cells whose i_mon_vmatdtcbt
                ' flags the text handler sets.
                dgVMatDTAsBPCTestD(1, 1).ReadOnly = True
                dgVMatDTAsBPCTestD(1, 2).ReadOnly = True
                dgVMatDTAsBPCTestD(1, 3).ReadOnly = True
                dgVMatDTAsBPCTestD(1, 4).ReadOnly = True
                dgVMatDTAsBPCTestD(1, 5).ReadOnly = True
                dgVMatDTAsBPCTestD(2, 0).ReadOnly = True
                ' i_mon_vmatdtsbtt is set to its full count, so the super binder test entries
                ' never hold back completion while this option is chosen.
                i_mon_vmatdtsbtt = i_vmatdt_supertest_nooftemp * 3
                i_mon_vmatdtcbtt = 0
                For i = 0 To 5
                    i_mon_vmatdtcbtt = i_mon_vmatdtcbtt + i_mon_vmatdtcbt(i)
                Next
                ' The sum of all monitor counters must equal the expected total, and iANALYSIS
                ' must be 0. With 2 supertest temperatures, i_mon_vmatdtsbtt is 6 and matches the
                ' 2 * 3 term, so this option counts as complete only when i_mon_vmatdtcbtt reaches
                ' the 6 term.
                If h + i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + i_mon_vmatdtuw + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt + i_mon_vmatdtanatemp = 1 + i_dtevdnotemp * i_dtevdnofreq + i_dtevdnofreq + i_dtevdnotemp + 1 + 1 + 1 + (i_vmatdtfreqnoofcol - 1) * 2 + i_dtevdnotemp * i_dtevdnofreq + 1 + i_vmatdt_supertest_nooftemp * 3 + 6 + 1 And iANALYSIS = 0 Then
                    Me.btnOK.Enabled = True
                Else : Me.btnOK.Enabled = False
                End If
                dgVMatDTAsBPCTestD.Focus()
            End If
        ElseIf (i_SolverMonitor = 1 And i_frmloadindicator = 1) Or (i_SolverMonitor = 2 And i_frmloadindicator = 1) Then
            ' MsgBox returns 6 for Yes and 7 for No, and DefaultButton2 makes No the default.
            j = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "3D-Move Analysis Warning")
            If j = 6 Then
                Me.txtVMatDTAsGenAnaTemp.Text = ""
                i_SolverMonitor = 0
                ' The recursive call runs again with the monitor at 0, so this time the edit
                ' branch above executes.
                rbVMatDTAsBPConvBT_CheckedChanged(rbVMatDTAsBPConvBT, e)
            ElseIf j = 7 Then
                ' The indicator at -1 makes this handler skip both branches while the earlier
                ' radio button is checked again, so no second prompt appears. It is set back to 1
                ' afterwards.
                i_frmloadindicator = -1
                If i_vmatdtasbptype = 1 Then
                    Me.rbVMatDTAsBPSuperBT.Checked = True
                ElseIf i_vmatdtasbptype = 2 Then
                    Me.rbVMatDTAsBPConvBT.Checked = True
                ElseIf i_vmatdtasbptype = 3 Then
                    Me.rbVMatDTAsBPSuperBG.Checked = True
                ElseIf i_vmatdtasbptype = 4 Then
                    Me.rbVMatDTAsBPACG.Checked = True
                ElseIf i_vmatdtasbptype = 5 Then
                    Me.rbVMatDTAsBPPenG.Checked = True
                End If
                i_frmloadindicator = 1
            End If
        End If
    End Sub

    Private Sub dgVMatDTAsBPCTestD_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgVMatDTAsBPCTestD.CellBeginEdit
        ' The TextChanged sender is the editing control, which carries no cell position, so the
        ' position is saved here for that handler.
        i_vmatL12rindex = dgVMatDTAsBPCTestD.CurrentCell.RowIndex
        i_vmatL12cindex = dgVMatDTAsBPCTestD.CurrentCell.ColumnIndex
    End Sub
    Private Sub dgVMatDTAsBPCTestD_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgVMatDTAsBPCTestD.EditingControlShowing
        If dgVMatDTAsBPCTestD.CurrentCell IsNot Nothing Then
            ' The grid reuses its editing control across edits. Removing before adding keeps
            ' exactly one subscription, so the handler runs once per keystroke.
            RemoveHandler e.Control.TextChanged, AddressOf dgVMatDTAsBPCTestDCell_TextChanged
            AddHandler e.Control.TextChanged, AddressOf dgVMatDTAsBPCTestDCell_TextChanged
        End If
    End Sub
    Private Sub dgVMatDTAsBPCTestDCell_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim l As Integer
        Dim dtb As DataGridView = dgVMatDTAsBPCTestD
        Dim tb As TextBox = TryCast(sender, TextBox)
        ' Regression replaces this two-element array with its own result further down.
        Dim d_vmatdtcbtcolmon(1) As Double
        If i_SolverMonitor = 0 Then
            ' Column 1 holds temperatures. Rows 0 to 4 become regression x values through log10 of
            ' the Rankine temperature, and row 5 is only stored as the specific gravity
            ' temperature.
            If i_vmatL12cindex = 1 And i_vmatL12rindex >= 0 Then
                If IsNumeric(tb.Text) Then
                    If CDbl(tb.Text) > 0 Then
                        If i_vmatL12rindex <= 4 Then
                            d_vmatdttempcbt(i_vmatL12rindex) = CDbl(tb.Text)
                            ' Both unit branches give the same figure for equal temperatures: 60
                            ' with iUNITS = 1 gives 491.67 + 108 = 599.67, and 140 otherwise gives
                            ' 459.67 + 140 = 599.67. Log10(599.67) is about 2.7779.
                            If iUNITS = 1 Then : d_vmatdttrcbt(i_vmatL12rindex) = 491.67 + d_vmatdttempcbt(i_vmatL12rindex) * 1.8
                            Else : d_vmatdttrcbt(i_vmatL12rindex) = 459.67 + d_vmatdttempcbt(i_vmatL12rindex)
                            End If
                            ' This log is the x value for the fit. Rows left at 0 stay 0 and still
                            ' enter the regression.
                            d_vmatdtlogtrcbt(i_vmatL12rindex) = Log10(d_vmatdttrcbt(i_vmatL12rindex))
                            dtb.Item(i_vmatL12cindex, i_vmatL12rindex).Style.ForeColor = Color.Black
                            ' Only row 0 raises a flag from this column, because rows 1 to 5 of
                            ' column 1 are locked.
                            If i_vmatL12rindex = 0 Then : i_mon_vmatdtcbt(i_vmatL12rindex) = 1
                            End If
                        ElseIf i_vmatL12rindex = 5 Then
                            d_vmatdtcbtgrat = CDbl(tb.Text)
                            dtb.Item(i_vmatL12cindex, i_vmatL12rindex).Style.ForeColor = Color.Black
                        End If
                    Else
                        ' A zero or negative number clears the entry and turns the cell red, just
                        ' as text that is not a number does below.
                        If i_vmatL12rindex <= 4 Then
                            d_vmatdttempcbt(i_vmatL12rindex) = 0.0
                            d_vmatdttrcbt(i_vmatL12rindex) = 0.0
                            d_vmatdtlogtrcbt(i_vmatL12rindex) = 0.0
                        Else : d_vmatdtcbtgrat = 0.0
                        End If
                        If i_vmatL12rindex = 0 Then : i_mon_vmatdtcbt(i_vmatL12rindex) = 0
                        End If
                        dtb.Item(i_vmatL12cindex, i_vmatL12rindex).Style.ForeColor = Color.Red
                    End If
                Else
                    If i_vmatL12rindex <= 4 Then
                        d_vmatdttempcbt(i_vmatL12rindex) = 0.0
                        d_vmatdttrcbt(i_vmatL12rindex) = 0.0
                        d_vmatdtlogtrcbt(i_vmatL12rindex) = 0.0
                    Else : d_vmatdtcbtgrat = 0.0
                    End If
                    If i_vmatL12rindex = 0 Then : i_mon_vmatdtcbt(i_vmatL12rindex) = 0
                    End If
                    dtb.Item(i_vmatL12cindex, i_vmatL12rindex).Style.ForeColor = Color.Red
                End If
            ElseIf i_vmatL12cindex = 2 And i_vmatL12rindex >= 0 Then
                If IsNumeric(tb.Text) Then
                    ' Rows 0, 1 and 4 are multiplied by 100 and then logged twice, so the product
                    ' must be above 1. A value of 0.01 gives 1, whose log is 0, while 0.02 gives
                    ' 2, then 0.301, then -0.521.
                    If CDbl(tb.Text) > 0 And Not ((i_vmatL12rindex = 0 Or i_vmatL12rindex = 1 Or i_vmatL12rindex = 4) And CDbl(tb.Text) <= 0.01) Then
                        ' Row 0's flag comes from its temperature cell, because its column 2 value
                        ' is locked at 13000.
                        If i_vmatL12rindex > 0 Then : i_mon_vmatdtcbt(i_vmatL12rindex) = 1
                        End If
                        dtb.Item(i_vmatL12cindex, i_vmatL12rindex).Style.ForeColor = Color.Black
                        If i_vmatL12rindex = 0 Then
                            d_vmatdtviscbt(i_vmatL12rindex) = CDbl(tb.Text)
                            ' Example: 13000 P gives 1,300,000, Log10 gives 6.1139 and Log10 again
                            ' gives 0.7863. Rows 0, 1 and 4 take only values above 0.01, so the
                            ' inner log stays positive.
                            d_vmatdtetacbt(i_vmatL12rindex) = d_vmatdtviscbt(i_vmatL12rindex) * 100.0
                            d_vmatdtllogetacbt(i_vmatL12rindex) = Log10(Log10(d_vmatdtetacbt(i_vmatL12rindex)))
                        ElseIf i_vmatL12rindex = 1 Then
                            d_vmatdtviscbt(i_vmatL12rindex) = CDbl(tb.Text)
                            ' Row 1 uses the same factor of 100 as row 0, converting poise to
                            ' centipoise.
                            d_vmatdtetacbt(i_vmatL12rindex) = d_vmatdtviscbt(i_vmatL12rindex) * 100.0
                            d_vmatdtllogetacbt(i_vmatL12rindex) = Log10(Log10(d_vmatdtetacbt(i_vmatL12rindex)))
                        ElseIf i_vmatL12rindex = 2 Then
                            d_vmatdtviscbt(i_vmatL12rindex) = CDbl(tb.Text)
                            ' Row 2 uses the gravity last accepted in d_vmatdtcbtgra. Entering a
                            ' new gravity in row 5 recomputes this row.
                            d_vmatdtetacbt(i_vmatL12rindex) = d_vmatdtviscbt(i_vmatL12rindex) * 0.98 * d_vmatdtcbtgra
                            d_vmatdtllogetacbt(i_vmatL12rindex) = Log10(Log10(d_vmatdtetacbt(i_vmatL12rindex)))
                        ElseIf i_vmatL12rindex = 3 Then
                            d_vmatdtviscbt(i_vmatL12rindex) = CDbl(tb.Text)
                            ' Row 3 writes its log-log value directly and leaves d_vmatdtetacbt(3)
                            ' unchanged. Example: 60 gives 10.5012 - 4.0188 + 0.0123 - 2 = 4.4947,
                            ' and Log10 of that is 0.6527.
                            d_vmatdtllogetacbt(3) = Log10(10.5012 - 2.26011 * Log10(d_vmatdtviscbt(3)) + 0.00389 * Log10(d_vmatdtviscbt(3)) * Log10(d_vmatdtviscbt(3)) - 2)
                        ElseIf i_vmatL12rindex = 4 Then
                            d_vmatdtviscbt(i_vmatL12rindex) = CDbl(tb.Text)
                            d_vmatdtetacbt(i_vmatL12rindex) = d_vmatdtviscbt(i_vmatL12rindex) * 100.0
                            d_vmatdtllogetacbt(i_vmatL12rindex) = Log10(Log10(d_vmatdtetacbt(i_vmatL12rindex)))
                        ElseIf i_vmatL12rindex = 5 Then
                            ' Changing gravity recomputes row 2 so the regression input follows
                            ' it. For example, 1000 with gravity 1.03 gives 1009.4, then 3.0041,
                            ' then 0.4777.
                            d_vmatdtcbtgra = CDbl(tb.Text)
                            d_vmatdtetacbt(2) = d_vmatdtviscbt(2) * 0.98 * d_vmatdtcbtgra
                            d_vmatdtllogetacbt(2) = Log10(Log10(d_vmatdtetacbt(2)))
                        End If
                    Else
                        ' For rows 0 to 4 a rejected value zeroes all three arrays. For row 5 only
                        ' the gravity is zeroed, and d_vmatdtetacbt(2) keeps its last value.
                        If i_vmatL12rindex <= 4 Then
                            d_vmatdtviscbt(i_vmatL12rindex) = 0.0
                            d_vmatdtetacbt(i_vmatL12rindex) = 0.0
                            d_vmatdtllogetacbt(i_vmatL12rindex) = 0.0
                        Else : d_vmatdtcbtgra = 0.0
                        End If
                        If i_vmatL12rindex > 0 Then : i_mon_vmatdtcbt(i_vmatL12rindex) = 0
                        End If
                        dtb.Item(i_vmatL12cindex, i_vmatL12rindex).Style.ForeColor = Color.Red
                    End If
                Else
                    If i_vmatL12rindex <= 4 Then
                        d_vmatdtviscbt(i_vmatL12rindex) = 0.0
                        d_vmatdtetacbt(i_vmatL12rindex) = 0.0
                        d_vmatdtllogetacbt(i_vmatL12rindex) = 0.0
                    Else : d_vmatdtcbtgra = 0.0
                    End If
                    If i_vmatL12rindex > 0 Then : i_mon_vmatdtcbt(i_vmatL12rindex) = 0
                    End If
                    dtb.Item(i_vmatL12cindex, i_vmatL12rindex).Style.ForeColor = Color.Red
                End If
            End If
            ' The fit runs on every keystroke over all entries, including zeroed ones. d_cbta and
            ' d_cbtvts are therefore overwritten even when the data are incomplete. Element 0 (the
            ' intercept) is A and element 1 (the slope) is VTS.
            d_vmatdtcbtcolmon = Regression(d_vmatdtlogtrcbt, d_vmatdtllogetacbt)
            d_cbtvts = d_vmatdtcbtcolmon(1)
            d_cbta = d_vmatdtcbtcolmon(0)
            ' These totals are rebuilt on every keystroke so the completeness check below sees the
            ' flag just changed.
            i_mon_vmatdtsbtt = i_vmatdt_supertest_nooftemp * 3
            i_mon_vmatdtcbtt = 0
            For l = 0 To 5
                i_mon_vmatdtcbtt = i_mon_vmatdtcbtt + i_mon_vmatdtcbt(l)
            Next
            ' A and VTS appear, to 4 decimals, only when all six flags are set. Until then the
            ' boxes stay blank even though d_cbta and d_cbtvts already hold a fit.
            If i_mon_vmatdtcbtt = 6 Then
                Me.txtVMatDTAsBPA.Text = FormatNumber(CStr(d_cbta), 4)
                Me.txtVMatDTAsBPVTS.Text = FormatNumber(CStr(d_cbtvts), 4)
            Else : Me.txtVMatDTAsBPA.Text = ""
                Me.txtVMatDTAsBPVTS.Text = ""
            End If
            ' This is the same completeness test as in the selection handler, now run with the
            ' updated conventional total.
            If h + i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + i_mon_vmatdtuw + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt + i_mon_vmatdtanatemp = 1 + i_dtevdnotemp * i_dtevdnofreq + i_dtevdnofreq + i_dtevdnotemp + 1 + 1 + 1 + (i_vmatdtfreqnoofcol - 1) * 2 + i_dtevdnotemp * i_dtevdnofreq + 1 + i_vmatdt_supertest_nooftemp * 3 + 6 + 1 And iANALYSIS = 0 Then
                Me.btnOK.Enabled = True
            Else : Me.btnOK.Enabled = False
            End If
        ElseIf (i_SolverMonitor = 1 And i_frmloadindicator = 1) Or (i_SolverMonitor = 2 And i_frmloadindicator = 1) Then
            ' Yes resets the monitor and reruns this handler on the same text. No exits, and
            ' Cancel falls through the If, so in both cases nothing is stored.
            l = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", MsgBoxStyle.YesNoCancel)
            If l = 6 Then
                Me.txtVMatDTAsGenAnaTemp.Text = ""
                i_SolverMonitor = 0
                dgVMatDTAsBPCTestDCell_TextChanged(sender, e)
            ElseIf l = 7 Then
                Exit Sub
            End If
        End If
    End Sub
End Class
