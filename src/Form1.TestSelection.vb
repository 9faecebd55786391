' Handles the AMPT test input page for a visco-elastic asphalt material. Choosing the test shows
' the page and reloads stored dynamic-modulus (E*) and phase values into two grids. The two count
' combo boxes resize the frequency columns and temperature rows of both grids and of their backing
' arrays. Both grids share one layout: row 1 holds frequency labels, column 0 from row 2 holds
' temperatures, and cell (j, i) holds the value for temperature i-2 and frequency j-1. Each stored
' value has a 0/1 flag, and every handler re-sums these flags into totals used to check
' completeness. After a solve (solver state 1 or 2), a resize asks for confirmation first because
' it invalidates the master curve.
Imports System.Math
Imports ZedGraph
Imports Microsoft.Office.Interop
Imports System.ComponentModel
Imports System.Threading
Imports NPOI.HSSF.Util
Imports NPOI
Imports NPOI.HPSF
Imports NPOI.POIFS
Imports NPOI.POIFS.FileSystem
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Extractor
Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Visco-elastic Material Global variables"

    Dim tt_asphaltmixname, tt_asphaltmixtype As String

    'VMA Moudule
    Dim xxxx As String

    'VMA----------------------------------------------VMA Module

    Dim d_vmatampt_dtefreq(), d_vmatampt_dteE() As Double
    Dim d_vmatampt_eafreq() As Double


    ''' <summary>
    ''' Runs on both checking and unchecking; only the checked case does work. It sets material type
    ''' 0, places the tab control and refills every control from the stored module-level values, so
    ''' earlier input survives switching away and back.
    ''' </summary>
    Private Sub rbVMatAMPTTest_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatAMPTTest.CheckedChanged
        Dim strunit As String

        If rbVMatAMPTTest.Checked Then

            i_aspVMattype = 0
            tcVMatAMPTTest.Visible = True
            tcVMatAMPTTest.BringToFront()
            tcVMatAMPTTest.Location = New Point(12, 153)

            ' iUNITS 1 selects the SI unit-weight label; any other value shows US units.
            If GlobVar_frm02.iUNITS = 1 Then
                lblVMatAMPTUWu.Text = "kN/m³"
            Else
                lblVMatAMPTUWu.Text = "lb/in³"
            End If

            ' Counts of zero mean no table has been set up yet, so the grids and combos are left
            ' as they are. The combo index is the count minus 3, so a count of 3 selects index 0.
            ' When the index actually changes, this raises the count handlers below, which resize
            ' the grids and arrays before the fill loop indexes them.
            If i_vmatampt_estarnofreq > 0 And i_vmatampt_estarnotemp > 0 Then

                cbbVMatAMPTEstarNoFreq.SelectedIndex = i_vmatampt_estarnofreq - 3
                cbbVMatAMPTEstarNoTemp.SelectedIndex = i_vmatampt_estarnotemp - 3

                ' Walks rows 0 to notemp+1 and columns 0 to nofreq; row 0 and cell (0,1) match no
                ' branch and stay untouched. A stored zero counts as not entered: the cell is
                ' blanked and its flag set to 0. Otherwise the cell shows the value and its flag
                ' is 1.
                For i = 0 To i_vmatampt_estarnotemp + 1
                    For j = 0 To i_vmatampt_estarnofreq

                        ' Row 1 holds the frequency labels with a " Hz" suffix, so 10 shows as "10
                        ' Hz". The phase grid copies the labels only when damping type is 1.
                        If i = 1 And j > 0 Then
                            If d_vmatampt_estarfreq(j - 1) <> 0 Then
                                dgVMatAMPTEStar(j, 1).Value = CStr(d_vmatampt_estarfreq(j - 1)) + " Hz"
                                i_mon_vmatampt_estatfreq(j - 1) = 1

                                If i_vmatampt_damptype = 1 Then
                                    dgVMatAMPTPhaseDamp(j, 1).Value = CStr(d_vmatampt_estarfreq(j - 1)) + " Hz"
                                End If

                            Else
                                dgVMatAMPTEStar(j, 1).Value = String.Empty
                                i_mon_vmatampt_estatfreq(j - 1) = 0

                                If i_vmatampt_damptype = 1 Then
                                    dgVMatAMPTPhaseDamp(j, 1).Value = String.Empty
                                End If
                            End If
                        ElseIf i > 1 And j = 0 Then

                            If d_vmatampt_estartemp(i - 2) <> 0 Then
                                dgVMatAMPTEStar(0, i).Value = CStr(d_vmatampt_estartemp(i - 2))
                                i_mon_vmatampt_estattemp(i - 2) = 1
                                If i_vmatampt_damptype = 1 And d_vmatampt_estartemp(i - 2) <> 0 Then
                                    dgVMatAMPTPhaseDamp(0, i).Value = CStr(d_vmatampt_estartemp(i - 2))
                                End If
                            Else
                                dgVMatAMPTEStar(0, i).Value = String.Empty
                                i_mon_vmatampt_estattemp(i - 2) = 0
                                If i_vmatampt_damptype = 1 Then
                                    dgVMatAMPTPhaseDamp(0, i).Value = String.Empty
                                End If
                            End If


                        ElseIf i > 1 And j > 0 Then

                            If d_vmatampt_estar(i - 2)(j - 1) <> 0 Then
                                dgVMatAMPTEStar(j, i).Value = CStr(d_vmatampt_estar(i - 2)(j - 1))
                                i_mon_vmatampt_estar(i - 2)(j - 1) = 1
                            Else
                                i_mon_vmatampt_estar(i - 2)(j - 1) = 0
                                dgVMatAMPTEStar(j, i).Value = String.Empty
                            End If

                            If i_vmatampt_damptype = 1 And d_vmatampt_phasedamp(i - 2)(j - 1) <> 0 Then
                                dgVMatAMPTPhaseDamp(j, i).Value = d_vmatampt_phasedamp(i - 2)(j - 1)
                                i_mon_vmatampt_pdamp(i - 2)(j - 1) = 1
                            Else
                                i_mon_vmatampt_pdamp(i - 2)(j - 1) = 0
                                dgVMatAMPTPhaseDamp(j, i).Value = String.Empty
                            End If
                        End If


                    Next

                Next

            End If

            ' Poisson types 0, 1 and 2 map to the three radio buttons; any other value leaves them
            ' unchanged.
            If i_vmatampt_poisstype = 0 Then
                rbVMatAMPTConstPoiss.Checked = True
            ElseIf i_vmatampt_poisstype = 1 Then
                rbVMatAMPTModelPoiss.Checked = True
            ElseIf i_vmatampt_poisstype = 2 Then
                rbVMatAMPTFreqPoiss.Checked = True
            End If


            If i_vmatampt_damptype = 0 Then
                rbVMatAMPTConstDamp.Checked = True
                rbVMatAMPTPhaseDamp.Checked = False
            Else
                rbVMatAMPTConstDamp.Checked = False
                rbVMatAMPTPhaseDamp.Checked = True
            End If


            ' As in the grids, zero means unset, so this and the three text boxes below are
            ' cleared rather than showing 0.
            If d_vmatampt_reftemp <> 0 Then
                txtVMatAMPTEstarRefTemp.Text = d_vmatampt_reftemp
            Else
                txtVMatAMPTEstarRefTemp.Text = ""
            End If

            If d_vmatampt_uw <> 0 Then
                txtVMatAMPTUW.Text = d_vmatampt_uw
            Else
                txtVMatAMPTUW.Text = ""
            End If

            If d_vmatampt_anatemp <> 0 Then
                txtVMatAMPTAsGenAnaTemp.Text = d_vmatampt_anatemp
            Else
                txtVMatAMPTAsGenAnaTemp.Text = ""
            End If

            If d_vmatampt_anavisc <> 0 Then
                txtVMatAMPTAsGenAnaVisco.Text = d_vmatampt_anavisc
            Else
                txtVMatAMPTAsGenAnaVisco.Text = ""
            End If

            ' Page number 0 is the first page and 4 the last, so Previous or Next is disabled at
            ' the ends.
            If i_vmatampttpno = 0 Then
                btnPrevious.Enabled = False
                btnNext.Enabled = True
            ElseIf i_vmatampttpno = 4 Then
                btnPrevious.Enabled = True
                btnNext.Enabled = False
            Else
                btnPrevious.Enabled = True
                btnNext.Enabled = True
            End If

            'Start:Monitor
            i_mon_vmatampt_estatt = 0
            i_mon_vmatampt_pdampt = 0
            i_mon_vmatampt_estatfreqt = 0
            i_mon_vmatampt_estattempt = 0

            ' Sums the 0/1 flags into totals of filled E* cells, phase cells, frequency labels and
            ' temperatures. Frequency flags are added only in the first temperature pass, so each
            ' is counted once; this needs at least one temperature.
            For i = 0 To i_vmatampt_estarnotemp - 1
                For j = 0 To i_vmatampt_estarnofreq - 1
                    i_mon_vmatampt_estatt += i_mon_vmatampt_estar(i)(j)
                    i_mon_vmatampt_pdampt += i_mon_vmatampt_pdamp(i)(j)
                    If i = 0 Then
                        i_mon_vmatampt_estatfreqt += i_mon_vmatampt_estatfreq(j)
                    End If
                Next
                i_mon_vmatampt_estattempt += i_mon_vmatampt_estattemp(i)
            Next

            ' Constant damping has no per-cell phase values, so the phase total is forced to the
            ' full cell count (temperatures × frequencies).
            If i_vmatampt_damptype = 0 Then
                i_mon_vmatampt_pdampt = i_vmatampt_estarnotemp * i_vmatampt_estarnofreq
            End If

            ' The table is complete when every frequency, temperature and E* cell is filled. With
            ' 3 frequencies and 4 temperatures that takes 3 + 4 + 12 = 19. Only then is
            ' drawEvsfreq called, and the phase total plays no part in this test.
            If i_mon_vmatampt_estatfreqt + i_mon_vmatampt_estattempt + i_mon_vmatampt_estatt = i_vmatampt_estarnofreq + i_vmatampt_estarnotemp + i_vmatampt_estarnofreq * i_vmatampt_estarnotemp Then
                If GlobVar_frm02.iUNITS = 0 Then
                    strunit = s_ustemp
                Else
                    strunit = s_sitemp
                End If

                drawEvsfreq()

            End If

            dgVMatAMPTEStar.Focus()

        End If

    End Sub


    ''' <summary>
    ''' Frequency-count handler. Under solver state 0 it rebuilds. Under state 1 or 2 with the load
    ''' indicator at 1 it asks first. Any other combination does nothing, which lets a programmatic
    ''' revert run without a second prompt.
    ''' </summary>
    Private Sub cbbVMatAMPTEstarNoFreq_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbVMatAMPTEstarNoFreq.SelectedIndexChanged
        Dim itemp As Integer
        Dim itotal As Integer

        If i_vmatampt_SolverMonitor = 0 Then

