' Validates two grids on a material-input form: a per-temperature table with three columns, and a
' two-row frequency / Poisson's ratio table whose data columns can be added and removed. Each
' accepted cell value is copied into a shared array, shown in black and flagged 1 in a monitor
' array; a rejected value is shown in red and flagged 0. Each handler then recounts its flags into
' a total and compares the sum of every monitor total on the form with the count expected when all
' inputs are valid. btnOK is enabled only on an exact match while iANALYSIS is 0. When all three
' temperature-table columns are valid, CalcAVTS results are charted and shown.
Imports System.ComponentModel.BackgroundWorker
Imports System.Math
Imports System.Threading.Thread
Imports MultiEditDataGridViewApplication.MultiEditDataGridView
Imports ThreeDMove_SharedResources.Globals_frm01
Imports ThreeDMove_SharedResources.MRROSMOSFunctions
Imports BackgroundWorkerEx
Imports SmartMathLibrary.CDblArray
Imports SmartMathLibrary.CDblMatrix
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class frm10AspMat
    Inherits System.Windows.Forms.Form

#Region " CHECKTEXTBOXES"
    ''' <summary>
    ''' Validates one edited cell of the temperature table and refreshes the computed pair and
    ''' btnOK. If i_SolverMonitor is 1 or 2 and the form is loaded, the user is asked to confirm
    ''' first. Yes clears txtVMatDTAsGenAnaTemp, resets i_SolverMonitor to 0 and jumps back into the
    ''' validation. No and Cancel both leave without any change. And binds tighter than Or, so the
    ''' form-load test applies to both solver states.
    ''' </summary>
    Private Sub dgVMatDTAsBPSuperBTD_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVMatDTAsBPSuperBTD.CellValueChanged
        ' Only with i_SolverMonitor at 0 does the edit go straight through to validation.
        If i_SolverMonitor = 0 Then
' Target of the GoTo in the confirmation branch, so a confirmed edit runs the same checks as a
' direct one.
FrmSubChg:
            ' Only the cell checks wait for the form to finish loading; the recount and the btnOK
            ' test below run in every case.
            If i_frmloadindicator = 1 Then
                ' RowIndex -1 is the header row, so header edits never reach the arrays.
                If e.ColumnIndex = 0 And e.RowIndex >= 0 Then
                    ' IsNumeric guards the CDbl on the next line; a non-numeric entry goes
                    ' straight to the red branch.
                    If IsNumeric(dgVMatDTAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Value) = True Then
                        If CDbl(dgVMatDTAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Value) > 0 Then
                            ' Column 0 must be strictly positive; zero and negatives are rejected
                            ' like text.
                            d_vmatdt_supertest_temp(e.RowIndex) = dgVMatDTAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Value
                            dgVMatDTAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                            i_mon_vmatdtsbt(e.RowIndex)(e.ColumnIndex) = 1
                        Else
                            dgVMatDTAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                            i_mon_vmatdtsbt(e.RowIndex)(e.ColumnIndex) = 0
                        End If
                    Else
                        dgVMatDTAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                        i_mon_vmatdtsbt(e.RowIndex)(e.ColumnIndex) = 0
                    End If
                ElseIf e.ColumnIndex = 1 And e.RowIndex >= 0 Then
                    If IsNumeric(dgVMatDTAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Value) = True Then
                        If CDbl(dgVMatDTAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Value) > 0 Then
                            ' Column 1 follows the same positive-only rule and feeds
                            ' d_vmatdt_supertest_g.
                            d_vmatdt_supertest_g(e.RowIndex) = dgVMatDTAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Value
                            dgVMatDTAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                            i_mon_vmatdtsbt(e.RowIndex)(e.ColumnIndex) = 1
                        Else
                            dgVMatDTAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                            i_mon_vmatdtsbt(e.RowIndex)(e.ColumnIndex) = 0
                        End If
                    Else
                        dgVMatDTAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                        i_mon_vmatdtsbt(e.RowIndex)(e.ColumnIndex) = 0
                    End If
                ElseIf e.ColumnIndex = 2 And e.RowIndex >= 0 Then
                    If IsNumeric(dgVMatDTAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Value) = True Then
                        If CDbl(dgVMatDTAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Value) > 0 Then
                            ' Column 2 feeds d_vmatdt_supertest_pangle under the same rule.
                            d_vmatdt_supertest_pangle(e.RowIndex) = dgVMatDTAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Value
                            dgVMatDTAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                            i_mon_vmatdtsbt(e.RowIndex)(e.ColumnIndex) = 1
                        Else
                            dgVMatDTAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                            i_mon_vmatdtsbt(e.RowIndex)(e.ColumnIndex) = 0
                        End If
                    Else
                        dgVMatDTAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                        i_mon_vmatdtsbt(e.RowIndex)(e.ColumnIndex) = 0
                    End If
                End If
            End If
            ' Fits the flag array to the current row count, with three slots per row. Preserve
            ' keeps existing flags, so a newly added row starts at 0 and counts as invalid until
            ' each of its cells is entered.
            ReDim Preserve i_mon_vmatdtsbt(i_vmatdt_supertest_nooftemp - 1) '0 text stats
            For j As Integer = 0 To i_vmatdt_supertest_nooftemp - 1
                ReDim Preserve i_mon_vmatdtsbt(j)(2) 'can have upto 3 cols, 0 and 1 executed, 2 if pangle = 1 executed
            Next
            ' The total is rebuilt from scratch each time, so cleared or reddened cells lower it
            ' again.
            i_mon_vmatdtsbtt = 0
            ' Fixed at 6 here to match the constant 6 term in the expected total.
            i_mon_vmatdtcbtt = 6 '3 col  x 2 text boxes
            For i As Integer = 0 To i_vmatdt_supertest_nooftemp - 1
                For j As Integer = 0 To 2
                    i_mon_vmatdtsbtt = i_mon_vmatdtsbtt + i_mon_vmatdtsbt(i)(j)
                Next
            Next
            ' Every one of the 3 × rows flags must be 1. For example, 4 temperatures need a sum of
            ' 12.
            If i_mon_vmatdtsbtt = i_vmatdt_supertest_nooftemp * 3 Then
                ' CalcAVTS returns the pair read from indexes 0 and 1. The same two arrays passed
                ' to it go on to drawAVTSGraph.
                Dim d_calcsbtarray(1) As Double
                d_calcsbtarray = CalcAVTS(d_vmatdt_supertest_temp, d_vmatdt_supertest_g, d_vmatdt_supertest_pangle, d_vmatdtsbglneeta, d_vmatdtsbgltr)
                drawAVTSGraph(d_vmatdtsbglneeta, d_vmatdtsbgltr, d_calcsbtarray(0), d_calcsbtarray(1), zchtVMatDtL11)
                zchtVMatDtL11.Refresh()
                ' Stored for use outside this handler; the Else branch leaves them unchanged and
                ' only redraws the initial chart.
                d_vmatdt_supertest_a = d_calcsbtarray(0)
                d_vmatdt_supertest_vts = d_calcsbtarray(1)
            Else
                drawAVTSGraphInitial(zchtVMatDtL11)
            End If

            ' Both values must be nonzero to be shown, to three decimals; otherwise both boxes are
            ' blanked.
            If Not d_vmatdt_supertest_a = 0 And Not d_vmatdt_supertest_vts = 0 Then
                txtVMatDTAsBPA.Text = FormatNumber(d_vmatdt_supertest_a, 3)
                txtVMatDTAsBPVTS.Text = FormatNumber(d_vmatdt_supertest_vts, 3)
            Else
                txtVMatDTAsBPA.Text = ""
                txtVMatDTAsBPVTS.Text = ""
            End If

            ' Term by term, the expected total is 1 + temps×freqs + freqs + temps + 1 + 1 + 1 +
            ' (frequency grid columns − 1)×2 + temps×freqs + 1 + rows×3 + 6 + 1. For example, 2
            ' temps, 3 freqs, 4 grid columns and 2 rows give 41. Only the sums are compared.
            If (h + i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + i_mon_vmatdtuw + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt + i_mon_vmatdtanatemp = 1 + i_dtevdnotemp * i_dtevdnofreq + i_dtevdnofreq + i_dtevdnotemp + 1 + 1 + 1 + (i_vmatdtfreqnoofcol - 1) * 2 + i_dtevdnotemp * i_dtevdnofreq + 1 + i_vmatdt_supertest_nooftemp * 3 + 6 + 1) And iANALYSIS = 0 Then btnOK.Enabled = True Else btnOK.Enabled = False
        ElseIf i_SolverMonitor = 1 And i_frmloadindicator = 1 Or i_SolverMonitor = 2 And i_frmloadindicator = 1 Then
            ' YesNoCancel. Cancel matches neither branch below and leaves the handler without
            ' changes, like No.
            Dim i_msgboxresult As Integer = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", MsgBoxStyle.YesNoCancel)
            If i_msgboxresult = MsgBoxResult.Yes Then
                ' Cleared before the jump, so the re-run validation starts with the field empty.
                txtVMatDTAsGenAnaTemp.Text = ""
                i_SolverMonitor = 0
                GoTo FrmSubChg
            ElseIf i_msgboxresult = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
    End Sub

#End Region
#Region "DGFREQ"
    ''' <summary>
    ''' Adds one frequency column. Data column k maps to array index k − 1, so the arrays are sized
    ''' to the new data-column count before the column exists.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim i_vmatfreqcolcount As Integer = dgFreq.Columns.Count
        ' The count is read before the Add. With 4 columns (label + 3 data), the upper bound
        ' becomes 3, giving 4 entries for the 4 data columns after the add.
        ReDim Preserve d_vmatdtfreqfreq(i_vmatfreqcolcount - 1)
        ReDim Preserve d_vmatdtfreqpoiss(i_vmatfreqcolcount - 1)
        ReDim Preserve i_mon_vmatdtfreqfreq(i_vmatfreqcolcount - 1)
        ReDim Preserve i_mon_vmatdtfreqpoiss(i_vmatfreqcolcount - 1)
        ' The new column gets name "Col" & (count + 1) and header "Hz".
        dgFreq.Columns.Add("Col" & dgFreq.Columns.Count + 1, "Hz")
        dgFreq.Columns(dgFreq.Columns.Count - 1).Width = 50
        ' Feeds the (columns − 1)×2 term of the expected total, so the new empty column raises the
        ' target immediately.
        i_vmatdtfreqnoofcol = dgFreq.Columns.Count
        ' Up to 10 columns the grid grows by 50 per data column plus 128. For example, 4 columns
        ' give 3×50 + 128 = 278. Beyond that it uses a fixed 578 × 70.
        If dgFreq.Columns.Count <= 10 Then
            dgFreq.Width = (dgFreq.Columns.Count - 1) * 50 + 3 + 125
            dgFreq.Height = 53
        Else
            dgFreq.Width = 578
            dgFreq.Height = 70
        End If
        i_mon_vmatdtfreqpoisst = 0
        ' Includes the new column, whose flags are still 0, so btnOK turns off until both its
        ' cells are valid.
        For j As Integer = 0 To dgFreq.Columns.Count - 2
            If i_mon_vmatdtfreqfreq(j) = 1 Then
                i_mon_vmatdtfreqpoisst = i_mon_vmatdtfreqpoisst + 1
            End If
            If i_mon_vmatdtfreqpoiss(j) = 1 Then
                i_mon_vmatdtfreqpoisst = i_mon_vmatdtfreqpoisst + 1
            End If
        Next
        If (h + i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + i_mon_vmatdtuw + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt + i_mon_vmatdtanatemp = 1 + i_dtevdnotemp * i_dtevdnofreq + i_dtevdnofreq + i_dtevdnotemp + 1 + 1 + 1 + (i_vmatdtfreqnoofcol - 1) * 2 + i_dtevdnotemp * i_dtevdnofreq + 1 + i_vmatdt_supertest_nooftemp * 3 + 6 + 1) And iANALYSIS = 0 Then btnOK.Enabled = True Else btnOK.Enabled = False
    End Sub

    ''' <summary>
    ''' Removes the data column holding the current cell, keeping at least three data columns. It
    ''' does nothing while the label column is selected.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If dgFreq.Columns.Count > 4 Then

            If dgFreq.CurrentCell.ColumnIndex > 0 Then
                ' The grid column index minus 1 is the array index of that data column.
                d_vmatdtfreqfreq = DArrayremove(dgFreq.CurrentCell.ColumnIndex - 1, d_vmatdtfreqfreq)
                d_vmatdtfreqpoiss = DArrayremove(dgFreq.CurrentCell.ColumnIndex - 1, d_vmatdtfreqpoiss)
                i_mon_vmatdtfreqfreq = IArrayremove(dgFreq.CurrentCell.ColumnIndex - 1, i_mon_vmatdtfreqfreq)
                i_mon_vmatdtfreqpoiss = IArrayremove(dgFreq.CurrentCell.ColumnIndex - 1, i_mon_vmatdtfreqpoiss)

                i_mon_vmatdtfreqpoisst = 0
                ' The column is still present here, so Count − 2 data entries remain after the
                ' array removal, at indexes 0 to Count − 3.
                For j As Integer = 0 To dgFreq.Columns.Count - 3
                    If i_mon_vmatdtfreqfreq(j) = 1 Then
                        i_mon_vmatdtfreqpoisst = i_mon_vmatdtfreqpoisst + 1
                    End If
                    If i_mon_vmatdtfreqpoiss(j) = 1 Then
                        i_mon_vmatdtfreqpoisst = i_mon_vmatdtfreqpoisst + 1
                    End If
                Next
                ' Removed only after the recount, which is why that loop uses Count − 3.
                dgFreq.Columns.RemoveAt(dgFreq.CurrentCell.ColumnIndex)
                If dgFreq.Columns.Count <= 10 Then
                    dgFreq.Width = (dgFreq.Columns.Count - 1) * 50 + 3 + 125
                    dgFreq.Height = 53
                Else
                    dgFreq.Width = 578
                    dgFreq.Height = 70
                End If
                ' Updated after RemoveAt so the expected total below uses the reduced count.
                i_vmatdtfreqnoofcol = dgFreq.Columns.Count
                If (h + i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + i_mon_vmatdtuw + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt + i_mon_vmatdtanatemp = 1 + i_dtevdnotemp * i_dtevdnofreq + i_dtevdnofreq + i_dtevdnotemp + 1 + 1 + 1 + (i_vmatdtfreqnoofcol - 1) * 2 + i_dtevdnotemp * i_dtevdnofreq + 1 + i_vmatdt_supertest_nooftemp * 3 + 6 + 1) And iANALYSIS = 0 Then btnOK.Enabled = True Else btnOK.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validates one frequency-grid cell. Row 0 holds frequencies, which must be positive. Row 1
    ''' holds Poisson's ratios, which must lie in [0.01, 0.495]. Column 0 holds labels and is
    ''' skipped. The handler then recounts the damping and frequency/Poisson totals and re-tests
    ''' btnOK.
    ''' </summary>
    Private Sub dgFreq_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgFreq.CellValueChanged
        If e.ColumnIndex > 0 And e.RowIndex = 0 Then
            ' Reset to black first; the invalid branches repaint it red.
            dgFreq.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
            If IsNumeric(dgFreq.Item(e.ColumnIndex, e.RowIndex).Value) = True Then
                If CDbl(dgFreq.Item(e.ColumnIndex, e.RowIndex).Value) > 0 Then
                    ' Any accepted entry sets both of these flags to 1.
                    i_mon_vmatdtpoiss(0) = 1
                    i_mon_vmatdtpoiss(1) = 1
                    d_vmatdtfreqfreq(e.ColumnIndex - 1) = dgFreq.Item(e.ColumnIndex, e.RowIndex).Value
                    dgFreq.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                    i_mon_vmatdtfreqfreq(e.ColumnIndex - 1) = 1
                Else
                    dgFreq.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                    i_mon_vmatdtfreqfreq(e.ColumnIndex - 1) = 0
                End If
            Else
                dgFreq.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                i_mon_vmatdtfreqfreq(e.ColumnIndex - 1) = 0
            End If

        ElseIf e.ColumnIndex > 0 And e.RowIndex = 1 Then
            dgFreq.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
            If IsNumeric(dgFreq.Item(e.ColumnIndex, e.RowIndex).Value) = True Then
                ' Inclusive bounds: 0.3 and 0.495 pass, while 0.5 and 0.005 are rejected.
                If CDbl(dgFreq.Item(e.ColumnIndex, e.RowIndex).Value) >= 0.01 And CDbl(dgFreq.Item(e.ColumnIndex, e.RowIndex).Value) <= 0.495 Then
                    i_mon_vmatdtpoiss(0) = 1
                    i_mon_vmatdtpoiss(1) = 1
                    d_vmatdtfreqpoiss(e.ColumnIndex - 1) = dgFreq.Item(e.ColumnIndex, e.RowIndex).Value
                    dgFreq.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                    i_mon_vmatdtfreqpoiss(e.ColumnIndex - 1) = 1
                Else
                    dgFreq.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                    i_mon_vmatdtfreqpoiss(e.ColumnIndex - 1) = 0
                End If
            Else
                dgFreq.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                i_mon_vmatdtfreqpoiss(e.ColumnIndex - 1) = 0
            End If
        End If
        ' Damping type 0 counts all temps×freqs damping cells as satisfied. Otherwise the per-cell
        ' flags are summed.
        If i_vmatdtdamptype = 0 Then
            i_mon_vmatdtpdampt = i_dtevdnotemp * i_dtevdnofreq
        Else
            i_mon_vmatdtpdampt = 0
            For i As Integer = 0 To i_dtevdnotemp - 1
                For j As Integer = 0 To i_dtevdnofreq - 1
                    i_mon_vmatdtpdampt = i_mon_vmatdtpdampt + i_mon_vmatdtpdamp(i)(j)
                Next
            Next
        End If
        ' Only type 2 counts individual grid flags. Other types credit the full (columns − 1)×2 so
        ' the grid never blocks btnOK.
        If i_vmatdtpoisstype = 2 Then
            i_mon_vmatdtfreqpoisst = 0
            For j As Integer = 0 To dgFreq.Columns.Count - 2
                If i_mon_vmatdtfreqfreq(j) = 1 Then
                    i_mon_vmatdtfreqpoisst = i_mon_vmatdtfreqpoisst + 1
                End If
                If i_mon_vmatdtfreqpoiss(j) = 1 Then
                    i_mon_vmatdtfreqpoisst = i_mon_vmatdtfreqpoisst + 1
                End If
            Next
        Else
            i_mon_vmatdtfreqpoisst = (dgFreq.Columns.Count - 1) * 2
        End If
        If (h + i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + i_mon_vmatdtuw + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt + i_mon_vmatdtanatemp = 1 + i_dtevdnotemp * i_dtevdnofreq + i_dtevdnofreq + i_dtevdnotemp + 1 + 1 + 1 + (i_vmatdtfreqnoofcol - 1) * 2 + i_dtevdnotemp * i_dtevdnofreq + 1 + i_vmatdt_supertest_nooftemp * 3 + 6 + 1) And iANALYSIS = 0 Then btnOK.Enabled = True Else btnOK.Enabled = False

    End Sub

    ''' <summary>
    ''' Writes the row labels into column 0 on every repaint. While the frequency option is
    ''' unchecked, it also credits the grid's full flag count.
    ''' </summary>
    Private Sub dgFreq_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles dgFreq.Paint
        dgFreq.Item(0, 0).Value = "Frequency (Hz)"
        dgFreq.Item(0, 1).Value = "Poission's Ratio"
        If rbVMatDTFreqPoiss.Checked = False Then
            i_mon_vmatdtfreqpoisst = (dgFreq.Columns.Count - 1) * 2
        End If
    End Sub
    ''' <summary>
    ''' Selecting the frequency option makes the grid the Poisson source and disables the constant
    ''' and model inputs. It rebuilds grid columns to i_vmatdtfreqnoofcol and refills cells from the
    ''' stored arrays. Unchecking does nothing here.
    ''' </summary>
    Private Sub rbVMatDTFreqPoiss_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatDTFreqPoiss.CheckedChanged
        If rbVMatDTFreqPoiss.Checked = True Then
            i_vmatdtpoisstype = 2
            i_mon_vmatdtpoiss(0) = 1
            i_mon_vmatdtpoiss(1) = 1
            dgFreq.Enabled = True
            btnAdd.Enabled = True
            btnDelete.Enabled = True
            txtVMatDTConstPoiss.Text = ""
            txtVMatDTConstPoiss.Enabled = False
            txtVMatDTModelPoissa.Text = ""
            txtVMatDTModelPoissb.Text = ""
            txtVMatDTModelPoissa.Enabled = False
            txtVMatDTModelPoissb.Enabled = False
            ' Assumes the grid currently has 4 columns. The arrays are sized to one entry per data
            ' column, and columns 4 onward are re-added with "Col" headers.
            If i_vmatdtfreqnoofcol > 4 Then
                ReDim Preserve d_vmatdtfreqfreq(i_vmatdtfreqnoofcol - 2)
                ReDim Preserve d_vmatdtfreqpoiss(i_vmatdtfreqnoofcol - 2)
                ReDim Preserve i_mon_vmatdtfreqfreq(i_vmatdtfreqnoofcol - 2)
                ReDim Preserve i_mon_vmatdtfreqpoiss(i_vmatdtfreqnoofcol - 2)

                For i As Integer = 4 To i_vmatdtfreqnoofcol - 1
                    dgFreq.Columns.Add("Col" & i + 1, "Col" & i + 1)
                    dgFreq.Columns(i).Width = 50
                Next
            End If
            ' Stored values of 0 or less show as blank, so unset entries do not appear as zeros.
            If dgFreq.Columns.Count >= 1 Then
                For j As Integer = 1 To dgFreq.Columns.Count - 1
                    If d_vmatdtfreqfreq(j - 1) > 0 Then
                        dgFreq.Item(j, 0).Value = CStr(d_vmatdtfreqfreq(j - 1))
                    Else
                        dgFreq.Item(j, 0).Value = ""
                    End If
                    If d_vmatdtfreqpoiss(j - 1) > 0 Then
                        dgFreq.Item(j, 1).Value = CStr(d_vmatdtfreqpoiss(j - 1))
                    Else
                        dgFreq.Item(j, 1).Value = ""
                    End If
                Next
            End If

            ' Same sizing rule as btnAdd_Click and btnDelete_Click.
            If dgFreq.Columns.Count <= 10 Then
                dgFreq.Width = (dgFreq.Columns.Count - 1) * 50 + 3 + 125
                dgFreq.Height = 53
            Else
                dgFreq.Width = 578
                dgFreq.Height = 70
            End If

            ' The btnOK re-test runs only when the option becomes checked.
            If (h + i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + i_mon_vmatdtuw + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt + i_mon_vmatdtanatemp = 1 + i_dtevdnotemp * i_dtevdnofreq + i_dtevdnofreq + i_dtevdnotemp + 1 + 1 + 1 + (i_vmatdtfreqnoofcol - 1) * 2 + i_dtevdnotemp * i_dtevdnofreq + 1 + i_vmatdt_supertest_nooftemp * 3 + 6 + 1) And iANALYSIS = 0 Then btnOK.Enabled = True Else btnOK.Enabled = False
        End If
    End Sub
#End Region

End Class
