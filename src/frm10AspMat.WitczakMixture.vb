' Collects the Witczak master-curve inputs from one grid and several text boxes, checking each
' entry, storing it in form-level fields and marking it red or black. Each handler sets a 0/1
' completeness flag for its input. It then adds the flags together and compares the sum with the
' number of inputs the form expects. When every input is present, it computes |E*| at 21
' frequencies, draws the master curve, and enables OK only if a second group of flags is also
' complete and iANALYSIS is 0. Otherwise it disables OK and draws the initial curve. The grid
' handler also fits the temperature/viscosity pairs to get A and VTS.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frm10AspMat
    Inherits System.Windows.Forms.Form
#Region "10. Asphalt Mixture Function"
#Region "10.2 Enter Asphalt Mixture Tab - Witczak - Complex Modulus Master Curve Method"
#Region "10.2.2 Dynamic Testing Result Grid (Test D)"
    ''' <summary>
    ''' Column 1 of the grid holds temperatures in rows 0–4 and a material constant in row 5. Column
    ''' 2 holds viscosities in rows 0–4 and a second constant in row 5. Every edit stores or clears
    ''' the value, updates the flags, refits A and VTS, and then runs the same completeness check as
    ''' the text boxes.
    ''' </summary>
    Private Sub dgVMatWMAsBPCTestD_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVMatWMAsBPCTestD.CellValueChanged
        ' Two elements, intercept and slope. Each run replaces the whole array with the result of
        ' Regression.
        Dim Bctestmatcoefcheck(1) As Double
        Dim I, J As Integer
        Dim logCheck, valueCheck, checkA As Boolean


        ' A non-numeric, zero or negative entry clears the stored values for that row and turns
        ' the cell red. Rows 0–4 clear temperature, Rankine and log; row 5 clears d_wmcbtgrat.
        If e.ColumnIndex = 1 And e.RowIndex >= 0 Then
            valueCheck = IsNumeric(dgVMatWMAsBPCTestD.Item(e.ColumnIndex, e.RowIndex).Value)
            If valueCheck = True Then
                logCheck = dgVMatWMAsBPCTestD.Item(e.ColumnIndex, e.RowIndex).Value > 0.0
                ' Rows 0–4 are temperatures. Anything above row 4 is only acted on when it is row
                ' 5.
                checkA = e.RowIndex <= 4
                If logCheck = True Then
                    ' Each temperature becomes Rankine (491.67 + 1.8*T in SI, 459.67 + T in US) and
                    ' is then logged. For example, 25 °C gives 536.67, whose log10 is about 2.7297. These logs are the x values of
                    ' the viscosity fit.
                    If checkA = True Then
                        'Store temperature 
                        d_tempwmcbt(e.RowIndex) = dgVMatWMAsBPCTestD.Item(e.ColumnIndex, e.RowIndex).Value
                        'convert to rankine in array d_trwmcbt
                        If iUNITS = 1 Then
                            d_trwmcbt(e.RowIndex) = 491.67 + d_tempwmcbt(e.RowIndex) * 1.8
                        Else
                            d_trwmcbt(e.RowIndex) = 459.67 + d_tempwmcbt(e.RowIndex)
                        End If
                        'convert to Log in array d_logtrwmcbt
                        d_logtrwmcbt(e.RowIndex) = Math.Log10(d_trwmcbt(e.RowIndex))

                        dgVMatWMAsBPCTestD.Item(1, e.RowIndex).Style.ForeColor = Color.Black
                        ' In column 1, only row 0 sets a flag, i_mon_vmatwmcbt(0). The other
                        ' temperature rows and the row-5 constant do not count toward the six-flag
                        ' total.
                        If e.RowIndex = 0 Then i_mon_vmatwmcbt(0) = 1
                    ElseIf e.RowIndex = 5 Then
                        'stores the Material constant
                        d_wmcbtgrat = dgVMatWMAsBPCTestD.Item(e.ColumnIndex, e.RowIndex).Value

                        dgVMatWMAsBPCTestD.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                    End If
                Else
                    ' Zero or negative input leaves 0.0 in all three temperature arrays for this
                    ' row. The regression still uses these zeros as data points.
                    If checkA = True Then

                        'Store temperature 
                        d_tempwmcbt(e.RowIndex) = 0.0
                        d_trwmcbt(e.RowIndex) = 0.0
                        d_logtrwmcbt(e.RowIndex) = 0.0
                    Else
                        d_wmcbtgrat = 0.0
                    End If
                    dgVMatWMAsBPCTestD.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                    If e.RowIndex = 0 Then i_mon_vmatwmcbt(0) = 0
                End If
            Else
                ' Blank or non-numeric text fails IsNumeric and is handled the same way as a
                ' non-positive value.
                If e.RowIndex <= 4 Then

                    'Store temperature 
                    d_tempwmcbt(e.RowIndex) = 0.0
                    d_trwmcbt(e.RowIndex) = 0.0
                    d_logtrwmcbt(e.RowIndex) = 0.0
                Else
                    d_wmcbtgrat = 0.0
                End If
                dgVMatWMAsBPCTestD.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                If e.RowIndex = 0 Then i_mon_vmatwmcbt(0) = 0
            End If
        ElseIf e.ColumnIndex = 2 And e.RowIndex >= 0 Then
            ' Row 3 skips eta and stores log10(10.5012 - 2.26011*log10(v) + 0.00389*log10(v)^2 -
            ' 2) directly. For v = 1 that is log10(8.5012), about 0.929.
            valueCheck = IsNumeric(dgVMatWMAsBPCTestD.Item(e.ColumnIndex, e.RowIndex).Value)
            If valueCheck = True Then
                ' Every row needs a value above zero. Rows 0, 1 and 4 must also exceed 0.01,
                ' because they go through log10(log10(v*100)). At v = 0.01 that gives log10(1) = 0
                ' inside, whose log is negative infinity. Rows 2 and 3 use other formulas and only
                ' need v > 0.
                logCheck = dgVMatWMAsBPCTestD.Item(e.ColumnIndex, e.RowIndex).Value > 0.0 And Not ((e.RowIndex = 0 Or e.RowIndex = 1 Or e.RowIndex = 4) And dgVMatWMAsBPCTestD.Item(e.ColumnIndex, e.RowIndex).Value <= 0.01)
                If logCheck = True Then
                    dgVMatWMAsBPCTestD.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                    ' Rows 1–5 of column 2 set flags 1–5. Row 0's viscosity sets no flag; flag 0
                    ' comes from the row-0 temperature.
                    If e.RowIndex > 0 Then i_mon_vmatwmcbt(e.RowIndex) = 1
                    If e.RowIndex = 0 Then
                        'making it viscosity (pa.s) in array d_viswmcbt
                        d_viswmcbt(e.RowIndex) = dgVMatWMAsBPCTestD.Item(e.ColumnIndex, e.RowIndex).Value
                        'converting to centpoise  
                        d_etawmcbt(e.RowIndex) = d_viswmcbt(e.RowIndex) * 100.0
                        'convert to Log (Log(centipoise)) in array d_llogetawmcbt
                        d_llogetawmcbt(e.RowIndex) = Math.Log10(Math.Log10(d_etawmcbt(e.RowIndex)))
                    ElseIf e.RowIndex = 1 Then
                        'making it viscosity (pa.s) in array d_viswmcbt
                        d_viswmcbt(e.RowIndex) = dgVMatWMAsBPCTestD.Item(e.ColumnIndex, e.RowIndex).Value
                        'converting to centpoise  
                        d_etawmcbt(e.RowIndex) = d_viswmcbt(e.RowIndex) * 100.0
                        'convert to Log (Log(centipoise)) in array d_llogetawmcbt
                        d_llogetawmcbt(e.RowIndex) = Math.Log10(Math.Log10(d_etawmcbt(e.RowIndex)))
                    ElseIf e.RowIndex = 2 Then
                        'making it viscosity (pa.s) in array d_viswmcbt
                        d_viswmcbt(e.RowIndex) = dgVMatWMAsBPCTestD.Item(e.ColumnIndex, e.RowIndex).Value
                        'converting to centpoise  for trans temp
                        d_etawmcbt(e.RowIndex) = d_viswmcbt(e.RowIndex) * 0.98 * d_wmcbtgra
                        'convert to Log (Log(centipoise)) in array d_llogetawmcbt
                        d_llogetawmcbt(e.RowIndex) = Math.Log10(Math.Log10(d_etawmcbt(e.RowIndex)))
                    ElseIf e.RowIndex = 3 Then
                        'making it viscosity (pa.s) in array d_viswmcbt
                        d_viswmcbt(e.RowIndex) = dgVMatWMAsBPCTestD.Item(e.ColumnIndex, e.RowIndex).Value
                        'convert to Log (Log(centipoise)) in array d_llogetawmcbt
                        d_llogetawmcbt(3) = (Math.Log10((10.5012 - 2.26011 * Math.Log10(d_viswmcbt(3)) + 0.00389 * Math.Log10(d_viswmcbt(3)) * Math.Log10(d_viswmcbt(3))) - 2))
                    ElseIf e.RowIndex = 4 Then
                        'making it viscosity (pa.s) in array d_viswmcbt
                        d_viswmcbt(e.RowIndex) = dgVMatWMAsBPCTestD.Item(e.ColumnIndex, e.RowIndex).Value
                        'converting to centpoise  
                        d_etawmcbt(e.RowIndex) = d_viswmcbt(e.RowIndex) * 100.0
                        'convert to Log (Log(centipoise)) in array d_llogetawmcbt
                        d_llogetawmcbt(e.RowIndex) = Math.Log10(Math.Log10(d_etawmcbt(e.RowIndex)))
                    ElseIf e.RowIndex = 5 Then 'for material constant
                        'stores the Material constant
                        d_wmcbtgra = dgVMatWMAsBPCTestD.Item(e.ColumnIndex, e.RowIndex).Value
                        'converting to centpoise  for trans temp
                        d_etawmcbt(2) = d_viswmcbt(2) * 0.98 * d_wmcbtgra
                        'convert to Log (Log(centipoise)) in array d_llogetawmcbt
                        d_llogetawmcbt(2) = Math.Log10(Math.Log10(d_etawmcbt(2)))

                    End If
                Else
                    ' Failed checks in column 2 zero the viscosity, eta and log-log value for rows
                    ' 0–4, or d_wmcbtgra for row 5. They also drop that row's flag (rows 1–5
                    ' only).
                    If e.RowIndex <= 4 Then

                        'making it viscosity (pa.s) in array d_viswmcbt
                        d_viswmcbt(e.RowIndex) = 0.0
                        'converting to centpoise  
                        d_etawmcbt(e.RowIndex) = 0.0
                        'convert to Log (Log(centipoise)) in array d_llogetawmcbt
                        d_llogetawmcbt(e.RowIndex) = 0.0
                    Else
                        d_wmcbtgra = 0.0
                    End If
                    dgVMatWMAsBPCTestD.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                    If e.RowIndex > 0 Then i_mon_vmatwmcbt(e.RowIndex) = 0
                End If
            Else
                If e.RowIndex <= 4 Then

                    'making it viscosity (pa.s) in array d_viswmcbt
                    d_viswmcbt(e.RowIndex) = 0.0
                    'converting to centpoise  
                    d_etawmcbt(e.RowIndex) = 0.0
                    'convert to Log (Log(centipoise)) in array d_llogetawmcbt
                    d_llogetawmcbt(e.RowIndex) = 0.0
                Else
                    d_wmcbtgra = 0.0
                End If
                dgVMatWMAsBPCTestD.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                If e.RowIndex > 0 Then i_mon_vmatwmcbt(e.RowIndex) = 0
            End If
        End If
       
        ' The fit runs after every edit, including rows still at zero. Element 0 of the result
        ' (the intercept) is A and element 1 (the slope) is VTS.
        Bctestmatcoefcheck = Regression(d_logtrwmcbt, d_llogetawmcbt)
        ' Store the slope and intercept after each edit. The text boxes show them only once all
        ' six flags are set.
        d_wmcbtvts = Bctestmatcoefcheck(1)
        d_wmcbta = Bctestmatcoefcheck(0)

        ' Sets this term to three times the temperature count, which is exactly the share the
        ' completeness target below expects from it.
        i_mon_vmatwmsbtt = i_vmatwmsbtnooftemp * 3

        ' Recount flags 0–5 from scratch. A cell that turns invalid therefore lowers the total
        ' right away.
        i_mon_vmatwmcbtt = 0
        For J = 0 To 5
            i_mon_vmatwmcbtt = i_mon_vmatwmcbtt + i_mon_vmatwmcbt(J)
        Next

        ' Six means flag 0 (row-0 temperature) and flags 1–5 (column-2 rows 1–5) are all valid. A
        ' and VTS are then shown to four decimals; otherwise both boxes are cleared.
        If i_mon_vmatwmcbtt = 6 Then
            txtVMatWMAsBPA.Text = FormatNumber(CStr(d_wmcbta), 4)
            txtVMatWMAsBPVTS.Text = FormatNumber(CStr(d_wmcbtvts), 4)
        Else
            txtVMatWMAsBPA.Text = ""
            txtVMatWMAsBPVTS.Text = ""
        End If
        ' The target is 7 single flags (four aggregate fields, Vbeff, Va and the
        ' analysis-temperature flag), plus i_vmatwmsbtnooftemp*3, plus 6 for this grid. Example:
        ' with 2 temperatures the flags must add up to 19.
        logCheck = (i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = (7 + i_vmatwmsbtnooftemp * 3 + 6))
        If logCheck = True Then
            ' 21 frequencies from 10^-10 to 10^10, one per decade. For example, I = 13 gives 10^3
            ' = 1000.
            For I = 0 To 20
                'wfreq stores power of (-10+I) 
                d_wfreq(I) = 10 ^ ((-10) + I)
                ' Each point uses the stored gradation, Vbeff, Va, d_wa, d_wvts and
                ' analysis-temperature values together with the unit system.
                d_westar(I) = CalcWitzackEStar(iUNITS, d_vmatwmagg200, d_vmatwmagg4, d_vmatwmagg34, d_vmatwmagg38, d_vmatwmvbeff, d_vmatwmva, d_wfreq(I), d_wa, d_wvts, d_vmatwmanatemp)
            Next
            DrawMasterCurveWit(d_wfreq, d_westar)
            ' OK also needs this second sum, which includes h, Uw, both Poisson flags, the
            ' frequency table and damping, to equal 5 + (i_vmatwmfreqnoofcol − 1)*2. iANALYSIS
            ' must also be 0. Example: 4 columns need a sum of 11.
            logCheck = ((h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = (5 + (i_vmatwmfreqnoofcol - 1) * 2)) And iANALYSIS = 0)
            If logCheck = True Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If

        Else
            btnOK.Enabled = False
            ' Any incomplete input resets the chart to its initial state and keeps OK disabled.
            DrawMasterCurveWitInitial()

        End If
    End Sub
#End Region
#Region "10.2.3 Viscoelastic Component Testing Form"
#Region "10.2.3.1 VEC Parameter Data Grids"
    ''' <summary>
    ''' The aggregate value must be strictly between 0 and 100. A value that fails leaves 0.0 stored
    ''' and drops the flag, so the master curve cannot be drawn until it is corrected.
    ''' </summary>
    Private Sub txtVMatWMAG34_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVMatWMAG34.TextChanged
        Dim valueCheck, logCheck As Boolean
        Dim I As Integer
        valueCheck = IsNumeric(txtVMatWMAG34.Text)
        If valueCheck = True Then
            ' With Option Strict Off, the text is converted to a number for both comparisons.
            ' "100" fails because of the strict upper bound.
            logCheck = txtVMatWMAG34.Text > 0.0 And txtVMatWMAG34.Text < 100.0
            If logCheck = True Then
                d_vmatwmagg34 = txtVMatWMAG34.Text

                txtVMatWMAG34.ForeColor = Color.Black
                i_mon_vmatwmag34 = 1
            Else
                d_vmatwmagg34 = 0.0

                i_mon_vmatwmag34 = 0
                txtVMatWMAG34.ForeColor = Color.Red
            End If
        Else
            d_vmatwmagg34 = 0.0

            i_mon_vmatwmag34 = 0
            txtVMatWMAG34.ForeColor = Color.Red
        End If

        ' Same completeness check, curve redraw and OK gating as in the grid handler. Any valid
        ' edit here can complete the set and trigger the 21-point |E*| sweep.
        logCheck = (i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = (7 + i_vmatwmsbtnooftemp * 3 + 6))
        If logCheck = True Then
            For I = 0 To 20
                'wfreq stores power of (-10+I) 
                d_wfreq(I) = 10 ^ ((-10) + I)
                d_westar(I) = CalcWitzackEStar(iUNITS, d_vmatwmagg200, d_vmatwmagg4, d_vmatwmagg34, d_vmatwmagg38, d_vmatwmvbeff, d_vmatwmva, d_wfreq(I), d_wa, d_wvts, d_vmatwmanatemp)
            Next
            DrawMasterCurveWit(d_wfreq, d_westar)
            logCheck = ((h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = (5 + (i_vmatwmfreqnoofcol - 1) * 2)) And iANALYSIS = 0)
            If logCheck = True Then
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
    ''' Same rules as the other aggregate boxes: strictly between 0 and 100, with 0.0 and a cleared
    ''' flag when it fails.
    ''' </summary>
    Private Sub txtVMatWMAG38_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVMatWMAG38.TextChanged
        Dim valueCheck, logCheck As Boolean
        Dim I As Integer
        valueCheck = IsNumeric(txtVMatWMAG38.Text)
        If valueCheck = True Then
            logCheck = txtVMatWMAG38.Text > 0.0 And txtVMatWMAG38.Text < 100.0
            If logCheck = True Then
                d_vmatwmagg38 = txtVMatWMAG38.Text

                txtVMatWMAG38.ForeColor = Color.Black
                i_mon_vmatwmag38 = 1
            Else
                d_vmatwmagg38 = 0.0

                i_mon_vmatwmag38 = 0
                txtVMatWMAG38.ForeColor = Color.Red
            End If
        Else
            d_vmatwmagg38 = 0.0

            i_mon_vmatwmag38 = 0
            txtVMatWMAG38.ForeColor = Color.Red
        End If

        logCheck = (i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = (7 + i_vmatwmsbtnooftemp * 3 + 6))
        If logCheck = True Then
            For I = 0 To 20
                'wfreq stores power of (-10+I) 
                d_wfreq(I) = 10 ^ ((-10) + I)
                d_westar(I) = CalcWitzackEStar(iUNITS, d_vmatwmagg200, d_vmatwmagg4, d_vmatwmagg34, d_vmatwmagg38, d_vmatwmvbeff, d_vmatwmva, d_wfreq(I), d_wa, d_wvts, d_vmatwmanatemp)
            Next
            DrawMasterCurveWit(d_wfreq, d_westar)
            logCheck = ((h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = (5 + (i_vmatwmfreqnoofcol - 1) * 2)) And iANALYSIS = 0)
            If logCheck = True Then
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
    ''' Same range and flag handling as the other aggregate boxes; only the field and flag differ.
    ''' </summary>
    Private Sub txtVMatWMAG4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVMatWMAG4.TextChanged
        Dim valueCheck, logCheck As Boolean
        Dim I As Integer
        valueCheck = IsNumeric(txtVMatWMAG4.Text)
        If valueCheck = True Then
            logCheck = txtVMatWMAG4.Text > 0.0 And txtVMatWMAG4.Text < 100.0
            If logCheck = True Then
                d_vmatwmagg4 = txtVMatWMAG4.Text

                txtVMatWMAG4.ForeColor = Color.Black
                i_mon_vmatwmag4 = 1
            Else
                d_vmatwmagg4 = 0.0

                i_mon_vmatwmag4 = 0
                txtVMatWMAG4.ForeColor = Color.Red
            End If
        Else
            d_vmatwmagg4 = 0.0

            i_mon_vmatwmag4 = 0
            txtVMatWMAG4.ForeColor = Color.Red
        End If

        logCheck = (i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = (7 + i_vmatwmsbtnooftemp * 3 + 6))
        If logCheck = True Then
            For I = 0 To 20
                'wfreq stores power of (-10+I) 
                d_wfreq(I) = 10 ^ ((-10) + I)
                d_westar(I) = CalcWitzackEStar(iUNITS, d_vmatwmagg200, d_vmatwmagg4, d_vmatwmagg34, d_vmatwmagg38, d_vmatwmvbeff, d_vmatwmva, d_wfreq(I), d_wa, d_wvts, d_vmatwmanatemp)
            Next
            DrawMasterCurveWit(d_wfreq, d_westar)
            logCheck = ((h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = (5 + (i_vmatwmfreqnoofcol - 1) * 2)) And iANALYSIS = 0)
            If logCheck = True Then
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
    ''' Also limited to values strictly between 0 and 100. A failed value sets d_vmatwmagg200 to 0.0
    ''' and clears its flag.
    ''' </summary>
    Private Sub txtVMatWMAG200_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVMatWMAG200.TextChanged
        Dim valueCheck, logCheck As Boolean
        Dim I As Integer
        valueCheck = IsNumeric(txtVMatWMAG200.Text)
        If valueCheck = True Then
            logCheck = txtVMatWMAG200.Text > 0.0 And txtVMatWMAG200.Text < 100.0
            If logCheck = True Then
                d_vmatwmagg200 = txtVMatWMAG200.Text

                txtVMatWMAG200.ForeColor = Color.Black
                i_mon_vmatwmag200 = 1
            Else
                d_vmatwmagg200 = 0.0

                i_mon_vmatwmag200 = 0
                txtVMatWMAG200.ForeColor = Color.Red
            End If
        Else
            d_vmatwmagg200 = 0.0

            i_mon_vmatwmag200 = 0
            txtVMatWMAG200.ForeColor = Color.Red
        End If

        logCheck = (i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = (7 + i_vmatwmsbtnooftemp * 3 + 6))
        If logCheck = True Then
            For I = 0 To 20
                'wfreq stores power of (-10+I) 
                d_wfreq(I) = 10 ^ ((-10) + I)
                d_westar(I) = CalcWitzackEStar(iUNITS, d_vmatwmagg200, d_vmatwmagg4, d_vmatwmagg34, d_vmatwmagg38, d_vmatwmvbeff, d_vmatwmva, d_wfreq(I), d_wa, d_wvts, d_vmatwmanatemp)
            Next
            DrawMasterCurveWit(d_wfreq, d_westar)
            logCheck = ((h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = (5 + (i_vmatwmfreqnoofcol - 1) * 2)) And iANALYSIS = 0)
            If logCheck = True Then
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
    ''' Only positivity is checked here; there is no upper bound on Vbeff.
    ''' </summary>
    Private Sub txtVMatWMVPVbeff_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVMatWMVPVbeff.TextChanged
        Dim valueCheck, logCheck As Boolean
        Dim I As Integer
        valueCheck = IsNumeric(txtVMatWMVPVbeff.Text)
        If valueCheck = True Then
            logCheck = txtVMatWMVPVbeff.Text > 0.0
            If logCheck = True Then
                d_vmatwmvbeff = txtVMatWMVPVbeff.Text

                txtVMatWMVPVbeff.ForeColor = Color.Black
                i_mon_vmatwmvbeff = 1
            Else
                d_vmatwmvbeff = 0.0

                i_mon_vmatwmvbeff = 0
                txtVMatWMVPVbeff.ForeColor = Color.Red
            End If
        Else
            d_vmatwmvbeff = 0.0

            i_mon_vmatwmvbeff = 0
            txtVMatWMVPVbeff.ForeColor = Color.Red
        End If

        logCheck = (i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = (7 + i_vmatwmsbtnooftemp * 3 + 6))
        If logCheck = True Then
            For I = 0 To 20
                'wfreq stores power of (-10+I) 
                d_wfreq(I) = 10 ^ ((-10) + I)
                d_westar(I) = CalcWitzackEStar(iUNITS, d_vmatwmagg200, d_vmatwmagg4, d_vmatwmagg34, d_vmatwmagg38, d_vmatwmvbeff, d_vmatwmva, d_wfreq(I), d_wa, d_wvts, d_vmatwmanatemp)
            Next
            DrawMasterCurveWit(d_wfreq, d_westar)
            logCheck = ((h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = (5 + (i_vmatwmfreqnoofcol - 1) * 2)) And iANALYSIS = 0)
            If logCheck = True Then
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
    ''' Va only has to be positive. Zero, negative or blank text stores 0.0 and clears
    ''' i_mon_vmatwmva.
    ''' </summary>
    Private Sub txtVMatWMVPVa_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVMatWMVPVa.TextChanged
        Dim valueCheck, logCheck As Boolean
        Dim I As Integer
        valueCheck = IsNumeric(txtVMatWMVPVa.Text)
        If valueCheck = True Then
            logCheck = txtVMatWMVPVa.Text > 0.0
            If logCheck = True Then
                d_vmatwmva = txtVMatWMVPVa.Text

                txtVMatWMVPVa.ForeColor = Color.Black
                i_mon_vmatwmva = 1
            Else
                d_vmatwmva = 0.0

                i_mon_vmatwmva = 0
                txtVMatWMVPVa.ForeColor = Color.Red
            End If
        Else
            d_vmatwmva = 0.0

            i_mon_vmatwmva = 0
            txtVMatWMVPVa.ForeColor = Color.Red
        End If

        logCheck = (i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = (7 + i_vmatwmsbtnooftemp * 3 + 6))
        If logCheck = True Then
            For I = 0 To 20
                'wfreq stores power of (-10+I) 
                d_wfreq(I) = 10 ^ ((-10) + I)
                d_westar(I) = CalcWitzackEStar(iUNITS, d_vmatwmagg200, d_vmatwmagg4, d_vmatwmagg34, d_vmatwmagg38, d_vmatwmvbeff, d_vmatwmva, d_wfreq(I), d_wa, d_wvts, d_vmatwmanatemp)
            Next
            DrawMasterCurveWit(d_wfreq, d_westar)
            logCheck = ((h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = (5 + (i_vmatwmfreqnoofcol - 1) * 2)) And iANALYSIS = 0)
            If logCheck = True Then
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
    ''' Uw is read only when iANATYPE is 1. For any other type, the stored value and its flag keep
    ''' whatever they held before.
    ''' </summary>
    Private Sub txtVMatWMVPUw_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVMatWMVPUw.TextChanged
        Dim valueCheck, logCheck As Boolean

        If iANATYPE = 1 Then
            valueCheck = IsNumeric(txtVMatWMVPUw.Text)
            If valueCheck = True Then
                logCheck = txtVMatWMVPUw.Text > 0.0
                If logCheck = True Then
                    d_vmatwmuw = txtVMatWMVPUw.Text

                    txtVMatWMVPUw.ForeColor = Color.Black
                    i_mon_vmatwmuw = 1
                Else
                    d_vmatwmuw = 0.0

                    i_mon_vmatwmuw = 0

                    txtVMatWMVPUw.ForeColor = Color.Red
                End If
            Else
                d_vmatwmuw = 0.0

                i_mon_vmatwmuw = 0
                txtVMatWMVPUw.ForeColor = Color.Red
            End If

        End If

        ' Uw is not an input to the |E*| sweep, so this handler only re-evaluates the two gates
        ' and does not redraw the curve when complete.
        logCheck = (i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = (7 + i_vmatwmsbtnooftemp * 3 + 6))
        If logCheck = True Then
            logCheck = ((h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = (5 + (i_vmatwmfreqnoofcol - 1) * 2)) And iANALYSIS = 0)
            If logCheck = True Then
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
    ''' The Poisson ratio must lie between 0.01 and 0.495 inclusive. Valid input sets both Poisson
    ''' flags.
    ''' </summary>
    Private Sub txtVMatWMConstPoiss_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVMatWMConstPoiss.TextChanged
        Dim valueCheck, logCheck As Boolean

        valueCheck = IsNumeric(txtVMatWMConstPoiss.Text)
        If valueCheck = True Then
            logCheck = txtVMatWMConstPoiss.Text >= 0.01 And txtVMatWMConstPoiss.Text <= 0.495
            If logCheck = True Then
                d_vmatwmconstpoiss = txtVMatWMConstPoiss.Text

                txtVMatWMConstPoiss.ForeColor = Color.Black
                i_mon_vmatwmpoiss(0) = 1
                i_mon_vmatwmpoiss(1) = 1

            Else
                d_vmatwmconstpoiss = 0.0


                i_mon_vmatwmpoiss(0) = 0
                ' Invalid input clears only the first Poisson flag; the second stays 1. The pair
                ' then adds 1 instead of 2 to the OK-button sum.
                i_mon_vmatwmpoiss(1) = 1

                txtVMatWMConstPoiss.ForeColor = Color.Red
            End If
        Else
            d_vmatwmconstpoiss = 0.0


            i_mon_vmatwmpoiss(0) = 0
            i_mon_vmatwmpoiss(1) = 1

            txtVMatWMConstPoiss.ForeColor = Color.Red
        End If

        logCheck = (i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = (7 + i_vmatwmsbtnooftemp * 3 + 6))
        If logCheck = True Then
            ' Like the Uw handler, this one redraws nothing when complete. It only enables or
            ' disables OK, and it resets the chart when the first gate fails.
            logCheck = ((h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = (5 + (i_vmatwmfreqnoofcol - 1) * 2)) And iANALYSIS = 0)
            If logCheck = True Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If

        Else
            btnOK.Enabled = False
            DrawMasterCurveWitInitial()

        End If
    End Sub
#End Region
#End Region
#End Region
#End Region
End Class
