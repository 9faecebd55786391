' Validates the AMPT material inputs on the form and runs the modulus solver on a background
' worker. Each input handler does three things: it colors its grid cell or text box black for
' valid input or red for invalid input, stores an accepted value in a form-level field or array,
' and sets a matching monitor flag to 1 (valid) or 0 (invalid). Edits to the frequency/Poisson
' grid also recount how many phase-damping and grid entries are valid. The DoWork handler reads
' the stored inputs and calls FunCalcEstar_AMPT in a fixed sequence, then copies the results back
' into form fields. It publishes its percentage through i_vmatampt_solverper, which the
' ProgressChanged handler displays.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''''AMPT Data, Monitor, and Calc Parameters
    ''Mandatory inputs
    'Uw
    'Estar
    'phase damp
    'Input Type
    'Freq Poisson
    'VMA's
    'Solver
    ''Monitor Variable
    'Solve Monitor
    'As General
    Private Sub dgVMatAMPTFreqPoiss_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVMatAMPTFreqPoiss.CellValueChanged
        ' Row 0 holds frequencies and row 1 holds Poisson's ratios. Column 0 is the label column,
        ' so data column c maps to array index c-1; for example, editing column 3 in row 0 writes
        ' d_vmatampt_freqfreq(2).
        If e.ColumnIndex > 0 And e.RowIndex = 0 Then
            dgVMatAMPTFreqPoiss(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
            If IsNumeric(dgVMatAMPTFreqPoiss(e.ColumnIndex, e.RowIndex).Value) Then
                ' A frequency must be strictly positive. Zero, a negative number or non-numeric
                ' text turns the cell red and clears its flag, but the value already stored in the
                ' array is left as it was.
                If CDbl(dgVMatAMPTFreqPoiss(e.ColumnIndex, e.RowIndex).Value) > 0 Then
                    ' Any valid entry in either row sets both entries of i_mon_vmatampt_poiss.
                    i_mon_vmatampt_poiss(0) = 1
                    i_mon_vmatampt_poiss(1) = 1
                    d_vmatampt_freqfreq(e.ColumnIndex - 1) = dgVMatAMPTFreqPoiss(e.ColumnIndex, e.RowIndex).Value
                    dgVMatAMPTFreqPoiss(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                    i_mon_vmatampt_freqfreq(e.ColumnIndex - 1) = 1
                Else
                    dgVMatAMPTFreqPoiss(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                    i_mon_vmatampt_freqfreq(e.ColumnIndex - 1) = 0
                End If
            Else
                dgVMatAMPTFreqPoiss(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                i_mon_vmatampt_freqfreq(e.ColumnIndex - 1) = 0
            End If
        ElseIf e.ColumnIndex > 0 And e.RowIndex = 1 Then
            dgVMatAMPTFreqPoiss(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
            If IsNumeric(dgVMatAMPTFreqPoiss(e.ColumnIndex, e.RowIndex).Value) Then
                ' The accepted Poisson range is inclusive, from 0.01 to 0.495; for example, 0.495
                ' passes and 0.5 is rejected.
                If CDbl(dgVMatAMPTFreqPoiss(e.ColumnIndex, e.RowIndex).Value) >= 0.01 And CDbl(dgVMatAMPTFreqPoiss(e.ColumnIndex, e.RowIndex).Value) <= 0.495 Then
                    i_mon_vmatampt_poiss(0) = 1
                    i_mon_vmatampt_poiss(1) = 1
                    d_vmatampt_freqpoiss(e.ColumnIndex - 1) = dgVMatAMPTFreqPoiss(e.ColumnIndex, e.RowIndex).Value
                    dgVMatAMPTFreqPoiss(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                    i_mon_vmatampt_freqpoiss(e.ColumnIndex - 1) = 1
                Else
                    dgVMatAMPTFreqPoiss(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                    i_mon_vmatampt_freqpoiss(e.ColumnIndex - 1) = 0
                End If
            Else
                dgVMatAMPTFreqPoiss(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                i_mon_vmatampt_freqpoiss(e.ColumnIndex - 1) = 0
            End If
        End If
        ' The phase-damping count is recomputed on every grid edit. For damping type 0 it is the
        ' full grid size, so 3 temperatures by 4 frequencies gives 12. Otherwise it sums the
        ' per-cell flags in i_mon_vmatampt_pdamp.
        If i_vmatampt_damptype = 0 Then
            i_mon_vmatampt_pdampt = i_vmatampt_estarnotemp * i_vmatampt_estarnofreq
        Else
            i_mon_vmatampt_pdampt = 0
            For I = 0 To i_vmatampt_estarnotemp - 1
                For J = 0 To i_vmatampt_estarnofreq - 1
                    i_mon_vmatampt_pdampt = i_mon_vmatampt_pdampt + i_mon_vmatampt_pdamp(I)(J)
                Next J
            Next I
        End If
        'For freq poisson
        If i_vmatampt_poisstype = 2 Then
            i_mon_vmatampt_freqpoisst = 0
            ' The loop ends at Columns.Count - 2, which is the last array index, because column 0
            ' holds labels and has no array entry.
            For I = 0 To dgVMatAMPTFreqPoiss.Columns.Count - 2
                If i_mon_vmatampt_freqfreq(I) = 1 Then
                    i_mon_vmatampt_freqpoisst = i_mon_vmatampt_freqpoisst + 1
                End If
                If i_mon_vmatampt_freqpoiss(I) = 1 Then
                    i_mon_vmatampt_freqpoisst = i_mon_vmatampt_freqpoisst + 1
                End If
            Next I
        Else
            i_mon_vmatampt_freqpoisst = (dgVMatAMPTFreqPoiss.Columns.Count - 1) * 2
        End If
    End Sub

    Private Sub dgVMatAMPTFreqPoiss_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles dgVMatAMPTFreqPoiss.Paint
        ' The label cells are rewritten on every repaint. When grid mode is not selected, the
        ' count is forced to the full cell total so the grid cannot show up as incomplete.
        dgVMatAMPTFreqPoiss(0, 0).Value = "Frequency (Hz)"
        dgVMatAMPTFreqPoiss(0, 1).Value = "Poission's Ratio"
        If rbVMatAMPTFreqPoiss.Checked = False Then
            i_mon_vmatampt_freqpoisst = (dgVMatAMPTFreqPoiss.Columns.Count - 1) * 2
        End If
    End Sub

    Private Sub rbVMatAMPTFreqPoiss_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbVMatAMPTFreqPoiss.CheckedChanged
        If rbVMatAMPTFreqPoiss.Checked = True Then
            ' Type 2 selects grid mode. The constant Poisson box and the two model Poisson boxes
            ' are cleared and disabled so that only the grid supplies values.
            i_vmatampt_poisstype = 2
            i_mon_vmatampt_poiss(0) = 1
            i_mon_vmatampt_poiss(1) = 1
            dgVMatAMPTFreqPoiss.Enabled = True
            btnVMatAMPTFreqPoissAdd.Enabled = True
            btnVMatAMPTFreqPoissDelete.Enabled = True
            txtVMatAMPTConstPoiss.Text = ""
            txtVMatAMPTConstPoiss.Enabled = False
            txtVMatAMPTModelPoissa.Text = ""
            txtVMatAMPTModelPoissb.Text = ""
            txtVMatAMPTModelPoissa.Enabled = False
            txtVMatAMPTModelPoissb.Enabled = False
            ' The four arrays are grown to one entry per data column (freqnoofcol - 1 entries),
            ' and ReDim Preserve keeps the values already stored. Columns are then added from the
            ' current count up to freqnoofcol - 1, each 50 px wide.
            If i_vmatampt_freqnoofcol > 4 Then
                ReDim Preserve d_vmatampt_freqfreq(i_vmatampt_freqnoofcol - 2)
                ReDim Preserve d_vmatampt_freqpoiss(i_vmatampt_freqnoofcol - 2)
                ReDim Preserve i_mon_vmatampt_freqfreq(i_vmatampt_freqnoofcol - 2)
                ReDim Preserve i_mon_vmatampt_freqpoiss(i_vmatampt_freqnoofcol - 2)
                For i = dgVMatAMPTFreqPoiss.Columns.Count To i_vmatampt_freqnoofcol - 1
                    dgVMatAMPTFreqPoiss.Columns.Add("Col" & i + 1, "Col" & i + 1)
                    dgVMatAMPTFreqPoiss.Columns(i).Width = 50
                Next i
            End If
            If dgVMatAMPTFreqPoiss.Columns.Count >= 1 Then
                For I = 1 To dgVMatAMPTFreqPoiss.Columns.Count - 1
                    ' The grid is refilled from the stored arrays. A stored value of zero or less
                    ' is shown as a blank cell.
                    If d_vmatampt_freqfreq(I - 1) > 0 Then
                        dgVMatAMPTFreqPoiss(I, 0).Value = CStr(d_vmatampt_freqfreq(I - 1))
                    Else
                        dgVMatAMPTFreqPoiss(I, 0).Value = ""
                    End If
                    If d_vmatampt_freqpoiss(I - 1) > 0 Then
                        dgVMatAMPTFreqPoiss(I, 1).Value = CStr(d_vmatampt_freqpoiss(I - 1))
                    Else
                        dgVMatAMPTFreqPoiss(I, 1).Value = ""
                    End If
                Next I
            End If
            If dgVMatAMPTFreqPoiss.Columns.Count <= 10 Then
                ' The width allows 125 px for the label column, 50 px per data column and 3 px
                ' extra; for example, 5 columns gives 4*50+3+125 = 328. Grids with more than 10
                ' columns use a fixed size of 578 by 70.
                dgVMatAMPTFreqPoiss.Width = (dgVMatAMPTFreqPoiss.Columns.Count - 1) * 50 + 3 + 125
                dgVMatAMPTFreqPoiss.Height = 53
            Else
                dgVMatAMPTFreqPoiss.Width = 578
                dgVMatAMPTFreqPoiss.Height = 70
            End If

        End If
    End Sub

    Private Sub txtVMatDTAsGenAnaTemp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVMatAMPTAsGenAnaTemp.TextChanged
        If IsNumeric(Me.txtVMatAMPTAsGenAnaTemp.Text) = True Then
            ' A positive temperature is stored and the master curve is drawn for it. Any other
            ' input zeroes the field, clears the flag and removes the curve.
            If CDbl(Me.txtVMatAMPTAsGenAnaTemp.Text) > 0 Then
                Me.txtVMatAMPTAsGenAnaTemp.ForeColor = Drawing.Color.Black
                ' The text is converted implicitly to Double on assignment.
                Me.d_vmatampt_anatemp = Me.txtVMatAMPTAsGenAnaTemp.Text
                Me.i_mon_vmatampt_anatemp = 1
                DrawMasterCurveAnaTemp()
            Else
                Me.d_vmatampt_anatemp = 0
                Me.txtVMatAMPTAsGenAnaTemp.ForeColor = Drawing.Color.Red
                Me.i_mon_vmatampt_anatemp = 0
                DeleteMasterCurveAnaTemp()
            End If
        Else
            Me.d_vmatampt_anatemp = 0
            Me.txtVMatAMPTAsGenAnaTemp.ForeColor = Drawing.Color.Red
            Me.i_mon_vmatampt_anatemp = 0
            DeleteMasterCurveAnaTemp()
        End If
    End Sub

    Private Sub txtVMatDTAsGenAnaVisco_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVMatAMPTAsGenAnaVisco.TextChanged
        If IsNumeric(Me.txtVMatAMPTAsGenAnaVisco.Text) = True Then
            If CDbl(Me.txtVMatAMPTAsGenAnaVisco.Text) > 0 Then
                ' A positive viscosity is stored. Any other input stores 0, and no monitor flag is
                ' kept for this value.
                Me.d_vmatampt_anavisc = Me.txtVMatAMPTAsGenAnaVisco.Text
                Me.txtVMatAMPTAsGenAnaVisco.ForeColor = Drawing.Color.Black
            Else
                Me.txtVMatAMPTAsGenAnaVisco.ForeColor = Drawing.Color.Red
                Me.d_vmatampt_anavisc = 0
            End If
        Else
            Me.txtVMatAMPTAsGenAnaVisco.ForeColor = Drawing.Color.Red
            Me.d_vmatampt_anavisc = 0
        End If
    End Sub

    Private Sub txtVMatAMPTUW_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVMatAMPTUW.TextChanged
        ' The unit weight is validated only when iANATYPE is 1, and edits are ignored for other
        ' analysis types. Invalid input clears the flag but keeps the previous d_vmatampt_uw.
        If iANATYPE = 1 Then
            If IsNumeric(Me.txtVMatAMPTUW.Text) = True Then
                If CDbl(Me.txtVMatAMPTUW.Text) > 0 Then
                    Me.txtVMatAMPTUW.ForeColor = Drawing.Color.Black
                    Me.d_vmatampt_uw = Me.txtVMatAMPTUW.Text
                    Me.i_mon_vmatampt_uw = 1
                Else
                    Me.txtVMatAMPTUW.ForeColor = Drawing.Color.Red
                    Me.i_mon_vmatampt_uw = 0
                End If
            Else
                Me.txtVMatAMPTUW.ForeColor = Drawing.Color.Red
                Me.i_mon_vmatampt_uw = 0
            End If
        End If
    End Sub

    Private Sub bgwVMatAmptSolver_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwVMatAmptSolver.DoWork
        Dim SolverAMPT As New FunCalcEstar_AMPT(0, 10000, 0)
        ' Damping type 0 fits from the E* data alone; type 1 also passes the phase-damping values
        ' to the solver.
        If i_vmatampt_damptype = 0 Then
            SolverAMPT.SetVarE(d_vmatampt_estartemp, d_vmatampt_estarfreq, d_vmatampt_estar, d_vmatampt_reftemp)
            ' The percentage is written to the shared field before ReportProgress is called,
            ' because the ProgressChanged handler reads that field and not the event argument.
            i_vmatampt_solverper = 10
            bgwVMatAmptSolver.ReportProgress(10)
        Else
            SolverAMPT.SetVarEP(d_vmatampt_estartemp, d_vmatampt_estarfreq, d_vmatampt_estar, d_vmatampt_phasedamp, d_vmatampt_reftemp)
            i_vmatampt_solverper = 10
            bgwVMatAmptSolver.ReportProgress(10)
        End If
        ' The steps run in this order: volumetric inputs, CalcEMax, the E* solve, then the
        ' reference curves. The elastic, viscous and damping steps run only for damping type 1.
        SolverAMPT.SetVMA(d_vmatampt_vma, d_vmatampt_vfa)
        SolverAMPT.CalcEMax()
        SolverAMPT.RunSolverEStar()
        i_vmatampt_solverper = 40
        bgwVMatAmptSolver.ReportProgress(40)
        If i_vmatampt_damptype = 1 Then
            SolverAMPT.RunSolverEEStar()
            i_vmatampt_solverper = 40
            bgwVMatAmptSolver.ReportProgress(40)
            SolverAMPT.RunSolverVEStar()
            i_vmatampt_solverper = 45
            bgwVMatAmptSolver.ReportProgress(45)
        End If
        SolverAMPT.CalcRefEstar()
        i_vmatampt_solverper = 50
        bgwVMatAmptSolver.ReportProgress(50)
        If i_vmatampt_damptype = 1 Then
            SolverAMPT.CalcRefEEstar()
            i_vmatampt_solverper = 52
            bgwVMatAmptSolver.ReportProgress(52)
            SolverAMPT.CalcRefVEstar()
            i_vmatampt_solverper = 54
            bgwVMatAmptSolver.ReportProgress(54)
            SolverAMPT.CalcDamp()
            i_vmatampt_solverper = 55
            bgwVMatAmptSolver.ReportProgress(55)
        End If
        ' These arrays are replaced by the getter results. The copy loop below indexes 0 to 20, so
        ' each returned curve must have 21 points.
        Dim d_TempPara(4) As Double
        Dim d_TempRefFreq(20) As Double
        Dim d_TempRefEstar(20) As Double
        Dim d_TempRefDamp(20) As Double
        d_TempPara = SolverAMPT.GetEStartFitPara()
        d_TempRefFreq = SolverAMPT.GetRefFreq()
        d_TempRefEstar = SolverAMPT.GetRefEStar()
        If i_vmatampt_damptype = 1 Then
            d_TempRefDamp = SolverAMPT.GetRefDamp()
        End If
        i_vmatampt_solverper = 80
        bgwVMatAmptSolver.ReportProgress(80)
        'unit conversion
        Dim d_tempunit As Double
        d_tempunit = 0
        ' When iUNITS is nonzero, the reference E* values are multiplied by 6.894757; when iUNITS
        ' is 0 they are copied unchanged. Frequencies and damping are never scaled.
        If iUNITS = 0 Then
            d_tempunit = 1
        Else
            d_tempunit = 6.894757
        End If
        ' This array assignment makes d_vmatampt_rfreq refer to the returned array instead of
        ' copying its elements.
        d_vmatampt_rfreq = d_TempRefFreq
        For p = 0 To 20
            d_vmatampt_restar(p) = d_TempRefEstar(p) * d_tempunit
            If i_vmatampt_damptype = 1 Then
                d_vmatampt_rdamp(p) = d_TempRefDamp(p)
            Else
                ' Without a damping fit, all 21 reference damping points are filled with the
                ' constant damping value.
                d_vmatampt_rdamp(p) = d_vmatampt_constdamp
            End If
        Next p
        i_vmatampt_solverper = 90
        bgwVMatAmptSolver.ReportProgress(90)
        i_vmatampt_solverper = 95
        bgwVMatAmptSolver.ReportProgress(i_vmatampt_solverper)
        ' The first four fit parameters are copied into named fields; the fifth element is not
        ' read here.
        d_vmatampt_delta = d_TempPara(0)
        d_vmatampt_beta = d_TempPara(1)
        d_vmatampt_gama = d_TempPara(2)
        d_vmatampt_dEa = d_TempPara(3)
        i_vmatampt_solverper = 100
        bgwVMatAmptSolver.ReportProgress(i_vmatampt_solverper)
        ' The completion flag is set only after every result field has been written.
        i_vmatampt_SolverMonitor = 1
    End Sub

    Private Sub bgwVMatdtSolver_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwVMatAmptSolver.ProgressChanged
        ' This handler runs on the UI thread and shows the shared percentage both on the progress
        ' bar and as label text.
        pgbVMatAMPTSolPer.Value = i_vmatampt_solverper
        lblVMatAMPTSolPer.Text = CStr(i_vmatampt_solverper) + " % Completed"
    End Sub

End Class
