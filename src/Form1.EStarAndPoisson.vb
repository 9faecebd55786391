Option Explicit On

Imports System.ComponentModel
Imports System.Threading
Imports System.Text
Imports System.Data.OleDb
Imports Microsoft.Office.Interop

Imports System.Text.RegularExpressions

Imports SmartMathLibrary
Imports ZedGraph
Imports System.Windows.Forms.DataVisualization.Charting
Imports CarlosAg.ExcelXmlWriter
Imports MultiEditDataGridViewApplication.MultiEditDataGridView

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'INPUT DATA: START
    'Complex Modulus: Variable Declaration
    'Input Complex Modulus Setup
    ''' <summary>
    ''' Indexed [temperature row][frequency column]. It must match the sizes of i_mon_vmatampt_estar
    ''' and both grids.
    ''' </summary>
    'DataDefaultValues
    'Input Poissons Ratio
    'INPUT DATA: END

    'INPUT DATA : MONITOR: END

    'INPUT INDICATOR : START

    'Solver : 

    'INPUT INDICATOR : END

    'Form Layout Changes Procedures
    Private Sub dgVMatAMPTEStar_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgVMatAMPTEStar.CellValueChanged
        Dim s1 As String
        Dim i_temp As String
        Dim i_output As Integer
        Dim i_G As Integer
        Dim i_GG As Integer

        ' Edits are processed directly when the solver monitor is 0. And binds tighter than Or, so
        ' the next condition reads (monitor 1 and indicator 1) or (monitor 2 and indicator 1). Any
        ' other state, such as an indicator that is not 1 during the restores below, drops the
        ' edit without a prompt.
        If i_vmatampt_SolverMonitor = 0 Then

        ElseIf i_vmatampt_SolverMonitor = 1 And i_frmloadindicator = 1 Or i_vmatampt_SolverMonitor = 2 And i_frmloadindicator = 1 Then
            ' DefaultButton2 makes No the default answer, so pressing Enter keeps the old value.
            i_output = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", MsgBoxStyle.Exclamation + vbYesNo + MsgBoxStyle.DefaultButton2, "3D-Move Analysis Warning")

            ' Yes invalidates the earlier result: the analysis temperature box is emptied and the
            ' monitor returns to 0, so the edit falls through to the validation below.
            If i_output = MsgBoxResult.Yes Then
                txtVMatAMPTAsGenAnaTemp.Text = ""
                i_vmatampt_SolverMonitor = 0
            ElseIf i_output = MsgBoxResult.No Then
                ' With the indicator at -1, the CellValueChanged events raised by the writes below
                ' reach the final Else and exit, so they neither prompt again nor re-validate.
                i_frmloadindicator = -1
                ' The restore uses the position saved in i_vmatampt_estarcindex and
                ' i_vmatampt_estarrindex rather than e, with the same offsets as validation:
                ' temperature index = row - 2 and frequency index = column - 1. For example, row 4
                ' in column 0 writes d_vmatampt_estartemp(2) back into both grids.
                If i_vmatampt_estarcindex = 0 And i_vmatampt_estarrindex > 1 Then 'Temperature
                    Me.dgVMatAMPTEStar(0, i_vmatampt_estarrindex).Value = CStr(d_vmatampt_estartemp(i_vmatampt_estarrindex - 2))
                    Me.dgVMatAMPTPhaseDamp(0, i_vmatampt_estarrindex).Value = CStr(d_vmatampt_estartemp(i_vmatampt_estarrindex - 2))
                ElseIf i_vmatampt_estarcindex > 0 And i_vmatampt_estarrindex = 1 Then
                    Me.dgVMatAMPTEStar(i_vmatampt_estarcindex, 1).Value = CStr(d_vmatampt_estarfreq(i_vmatampt_estarcindex - 1))
                    Me.dgVMatAMPTPhaseDamp(i_vmatampt_estarcindex, 1).Value = CStr(d_vmatampt_estarfreq(i_vmatampt_estarcindex - 1))
                ElseIf i_vmatampt_estarcindex > 0 And i_vmatampt_estarrindex > 1 Then
                    ' Only the E* grid is restored for a modulus cell, because the phase grid
                    ' mirrors just the header row and column.
                    Me.dgVMatAMPTEStar(i_vmatampt_estarcindex, i_vmatampt_estarrindex).Value = CStr(d_vmatampt_estar(i_vmatampt_estarrindex - 2)(i_vmatampt_estarcindex - 1))
                End If
                i_frmloadindicator = 1
                Exit Sub
            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If

        ' Column 0 from row 2 down holds temperatures. Row 0 and cell (0, 1) match none of the
        ' three branches, so nothing is stored for them.
        If e.ColumnIndex = 0 And e.RowIndex >= 2 Then
            If IsNumeric(Me.dgVMatAMPTEStar(e.ColumnIndex, e.RowIndex).Value) = True Then
                If iUNITS = 0 Then
                    ' When iUNITS is 0, the temperature must lie within
                    ' d_vmatampt_estarmintemp..d_vmatampt_estarmaxtemp inclusive. iUNITS 1 accepts
                    ' any number, and any other iUNITS value leaves the cell untouched.
                    If d_vmatampt_estarmintemp <= CDbl(Me.dgVMatAMPTEStar(e.ColumnIndex, e.RowIndex).Value) And d_vmatampt_estarmaxtemp >= CDbl(Me.dgVMatAMPTEStar(e.ColumnIndex, e.RowIndex).Value) Then
                        d_vmatampt_estartemp(e.RowIndex - 2) = Me.dgVMatAMPTEStar(e.ColumnIndex, e.RowIndex).Value
                        Me.dgVMatAMPTEStar(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                        ' A stored 0 is not copied into the phase grid, but that cell is still
                        ' locked and the temperature is still flagged valid.
                        If Not d_vmatampt_estartemp(e.RowIndex - 2) = 0.0 Then
                            Me.dgVMatAMPTPhaseDamp(e.ColumnIndex, e.RowIndex).Value = CStr(d_vmatampt_estartemp(e.RowIndex - 2))
                        End If
                        Me.dgVMatAMPTPhaseDamp(e.ColumnIndex, e.RowIndex).ReadOnly = True
                        Me.dgVMatAMPTPhaseDamp(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                        i_mon_vmatampt_estattemp(e.RowIndex - 2) = 1
                        ' The solver monitor is 0 at this point, so the reference-temperature
                        ' check runs without a prompt against the updated temperatures. The iUNITS
                        ' 1 branch below does not re-run it.
                        txtVMatAMPTEstarRefTemp_TextChanged()
                    Else
                        ' Assigning Nothing to a Double stores 0.0, so a rejected temperature
                        ' still takes part in the min/max that RefTempCheck computes.
                        d_vmatampt_estartemp(e.RowIndex - 2) = Nothing
                        Me.dgVMatAMPTEStar(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                        Me.dgVMatAMPTPhaseDamp(e.ColumnIndex, e.RowIndex).ReadOnly = True
                        Me.dgVMatAMPTPhaseDamp(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                        i_mon_vmatampt_estattemp(e.RowIndex - 2) = 0
                    End If
                ElseIf iUNITS = 1 Then
                    d_vmatampt_estartemp(e.RowIndex - 2) = Me.dgVMatAMPTEStar(e.ColumnIndex, e.RowIndex).Value
                    Me.dgVMatAMPTEStar(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                    If Not d_vmatampt_estartemp(e.RowIndex - 2) = 0.0 Then
                        Me.dgVMatAMPTPhaseDamp(e.ColumnIndex, e.RowIndex).Value = CStr(d_vmatampt_estartemp(e.RowIndex - 2))
                    End If
                    Me.dgVMatAMPTPhaseDamp(e.ColumnIndex, e.RowIndex).ReadOnly = True
                    Me.dgVMatAMPTPhaseDamp(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                    i_mon_vmatampt_estattemp(e.RowIndex - 2) = 1
                End If
            Else
                d_vmatampt_estartemp(e.RowIndex - 2) = Nothing
                Me.dgVMatAMPTEStar(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                Me.dgVMatAMPTPhaseDamp(e.ColumnIndex, e.RowIndex).ReadOnly = True
                Me.dgVMatAMPTPhaseDamp(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                i_mon_vmatampt_estattemp(e.RowIndex - 2) = 0
            End If

        ElseIf e.ColumnIndex > 0 And e.RowIndex = 1 Then
            ' Convert.ToString turns an empty cell into an empty string, which IsNumeric then
            ' rejects.
            s1 = Convert.ToString(Me.dgVMatAMPTEStar(e.ColumnIndex, e.RowIndex).Value)
            ' Every character except digits, '.', '+', '-', ',', 'e', 'E' and '"' is removed. This lets the value
            ' shown with the suffix below parse again, e.g. "10 Hz" becomes "10".
            s1 = System.Text.RegularExpressions.Regex.Replace(s1, "[^0-9.+,+""eE-]", "")

            If IsNumeric(s1) = True Then
                If CDbl(s1) > 0 Then

                    ' Writing the suffixed text back raises this handler again for the same cell.
                    ' The strip above makes that nested pass parse the same number, so the
                    ' frequency is stored and flagged as before.
                    Me.dgVMatAMPTEStar(e.ColumnIndex, e.RowIndex).Value = s1 & " Hz"
                    Me.dgVMatAMPTEStar(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black

                    ' The stored frequency is the stripped number, so "10 Hz" is kept as 10.
                    d_vmatampt_estarfreq(e.ColumnIndex - 1) = CDbl(s1)

                    Me.dgVMatAMPTPhaseDamp(e.ColumnIndex, e.RowIndex).Value = s1 & " Hz"
                    Me.dgVMatAMPTPhaseDamp(e.ColumnIndex, e.RowIndex).ReadOnly = True
                    Me.dgVMatAMPTPhaseDamp(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                    i_mon_vmatampt_estatfreq(e.ColumnIndex - 1) = 1
                Else
                    d_vmatampt_estarfreq(e.ColumnIndex - 1) = Nothing
                    Me.dgVMatAMPTEStar(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                    Me.dgVMatAMPTPhaseDamp(e.ColumnIndex, e.RowIndex).ReadOnly = True
                    Me.dgVMatAMPTPhaseDamp(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                    i_mon_vmatampt_estatfreq(e.ColumnIndex - 1) = 0
                End If
            Else
                d_vmatampt_estarfreq(e.ColumnIndex - 1) = Nothing
                Me.dgVMatAMPTEStar(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                Me.dgVMatAMPTPhaseDamp(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                i_mon_vmatampt_estatfreq(e.ColumnIndex - 1) = 0
            End If
        ElseIf e.ColumnIndex > 0 And e.RowIndex > 1 Then
            If IsNumeric(Me.dgVMatAMPTEStar(e.ColumnIndex, e.RowIndex).Value) = True Then
                If CDbl(Me.dgVMatAMPTEStar(e.ColumnIndex, e.RowIndex).Value) > 0 Then
                    ' Modulus values must be strictly positive. The jagged arrays are indexed [row
                    ' - 2][column - 1], so cell (column 3, row 5) sets d_vmatampt_estar(3)(2).
                    d_vmatampt_estar(e.RowIndex - 2)(e.ColumnIndex - 1) = Me.dgVMatAMPTEStar(e.ColumnIndex, e.RowIndex).Value
                    Me.dgVMatAMPTEStar(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                    i_mon_vmatampt_estar(e.RowIndex - 2)(e.ColumnIndex - 1) = 1
                Else
                    d_vmatampt_estar(e.RowIndex - 2)(e.ColumnIndex - 1) = Nothing
                    Me.dgVMatAMPTEStar(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                    i_mon_vmatampt_estar(e.RowIndex - 2)(e.ColumnIndex - 1) = 0
                End If
            Else
                d_vmatampt_estar(e.RowIndex - 2)(e.ColumnIndex - 1) = Nothing
                Me.dgVMatAMPTEStar(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                i_mon_vmatampt_estar(e.RowIndex - 2)(e.ColumnIndex - 1) = 0
            End If
        End If

        ' Completeness is recounted from zero on every edit, so a cell that turns invalid also
        ' lowers the totals.
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            i_mon_vmatampt_estatt = 0
            i_mon_vmatampt_estatfreqt = 0
            i_mon_vmatampt_estattempt = 0

            For i_G = 0 To i_vmatampt_estarnotemp - 1
                For i_GG = 0 To i_vmatampt_estarnofreq - 1
                    i_mon_vmatampt_estatt += i_mon_vmatampt_estar(i_G)(i_GG)
                    ' Frequency flags sit in a one-dimensional array, so they are added only on
                    ' the first temperature pass, which counts each one once.
                    If i_G = 0 Then
                        i_mon_vmatampt_estatfreqt += i_mon_vmatampt_estatfreq(i_GG)
                    End If
                Next
                i_mon_vmatampt_estattempt += i_mon_vmatampt_estattemp(i_G)
            Next

            ' All flags are 0 or 1, so equality means every frequency, every temperature and every
            ' modulus cell is valid. For example, 3 temperatures and 4 frequencies need 4 + 3 + 12
            ' = 19.
            If i_mon_vmatampt_estatfreqt + i_mon_vmatampt_estattempt + i_mon_vmatampt_estatt = i_vmatampt_estarnofreq + i_vmatampt_estarnotemp + (i_vmatampt_estarnofreq * i_vmatampt_estarnotemp) Then
                If iUNITS = 0 Then
                    i_temp = s_ustemp
                Else
                    i_temp = s_sitemp
                End If
                ' The curve is drawn only for a fully valid grid; a partly filled grid never
                ' plots.
                drawEvsfreq()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Routes the control event to the public overload, so the grid handler can run the same check
    ''' without sender arguments.
    ''' </summary>
    Private Sub txtVMatAMPTEstarRefTemp_TextChanged(sender As Object, e As EventArgs) Handles txtVMatAMPTEstarRefTemp.TextChanged
        txtVMatAMPTEstarRefTemp_TextChanged()
    End Sub
    Public Sub txtVMatAMPTEstarRefTemp_TextChanged()

        Dim i_reftemp As Boolean = True
        Dim i_output As Integer
        ' This is the same guard as in the grid handler: prompt when the solver monitor is 1 or 2,
        ' and exit silently when the indicator is not 1.
        If i_vmatampt_SolverMonitor = 0 Then

        ElseIf i_vmatampt_SolverMonitor = 1 And i_frmloadindicator = 1 Or i_vmatampt_SolverMonitor = 2 And i_frmloadindicator = 1 Then
            i_output = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", MsgBoxStyle.Exclamation + vbYesNo + MsgBoxStyle.DefaultButton2, "3D-Move Analysis Warning")

            If i_output = MsgBoxResult.Yes Then
                txtVMatAMPTAsGenAnaTemp.Text = ""
                i_vmatampt_SolverMonitor = 0
            ElseIf i_output = MsgBoxResult.No Then
                ' Indicator 0 makes the TextChanged raised by restoring d_vmatampt_reftemp fail
                ' the prompt condition and exit. Setting it back to 1 re-arms the guard.
                i_frmloadindicator = 0
                txtVMatAMPTEstarRefTemp.Text = d_vmatampt_reftemp
                i_frmloadindicator = 1
                Exit Sub
            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If

        If IsNumeric(txtVMatAMPTEstarRefTemp.Text) = True Then

            ' The text goes into a Double parameter through implicit conversion, which IsNumeric
            ' above has already accepted.
            i_reftemp = RefTempCheck(d_vmatampt_estartemp, txtVMatAMPTEstarRefTemp.Text, i_mon_vmatampt_estattemp)
            If i_reftemp = True Then
                txtVMatAMPTEstarRefTemp.ForeColor = Color.Black
                ' d_vmatampt_reftemp changes only when the value is accepted, so a rejected entry
                ' leaves the last valid one for the No-restore path.
                d_vmatampt_reftemp = txtVMatAMPTEstarRefTemp.Text
                i_mon_vmatampt_reftemp = 1
            Else
                txtVMatAMPTEstarRefTemp.ForeColor = Color.Red
                i_mon_vmatampt_reftemp = 0
            End If
        Else
            txtVMatAMPTEstarRefTemp.ForeColor = Color.Red
            i_mon_vmatampt_reftemp = 0
        End If
    End Sub
    ''' <summary>
    ''' Accepts the reference temperature when no temperature is flagged valid yet. Otherwise it is
    ''' accepted only if it lies within the inclusive min..max of _dtemp. For example, with
    ''' temperatures 10, 20 and 40 flagged, 25 returns True and 50 returns False.
    ''' </summary>
    Public Function RefTempCheck(ByVal _dtemp() As Double, ByVal _dreftemp As Double, ByVal _itempmonitor() As Integer) As Boolean
        RefTempCheck = True
        Dim d_mintemp As Double = Nothing
        Dim d_maxtemp As Double = Nothing
        Dim i_temptotal As Integer = Nothing
        d_mintemp = 0.0
        d_maxtemp = 0.0
        i_temptotal = 0
        ' Min and max run over every element, flagged or not, so a rejected row stored as 0 can
        ' pull the range down to 0.
        d_mintemp = MinValue(_dtemp)
        d_maxtemp = MaxValue(_dtemp)
        For i As Integer = 0 To _itempmonitor.GetUpperBound(0)
            i_temptotal = i_temptotal + _itempmonitor(i)
        Next
        If i_temptotal > 0 Then
            If d_mintemp <= _dreftemp And d_maxtemp >= _dreftemp Then
                RefTempCheck = True
            Else
                RefTempCheck = False
            End If
        Else
            RefTempCheck = True
        End If

    End Function
    ''' <summary>
    ''' A linear scan keeps the largest element. An empty array skips the assignment, so the
    ''' function returns Double's default 0.0.
    ''' </summary>
    Public Function MaxValue(ByVal _dvalue() As Double) As Double
        If _dvalue.GetUpperBound(0) >= 0 Then
            Dim d_maxvalue As Double = _dvalue(0)
            For j As Integer = 0 To _dvalue.GetUpperBound(0)
                If d_maxvalue < _dvalue(j) Then
                    d_maxvalue = _dvalue(j)
                End If
            Next
            MaxValue = d_maxvalue
        Else
        End If
    End Function
    ''' <summary>
    ''' Mirrors MaxValue but keeps the smallest element. An empty array also returns 0.0.
    ''' </summary>
    Public Function MinValue(ByVal _dvalue() As Double) As Double
        If _dvalue.GetUpperBound(0) >= 0 Then
            Dim d_minvalue As Double = _dvalue(0)
            For j As Integer = 0 To _dvalue.GetUpperBound(0)
                If d_minvalue > _dvalue(j) Then
                    d_minvalue = _dvalue(j)
                End If
            Next
            MinValue = d_minvalue
        Else
        End If
    End Function
    ''' <summary>
    ''' Switching to constant mode from the frequency table (type 2) first cuts the table back to
    ''' its first 4 columns and blanks its two rows.
    ''' </summary>
    Private Sub rbVMatAMPTConstPoiss_CheckedChanged(sender As Object, e As EventArgs) Handles rbVMatAMPTConstPoiss.CheckedChanged
        If rbVMatAMPTConstPoiss.Checked = True Then
            If i_vmatampt_poisstype = 2 Then
                If i_vmatampt_freqnoofcol > 4 Then
                    ' Each RemoveAt(4) shifts the next column into index 4, so removing at 4 for
                    ' freqnoofcol - 4 times leaves columns 0 to 3.
                    For i_freqnoofcol As Integer = 4 To i_vmatampt_freqnoofcol - 1
                        Me.dgVMatAMPTFreqPoiss.Columns.RemoveAt(4)
                    Next
                End If
                If Me.dgVMatAMPTFreqPoiss.Columns.Count >= 4 Then
                    For j As Integer = 1 To Me.dgVMatAMPTFreqPoiss.Columns.Count - 1
                        Me.dgVMatAMPTFreqPoiss(j, 0).Value = ""
                        Me.dgVMatAMPTFreqPoiss(j, 1).Value = ""
                    Next
                End If
                If Me.dgVMatAMPTFreqPoiss.Columns.Count <= 10 Then
                    ' The width gives 50 pixels per column after column 0 plus a fixed 128, so 4
                    ' columns give 3 × 50 + 128 = 278. Past 10 columns, the width stays at 9 × 50
                    ' + 128 = 578 and the height grows from 53 to 70.
                    Me.dgVMatAMPTFreqPoiss.Width = ((Me.dgVMatAMPTFreqPoiss.Columns.Count - 1) * 50) + 3 + 125
                    Me.dgVMatAMPTFreqPoiss.Height = 23 + 30
                Else
                    Me.dgVMatAMPTFreqPoiss.Width = (Me.dgVMatAMPTFreqPoiss.Columns.Count - 1 - (Me.dgVMatAMPTFreqPoiss.Columns.Count - 10)) * 50 + 3 + 125
                    Me.dgVMatAMPTFreqPoiss.Height = (23 * 2) + 24
                End If
            End If
            Me.dgVMatAMPTFreqPoiss.Enabled = False
            Me.btnVMatAMPTFreqPoissAdd.Enabled = False
            Me.btnVMatAMPTFreqPoissDelete.Enabled = False
            Me.dgVMatAMPTFreqPoiss.ClearSelection()
            ' Clearing the model boxes fires their TextChanged handlers, which set both
            ' i_mon_vmatampt_poiss slots to 0 but leave d_vmatampt_modelpoissa/b untouched. The
            ' stored coefficients therefore survive for a later switch back.
            Me.txtVMatAMPTModelPoissa.Text = ""
            Me.txtVMatAMPTModelPoissb.Text = ""
            Me.txtVMatAMPTModelPoissa.Enabled = False
            Me.txtVMatAMPTModelPoissb.Enabled = False
            Me.btnVMatAMPTModelPoissEqn.Enabled = False
            i_vmatampt_poisstype = 0
            ' The table counter is set to two per column after column 0, the total a fully filled
            ' two-row table would reach, even though the table is disabled.
            i_mon_vmatampt_freqpoisst = (i_vmatampt_freqnoofcol - 1) * 2
            Me.txtVMatAMPTConstPoiss.Enabled = True
            Me.txtVMatAMPTModelPoissa.Enabled = False
            Me.txtVMatAMPTModelPoissb.Enabled = False
            ' Constant mode needs only one value. Slot 1 is set after the clears above, which
            ' zeroed it, and slot 0 follows the constant's validity.
            i_mon_vmatampt_poiss(1) = 1
            ' Comparing a Double to Nothing tests against 0, so a stored 0 counts as no value and
            ' the box stays empty. A change of text here runs txtVMatAmPTConstPoiss_TextChanged,
            ' which sets slot 0.
            If Not d_vmatampt_constpoiss = Nothing Then
                Me.txtVMatAMPTConstPoiss.Text = d_vmatampt_constpoiss
            Else
                Me.txtVMatAMPTConstPoiss.Text = Nothing
            End If
        End If
    End Sub
    Private Sub txtVMatAmPTConstPoiss_TextChanged(sender As Object, e As EventArgs) Handles txtVMatAMPTConstPoiss.TextChanged
        If IsNumeric(Me.txtVMatAMPTConstPoiss.Text) = True Then
            ' Accepts 0.01 to 0.495 inclusive, comparing the text as a number by implicit
            ' conversion. For example, 0.35 turns black and is stored, while 0.5 turns red.
            ' Rejected text leaves d_vmatampt_constpoiss at its last accepted value.
            If Me.txtVMatAMPTConstPoiss.Text >= 0.01 And Me.txtVMatAMPTConstPoiss.Text <= 0.495 Then
                Me.txtVMatAMPTConstPoiss.ForeColor = Color.Black
                d_vmatampt_constpoiss = Me.txtVMatAMPTConstPoiss.Text
                i_mon_vmatampt_poiss(0) = 1
                i_mon_vmatampt_poiss(1) = 1
                i_mon_vmatampt_freqpoisst = (i_vmatampt_freqnoofcol - 1) * 2
            Else
                Me.txtVMatAMPTConstPoiss.ForeColor = Color.Red
                i_mon_vmatampt_poiss(0) = 0
                i_mon_vmatampt_poiss(1) = 1
            End If
        Else
            Me.txtVMatAMPTConstPoiss.ForeColor = Color.Red
            i_mon_vmatampt_poiss(0) = 0
            i_mon_vmatampt_poiss(1) = 1
        End If
    End Sub
    Private Sub rbVMatampTModelPoiss_CheckedChanged(sender As Object, e As EventArgs) Handles rbVMatAMPTModelPoiss.CheckedChanged
        If rbVMatAMPTModelPoiss.Checked = True Then
            ' This is the same table trim, blanking and resize as in the constant-mode handler, so
            ' leaving the frequency table looks identical from either mode.
            If i_vmatampt_poisstype = 2 Then
                If i_vmatampt_freqnoofcol > 4 Then
                    For i_freqnoofcol As Integer = 4 To i_vmatampt_freqnoofcol - 1
                        Me.dgVMatAMPTFreqPoiss.Columns.RemoveAt(4)
                    Next
                End If
                If Me.dgVMatAMPTFreqPoiss.Columns.Count >= 4 Then
                    For j As Integer = 1 To Me.dgVMatAMPTFreqPoiss.Columns.Count - 1
                        Me.dgVMatAMPTFreqPoiss(j, 0).Value = ""
                        Me.dgVMatAMPTFreqPoiss(j, 1).Value = ""
                    Next
                End If
                If Me.dgVMatAMPTFreqPoiss.Columns.Count <= 10 Then
                    Me.dgVMatAMPTFreqPoiss.Width = ((Me.dgVMatAMPTFreqPoiss.Columns.Count - 1) * 50) + 3 + 125
                    Me.dgVMatAMPTFreqPoiss.Height = 23 + 30
                Else
                    Me.dgVMatAMPTFreqPoiss.Width = (Me.dgVMatAMPTFreqPoiss.Columns.Count - 1 - (Me.dgVMatAMPTFreqPoiss.Columns.Count - 10)) * 50 + 3 + 125
                    Me.dgVMatAMPTFreqPoiss.Height = (23 * 2) + 24
                End If
            End If
            Me.dgVMatAMPTFreqPoiss.Enabled = False
            Me.btnVMatAMPTFreqPoissAdd.Enabled = False
            Me.btnVMatAMPTFreqPoissDelete.Enabled = False
            Me.dgVMatAMPTFreqPoiss.ClearSelection()
            i_vmatampt_poisstype = 1
            Me.txtVMatAMPTConstPoiss.Enabled = False
            ' Clearing the constant box fires its handler, which sets slot 0 to 0 and slot 1 to 1.
            ' The two assignments below run afterwards and leave both slots at 0 until the
            ' coefficient boxes validate.
            Me.txtVMatAMPTConstPoiss.Text = ""
            Me.txtVMatAMPTModelPoissa.Enabled = True
            Me.txtVMatAMPTModelPoissb.Enabled = True
            Me.btnVMatAMPTModelPoissEqn.Enabled = True
            i_mon_vmatampt_poiss(0) = 0
            i_mon_vmatampt_poiss(1) = 0
            i_mon_vmatampt_freqpoisst = (i_vmatampt_freqnoofcol - 1) * 2

            ' A stored 0 counts as unset, so the default text is used instead. A change of text
            ' runs the coefficient's TextChanged handler, which stores the value and sets its
            ' slot.
            If Not d_vmatampt_modelpoissa = Nothing Then
                Me.txtVMatAMPTModelPoissa.Text = d_vmatampt_modelpoissa
            Else
                Me.txtVMatAMPTModelPoissa.Text = "-1.63"
            End If

            If Not d_vmatampt_modelpoissb = Nothing Then
                Me.txtVMatAMPTModelPoissb.Text = d_vmatampt_modelpoissb
            Else
                Me.txtVMatAMPTModelPoissb.Text = "3.84E-6"
            End If
            Me.txtVMatAMPTModelPoissa.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Coefficient a has no range check, only IsNumeric. Slot 0 of i_mon_vmatampt_poiss tracks it,
    ''' and slot 1 tracks b.
    ''' </summary>
    Private Sub txtVMatamptModelPoissa_TextChanged(sender As Object, e As EventArgs) Handles txtVMatAMPTModelPoissa.TextChanged
        If IsNumeric(Me.txtVMatAMPTModelPoissa.Text) = True Then
            i_mon_vmatampt_freqpoisst = (i_vmatampt_freqnoofcol - 1) * 2
            Me.txtVMatAMPTModelPoissa.ForeColor = Color.Black
            d_vmatampt_modelpoissa = Me.txtVMatAMPTModelPoissa.Text
            i_mon_vmatampt_poiss(0) = 1
        Else
            Me.txtVMatAMPTModelPoissa.ForeColor = Color.Red
            i_mon_vmatampt_poiss(0) = 0
        End If
    End Sub
    ''' <summary>
    ''' Coefficient b works like a: any numeric text is stored in d_vmatampt_modelpoissb and sets
    ''' slot 1, while invalid text keeps the last stored value.
    ''' </summary>
    Private Sub txtVMatamptModelPoissb_TextChanged(sender As Object, e As EventArgs) Handles txtVMatAMPTModelPoissb.TextChanged
        If IsNumeric(Me.txtVMatAMPTModelPoissb.Text) = True Then
            i_mon_vmatampt_freqpoisst = (i_vmatampt_freqnoofcol - 1) * 2
            Me.txtVMatAMPTModelPoissb.ForeColor = Color.Black
            d_vmatampt_modelpoissb = Me.txtVMatAMPTModelPoissb.Text
            i_mon_vmatampt_poiss(1) = 1
        Else
            Me.txtVMatAMPTModelPoissb.ForeColor = Color.Red
            i_mon_vmatampt_poiss(1) = 0
        End If
    End Sub
    'Form Layout Changes Procedures
End Class
