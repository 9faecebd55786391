' Handles the Witczak-model inputs on this form: Poisson's ratio (either two model coefficients or
' a frequency table), a damping value and an analysis temperature. Each handler parses its input,
' colours bad entries red, and sets a 0/1 flag in the shared i_mon_ fields. It then sums those
' flags against expected totals and enables btnOK only when both groups are complete and iANALYSIS
' is 0. Once the first group is complete, the temperature handler computes E* at 21 frequencies
' and draws the master curve; when that group is incomplete, every handler resets the plot with
' DrawMasterCurveWitInitial. The frequency grid keeps row labels in column 0, so data column k is
' stored at array index k - 1.
Imports MultiEditDataGridView
Partial Public Class frm10AspMat
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' A numeric entry is stored and flagged. It also sets the table term i_mon_vmatwmfreqpoisst to
    ''' its full value of 2 per data column, so that in coefficient mode the unused grid cannot keep
    ''' OK disabled. A non-numeric entry zeroes the coefficient and its flag but leaves the table
    ''' term as it was.
    ''' </summary>
    Private Sub txtVMatWMPoissModela_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVMatWMPoissModela.TextChanged
        If IsNumeric(txtVMatWMPoissModela.Text) Then
            d_vmatwmmodelpoissa = CDbl(txtVMatWMPoissModela.Text)
            txtVMatWMPoissModela.ForeColor = Color.Black
            i_mon_vmatwmpoiss(0) = 1
            i_mon_vmatwmfreqpoisst = (i_vmatwmfreqnoofcol - 1) * 2
        Else
            d_vmatwmmodelpoissa = 0.0#
            i_mon_vmatwmpoiss(0) = 0
            txtVMatWMPoissModela.ForeColor = Color.Red
        End If

        ' The nine flags in the first group must sum to 13 plus three per i_vmatwmsbtnooftemp;
        ' with i_vmatwmsbtnooftemp = 2 the target is 19. This same two-level test ends every
        ' handler in this file, so any change to the expected totals has to be made in each copy.
        If i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = 7 + i_vmatwmsbtnooftemp * 3 + 6 Then
            ' VB compares before applying And, so this reads (sum = target) And (iANALYSIS = 0).
            ' The target grows by 2 per data column: with 4 grid columns (the label column plus 3
            ' data columns) it is 5 + 3 * 2 = 11.
            If h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = 5 + (i_vmatwmfreqnoofcol - 1) * 2 And iANALYSIS = 0 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If
        Else
            btnOK.Enabled = False
            ' When the first group is incomplete, the plot is reset to its initial state instead
            ' of drawing a curve.
            DrawMasterCurveWitInitial()
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the coefficient-a handler for coefficient b, using slot 1 of i_mon_vmatwmpoiss.
    ''' </summary>
    Private Sub txtVMatWMPoissModelb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVMatWMPoissModelb.TextChanged
        If IsNumeric(txtVMatWMPoissModelb.Text) Then
            d_vmatwmmodelpoissb = CDbl(txtVMatWMPoissModelb.Text)
            txtVMatWMPoissModelb.ForeColor = Color.Black
            i_mon_vmatwmpoiss(1) = 1
            i_mon_vmatwmfreqpoisst = (i_vmatwmfreqnoofcol - 1) * 2
        Else
            d_vmatwmmodelpoissb = 0.0#
            i_mon_vmatwmpoiss(1) = 0
            txtVMatWMPoissModelb.ForeColor = Color.Red
        End If

        If i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = 7 + i_vmatwmsbtnooftemp * 3 + 6 Then
            If h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = 5 + (i_vmatwmfreqnoofcol - 1) * 2 And iANALYSIS = 0 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If
        Else
            btnOK.Enabled = False
            DrawMasterCurveWitInitial()
        End If

    End Sub


    Private Sub txtVMatWMDamp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVMatWMDamp.TextChanged
        If IsNumeric(Me.txtVMatWMDamp.Text) Then
            ' Only values strictly between 0 and 100 are accepted, so 0 and 100 themselves are
            ' rejected. A rejected entry clears the flag but, unlike the coefficient handlers,
            ' keeps the last accepted value in d_vmatwmconstdamp.
            If CDbl(Me.txtVMatWMDamp.Text) > 0.0# And CDbl(Me.txtVMatWMDamp.Text) < 100.0# Then
                d_vmatwmconstdamp = CDbl(Me.txtVMatWMDamp.Text)
                txtVMatWMDamp.ForeColor = Color.Black
                i_mon_vmatwmpdamp = 1
            Else
                i_mon_vmatwmpdamp = 0
                txtVMatWMDamp.ForeColor = Color.Red
            End If
        Else
            i_mon_vmatwmpdamp = 0
            txtVMatWMDamp.ForeColor = Color.Red
        End If
        If i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = 7 + i_vmatwmsbtnooftemp * 3 + 6 Then
            If h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = 5 + (i_vmatwmfreqnoofcol - 1) * 2 And iANALYSIS = 0 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If
        Else
            btnOK.Enabled = False
            DrawMasterCurveWitInitial()
        End If
    End Sub


    Private Sub txtVMatWMAsGenAnaTemp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVMatWMAsGenAnaTemp.TextChanged
        Dim j As Integer
        If IsNumeric(Me.txtVMatWMAsGenAnaTemp.Text) Then
            ' Only a positive temperature is accepted. On acceptance, d_wa and d_wvts are copied
            ' from the source chosen by i_vmatwmavtstype (1, 3, 4 or 5); any other type value
            ' leaves them as an earlier call set them.
            If CDbl(Me.txtVMatWMAsGenAnaTemp.Text) > 0.0# Then
                d_vmatwmanatemp = CDbl(Me.txtVMatWMAsGenAnaTemp.Text)
                txtVMatWMAsGenAnaTemp.ForeColor = Color.Black
                i_mon_vmatwmanatemp = 1

                If i_vmatwmavtstype = 1 Then           'BP SuperTank
                    d_wa = d_vmatwmsbta
                    d_wvts = d_vmatwmsbtvts
                ElseIf i_vmatwmavtstype = 3 Then        'US SuperTank
                    d_wa = d_vmatwmsbga
                    d_wvts = d_vmatwmsbgvts
                ElseIf i_vmatwmavtstype = 4 Then        'Custom Equation
                    d_wa = d_vmatwmaca
                    d_wvts = d_vmatwmacvts
                ElseIf i_vmatwmavtstype = 5 Then        'PEN Asphalt Pavement Analyzer
                    d_wa = d_vmatwmpena
                    d_wvts = d_vmatwmpenvts
                End If
            Else
                ' A rejected temperature zeroes the stored value and resets the plot immediately,
                ' before the completeness test runs.
                d_vmatwmanatemp = 0.0#
                txtVMatWMAsGenAnaTemp.ForeColor = Color.Red
                i_mon_vmatwmanatemp = 0
                DrawMasterCurveWitInitial()
            End If
        Else
            d_vmatwmanatemp = 0.0#
            txtVMatWMAsGenAnaTemp.ForeColor = Color.Red
            i_mon_vmatwmanatemp = 0
            DrawMasterCurveWitInitial()
        End If
        If i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = 7 + i_vmatwmsbtnooftemp * 3 + 6 Then
            ' Samples 21 frequencies one decade apart: j = 0 gives 10^-10 Hz, j = 10 gives 1 Hz
            ' and j = 20 gives 10^10 Hz, so d_wfreq and d_westar need indices 0 to 20. This is the
            ' only handler in the file that computes and draws the curve.
            For j = 0 To 20
                d_wfreq(j) = 10 ^ (-10 + j)
                d_westar(j) = CalcWitzackEStar(iUNITS, d_vmatwmagg200, d_vmatwmagg4, d_vmatwmagg34, d_vmatwmagg38, d_vmatwmvbeff, d_vmatwmva, d_wfreq(j), d_wa, d_wvts, d_vmatwmanatemp)
            Next j
            Call DrawMasterCurveWit(d_wfreq, d_westar)
            If h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = 5 + (i_vmatwmfreqnoofcol - 1) * 2 And iANALYSIS = 0 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If
        Else
            btnOK.Enabled = False
            DrawMasterCurveWitInitial()
        End If
    End Sub


    Private Sub tcVMatWModel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcVMatWModel.SelectedIndexChanged

       ' Records the selected tab in i_vmatdttpno and sets the navigation buttons, so the first
       ' tab has no Previous and the third has no Next.
       If tcVMatWModel.SelectedIndex = 0 Then                  'Witczack - Master Curve
            i_vmatdttpno = 0
            btnPrevious.Enabled = False
            btnNext.Enabled = True
        ElseIf tcVMatWModel.SelectedIndex = 1 Then               'Andrei Modified Witczak Model
            i_vmatdttpno = 1
            btnNext.Enabled = True
            btnPrevious.Enabled = True
        ElseIf tcVMatWModel.SelectedIndex = 2 Then              'Bari Modified Witczak Model
            btnNext.Enabled = False
            btnPrevious.Enabled = True
            i_vmatdttpno = 2

            ' Unlike the other checks, this sum leaves out i_mon_vmatwmanatemp and its target is
            ' one lower (12 plus three per temperature count). The temperature box therefore
            ' becomes enabled once everything it depends on is valid, even before a temperature
            ' has been entered.
            If i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt = 6 + i_vmatwmsbtnooftemp * 3 + 6 Then
                txtVMatWMAsGenAnaTemp.Enabled = True
            Else
                txtVMatWMAsGenAnaTemp.Enabled = False
            End If
        End If
    End Sub

    Private Sub btnWMAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWMAdd.Click

        Dim j As Integer

        ' Appends a data column headed "Hz"; its name takes the next number after the current
        ' column count.
        dgWMFreqPoiss.Columns.Add("Col" + CStr(dgWMFreqPoiss.Columns.Count + 1), "Hz")

        dgWMFreqPoiss.Columns(dgWMFreqPoiss.Columns.Count - 1).Width = 50

        ' Up to 10 columns, the grid width fits its columns: 128 pixels for the label area plus 50
        ' per data column, so 5 columns give 4 * 50 + 128 = 328. Beyond that, the width is fixed
        ' at 578 and the height is raised to 70.
        If dgWMFreqPoiss.Columns.Count <= 10 Then
            dgWMFreqPoiss.Width = (dgWMFreqPoiss.Columns.Count - 1) * 50 + 3 + +125
            dgWMFreqPoiss.Height = 53
        Else
            dgWMFreqPoiss.Width = 578
            dgWMFreqPoiss.Height = 70
        End If
        ' Grows the four parallel arrays to one slot per data column (upper bound Count - 2, since
        ' column 0 holds the labels). ReDim Preserve zero-fills the new slots, so the new column
        ' counts as unfilled.
        ReDim Preserve d_vmatwmfreqfreq(dgWMFreqPoiss.Columns.Count - 2)
        ReDim Preserve d_vmatwmfreqpoiss(dgWMFreqPoiss.Columns.Count - 2)
        ReDim Preserve i_mon_vmatwmfreqfreq(dgWMFreqPoiss.Columns.Count - 2)
        ReDim Preserve i_mon_vmatwmfreqpoiss(dgWMFreqPoiss.Columns.Count - 2)
        i_vmatwmfreqnoofcol = dgWMFreqPoiss.Columns.Count

        ' Deletion is only enabled above four columns, which keeps at least three data columns.
        If dgWMFreqPoiss.Columns.Count > 4 Then
            btnWMDelete.Enabled = True
        End If

        ' Recounts the table term from scratch, scoring one point for each valid frequency and
        ' each valid ratio. The added column has already raised the OK target by 2, so OK stays
        ' disabled until both new cells are filled.
        i_mon_vmatwmfreqpoisst = 0
        For j = 0 To dgWMFreqPoiss.Columns.Count - 2
            If i_mon_vmatwmfreqfreq(j) = 1 Then
                i_mon_vmatwmfreqpoisst = i_mon_vmatwmfreqpoisst + 1
            End If
            If i_mon_vmatwmfreqpoiss(j) = 1 Then
                i_mon_vmatwmfreqpoisst = i_mon_vmatwmfreqpoisst + 1
            End If
        Next j
        If i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = 7 + i_vmatwmsbtnooftemp * 3 + 6 Then
            If h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = 5 + (i_vmatwmfreqnoofcol - 1) * 2 And iANALYSIS = 0 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If
        Else
            btnOK.Enabled = False
            DrawMasterCurveWitInitial()
        End If

    End Sub

    Private Sub btnWMDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWMDelete.Click

        Dim j As Integer

        ' Nothing is removed at four columns, or when the current cell is in label column 0.
        If dgWMFreqPoiss.Columns.Count > 4 Then

            If dgWMFreqPoiss.CurrentCell.ColumnIndex > 0 Then

                ' The arrays are trimmed before the grid column goes, each at the current column
                ' index minus one, so the array slot and the grid column removed belong to the
                ' same data column.
                d_vmatwmfreqfreq = DArrayremove(dgWMFreqPoiss.CurrentCell.ColumnIndex - 1, d_vmatwmfreqfreq)
                d_vmatwmfreqpoiss = DArrayremove(dgWMFreqPoiss.CurrentCell.ColumnIndex - 1, d_vmatwmfreqpoiss)
                i_mon_vmatwmfreqfreq = IArrayremove(dgWMFreqPoiss.CurrentCell.ColumnIndex - 1, i_mon_vmatwmfreqfreq)
                i_mon_vmatwmfreqpoiss = IArrayremove(dgWMFreqPoiss.CurrentCell.ColumnIndex - 1, i_mon_vmatwmfreqpoiss)

                i_mon_vmatwmfreqpoisst = 0
                ' At this point the grid still has its old column count while the arrays already
                ' have one fewer slot, hence the upper bound of Count - 3 instead of Count - 2.
                For j = 0 To dgWMFreqPoiss.Columns.Count - 3
                    If i_mon_vmatwmfreqfreq(j) = 1 Then
                        i_mon_vmatwmfreqpoisst = i_mon_vmatwmfreqpoisst + 1
                    End If
                    If i_mon_vmatwmfreqpoiss(j) = 1 Then
                        i_mon_vmatwmfreqpoisst = i_mon_vmatwmfreqpoisst + 1
                    End If
                Next j

                dgWMFreqPoiss.Columns.RemoveAt(dgWMFreqPoiss.CurrentCell.ColumnIndex)

                If dgWMFreqPoiss.Columns.Count <= 10 Then
                    dgWMFreqPoiss.Width = (dgWMFreqPoiss.Columns.Count - 1) * 50 + 3 + +125
                    dgWMFreqPoiss.Height = 53
                Else
                    dgWMFreqPoiss.Width = 578
                    dgWMFreqPoiss.Height = 70
                End If
                ' i_vmatwmfreqnoofcol is updated after the removal, so the OK target shrinks by 2
                ' along with the column.
                i_vmatwmfreqnoofcol = dgWMFreqPoiss.Columns.Count

                If dgWMFreqPoiss.Columns.Count = 4 Then
                    btnWMDelete.Enabled = False
                End If
            End If
        End If
        If i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = 7 + i_vmatwmsbtnooftemp * 3 + 6 Then
            If h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = 5 + (i_vmatwmfreqnoofcol - 1) * 2 And iANALYSIS = 0 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If
        Else
            btnOK.Enabled = False
            DrawMasterCurveWitInitial()
        End If

    End Sub


    Private Sub dgWMFreqPoiss_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgWMFreqPoiss.CellValueChanged

        Dim j As Integer

        ' Cells are validated only while i_SolverMonitor is 0; the recount below runs regardless.
        ' Row 0 holds frequencies and row 1 holds Poisson's ratios, with grid column k mapped to
        ' array index k - 1. Edits in label column 0 are ignored.
        If i_SolverMonitor = 0 Then
            If e.ColumnIndex > 0 And e.RowIndex = 0 Then                    'Check Frequency
                dgWMFreqPoiss.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = System.Drawing.Color.Black
                If IsNumeric(dgWMFreqPoiss.Item(e.ColumnIndex, e.RowIndex).Value) Then                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    ' A value must be numeric and strictly positive. A rejected cell turns red and
                    ' clears its flag, but the previously stored number stays in the array.
                    If CDbl(dgWMFreqPoiss.Item(e.ColumnIndex, e.RowIndex).Value) > 0.0# Then       ''' Frequency is numeric
                        d_vmatwmfreqfreq(e.ColumnIndex - 1) = CDbl(dgWMFreqPoiss.Item(e.ColumnIndex, e.RowIndex).Value)
                        dgWMFreqPoiss.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = System.Drawing.Color.Black
                        i_mon_vmatwmfreqfreq(e.ColumnIndex - 1) = 1
                    Else                                                            ''' Frequency is not numeric
                        dgWMFreqPoiss.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = System.Drawing.Color.Red
                        i_mon_vmatwmfreqfreq(e.ColumnIndex - 1) = 0
                    End If                                                          '''
                Else
                    dgWMFreqPoiss.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = System.Drawing.Color.Red
                    i_mon_vmatwmfreqfreq(e.ColumnIndex - 1) = 0
                End If                                                              ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ElseIf e.ColumnIndex > 0 And e.RowIndex = 1 Then                'Check Poission
                dgWMFreqPoiss.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = System.Drawing.Color.Black
                If IsNumeric(dgWMFreqPoiss.Item(e.ColumnIndex, e.RowIndex).Value) Then                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    If CDbl(dgWMFreqPoiss.Item(e.ColumnIndex, e.RowIndex).Value) > 0.0# Then       ''' Frequency is numeric
                        d_vmatwmfreqpoiss(e.ColumnIndex - 1) = CDbl(dgWMFreqPoiss.Item(e.ColumnIndex, e.RowIndex).Value)
                        dgWMFreqPoiss.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = System.Drawing.Color.Black
                        i_mon_vmatwmfreqpoiss(e.ColumnIndex - 1) = 1
                    Else                                                            ''' Frequency is not numeric
                        dgWMFreqPoiss.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = System.Drawing.Color.Red
                        i_mon_vmatwmfreqpoiss(e.ColumnIndex - 1) = 0
                    End If                                                          '''
                Else
                    dgWMFreqPoiss.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = System.Drawing.Color.Red
                    i_mon_vmatwmfreqpoiss(e.ColumnIndex - 1) = 0
                End If
            End If
        End If

        i_mon_vmatwmfreqpoisst = 0
        For j = 0 To dgWMFreqPoiss.Columns.Count - 2
            If i_mon_vmatwmfreqfreq(j) = 1 Then
                i_mon_vmatwmfreqpoisst = i_mon_vmatwmfreqpoisst + 1
            End If
            If i_mon_vmatwmfreqpoiss(j) = 1 Then
                i_mon_vmatwmfreqpoisst = i_mon_vmatwmfreqpoisst + 1
            End If
        Next j

        ' Outside table mode (any type other than 2), the table term is forced to its full value,
        ' matching the coefficient handlers, so grid contents never hold OK back there.
        If Not i_vmatwmpoisstype = 2.0# Then
            i_mon_vmatwmfreqpoisst = (i_vmatwmfreqnoofcol - 1) * 2
        End If

     If i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = 7 + i_vmatwmsbtnooftemp * 3 + 6 Then
            If h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = 5 + (i_vmatwmfreqnoofcol - 1) * 2 And iANALYSIS = 0 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If
        Else
            btnOK.Enabled = False
            DrawMasterCurveWitInitial()
        End If

    End Sub


    Private Sub rbVmatWMFreqPoiss_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbVmatWMFreqPoiss.CheckedChanged

        Dim j As Integer

        ' Choosing the frequency table sets type 2, enables the grid and its add and delete
        ' buttons, and clears and disables the constant and coefficient inputs.
        If rbVmatWMFreqPoiss.Checked Then
            i_vmatwmpoisstype = 2.0#

            dgWMFreqPoiss.Enabled = True
            btnWMAdd.Enabled = True
            btnWMDelete.Enabled = True

            txtVMatWMConstPoiss.Text = ""
            txtVMatWMConstPoiss.Enabled = False
            ' Clearing a coefficient box that held text raises its TextChanged handler, which
            ' zeroes that coefficient and its flag. Both flags are set back to 1 further down, so
            ' that step must stay after these lines.
            txtVMatWMPoissModela.Enabled = False
            txtVMatWMPoissModela.Text = ""
            txtVMatWMPoissModelb.Enabled = False
            txtVMatWMPoissModelb.Text = ""
            btnVMatWMPoissModelEqn.Enabled = False

            ' When more than four columns were stored, the arrays are sized to i_vmatwmfreqnoofcol
            ' - 1 slots. Grid columns are then added from index 4 up to i_vmatwmfreqnoofcol - 1,
            ' each headed with its own name.
            If i_vmatwmfreqnoofcol > 4 Then
                ReDim Preserve d_vmatwmfreqfreq(i_vmatwmfreqnoofcol - 2)
                ReDim Preserve d_vmatwmfreqpoiss(i_vmatwmfreqnoofcol - 2)
                ReDim Preserve i_mon_vmatwmfreqfreq(i_vmatwmfreqnoofcol - 2)
                ReDim Preserve i_mon_vmatwmfreqpoiss(i_vmatwmfreqnoofcol - 2)
                For j = 4 To i_vmatwmfreqnoofcol - 1
                    dgWMFreqPoiss.Columns.Add("Col" + CStr(j + 1), "Col" + CStr(j + 1))
                    dgWMFreqPoiss.Columns(j).Width = 50

                Next j
            End If

            ' Refills the grid from the arrays. A stored value of zero or less appears as an empty
            ' cell, since only positive entries are ever accepted.
            If dgWMFreqPoiss.Columns.Count >= 1 Then
                For j = 1 To dgWMFreqPoiss.Columns.Count - 1
                    If d_vmatwmfreqfreq(j - 1) > 0.0# Then
                        dgWMFreqPoiss.Item(j, 0).Value = CStr(d_vmatwmfreqfreq(j - 1))
                    Else
                        dgWMFreqPoiss.Item(j, 0).Value = ""
                    End If
                    If d_vmatwmfreqpoiss(j - 1) > 0.0# Then
                        dgWMFreqPoiss.Item(j, 1).Value = CStr(d_vmatwmfreqpoiss(j - 1))
                    Else
                        dgWMFreqPoiss.Item(j, 1).Value = ""
                    End If
                Next j
            End If

            If dgWMFreqPoiss.Columns.Count <= 10 Then
                dgWMFreqPoiss.Width = (dgWMFreqPoiss.Columns.Count - 1) * 50 + 3 + +125
                dgWMFreqPoiss.Height = 53
            Else
                dgWMFreqPoiss.Width = 578
                dgWMFreqPoiss.Height = 70
            End If

            ' In table mode, both coefficient flags count as satisfied. The table term starts at
            ' 0, so the table is counted anew by the next cell edit, add or delete.
            i_mon_vmatwmpoiss(0) = 1
            i_mon_vmatwmpoiss(1) = 1
            i_mon_vmatwmfreqpoisst = 0
            i_vmatwmpoisstype = 2.0#
        End If

     If i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = 7 + i_vmatwmsbtnooftemp * 3 + 6 Then
            If h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = 5 + (i_vmatwmfreqnoofcol - 1) * 2 And iANALYSIS = 0 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If
        Else
            btnOK.Enabled = False
            DrawMasterCurveWitInitial()
        End If

    End Sub

    ''' <summary>
    ''' Rewrites the row labels in column 0 on every repaint. The cell-change handler skips column 0
    ''' when validating, so these writes never set data flags.
    ''' </summary>
    Private Sub dgWMFreqPoiss_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles dgWMFreqPoiss.Paint
        dgWMFreqPoiss.Item(0, 0).Value = "Frequency (Hz)"
        dgWMFreqPoiss.Item(0, 1).Value = "Poission's Ratio"
    End Sub

    Private Sub btnVMatWMAsBPSuperBTDPressUC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVMatWMAsBPSuperBTDPressUC.Click
        ' The pressure unit converter is opened, owned by this form, only while iUCPRESSURE is 0;
        ' otherwise the click does nothing.
        If iUCPRESSURE = 0 Then
            frmUConvertPressure.Show(Me)
        End If

    End Sub

    Private Sub btnVMatWMPoissModelEqn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVMatWMPoissModelEqn.Click

        ' The Poisson model help form is opened, owned by this form, only while iPOISSMODELHELP is
        ' 0; otherwise the click does nothing.
        If iPOISSMODELHELP = 0 Then
            frmPOISSMODEL.Show(Me)
        End If

    End Sub

End Class
