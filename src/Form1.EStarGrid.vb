' Paints merged header labels over a grid of dynamic modulus |E*| data and checks each value as it
' is typed. Row 1 holds frequencies, column 0 from row 2 down holds temperatures, and the other
' cells hold modulus values. Each accepted value goes into a matching numeric array and is marked
' 1 in a parallel monitor array. Temperatures and frequencies are also copied to the phase-damping
' grid. CellBeginEdit records the cell, and the text handler uses that record. When the solver
' monitor field is 1 or 2, the user must confirm before an edit is accepted.
#Region " Imports "

Imports System.ComponentModel
Imports MultiEditDataGridViewApplication
Imports System.Math
Imports System.Text.RegularExpressions

#End Region

Partial Public Class Form1 : Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Jagged array indexed [temperature row][frequency column].
    ''' </summary>
    ''' <summary>
    ''' Same shape as the modulus array; 1 marks a valid cell, 0 an invalid or empty one.
    ''' </summary>

#Region "Grid-Paint Event"

#Region "EStar Paint Event"

    ''' <summary>
    ''' Draws white boxes over the top header cells so that one label covers the temperature columns
    ''' and one covers all frequency columns.
    ''' </summary>
    Private Sub dgVMatAMPTEStar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles dgVMatAMPTEStar.Paint

        ' Created on every paint and disposed once both labels are drawn.
        Dim tbmatampteStarFont As New System.Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point)
        'This code merges the first two columns and labels it as temperature
        Dim X11, X12, ix As Integer
        Dim iWidth, X21, X22 As Integer
        ' Covers the header area of the first column, using column 1's width less one pixel and
        ' twice row 1's height less two pixels.
        Dim rectHeaderView1 As New Rectangle(dgVMatAMPTEStar.GetCellDisplayRectangle(0, 0, True).X, dgVMatAMPTEStar.GetCellDisplayRectangle(0, 0, True).Y, dgVMatAMPTEStar.GetColumnDisplayRectangle(1, True).Width - 1, dgVMatAMPTEStar.GetRowDisplayRectangle(1, True).Height + dgVMatAMPTEStar.GetRowDisplayRectangle(1, True).Height - 2)
        e.Graphics.FillRectangle(Brushes.White, rectHeaderView1)
        Dim STR1_ = "Temperature ( " & GlobVar_frm02.sTEMPUNIT & " )"
        ' The position is worked out from this measurement in the grid's own font.
        Dim sizeF1 = e.Graphics.MeasureString(STR1_, dgVMatAMPTEStar.Font)
        ' Centres text in the rectangle; for a width of 120 and text 80 wide, X is 20 past the rectangle's left edge.
        X11 = CInt(rectHeaderView1.X + rectHeaderView1.Width / 2 - sizeF1.Width / 2)
        X12 = CInt(rectHeaderView1.Top + ((rectHeaderView1.Height / 2) - (sizeF1.Height / 2)))
        e.Graphics.DrawString("Temperature" & " (" & GlobVar_frm02.sTEMPUNIT & ")", tbmatampteStarFont, Brushes.Black, X11, X12)

        'This Code merges the frequency columns into one and places it as Dynamic Modullus
        ix = 0
        ' Adds up the displayed widths of frequency columns 1 to i_vmatampt_estarnofreq. For three
        ' columns 80, 80 and 90 wide, iWidth is 250 and the box below is 249 wide.
        For ix = 1 To i_vmatampt_estarnofreq
            iWidth = iWidth + dgVMatAMPTEStar.GetCellDisplayRectangle(ix, 0, True).Width
        Next

        ' Starts at column 1 and is one row high, so the modulus label sits above the frequency
        ' row.
        Dim rectHeaderView2 As New Rectangle(dgVMatAMPTEStar.GetCellDisplayRectangle(1, 0, True).X, dgVMatAMPTEStar.GetCellDisplayRectangle(1, 0, True).Y, iWidth - 1, dgVMatAMPTEStar.GetRowDisplayRectangle(0, True).Height - 1)

        e.Graphics.FillRectangle(Brushes.White, rectHeaderView2)
        Dim STR2_ = "Dynamic Modulus |E*|, ( " & GlobVar_frm02.sSTRESSUNIT & " )"
        Dim sizeF2 = e.Graphics.MeasureString(STR2_, dgVMatAMPTEStar.Font)
        X21 = CInt(rectHeaderView2.X + (rectHeaderView2.Width / 2) - sizeF2.Width / 2)
        X22 = CInt(rectHeaderView2.Top + ((rectHeaderView2.Height / 2) - (sizeF2.Height / 2)))
        e.Graphics.DrawString("Dynamic Modulus |E*|, ( " & GlobVar_frm02.sSTRESSUNIT & " )", tbmatampteStarFont, Brushes.Black, X21, X22)
        tbmatampteStarFont.Dispose()

        Dim i As Integer
        ' Locks row 0 of the phase-damping grid for columns 0 through i_vmatampt_estarnofreq, and
        ' cell (0,1) after the loop, so those label cells cannot be edited there.
        For i = 0 To Me.i_vmatampt_estarnofreq
            Me.dgVMatAMPTPhaseDamp(i, 0).ReadOnly = True
        Next
        Me.dgVMatAMPTPhaseDamp(0, 1).ReadOnly = True

    End Sub

