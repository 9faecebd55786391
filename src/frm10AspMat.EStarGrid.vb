' Keeps the dynamic modulus (E*) entry grid and its mirrored phase-angle grid in step with shared
' arrays of temperatures, frequencies and moduli. The temperature-count combo resizes those
' arrays, their 0/1 completion flags and the grid rows. The paint handler draws merged captions,
' and the edit handlers parse each keystroke into the arrays. Row 0 is a caption row, row 1 holds
' frequencies, and rows 2 onward hold a temperature in column 0 and an E* per frequency, so cell
' (column c, row r) maps to indices r-2 and c-1. When i_SolverMonitor is 1 or 2, an edit is first
' confirmed with a prompt, and declining restores the old value with i_frmloadindicator cleared so
' the re-entry it causes does nothing.
Imports System.Text.RegularExpressions
Partial Public Class frm10AspMat
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Editing is applied directly only when i_SolverMonitor is 0; any other value goes to the
    ''' confirmation branch at the end.
    ''' </summary>
    Private Sub cbbVMatDTEvDNoTemp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbbVMatDTEvDNoTemp.SelectedIndexChanged
        If (i_SolverMonitor = 0) Then
            i_dtevdnotemp = CInt(cbbVMatDTEvDNoTemp.SelectedItem.ToString())

            'Change the height of the global datagrid view(dgVMatEstar,dgVMatDTPhaseDamp,dgdyn)
            i_dgvmatdtestarheight = 25 * (i_dtevdnotemp + 2) + 3


            ' The old row count is saved before the arrays and rows change, so the code can work
            ' out how many rows to add or remove.
            Dim cr As Integer
            cr = dgVMatDTEStar.RowCount

            ReDim Preserve d_dtevdfreq(0 To i_dtevdnofreq - 1) 'Preserve the freq array by keeping the Nf constant while changing the no of temp. Note: In Asphalt Material all three modulus-Dynamic modulus,Phase difference ,poisson's ratio are depend on same no of temp and freq because all will get the values in the SuperPave testing.
            ' The temperature arrays take the new length and the frequency count stays the same.
            ' The outer arrays of the jagged E* and phase arrays are resized first, and then each
            ' inner row is resized to the frequency count.
            ReDim Preserve d_dtevdtemp(0 To i_dtevdnotemp - 1)
            ReDim Preserve d_vmatdtestar(0 To i_dtevdnotemp - 1)
            ReDim Preserve d_vmatdtphasedamp(0 To i_dtevdnotemp - 1)
            For i = 0 To i_dtevdnotemp - 1
                ReDim Preserve d_vmatdtestar(i)(0 To i_dtevdnofreq - 1)
                ReDim Preserve d_vmatdtphasedamp(i)(0 To i_dtevdnofreq - 1)
            Next

            ' The completion flags get exactly the same shape as the value arrays, so the summing
            ' loops below index them with the same i and j bounds.
            ReDim Preserve i_mon_vmatdtestatfreq(0 To i_dtevdnofreq - 1)
            ReDim Preserve i_mon_vmatdtestattemp(0 To i_dtevdnotemp - 1) 'Purpose same as that of maximum no of temperature(i_dmaxnotemp) in b6aspmat to monitor the number of changing value cell in dgasee
            ReDim Preserve i_mon_vmatdtestar(0 To i_dtevdnotemp - 1)
            ReDim Preserve i_mon_vmatdtpdamp(0 To i_dtevdnotemp - 1)
            For i = 0 To i_dtevdnotemp - 1
                ReDim Preserve i_mon_vmatdtestar(i)(0 To i_dtevdnofreq - 1) 'Purpose same as that of maximum no of temperature(i_dmaxnotemp) in b6aspmat to monitor the number of changing value cell in dgasee
                ReDim Preserve i_mon_vmatdtpdamp(i)(0 To i_dtevdnofreq - 1)
            Next

            'Change Number rows for dgVMatDTEStarDTDampPhase 
            If i_dtevdnotemp - cr + 2 > 0 Then
                ' The grid needs i_dtevdnotemp + 2 rows: the caption row, the frequency row and
                ' one row per temperature. For example, with cr = 5 and 6 temperatures the target
                ' is 8, so 3 rows are added.
                dgVMatDTEStar.Rows.Add(i_dtevdnotemp - cr + 2)
                dgVMatDTPhaseDamp.Rows.Add(i_dtevdnotemp - cr + 2)
                For i = 1 To i_dtevdnotemp - cr + 2 Step 1
                    ' The loop runs backward from the last row to the first added row. With cr = 5
                    ' and 6 temperatures, i = 1..3 sets rows 7, 6 and 5 to 25 pixels, which
                    ' matches the per-row height used for the grid height.
                    dgVMatDTEStar.Rows(i_dtevdnotemp + 2 - i).Height = 25
                    dgVMatDTPhaseDamp.Rows(i_dtevdnotemp + 2 - i).Height = 25
                Next
            ElseIf i_dtevdnotemp - cr + 2 < 0 Then
                For i = 1 To cr - i_dtevdnotemp - 2 Step 1
                    ' Rows are removed from the end, so index cr - i always points at the current
                    ' last row. With cr = 8 and 4 temperatures, rows 7 and 6 go.
                    dgVMatDTEStar.Rows.RemoveAt(cr - i)
                    dgVMatDTPhaseDamp.Rows.RemoveAt(cr - i)
                Next
            End If

            ' Both grids get the same height of 25 pixels per row plus 3, so 6 temperatures give
            ' 25*8+3 = 203.
            dgVMatDTEStar.Height = i_dgvmatdtestarheight
            dgVMatDTPhaseDamp.Height = i_dgvmatdtestarheight

            ''********************************************monitor for updating the button status(inputs from solver screens is completed or not)**********************************************
            i_dtevdnotemp = CInt(cbbVMatDTEvDNoTemp.SelectedItem)
            ' All four running totals are rebuilt from the flag arrays, because the resize may
            ' have added cells whose flags are still zero.
            i_mon_vmatdtestatfreqt = 0 'buffer monitor resetting to zero
            i_mon_vmatdtestatt = 0 'buffer monitor resetting to zero
            i_mon_vmatdtpdampt = 0 'buffer monitor resetting to zero
            i_mon_vmatdtestattempt = 0  'buffer monitor resetting to zero
            'Checking the temperature and E* Values
            For i = 0 To i_dtevdnotemp - 1
                For j = 0 To i_dtevdnofreq - 1
                    i_mon_vmatdtestatt = i_mon_vmatdtestatt + i_mon_vmatdtestar(i)(j)
                    i_mon_vmatdtpdampt = i_mon_vmatdtpdampt + i_mon_vmatdtpdamp(i)(j)
                    ' Frequency flags are shared by every temperature row, so they are added only
                    ' on the first pass to count each once.
                    If i = 0 Then
                        i_mon_vmatdtestatfreqt = i_mon_vmatdtestatfreqt + i_mon_vmatdtestatfreq(j)
                    End If
                Next j
                i_mon_vmatdtestattempt = i_mon_vmatdtestattempt + i_mon_vmatdtestattemp(i)
            Next i

            '2.To check the Damping Phase angle for buffer array.If vmatdtdamptype  = 1 meaning developer check the phase angle values can be avaiable in lab or they can find the values using the internet.If vmatdtdamptype  = 0 meaning developer doesn't check the phase angle values can be avaiable in lab or they cannot find the values using internet. So we need to make the status button enable
            If i_vmatdtdamptype = 0 Then
                ' When i_vmatdtdamptype is 0, the phase-angle total is forced to its full count so
                ' missing phase values do not hold back the OK button.
                i_mon_vmatdtpdampt = i_dtevdnotemp * i_dtevdnofreq
            End If

            ' OK is enabled only when the sum of every completion flag equals the expected count
            ' exactly and Globvar_frm01.iANALYSIS is 0. A change in temperature count changes both
            ' sides, so newly added blank rows disable OK until they are filled.
            If (h + i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + i_mon_vmatdtuw + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt + i_mon_vmatdtanatemp = 1 + i_dtevdnotemp * i_dtevdnofreq + i_dtevdnofreq + i_dtevdnotemp + 1 + 1 + 1 + (i_vmatdtfreqnoofcol - 1) * 2 + i_dtevdnotemp * i_dtevdnofreq + 1 + i_vmatdt_supertest_nooftemp * 3 + 6 + 1) And Globvar_frm01.iANALYSIS = 0 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If 'Enable the buttons when all values are entered and vice versa 
        Else

            ' The prompt appears only while i_frmloadindicator is 1. The "No" path clears it
            ' before it changes the selection back, so the second event that change raises falls
            ' through here silently.
            If (i_SolverMonitor = 1 And i_frmloadindicator = 1) Or (i_SolverMonitor = 2 And i_frmloadindicator = 1) Then
                Dim strMsg As Integer
                strMsg = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "3D-Move Analysis Warning")
                If strMsg = vbYes Then
                    txtVMatDTAsGenAnaTemp.Text = ""
                    i_SolverMonitor = 0
                    ' After "Yes", the monitor is 0, so calling the handler again runs the normal
                    ' resize path with the new selection.
                    cbbVMatDTEvDNoTemp_SelectedIndexChanged(sender, e)
                ElseIf strMsg = vbNo Then
                    i_frmloadindicator = 0
                    ' The combo index is the temperature count minus 3, so a count of 5 selects
                    ' index 2. i_dtevdnotemp still holds the old count here because only the edit
                    ' branch reassigns it.
                    cbbVMatDTEvDNoTemp.SelectedIndex = i_dtevdnotemp - 3
                    i_frmloadindicator = 1
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Draws two merged captions over the grid's cells: "Temperature" across column 0 for the
    ''' caption and frequency rows, and the E* title across every frequency column of row 0.
    ''' </summary>
    Private Sub dgVMatDTEStar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles dgVMatDTEStar.Paint


        Dim fntHeader As System.Drawing.Font = New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point)
        ' The height is twice the height of row 1, so the white box covers rows 0 and 1 of column
        ' 0 and hides their cell borders.
        Dim rectNTemp As New Rectangle(dgVMatDTEStar.GetCellDisplayRectangle(0, 0, True).X, dgVMatDTEStar.GetCellDisplayRectangle(0, 0, True).Y, dgVMatDTEStar.GetColumnDisplayRectangle(1, True).Width - 1, dgVMatDTEStar.GetRowDisplayRectangle(1, True).Height + dgVMatDTEStar.GetRowDisplayRectangle(1, True).Height - 2)
        e.Graphics.FillRectangle(Brushes.White, rectNTemp)
        Dim sz As SizeF = e.Graphics.MeasureString("Temperature (" & GlobVar_frm02.sTEMPUNIT & ")", fntHeader)
        ' The text is centred by offsetting half the box size minus half the measured string size
        ' in each direction.
        Dim ix As Integer = CType(rectNTemp.X + rectNTemp.Width / 2 - sz.Width / 2, Integer)
        Dim iy As Integer = CType(rectNTemp.Top + (rectNTemp.Height / 2 - sz.Height / 2), Integer)
        e.Graphics.DrawString("Temperature (" & GlobVar_frm02.sTEMPUNIT & ")", fntHeader, Brushes.Black, ix, iy)

        Dim iw As Integer = 0
        ' The E* caption width is the sum of the display widths of columns 1 through
        ' i_dtevdnofreq. Its box covers only row 0, which leaves the frequency row visible.
        For i = 1 To i_dtevdnofreq
            iw = iw + dgVMatDTEStar.GetCellDisplayRectangle(i, 0, True).Width
        Next
        Dim rectEStar As New Rectangle(dgVMatDTEStar.GetCellDisplayRectangle(1, 0, True).X, dgVMatDTEStar.GetCellDisplayRectangle(1, 0, True).Y, iw - 1, dgVMatDTEStar.GetRowDisplayRectangle(0, True).Height - 1)
        e.Graphics.FillRectangle(Brushes.White, rectEStar)
        Dim sz1 As SizeF = e.Graphics.MeasureString("Dynamic Modulus |E*|, ( " & GlobVar_frm02.sSTRESSUNIT & " )", fntHeader)
        Dim ix1 As Integer = CType(rectEStar.X + rectEStar.Width / 2 - sz1.Width / 2, Integer)
        Dim iy1 As Integer = CType(rectEStar.Top + (rectEStar.Height / 2 - sz1.Height / 2), Integer)
        e.Graphics.DrawString("Dynamic Modulus |E*|, ( " & GlobVar_frm02.sSTRESSUNIT & " )", fntHeader, Brushes.Black, ix1, iy1)
        ' The font is created on every paint, so it is disposed here to avoid leaking a GDI handle
        ' on each repaint.
        fntHeader.Dispose()


        ' The loop runs 0 to i_dtevdnofreq inclusive, covering column 0 and every frequency
        ' column, so the caption row of the phase grid can't be edited. Cell (0,1) is locked as
        ' well.
        For j = 0 To i_dtevdnofreq
            dgVMatDTPhaseDamp(j, 0).ReadOnly = True
        Next j

        dgVMatDTPhaseDamp(0, 1).ReadOnly = True
    End Sub
    ''' <summary>
    ''' The current cell position is recorded when editing starts, because the TextChanged handler
    ''' receives only the editing TextBox and depends on these indices to know which array slot to
    ''' update.
    ''' </summary>
    Private Sub dgVMatDTEStar_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgVMatDTEStar.CellBeginEdit
        i_vmatestarrindex = dgVMatDTEStar.CurrentCell.RowIndex
        i_vmatestarcindex = dgVMatDTEStar.CurrentCell.ColumnIndex

    End Sub

    Private Sub dgVMatDTEStar_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgVMatDTEStar.EditingControlShowing
        If (dgVMatDTEStar.CurrentCell IsNot Nothing) Then
            ' The editing control can be reused between cells, so the handler is removed before it
            ' is added to keep one subscription and avoid running twice per keystroke.
            RemoveHandler e.Control.TextChanged, AddressOf dgVMatEstarCell_TextChanged
            AddHandler e.Control.TextChanged, AddressOf dgVMatEstarCell_TextChanged
        End If
    End Sub

    ''' <summary>
    ''' Runs on every keystroke. It validates the text, writes it into the matching array slot,
    ''' colours the cell black when the value is valid and red otherwise, and sets the cell's
    ''' completion flag to 1 or 0.
    ''' </summary>
    Private Sub dgVMatEstarCell_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If (i_SolverMonitor = 0) Then
            Dim textboxks As TextBox = TryCast(sender, TextBox)
            ' Column 0 from row 2 down holds temperatures, so row 2 maps to d_dtevdtemp(0).
            If (i_vmatestarcindex = 0 And i_vmatestarrindex >= 2) Then
                If IsNumeric(textboxks.Text) = True Then
                    If CDbl(textboxks.Text) > 0 Then
                        d_dtevdtemp(i_vmatestarrindex - 2) = CDbl(textboxks.Text)
                        dgVMatDTEStar(i_vmatestarcindex, i_vmatestarrindex).Style.ForeColor = Color.Black
                        ' A valid temperature is copied into the same cell of the phase grid and
                        ' locked there, so both grids always show identical temperatures.
                        dgVMatDTPhaseDamp(i_vmatestarcindex, i_vmatestarrindex).Value = CStr(d_dtevdtemp(i_vmatestarrindex - 2))
                        dgVMatDTPhaseDamp(i_vmatestarcindex, i_vmatestarrindex).ReadOnly = True
                        dgVMatDTPhaseDamp(i_vmatestarcindex, i_vmatestarrindex).Style.ForeColor = Color.Black
                        i_mon_vmatdtestattemp(i_vmatestarrindex - 2) = 1
                    Else
                        ' Zero, negative and non-numeric input all store 0 and clear the flag, so
                        ' the cell no longer counts toward completion.
                        d_dtevdtemp(i_vmatestarrindex - 2) = 0
                        dgVMatDTEStar(i_vmatestarcindex, i_vmatestarrindex).Style.ForeColor = Color.Red
                        dgVMatDTPhaseDamp(i_vmatestarcindex, i_vmatestarrindex).ReadOnly = True
                        dgVMatDTPhaseDamp(i_vmatestarcindex, i_vmatestarrindex).Style.ForeColor = Color.Red
                        i_mon_vmatdtestattemp(i_vmatestarrindex - 2) = 0
                    End If
                Else
                    d_dtevdtemp(i_vmatestarrindex - 2) = 0
                    dgVMatDTEStar(i_vmatestarcindex, i_vmatestarrindex).Style.ForeColor = Color.Red
                    dgVMatDTPhaseDamp(i_vmatestarcindex, i_vmatestarrindex).ReadOnly = True
                    dgVMatDTPhaseDamp(i_vmatestarcindex, i_vmatestarrindex).Style.ForeColor = Color.Red
                    i_mon_vmatdtestattemp(i_vmatestarrindex - 2) = 0
                End If

            ElseIf (i_vmatestarcindex > 0 And i_vmatestarrindex = 1) Then
                Dim strLine As String
                strLine = textboxks.Text
                ' Strips everything except digits, '.', '+', '-', 'e', 'E', ',' and '"', so a frequency that
                ' already shows " Hz" parses again. The suffix is added back after a valid value.
                strLine = Regex.Replace(strLine, "[^0-9.+,+""eE-]", "")
                ' Only positive values count. The cleaned number is written back with " Hz"
                ' appended, so typing 10 shows "10 Hz". Column 3 stores into d_dtevdfreq(2).
                If IsNumeric(strLine) = True Then
                    If CDbl(strLine) > 0 Then
                        dgVMatDTEStar(i_vmatestarcindex, i_vmatestarrindex).Value = strLine & " Hz"
                        dgVMatDTEStar(i_vmatestarcindex, i_vmatestarrindex).Style.ForeColor = Color.Black
                        d_dtevdfreq(i_vmatestarcindex - 1) = CDbl(strLine)
                        dgVMatDTPhaseDamp(i_vmatestarcindex, i_vmatestarrindex).Value = strLine & " Hz"
                        dgVMatDTPhaseDamp(i_vmatestarcindex, i_vmatestarrindex).ReadOnly = True
                        dgVMatDTPhaseDamp(i_vmatestarcindex, i_vmatestarrindex).Style.ForeColor = Color.Black
                        i_mon_vmatdtestatfreq(i_vmatestarcindex - 1) = 1
                    Else
                        d_dtevdfreq(i_vmatestarcindex - 1) = 0
                        dgVMatDTEStar(i_vmatestarcindex, i_vmatestarrindex).Style.ForeColor = Color.Red
                        dgVMatDTPhaseDamp(i_vmatestarcindex, i_vmatestarrindex).ReadOnly = True
                        dgVMatDTPhaseDamp(i_vmatestarcindex, i_vmatestarrindex).Style.ForeColor = Color.Red
                        i_mon_vmatdtestatfreq(i_vmatestarcindex - 1) = 0
                    End If
                Else
                    d_dtevdfreq(i_vmatestarcindex - 1) = 0
                    dgVMatDTEStar(i_vmatestarcindex, i_vmatestarrindex).Style.ForeColor = Color.Red
                    dgVMatDTPhaseDamp(i_vmatestarcindex, i_vmatestarrindex).Style.ForeColor = Color.Red
                    i_mon_vmatdtestatfreq(i_vmatestarcindex - 1) = 0
                End If

            ElseIf (i_vmatestarcindex > 0 And i_vmatestarrindex > 1) Then
                ' Data cells map by both offsets. For example, row 4, column 2 stores into
                ' d_vmatdtestar(2)(1).
                If IsNumeric(textboxks.Text) = True Then
                    If CDbl(textboxks.Text) > 0 Then
                        ' E* values go only into this grid. The phase grid has separate values, so
                        ' nothing is mirrored here.
                        d_vmatdtestar(i_vmatestarrindex - 2)(i_vmatestarcindex - 1) = CDbl(textboxks.Text)
                        dgVMatDTEStar(i_vmatestarcindex, i_vmatestarrindex).Style.ForeColor = Color.Black
                        i_mon_vmatdtestar(i_vmatestarrindex - 2)(i_vmatestarcindex - 1) = 1
                    Else
                        d_vmatdtestar(i_vmatestarrindex - 2)(i_vmatestarcindex - 1) = 0
                        dgVMatDTEStar(i_vmatestarcindex, i_vmatestarrindex).Style.ForeColor = Color.Red
                        i_mon_vmatdtestar(i_vmatestarrindex - 2)(i_vmatestarcindex - 1) = 0
                    End If
                Else
                    d_vmatdtestar(i_vmatestarrindex - 2)(i_vmatestarcindex - 1) = 0
                    dgVMatDTEStar(i_vmatestarcindex, i_vmatestarrindex).Style.ForeColor = Color.Red
                    i_mon_vmatdtestar(i_vmatestarrindex - 2)(i_vmatestarcindex - 1) = 0
                End If
            End If


            ''********************************************monitor for updating the button status(inputs from solver screens is completed or not)**********************************************
            i_mon_vmatdtestatt = 0 'buffer monitor resetting to zero
            ' The E*, frequency and temperature totals are recounted from the flag arrays. The
            ' phase-angle total keeps its last value because this grid never changes phase flags.
            i_mon_vmatdtestatfreqt = 0 'buffer monitor resetting to zero
            i_mon_vmatdtestattempt = 0  'buffer monitor resetting to zero

            'Checking the temperature and E* Values
            For i = 0 To i_dtevdnotemp - 1
                For j = 0 To i_dtevdnofreq - 1
                    i_mon_vmatdtestatt = i_mon_vmatdtestatt + Me.i_mon_vmatdtestar(i)(j)

                    If i = 0 Then
                        i_mon_vmatdtestatfreqt = i_mon_vmatdtestatfreqt + i_mon_vmatdtestatfreq(j)

                    End If
                Next j
                i_mon_vmatdtestattempt = i_mon_vmatdtestattempt + i_mon_vmatdtestattemp(i)

            Next i


            '2.To update the button status
            If i_mon_vmatdtestatfreqt + i_mon_vmatdtestattempt + i_mon_vmatdtestatt = i_dtevdnofreq + i_dtevdnotemp + i_dtevdnofreq * i_dtevdnotemp Then
                Dim s_tempunit As String
                If (GlobVar_frm02.iUNITS = 0) Then
                    s_tempunit = s_ustemp
                Else
                    s_tempunit = s_sitemp
                End If

                ' The E*-versus-frequency plot is redrawn only once every frequency, temperature
                ' and E* cell holds a valid value. For example, with 4 frequencies and 3
                ' temperatures all 4 + 3 + 12 = 19 flags must be set.
                drawEvsfreq()
            End If

            ' The same full-form completion test as in the combo handler decides whether OK is
            ' enabled after each keystroke.
            If (h + i_mon_vmatdtestatt + i_mon_vmatdtestatfreqt + i_mon_vmatdtestattempt + i_mon_vmatdtreftemp + i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + i_mon_vmatdtfreqpoisst + i_mon_vmatdtpdampt + i_mon_vmatdtuw + i_mon_vmatdtsbtt + i_mon_vmatdtcbtt + i_mon_vmatdtanatemp = 1 + i_dtevdnotemp * i_dtevdnofreq + i_dtevdnofreq + i_dtevdnotemp + 1 + 1 + 1 + (i_vmatdtfreqnoofcol - 1) * 2 + i_dtevdnotemp * i_dtevdnofreq + 1 + i_vmatdt_supertest_nooftemp * 3 + 6 + 1) And Globvar_frm01.iANALYSIS = 0 Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If

        Else

            If (i_SolverMonitor = 1 And i_frmloadindicator = 1) Or (i_SolverMonitor = 2 And i_frmloadindicator = 1) Then
                Dim strMsg As Integer
                strMsg = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "3D-Move Analysis Warning")
                If strMsg = vbYes Then
                    txtVMatDTAsGenAnaTemp.Text = ""
                    i_SolverMonitor = 0
                    ' After "Yes", the monitor is reset to 0 and the handler runs again, this time
                    ' applying the text already typed.
                    dgVMatEstarCell_TextChanged(sender, e)
                ElseIf strMsg = vbNo Then
                    ' The load indicator is cleared while the stored value is put back, so any
                    ' handler re-entry during the restore skips the prompt.
                    i_frmloadindicator = 0
                    ' The same three cell categories as above decide which array supplies the old
                    ' value. Temperatures and frequencies are restored in both grids because both
                    ' grids show them.
                    If i_vmatestarcindex = 0 And i_vmatestarrindex > 1 Then
                        dgVMatDTEStar(0, i_vmatestarrindex).Value = CStr(d_dtevdtemp(i_vmatestarrindex - 2))
                        dgVMatDTPhaseDamp(0, i_vmatestarrindex).Value = CStr(d_dtevdtemp(i_vmatestarrindex - 2))
                    ElseIf i_vmatestarcindex > 0 And i_vmatestarrindex = 1 Then
                        dgVMatDTEStar(i_vmatestarcindex, 1).Value = CStr(d_dtevdfreq(i_vmatestarcindex - 1))
                        dgVMatDTPhaseDamp(i_vmatestarcindex, 1).Value = CStr(d_dtevdfreq(i_vmatestarcindex - 1))
                    ElseIf i_vmatestarcindex > 0 And i_vmatestarrindex > 1 Then
                        ' Only the E* grid is restored for a data cell, since E* values are not
                        ' mirrored into the phase grid.
                        dgVMatDTEStar(i_vmatestarcindex, i_vmatestarrindex).Value = CStr(d_vmatdtestar(i_vmatestarrindex - 2)(i_vmatestarcindex - 1))
                    End If
                    ' The indicator is set to 1 again so the next edit prompts again.
                    i_frmloadindicator = 1
                End If
            End If
        End If
    End Sub


End Class