' Re-entry target after the user confirms a change in the prompt branch below.
VMAMixMat:

            'Start:VMAi_Module
            Dim itempfreq() As Integer = New Integer(7) {}

            ' Default header frequencies exist only for column indices 4 to 6; the other entries
            ' stay 0. The column index reaches the frequency count, so this 8-element array covers
            ' counts up to 7.
            itempfreq(4) = 5
            itempfreq(5) = 10
            itempfreq(6) = 25

            ' Column count before the change; column 0 is the temperature column, so this equals
            ' the old frequency count + 1.
            itemp = dgVMatAMPTEStar.ColumnCount

            i_vmatampt_estarnofreq = CInt(cbbVMatAMPTEstarNoFreq.SelectedItem.ToString)
            '--------------------------------------------------------
            'Change into columns
            i_dgvmatampt_estarwidth = 100 * (i_vmatampt_estarnofreq + 1) + 3
            ' Each grid is 100 px per column, including the temperature column, plus 3; 4
            ' frequencies gives 503.
            i_dgvmatampt_phdampwidth = 100 * (i_vmatampt_estarnofreq + 1) + 3
            '*****************************************************************************
            ReDim Preserve d_vmatampt_estarfreq(i_vmatampt_estarnofreq - 1)

            ' Every array is resized with Preserve, so values in the lower indices survive.
            ' Shrinking then growing loses the dropped entries, which come back as zero.
            ReDim Preserve d_vmatampt_estartemp(i_vmatampt_estarnotemp - 1)

            ReDim Preserve d_vmatampt_estar(i_vmatampt_estarnotemp - 1)

            ' Jagged arrays need each row resized separately; growing the outer array adds empty
            ' rows, which this loop allocates.
            For i = 0 To i_vmatampt_estarnotemp - 1
                ReDim Preserve d_vmatampt_estar(i)(i_vmatampt_estarnofreq - 1)
                ReDim Preserve d_vmatampt_phasedamp(i)(i_vmatampt_estarnofreq - 1)
            Next
            '******************************************************************************
            ReDim Preserve i_mon_vmatampt_estattemp(i_vmatampt_estarnotemp - 1)

            ReDim Preserve i_mon_vmatampt_estatfreq(i_vmatampt_estarnofreq - 1)

            ReDim Preserve i_mon_vmatampt_estar(i_vmatampt_estarnotemp - 1)
            ReDim Preserve i_mon_vmatampt_pdamp(i_vmatampt_estarnotemp - 1)


            ' All frequency flags are set to 1 whatever the stored values are, so the frequency
            ' total counts as complete after a resize.
            For i = 0 To i_vmatampt_estarnofreq - 1
                i_mon_vmatampt_estatfreq(i) = 1
            Next

            For j = 0 To i_vmatampt_estarnotemp - 1
                ReDim Preserve i_mon_vmatampt_estar(j)(i_vmatampt_estarnofreq - 1)
                ReDim Preserve i_mon_vmatampt_pdamp(j)(i_vmatampt_estarnofreq - 1)

            Next
            '******************************************************************************
            If i_vmatampt_estarnofreq - itemp + 1 > 0 Then
                ' Adds the missing columns to both grids, naming each by its index. Going from 4
                ' columns to 5 frequencies adds columns 4 and 5, headed 5 and 10 and labelled "5
                ' Hz" and "10 Hz" in row 1.
                For i = 1 To i_vmatampt_estarnofreq - itemp + 1

                    dgVMatAMPTEStar.Columns.Add((itemp - 1 + i).ToString, CStr(itempfreq(itemp - 1 + i)))
                    dgVMatAMPTPhaseDamp.Columns.Add((itemp - 1 + i).ToString, CStr(itempfreq(itemp - 1 + i)))

                    dgVMatAMPTEStar.Columns(itemp - 1 + i).Width = 100
                    dgVMatAMPTPhaseDamp.Columns(itemp - 1 + i).Width = 100

                    dgVMatAMPTEStar(itemp - 1 + i, 1).Value = CStr(itempfreq(itemp - 1 + i)) + " Hz"

                    dgVMatAMPTPhaseDamp(itemp - 1 + i, 1).Value = CStr(itempfreq(itemp - 1 + i)) + " Hz"

                Next

            ElseIf i_vmatampt_estarnofreq - itemp + 1 < 0 Then
                ' Removes surplus columns from the right end, highest index first, so the
                ' remaining indices stay valid. Going from 6 columns to 3 frequencies removes
                ' columns 5 and 4.
                For i = 1 To itemp - i_vmatampt_estarnofreq - 1
                    dgVMatAMPTEStar.Columns.RemoveAt(itemp - i)
                    dgVMatAMPTPhaseDamp.Columns.RemoveAt(itemp - i)
                Next
            End If

            dgVMatAMPTEStar.Width = i_dgvmatampt_estarwidth
            dgVMatAMPTPhaseDamp.Width = i_dgvmatampt_phdampwidth

            ' Rows 0 and 1 of the phase grid are header rows, so they are locked across all
            ' columns.
            For j = 0 To i_vmatampt_estarnofreq
                For i = 0 To 1
                    dgVMatAMPTPhaseDamp(j, i).ReadOnly = True
                Next
            Next

            'End:VMAi_Module

            'Start:Monitor
            i_mon_vmatampt_estatt = 0
            ' Recomputes the same flag totals as the selection handler for the new size.
            i_mon_vmatampt_pdampt = 0
            i_mon_vmatampt_estatfreqt = 0
            i_mon_vmatampt_estattempt = 0

            For i = 0 To i_vmatampt_estarnotemp - 1
                For j = 0 To i_vmatampt_estarnofreq - 1
                    i_mon_vmatampt_estatt += i_mon_vmatampt_estar(i)(j)
                    i_mon_vmatampt_pdampt += i_mon_vmatampt_pdamp(i)(j)
                    If i = 0 Then
                        i_mon_vmatampt_estatfreqt += i_mon_vmatampt_estatfreq(j)
                    End If
                Next
                i_mon_vmatampt_estattempt += i_mon_vmatampt_estattemp(i)
            Next

            If i_vmatampt_damptype = 0 Then
                i_mon_vmatampt_pdampt = i_vmatampt_estarnotemp * i_vmatampt_estarnofreq
            End If
            'End:Monitor


        ElseIf (i_vmatampt_SolverMonitor = 1 And i_frmloadindicator = 1) OrElse _
            (i_vmatampt_SolverMonitor = 2 And i_frmloadindicator = 1) Then

            ' MsgBox returns the button pressed; No is the default button.
            itotal = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "3D-Move Analysis Warning")
            If itotal = MsgBoxResult.Yes Then
                txtVMatAMPTAsGenAnaTemp.Text = ""
                ' Resetting solver state to 0 before jumping back lets the rebuild run, and later
                ' changes no longer prompt.
                i_vmatampt_SolverMonitor = 0
                GoTo VMAMixMat

            ElseIf itotal = MsgBoxResult.No Then
                ' Restoring the old selection re-raises this event. With the indicator at 0
                ' neither branch matches, so the revert runs silently. The stored count is
                ' unchanged here, so count minus 3 is the previous index.
                i_frmloadindicator = 0
                cbbVMatAMPTEstarNoFreq.SelectedIndex = i_vmatampt_estarnofreq - 3
                i_frmloadindicator = 1
                Exit Sub

            End If

        End If

    End Sub


    ''' <summary>
    ''' Temperature-count handler with the same structure as the frequency one, but it changes rows.
    ''' Rows 0 and 1 are headers, so each grid needs count + 2 rows.
    ''' </summary>
    Private Sub cbbVMatDTEvDNoTemp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbVMatAMPTEstarNoTemp.SelectedIndexChanged
        Dim itemp As Integer
        Dim itotal, i, j As Integer

        If i_vmatampt_SolverMonitor = 0 Then