#End Region

#End Region

#Region " Data-Grid Cell Validation Event "

#Region "EStar Data-Grid Cell Validation Event "


    ''' <summary>
    ''' Stores the cell being edited in fields, because the TextChanged handler below gets only the
    ''' text box and reads the row and column from these fields.
    ''' </summary>
    Private Sub dgVMatAMPTEStar_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgVMatAMPTEStar.CellBeginEdit

        i_vmatampt_estarrindex = dgVMatAMPTEStar.CurrentCell.RowIndex
        i_vmatampt_estarcindex = dgVMatAMPTEStar.CurrentCell.ColumnIndex

    End Sub

    Private Sub dgVMatAMPTEStar_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgVMatAMPTEStar.EditingControlShowing

        If Me.dgVMatAMPTEStar.CurrentCell IsNot Nothing Then
            ' The grid can reuse the same editing control for different cells, so the handler is
            ' removed before it is added again. This stops it from being attached twice and
            ' running twice per keystroke.
            RemoveHandler e.Control.TextChanged, AddressOf dgVMatAMPTEstarCell_TextChanged
            AddHandler e.Control.TextChanged, AddressOf dgVMatAMPTEstarCell_TextChanged
        End If


    End Sub


    ''' <summary>
    ''' Runs on every keystroke in an editing cell, so its arrays and colours always match the text
    ''' typed so far.
    ''' </summary>
    Private Sub dgVMatAMPTEstarCell_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim tb As TextBox
        Dim sinputs As String

        Dim irow, icol As Integer

        ' Edits are checked straight away only when the solver monitor is 0. For values 1 or 2,
        ' the user must first agree in the branch further down.
        If i_vmatampt_SolverMonitor = 0 Then
