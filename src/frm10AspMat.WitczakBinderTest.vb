' Handles the asphalt binder inputs of the form. Picking a penetration grade loads a fixed A and
' VTS pair. The three-column test grid (temperature, G and phase angle per row) is checked cell by
' cell, both while typing and when a value is committed, and each cell keeps a 0/1 flag in
' i_mon_vmatwmsbt. Once the flags reach three per temperature, CalcAVTS fits A and VTS, which are
' plotted and shown in the text boxes. When the flags of the other inputs also add up, both grid
' handlers evaluate CalcWitzackEStar over 21 frequencies, draw the master curve and decide whether
' OK is enabled.
Option Strict Off

Imports System
Imports Math
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports ZedGraph
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports Microsoft.Office.Interop 'for Excel
Imports CarlosAg.ExcelXmlWriter


Partial Public Class frm10AspMat
    Inherits System.Windows.Forms.Form

    'Asphalt concrete dynamic modulus G34
    'Asphalt concrete dynamic modulus G38
    'Asphalt concrete dynamic modulus G4
    'Asphalt concrete dynamic modulus G200
    'Asphalt concrete bending beam viscosity of virgin asphalt
    'Asphalt concrete bending beam virgin aging temperature

    '#########################################################
    'Long/Transverse Direction - L11S11
    '#########################################################
    'Long/Transverse Direction - L11S11
    'Asphalt Concrete Super Big Tank Test G
    'Asphalt Concrete Super Big Tank Test Phase Angle

    'Asphalt Concrete Super Big Tank Test Universal Viscosities - L11S11
    'Asphalt Concrete Super Big Tank Test Reduced Load Time - L11S11

    'Asphalt Concrete Super Big Tank Test A value - L11S11
    'Asphalt Concrete Super Big Tank Test VTS value - L11S11


    'Asphalt concrete dynamic modulus G34
    'Asphalt concrete dynamic modulus G38
    'Asphalt concrete dynamic modulus G4
    'Asphalt concrete dynamic modulus G200
    'Asphalt concrete bending beam viscosity of virgin asphalt
    'Asphalt concrete bending beam virgin aging temperature
    'Asphalt concrete undercompacted layer mu
    'Asphalt concrete undercompacted layer poisson
    'Asphalt concrete undercompacted layer frequncy no of columns
    'Asphalt concrete undercompacted layer density damping factor
    'Asphalt concrete Super Big Tank long/trans tab
    'Asphalt concrete Super Big Tank no of temc
    'Asphalt concrete dynamic modulus total temperatures
    'Asphalt material analysis temperature

    Private Sub rbVMatWMAsBPPenG85100_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatWMAsBPPenG85100.CheckedChanged
        ' Loads the fixed A and VTS pair of the Pen 85-100 grade into both the text boxes and the
        ' fields; the grade code 85100 joins the two bounds of the range.
        txtVMatWMAsBPA.Text = "11.8232"
        txtVMatWMAsBPVTS.Text = "-3.621"

        d_vmatwmpenno = 85100
        s_vmatwmpenno = "Pen 85-100"
        d_vmatwmpena = 11.8232
        d_vmatwmpenvts = -3.621
    End Sub
    ''' <summary>
    ''' Same pattern for Pen 120-150, with code 120150.
    ''' </summary>
    Private Sub rbVMatWMAsBPPenG120150_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatWMAsBPPenG120150.CheckedChanged
        txtVMatWMAsBPA.Text = "11.0897"
        txtVMatWMAsBPVTS.Text = "-3.7252"

        d_vmatwmpenno = 120150
        s_vmatwmpenno = "Pen 120-150"
        d_vmatwmpena = 11.0897
        d_vmatwmpenvts = -3.7252
    End Sub
    ''' <summary>
    ''' Same pattern for Pen 200-300, with code 200300.
    ''' </summary>
    Private Sub rbVMatWMAsBPPenG200300_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatWMAsBPPenG200300.CheckedChanged
        txtVMatWMAsBPA.Text = "11.8107"
        txtVMatWMAsBPVTS.Text = "-4.0068"

        d_vmatwmpenno = 200300
        s_vmatwmpenno = "Pen 200-300"
        d_vmatwmpena = 11.8107
        d_vmatwmpenvts = -4.0068
    End Sub
    Private Sub dgVMatWMAsBPSuperBTD_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgVMatWMAsBPSuperBTD.CellBeginEdit
        ' The editing TextBox's TextChanged event carries no cell position, so the row and column
        ' are kept here for dgVMatwmAsBPSuperBTDCell_TextChanged to read while the user types.
        i_vmatwmL11rindex = dgVMatWMAsBPSuperBTD.CurrentCell.RowIndex
        i_vmatwmL11cindex = dgVMatWMAsBPSuperBTD.CurrentCell.ColumnIndex
    End Sub
    Private Sub dgVMatWMAsBPSuperBTD_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgVMatWMAsBPSuperBTD.EditingControlShowing

        If dgVMatWMAsBPSuperBTD.CurrentCell IsNot Nothing Then

            ' The grid reuses one editing control across cells, so the handler is removed before
            ' being added; otherwise each edit would attach another copy and every keystroke would
            ' run the check several times.
            RemoveHandler e.Control.TextChanged, AddressOf dgVMatwmAsBPSuperBTDCell_TextChanged
            AddHandler e.Control.TextChanged, AddressOf dgVMatwmAsBPSuperBTDCell_TextChanged
        End If

    End Sub
    ''' <summary>
    ''' Checks the cell being typed into on each keystroke, using the indices saved at
    ''' CellBeginEdit. A positive number is stored in that row's slot of the column's array, shown
    ''' black and flagged 1. Anything else, including 0, a negative value or partial text such as
    ''' "-", stores Nothing (0 for a Double), turns the cell red and flags it 0.
    ''' </summary>
    Private Sub dgVMatwmAsBPSuperBTDCell_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dgTXT As TextBox
        dgTXT = TryCast(sender, TextBox)
        Dim i, j As Integer, d_vmatwm As Double()

        ' Column 0 feeds the temperature array, column 1 the G array and column 2 the phase angle
        ' array; every branch applies the same rule.
        If i_vmatwmL11cindex = 0 And i_vmatwmL11rindex >= 0 Then
            If IsNumeric(dgTXT.Text) Then
                ' CDbl runs only after IsNumeric passes, so text such as "abc" never reaches the
                ' conversion.
                If CDbl(dgTXT.Text) > 0 Then
                    d_vmatwmsbttemp(i_vmatwmL11rindex) = CDbl(dgTXT.Text)
                    dgVMatWMAsBPSuperBTD.Item(i_vmatwmL11cindex, i_vmatwmL11rindex).Style.ForeColor = Color.Black
                    i_mon_vmatwmsbt(i_vmatwmL11rindex)(i_vmatwmL11cindex) = 1
                Else
                    d_vmatwmsbttemp(i_vmatwmL11rindex) = Nothing
                    dgVMatWMAsBPSuperBTD.Item(i_vmatwmL11cindex, i_vmatwmL11rindex).Style.ForeColor = Color.Red
                    i_mon_vmatwmsbt(i_vmatwmL11rindex)(i_vmatwmL11cindex) = 0
                End If
            Else
                d_vmatwmsbttemp(i_vmatwmL11rindex) = Nothing
                dgVMatWMAsBPSuperBTD.Item(i_vmatwmL11cindex, i_vmatwmL11rindex).Style.ForeColor = Color.Red
                i_mon_vmatwmsbt(i_vmatwmL11rindex)(i_vmatwmL11cindex) = 0
            End If
        ElseIf i_vmatwmL11cindex = 1 And i_vmatwmL11rindex >= 0 Then
            If IsNumeric(dgTXT.Text) Then
                If CDbl(dgTXT.Text) > 0 Then
                    d_vmatwmsbtg(i_vmatwmL11rindex) = CDbl(dgTXT.Text)
                    dgVMatWMAsBPSuperBTD.Item(i_vmatwmL11cindex, i_vmatwmL11rindex).Style.ForeColor = Color.Black
                    i_mon_vmatwmsbt(i_vmatwmL11rindex)(i_vmatwmL11cindex) = 1
                Else
                    d_vmatwmsbtg(i_vmatwmL11rindex) = Nothing
                    dgVMatWMAsBPSuperBTD.Item(i_vmatwmL11cindex, i_vmatwmL11rindex).Style.ForeColor = Color.Red
                    i_mon_vmatwmsbt(i_vmatwmL11rindex)(i_vmatwmL11cindex) = 0
                End If
            Else
                d_vmatwmsbtg(i_vmatwmL11rindex) = Nothing
                dgVMatWMAsBPSuperBTD.Item(i_vmatwmL11cindex, i_vmatwmL11rindex).Style.ForeColor = Color.Red
                i_mon_vmatwmsbt(i_vmatwmL11rindex)(i_vmatwmL11cindex) = 0
            End If
        ElseIf i_vmatwmL11cindex = 2 And i_vmatwmL11rindex >= 0 Then
            If IsNumeric(dgTXT.Text) Then
                If CDbl(dgTXT.Text) > 0 Then
                    d_vmatwmsbtpangle(i_vmatwmL11rindex) = CDbl(dgTXT.Text)
                    dgVMatWMAsBPSuperBTD.Item(i_vmatwmL11cindex, i_vmatwmL11rindex).Style.ForeColor = Color.Black
                    i_mon_vmatwmsbt(i_vmatwmL11rindex)(i_vmatwmL11cindex) = 1
                Else
                    d_vmatwmsbtpangle(i_vmatwmL11rindex) = Nothing
                    dgVMatWMAsBPSuperBTD.Item(i_vmatwmL11cindex, i_vmatwmL11rindex).Style.ForeColor = Color.Red
                    i_mon_vmatwmsbt(i_vmatwmL11rindex)(i_vmatwmL11cindex) = 0
                End If
            Else
                d_vmatwmsbtpangle(i_vmatwmL11rindex) = Nothing
                dgVMatWMAsBPSuperBTD.Item(i_vmatwmL11cindex, i_vmatwmL11rindex).Style.ForeColor = Color.Red
                i_mon_vmatwmsbt(i_vmatwmL11rindex)(i_vmatwmL11cindex) = 0
            End If
        End If

        ' The grid total is recounted from scratch over the first i_vmatwmsbtnooftemp rows, so a
        ' cell that turns invalid lowers it again; rows beyond that count are not counted.
        i_mon_vmatwmsbtt = 0
        i_mon_vmatdtcbtt = 6
        For i = 0 To i_vmatwmsbtnooftemp - 1
            For j = 0 To 2
                i_mon_vmatwmsbtt = i_mon_vmatwmsbtt + i_mon_vmatwmsbt(i)(j)
            Next j
        Next i

        ' Every cell of every counted row must be valid: with 4 temperatures the total must reach
        ' 12. CalcAVTS returns a two-element array, index 0 being A and index 1 VTS, the order in
        ' which drawAVTSGraph receives them.
        If i_mon_vmatwmsbtt = i_vmatwmsbtnooftemp * 3 Then
            ReDim d_vmatwm(1)
            d_vmatwm = CalcAVTS(d_vmatwmsbttemp, d_vmatwmsbtg, d_vmatwmsbtpangle, _
                d_vmatwmsbtlneeta, d_vmatwmsbtltr)
            drawAVTSGraph(d_vmatwmsbtlneeta, d_vmatwmsbtltr, d_vmatwm(0), d_vmatwm(1), zchtVMatWML11AVTS)
            zchtVMatWML11AVTS.Refresh()
            d_vmatwmsbta = d_vmatwm(0)
            d_vmatwmsbtvts = d_vmatwm(1)
        Else
            ' On an incomplete grid only the chart is reset; d_vmatwmsbta and d_vmatwmsbtvts keep
            ' the last fitted values, so the boxes below still show them.
            drawAVTSGraphInitial(zchtVMatWML11AVTS)
        End If
        ' A and VTS are shown rounded to 3 decimals only when both are nonzero and are numbers. A
        ' zero or NaN blanks both boxes, which also replaces any grade values the radio buttons
        ' put there.
        If d_vmatwmsbta <> 0 And Not Double.IsNaN(d_vmatwmsbta) And d_vmatwmsbtvts <> 0 And Not Double.IsNaN(d_vmatwmsbtvts) Then
            txtVMatWMAsBPA.Text = FormatNumber(d_vmatwmsbta, 3)
            txtVMatWMAsBPVTS.Text = FormatNumber(d_vmatwmsbtvts, 3)
        Else
            txtVMatWMAsBPA.Text = ""
            txtVMatWMAsBPVTS.Text = ""
        End If
        ' The target counts 1 for each of the eleven other single terms, 3 per temperature for the
        ' grid and 6 for i_mon_vmatwmcbtt: with 4 temperatures it is 11 + 12 + 6 = 29.
        If i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + _
            i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + _
            i_mon_vmatwmpdamp + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = 11 + i_vmatwmsbtnooftemp * 3 + 6 Then
            Dim m As Integer
            ' Frequencies run from 10^-10 to 10^10, one per decade, for 21 points in all (m = 10
            ' gives 1), so d_wfreq and d_westar need at least 21 elements. The A and VTS passed in
            ' are d_wa and d_wvts, not the values fitted above.
            For m = 0 To 20
                d_wfreq(m) = 10 ^ (-10 + m)
                d_westar(m) = CalcWitzackEStar(iUNITS, d_vmatwmagg200, d_vmatwmagg4, d_vmatwmagg34, d_vmatwmagg38, d_vmatwmvbeff, d_vmatwmva, _
                    d_wfreq(m), d_wa, d_wvts, d_vmatwmanatemp)
            Next m
            DrawMasterCurveWit(d_wfreq, d_westar)

            ' OK is enabled only when all inputs are complete, the Poisson's ratio by frequency
            ' table too, and iANALYSIS is 0.
            If h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = 5 + (i_vmatwmfreqnoofcol - 1) * 2 And iANALYSIS = 0 Then
                ' Reached when the sum above hits its target, which grows by 2 for each frequency
                ' column after the first: with 4 columns it is 5 + 3 * 2 = 11.
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If

        Else
            ' Any missing input keeps OK disabled and redraws the empty master curve, even when
            ' the A and VTS fit above succeeded.
            btnOK.Enabled = False
            DrawMasterCurveWitInitial()
        End If
    End Sub
    ''' <summary>
    ''' Repeats the keystroke check when a cell value is committed, including values set from code.
    ''' Here the event's own row and column are used instead of the indices saved at CellBeginEdit.
    ''' </summary>
    Private Sub dgVMatWMAsBPSuperBTD_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVMatWMAsBPSuperBTD.CellValueChanged
        '#########################################################
        'Long/Transverse Direction - L11S11
        '#########################################################
        Dim i As Integer, j As Integer, d_vmatwm As Double()

        ' RowIndex >= 0 skips header cells, whose events report -1.
        If e.ColumnIndex = 0 And e.RowIndex >= 0 Then
            If IsNumeric(dgVMatWMAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Value) Then
                If CDbl(dgVMatWMAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Value) > 0 Then
                    d_vmatwmsbttemp(e.RowIndex) = CDbl(dgVMatWMAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Value)
                    dgVMatWMAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                    i_mon_vmatwmsbt(e.RowIndex)(e.ColumnIndex) = 1
                Else
                    i_mon_vmatwmsbt(e.RowIndex)(e.ColumnIndex) = 0
                    d_vmatwmsbttemp(e.RowIndex) = Nothing
                    dgVMatWMAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                End If
            Else
                i_mon_vmatwmsbt(e.RowIndex)(e.ColumnIndex) = 0
                d_vmatwmsbttemp(e.RowIndex) = Nothing
                dgVMatWMAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
            End If
        ElseIf e.ColumnIndex = 1 And e.RowIndex >= 0 Then
            If IsNumeric(dgVMatWMAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Value) Then
                If CDbl(dgVMatWMAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Value) > 0 Then
                    d_vmatwmsbtg(e.RowIndex) = CDbl(dgVMatWMAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Value)
                    dgVMatWMAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                    i_mon_vmatwmsbt(e.RowIndex)(e.ColumnIndex) = 1
                Else
                    d_vmatwmsbtg(e.RowIndex) = Nothing
                    i_mon_vmatwmsbt(e.RowIndex)(e.ColumnIndex) = 0
                    dgVMatWMAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                End If
            Else
                i_mon_vmatwmsbt(e.RowIndex)(e.ColumnIndex) = 0
                d_vmatwmsbtg(e.RowIndex) = Nothing
                dgVMatWMAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
            End If
        ElseIf e.ColumnIndex = 2 And e.RowIndex >= 0 Then
            If IsNumeric(dgVMatWMAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Value) Then
                If CDbl(dgVMatWMAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Value) > 0 Then
                    d_vmatwmsbtpangle(e.RowIndex) = CDbl(dgVMatWMAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Value)
                    dgVMatWMAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Black
                    i_mon_vmatwmsbt(e.RowIndex)(e.ColumnIndex) = 1
                Else
                    d_vmatwmsbtpangle(e.RowIndex) = Nothing
                    i_mon_vmatwmsbt(e.RowIndex)(e.ColumnIndex) = 0
                    dgVMatWMAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
                End If
            Else
                d_vmatwmsbtpangle(e.RowIndex) = Nothing
                i_mon_vmatwmsbt(e.RowIndex)(e.ColumnIndex) = 0
                dgVMatWMAsBPSuperBTD.Item(e.ColumnIndex, e.RowIndex).Style.ForeColor = Color.Red
            End If
        End If

        ' Same from-scratch recount as in the text handler, followed by the same CalcAVTS fit once
        ' the whole grid is valid.
        i_mon_vmatwmsbtt = 0
        i_mon_vmatdtcbtt = 6
        For i = 0 To i_vmatwmsbtnooftemp - 1
            For j = 0 To 2
                i_mon_vmatwmsbtt = i_mon_vmatwmsbtt + i_mon_vmatwmsbt(i)(j)
            Next j
        Next i


        If i_mon_vmatwmsbtt = i_vmatwmsbtnooftemp * 3 Then
            ReDim d_vmatwm(1)
            d_vmatwm = CalcAVTS(d_vmatwmsbttemp, d_vmatwmsbtg, d_vmatwmsbtpangle, _
                d_vmatwmsbtlneeta, d_vmatwmsbtltr)
            drawAVTSGraph(d_vmatwmsbtlneeta, d_vmatwmsbtltr, d_vmatwm(0), d_vmatwm(1), zchtVMatWML11AVTS)
            zchtVMatWML11AVTS.Refresh()
            d_vmatwmsbta = d_vmatwm(0)
            d_vmatwmsbtvts = d_vmatwm(1)
        Else
            drawAVTSGraphInitial(zchtVMatWML11AVTS)
        End If
        ' Only zero blanks the boxes here; the text handler also tests for NaN.
        If d_vmatwmsbta <> 0 And d_vmatwmsbtvts <> 0 Then
            txtVMatWMAsBPA.Text = FormatNumber(d_vmatwmsbta, 3)
            txtVMatWMAsBPVTS.Text = FormatNumber(d_vmatwmsbtvts, 3)
        Else
            txtVMatWMAsBPA.Text = ""
            txtVMatWMAsBPVTS.Text = ""
        End If



        ' This target leaves out the uw, Poisson and damping flags. That gives seven single terms,
        ' plus 3 per temperature, plus 6, so 7 + 12 + 6 = 25 with 4 temperatures. The OK test
        ' below still requires those flags.
        If i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + _
        i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = 7 + i_vmatwmsbtnooftemp * 3 + 6 Then
            Dim m As Integer
            For m = 0 To 20
                d_wfreq(m) = 10 ^ (-10 + m)
                d_westar(m) = CalcWitzackEStar(iUNITS, d_vmatwmagg200, d_vmatwmagg4, d_vmatwmagg34, d_vmatwmagg38, d_vmatwmvbeff, d_vmatwmva, _
                    d_wfreq(m), d_wa, d_wvts, d_vmatwmanatemp)
            Next m
            DrawMasterCurveWit(d_wfreq, d_westar)
            ' Same OK rule as in the text handler: the remaining inputs and the frequency table
            ' must be complete and iANALYSIS must equal 0.
            If h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = 5 + (i_vmatwmfreqnoofcol - 1) * 2 And iANALYSIS = 0 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If
        Else
            ' An incomplete set of inputs disables OK and clears the master curve back to its
            ' initial drawing.
            btnOK.Enabled = False
            DrawMasterCurveWitInitial()
        End If

    End Sub
End Class