VMAMixMat:

            i_vmatampt_estarnotemp = CInt(cbbVMatAMPTEstarNoTemp.SelectedItem.ToString)
            ' Height is 25 px per row, both header rows included, plus 3; 4 temperatures gives 25
            ' × 6 + 3 = 153.
            i_dgvmatampt_estarheight = 25 * (i_vmatampt_estarnotemp + 2) + 3

            itemp = dgVMatAMPTEStar.RowCount

            'Start:VMAi_Module
            '*****************************************************************************
            ReDim Preserve d_vmatampt_estarfreq(i_vmatampt_estarnofreq - 1)
            ReDim Preserve d_vmatampt_estartemp(i_vmatampt_estarnotemp - 1)
            ReDim Preserve d_vmatampt_estar(i_vmatampt_estarnotemp - 1)
            ReDim Preserve d_vmatampt_phasedamp(i_vmatampt_estarnotemp - 1)

            For i = 0 To i_vmatampt_estarnotemp - 1
                ReDim Preserve d_vmatampt_estar(i)(i_vmatampt_estarnofreq - 1)
                ReDim Preserve d_vmatampt_phasedamp(i)(i_vmatampt_estarnofreq - 1)
            Next

            '******************************************************************************
            ReDim Preserve i_mon_vmatampt_estatfreq(i_vmatampt_estarnofreq - 1)

            ReDim Preserve i_mon_vmatampt_estattemp(i_vmatampt_estarnotemp - 1)

            ReDim Preserve i_mon_vmatampt_estar(i_vmatampt_estarnotemp - 1)

            ReDim Preserve i_mon_vmatampt_pdamp(i_vmatampt_estarnotemp - 1)

            For j = 0 To i_vmatampt_estarnotemp - 1
                ReDim Preserve i_mon_vmatampt_estar(j)(i_vmatampt_estarnofreq - 1)
                ReDim Preserve i_mon_vmatampt_pdamp(j)(i_vmatampt_estarnofreq - 1)
            Next
            '******************************************************************************
            If i_vmatampt_estarnotemp - itemp + 2 > 0 Then
                ' Adds the shortfall in one call, then sets height 25 on the new rows, counting
                ' back from index count+1. Going from 5 rows to 5 temperatures adds 2 rows and
                ' sets rows 6 and 5.
                dgVMatAMPTEStar.Rows.Add(i_vmatampt_estarnotemp - itemp + 2)
                dgVMatAMPTPhaseDamp.Rows.Add(i_vmatampt_estarnotemp - itemp + 2)
                For i = 1 To i_vmatampt_estarnotemp - itemp + 2
                    dgVMatAMPTEStar.Rows(i_vmatampt_estarnotemp + 2 - i).Height = 25
                    dgVMatAMPTPhaseDamp.Rows(i_vmatampt_estarnotemp + 2 - i).Height = 25
                Next

            ElseIf i_vmatampt_estarnotemp - itemp + 2 < 0 Then
                ' Removes rows from the bottom up; going from 7 rows to 3 temperatures removes
                ' rows 6 and 5.
                For i = 1 To itemp - i_vmatampt_estarnotemp - 2
                    dgVMatAMPTEStar.Rows.RemoveAt(itemp - i)
                    dgVMatAMPTPhaseDamp.Rows.RemoveAt(itemp - i)
                Next
            End If

            dgVMatAMPTEStar.Height = i_dgvmatampt_estarheight
            dgVMatAMPTPhaseDamp.Height = i_dgvmatampt_estarheight
            'End:VMAi_Module


            'Start:Monitor
            i_vmatampt_estarnotemp = cbbVMatAMPTEstarNoTemp.SelectedItem
            i_mon_vmatampt_estatfreqt = 0
            i_mon_vmatampt_estatt = 0
            i_mon_vmatampt_pdampt = 0
            i_mon_vmatampt_estattempt = 0

            ' New temperature flags come back as zero from ReDim Preserve, so added rows count as
            ' empty until filled.
            For i = 0 To i_vmatampt_estarnotemp - 1
                For j = 0 To i_vmatampt_estarnofreq - 1
                    i_mon_vmatampt_estatt += i_mon_vmatampt_estar(i)(j)
                    i_mon_vmatampt_pdampt += i_mon_vmatampt_pdamp(i)(j)
                    If i = 0 Then
                        i_mon_vmatampt_estatfreqt += i_mon_vmatampt_estatfreq(j)
                    End If
                Next
                i_mon_vmatampt_estattempt += i_mon_vmatampt_estattemp(i)
            Next

            If i_vmatampt_damptype = 0 Then
                i_mon_vmatampt_pdampt = i_vmatampt_estarnotemp * i_vmatampt_estarnofreq
            End If
            'End:Monitor


        ElseIf (i_vmatampt_SolverMonitor = 1 And i_frmloadindicator = 1) OrElse _
            (i_vmatampt_SolverMonitor = 2 And i_frmloadindicator = 1) Then

            itotal = MsgBox("Do You want to modify it? If modified, Master Curve is to be updated again.", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "3D-Move Analysis Warning")

            ' Yes clears the analysis temperature, drops solver state to 0 and reruns the rebuild
            ' above.
            If itotal = MsgBoxResult.Yes Then
                txtVMatAMPTAsGenAnaTemp.Text = ""
                i_vmatampt_SolverMonitor = 0
                GoTo VMAMixMat

            ElseIf itotal = MsgBoxResult.No Then
                ' Same silent revert as in the frequency handler; the indicator at 0 keeps the
                ' re-raised event from prompting again.
                i_frmloadindicator = 0
                cbbVMatAMPTEstarNoTemp.SelectedIndex = i_vmatampt_estarnotemp - 3
                i_frmloadindicator = 1
                Exit Sub
            End If

        End If

    End Sub

#End Region

End Class