ValidateInput:
            ' Runs once and always leaves by Exit While. The ValidateInput label just above it
            ' lets the confirmation branch jump back into this check.
            While True
                tb = TryCast(sender, TextBox)


                'stores Temperature values
                If i_vmatampt_estarcindex = 0 And i_vmatampt_estarrindex >= 2 Then
                    If IsNumeric(tb.Text) Then
                        ' Both bounds are inclusive. With limits -10 and 54, typing 54 is accepted
                        ' and 54.1 turns red.
                        If d_vmatampt_estarmintemp <= CDbl(tb.Text) And d_vmatampt_estarmaxtemp >= CDbl(tb.Text) Then


                            Me.d_vmatampt_estartemp(i_vmatampt_estarrindex - 2) = CDbl(tb.Text)
                            Me.dgVMatAMPTEStar(i_vmatampt_estarcindex, i_vmatampt_estarrindex).Style.ForeColor = Color.Black

                            Me.dgVMatAMPTPhaseDamp(i_vmatampt_estarcindex, i_vmatampt_estarrindex).Value = CStr(Me.d_vmatampt_estartemp(i_vmatampt_estarrindex - 2))
                            Me.dgVMatAMPTPhaseDamp(i_vmatampt_estarcindex, i_vmatampt_estarrindex).ReadOnly = True
                            Me.dgVMatAMPTPhaseDamp(i_vmatampt_estarcindex, i_vmatampt_estarrindex).Style.ForeColor = Color.Black
                            ' Marks this temperature valid in the monitor array, which the
                            ' completeness count below reads.
                            Me.i_mon_vmatampt_estattemp(i_vmatampt_estarrindex - 2) = 1
                            ' Called after each accepted temperature.
                            Me.txtVMatAMPTEstarRefTemp_TextChanged()

                        Else
                            ' Text that is invalid or out of range stores 0 and clears the flag,
                            ' so the array never keeps a stale value.
                            Me.d_vmatampt_estartemp(i_vmatampt_estarrindex - 2) = 0
                            Me.dgVMatAMPTEStar(i_vmatampt_estarcindex, i_vmatampt_estarrindex).Style.ForeColor = Color.Red
                            Me.dgVMatAMPTPhaseDamp(i_vmatampt_estarcindex, i_vmatampt_estarrindex).ReadOnly = True
                            Me.dgVMatAMPTPhaseDamp(i_vmatampt_estarcindex, i_vmatampt_estarrindex).Style.ForeColor = Color.Red
                            Me.i_mon_vmatampt_estattemp(i_vmatampt_estarrindex - 2) = 0

                        End If
                    Else
                        Me.d_vmatampt_estartemp(i_vmatampt_estarrindex - 2) = 0
                        Me.dgVMatAMPTEStar(i_vmatampt_estarcindex, i_vmatampt_estarrindex).Style.ForeColor = Color.Red
                        Me.dgVMatAMPTPhaseDamp(i_vmatampt_estarcindex, i_vmatampt_estarrindex).ReadOnly = True
                        Me.dgVMatAMPTPhaseDamp(i_vmatampt_estarcindex, i_vmatampt_estarrindex).Style.ForeColor = Color.Red
                        Me.i_mon_vmatampt_estattemp(i_vmatampt_estarrindex - 2) = 0
                    End If

                    'Stores the Frequency Values
                ElseIf i_vmatampt_estarcindex > 0 And i_vmatampt_estarrindex = 1 Then

                    sinputs = tb.Text
                    ' Keeps only digits, '.', '+', '-', ',', 'e', 'E' and the double quote, so a cell already
                    ' showing "10 Hz" parses again as "10" when it is edited a second time.
                    sinputs = Regex.Replace(sinputs, "[^0-9.+,+""eE-]", "")

                    If IsNumeric(sinputs) Then
                        ' Frequencies must be strictly positive. Zero or a negative number turns
                        ' the cell red.
                        If CDbl(sinputs) > 0 Then

                            ' Writes the cleaned number back with " Hz" added. The filter above
                            ' strips that suffix again on the next edit.
                            Me.dgVMatAMPTEStar(i_vmatampt_estarcindex, i_vmatampt_estarrindex).Value = sinputs & " Hz"
                            Me.dgVMatAMPTEStar(i_vmatampt_estarcindex, i_vmatampt_estarrindex).Style.ForeColor = Color.Black
                            ' Frequency column c maps to index c-1, because column 0 holds
                            ' temperatures.
                            Me.d_vmatampt_estarfreq(i_vmatampt_estarcindex - 1) = CDbl(sinputs)

                            Me.dgVMatAMPTPhaseDamp(i_vmatampt_estarcindex, i_vmatampt_estarrindex).Value = sinputs & " Hz"
                            Me.dgVMatAMPTPhaseDamp(i_vmatampt_estarcindex, i_vmatampt_estarrindex).ReadOnly = True
                            Me.dgVMatAMPTPhaseDamp(i_vmatampt_estarcindex, i_vmatampt_estarrindex).Style.ForeColor = Color.Black
                            Me.i_mon_vmatampt_estatfreq(i_vmatampt_estarcindex - 1) = 1
                        Else
                            Me.d_vmatampt_estarfreq(i_vmatampt_estarcindex - 1) = 0
                            Me.dgVMatAMPTEStar(i_vmatampt_estarcindex, i_vmatampt_estarrindex).Style.ForeColor = Color.Red
                            Me.dgVMatAMPTPhaseDamp(i_vmatampt_estarcindex, i_vmatampt_estarrindex).ReadOnly = True
                            Me.dgVMatAMPTPhaseDamp(i_vmatampt_estarcindex, i_vmatampt_estarrindex).Style.ForeColor = Color.Red

                            Me.i_mon_vmatampt_estatfreq(i_vmatampt_estarcindex - 1) = 0


                        End If
                    Else
                        Me.d_vmatampt_estarfreq(i_vmatampt_estarcindex - 1) = 0
                        Me.dgVMatAMPTEStar(i_vmatampt_estarcindex, i_vmatampt_estarrindex).Style.ForeColor = Color.Red
                        Me.dgVMatAMPTPhaseDamp(i_vmatampt_estarcindex, i_vmatampt_estarrindex).Style.ForeColor = Color.Red
                        Me.i_mon_vmatampt_estatfreq(i_vmatampt_estarcindex - 1) = 0
                    End If

                ElseIf i_vmatampt_estarcindex > 0 And i_vmatampt_estarrindex > 1 Then

                    ' Modulus cells are every column above 0 from row 2 down. A value must be
                    ' numeric and greater than zero.
                    If IsNumeric(tb.Text) Then
                        If CDbl(tb.Text) > 0 Then

                            ' Stored as [row-2][column-1]. Cell (3,4) goes to
                            ' d_vmatampt_estar(2)(2).
                            Me.d_vmatampt_estar(i_vmatampt_estarrindex - 2)(i_vmatampt_estarcindex - 1) = CDbl(tb.Text)
                            Me.dgVMatAMPTEStar(i_vmatampt_estarcindex, i_vmatampt_estarrindex).Style.ForeColor = Color.Black
                            Me.i_mon_vmatampt_estar(i_vmatampt_estarrindex - 2)(i_vmatampt_estarcindex - 1) = 1

                        Else

                            Me.d_vmatampt_estar(i_vmatampt_estarrindex - 2)(i_vmatampt_estarcindex - 1) = 0
                            Me.dgVMatAMPTEStar(i_vmatampt_estarcindex, i_vmatampt_estarrindex).Style.ForeColor = Color.Red
                            Me.i_mon_vmatampt_estar(i_vmatampt_estarrindex - 2)(i_vmatampt_estarcindex - 1) = 0
                        End If
                    Else
                        Me.d_vmatampt_estar(i_vmatampt_estarrindex - 2)(i_vmatampt_estarcindex - 1) = 0
                        Me.dgVMatAMPTEStar(i_vmatampt_estarcindex, i_vmatampt_estarrindex).Style.ForeColor = Color.Red
                        Me.i_mon_vmatampt_estar(i_vmatampt_estarrindex - 2)(i_vmatampt_estarcindex - 1) = 0
                    End If

                End If


                ' Each total is reset and counted again from all the flags, so clearing one cell
                ' lowers the count as well.
                Me.i_mon_vmatampt_estatt = 0
                Me.i_mon_vmatampt_estatfreqt = 0
                Me.i_mon_vmatampt_estattempt = 0

                For irow = 0 To (Me.i_vmatampt_estarnotemp - 1)
                    For icol = 0 To (Me.i_vmatampt_estarnofreq - 1)
                        Me.i_mon_vmatampt_estatt = Me.i_mon_vmatampt_estatt + Me.i_mon_vmatampt_estar(irow)(icol)
                        ' The frequency flags are added only on the first row pass, so each
                        ' frequency is counted once.
                        If irow = 0 Then Me.i_mon_vmatampt_estatfreqt = Me.i_mon_vmatampt_estatfreqt + Me.i_mon_vmatampt_estatfreq(icol)
                    Next
                    Me.i_mon_vmatampt_estattempt = Me.i_mon_vmatampt_estattempt + Me.i_mon_vmatampt_estattemp(irow)
                Next
                ' Passes only when every frequency, temperature and modulus flag is 1. With 4
                ' frequencies and 3 temperatures, the three totals must add to 4 + 3 + 12 = 19.
                If Me.i_mon_vmatampt_estatfreqt + Me.i_mon_vmatampt_estattempt + Me.i_mon_vmatampt_estatt = Me.i_vmatampt_estarnofreq + Me.i_vmatampt_estarnotemp + Me.i_vmatampt_estarnofreq * Me.i_vmatampt_estarnotemp Then

                    If GlobVar_frm02.iUNITS = 0 Then
                        Dim s_tempunit = s_ustemp

                    Else
                        Dim s_tempunit = s_sitemp
                    End If

                    ' Redraws the modulus-versus-frequency plot only when the whole table is
                    ' valid.
                    Call drawEvsfreq()

                End If
                Exit While

            End While

        ElseIf (i_vmatampt_SolverMonitor = 1 And i_frmloadindicator = 1) Or (i_vmatampt_SolverMonitor = 2 And i_frmloadindicator = 1) Then
            ' The default button is No, so pressing Enter keeps the existing data.
            Dim iAnswer As Integer = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", _
                                           MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "3D-Move Analysis Warning")

            If iAnswer = MsgBoxResult.Yes Then
                Me.txtVMatAMPTAsGenAnaTemp.Text = ""

                ' Sets the monitor back to 0, so later keystrokes in this cell are checked
                ' directly without asking again.
                Me.i_vmatampt_SolverMonitor = 0
                GoTo ValidateInput

            ElseIf iAnswer = MsgBoxResult.No Then

                ' While this is 0, a call into this handler matches neither branch and does
                ' nothing. That keeps the restores below from showing the prompt again.
                i_frmloadindicator = 0

                ' Puts the last stored value back into the edited cell, using the same row and
                ' column mapping as the check above.
                If i_vmatampt_estarcindex = 0 And i_vmatampt_estarrindex > 1 Then
                    Me.dgVMatAMPTEStar(0, i_vmatampt_estarrindex).Value = CStr(Me.d_vmatampt_estartemp(i_vmatampt_estarrindex - 2))
                    Me.dgVMatAMPTPhaseDamp(0, i_vmatampt_estarrindex).Value = CStr(Me.d_vmatampt_estartemp(i_vmatampt_estarrindex - 2))

                ElseIf i_vmatampt_estarcindex > 0 And i_vmatampt_estarrindex = 1 Then

                    ' The frequency is written back as a plain number, without the " Hz" suffix.
                    Me.dgVMatAMPTEStar(i_vmatampt_estarcindex, 1).Value = CStr(Me.d_vmatampt_estarfreq(i_vmatampt_estarcindex - 1))
                    Me.dgVMatAMPTPhaseDamp(i_vmatampt_estarcindex, i_vmatampt_estarrindex).Value = CStr(Me.d_vmatampt_estarfreq(i_vmatampt_estarcindex - 1))

                ElseIf i_vmatampt_estarcindex > 0 And i_vmatampt_estarrindex > 1 Then
                    Me.dgVMatAMPTEStar(i_vmatampt_estarcindex, i_vmatampt_estarrindex).Value = CStr(Me.d_vmatampt_estar(i_vmatampt_estarrindex - 2)(i_vmatampt_estarcindex - 1))

                End If
                ' Turns the confirmation prompt back on for later edits.
                i_frmloadindicator = 1

            End If


        End If


    End Sub

#End Region
#End Region


End Class
