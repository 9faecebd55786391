' Handlers for one form panel that choose how a binder's A and VTS values are supplied:
' conventional test data in a grid, a PG high/low temperature pair, an AC grade, or a Pen grade.
' Each mode handler shows only its own group box, restores the last chosen grade by re-raising
' that grade control's event, and then runs the same readiness test. When the monitored input
' flags reach their target sum, it builds a 21-point curve with CalcWitzackEStar and draws it. It
' enables btnOK only if a second input check also passes; otherwise it draws the initial curve and
' disables btnOK. The PG combos are chained: the high-temperature choice rebuilds the
' low-temperature list, and the low-temperature handler then looks up A and VTS in the d_a and
' d_vts tables.
Imports System.Math
Imports CarlosAg.ExcelXmlWriter
Imports TabControlC.TabControlC
Imports MultiEditDataGridViewApplication.GridViewControl
Imports ZedGraph
Imports ThreeDMoveAnalysis.BackgroundWorkerApplication
Imports ThreeDMoveAnalysis.GaugeThisAppMain
Partial Public Class frm10AspMat
    Inherits System.Windows.Forms.Form

#Region "Aggregate Data"

#Region "VMat - WM Dynamic Modulus"

    ''' <summary>
    ''' Sets the mode code to 2 and shows the test-data grid at a fixed position, hiding the other
    ''' group boxes and the chart. Unlike the other three mode handlers, it does not reset
    ''' i_mon_vmatwmsbtt or i_mon_vmatwmcbtt, so the readiness test below uses whatever values are
    ''' already stored there.
    ''' </summary>
    Private Sub rbVMatWMAsBPConvBT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatWMAsBPConvBT.CheckedChanged
        Dim i As Integer
        If rbVMatWMAsBPConvBT.Checked Then
            ' The header takes the current temperature-unit string, so the column label follows
            ' the unit setting each time this mode is chosen.
            dgcVMatWMConvTemp.HeaderText = "Temperature (" & sTEMPUNIT & ")"
            i_vmatwmavtstype = 2
            gbVMatWMAsBPSuperBTD.Visible = False
            gbVMatWMAsBPCTestD.Visible = True
            gbVMatWMAsBPCTestD.Location = New Point(11, 124)
            gbVMatWMAsBPSuperG.Visible = False
            gbVMatWMAsBPACG.Visible = False
            gbVMatWMAsBPPenG.Visible = False
            zchtVMatWML11AVTS.Visible = False
            ' Default-filling branch: taken when no load count is stored for the current material,
            ' or the material type is not 2, or the binder data type is not 2.
            If iFRM10NOOFLOAD(iASPMATINDEX) = 0 OrElse (iFRM10NOOFLOAD(iASPMATINDEX) > 0 And iASPMATTYPE(iASPMATINDEX) <> 2) OrElse _
                (iFRM10NOOFLOAD(iASPMATINDEX) > 0 And iASPMATTYPE(iASPMATINDEX) = 2 And iASPWMBINDERDATATYPE(iASPMATINDEX) <> 2) Then
                If nn = 0 Then
                    ' Six fixed rows, one per test: column 0 holds the label, column 1 a
                    ' temperature and column 2 a value.
                    dgVMatWMAsBPCTestD.Rows.Add(6)
                    dgVMatWMAsBPCTestD.Rows(0).Height = 20
                    dgVMatWMAsBPCTestD.Rows(1).Height = 20
                    dgVMatWMAsBPCTestD.Rows(2).Height = 20
                    dgVMatWMAsBPCTestD.Rows(3).Height = 20
                    dgVMatWMAsBPCTestD.Rows(4).Height = 20
                    dgVMatWMAsBPCTestD.Rows(5).Height = 20
                    dgVMatWMAsBPCTestD.Item(0, 0).Value = "Softening Point(P)"
                    dgVMatWMAsBPCTestD.Item(0, 1).Value = "Absolute Viscosity(P)"
                    dgVMatWMAsBPCTestD.Item(0, 2).Value = "Kinematic Viscosity(CS)"
                    dgVMatWMAsBPCTestD.Item(0, 3).Value = "Penetration"
                    dgVMatWMAsBPCTestD.Item(0, 4).Value = "Brookfield Viscosity"
                    dgVMatWMAsBPCTestD.Item(0, 5).Value = "Specific Gravity"

                    ' Row 0 gets a preset value in column 2, while rows 1–5 get preset
                    ' temperatures in column 1. Each temperature in the other unit branch is this
                    ' one ×9/5+32 (60 → 140, 135 → 275, 25 → 77).
                    If iUNITS = 1 Then
                        dgVMatWMAsBPCTestD.Item(2, 0).Value = "13000"
                        dgVMatWMAsBPCTestD.Item(1, 1).Value = "60"
                        dgVMatWMAsBPCTestD.Item(1, 2).Value = "135"
                        dgVMatWMAsBPCTestD.Item(1, 3).Value = "25"
                        dgVMatWMAsBPCTestD.Item(1, 4).Value = "135"
                        dgVMatWMAsBPCTestD.Item(1, 5).Value = "25"
                    Else
                        dgVMatWMAsBPCTestD.Item(2, 0).Value = "13000"
                        dgVMatWMAsBPCTestD.Item(1, 1).Value = "140"
                        dgVMatWMAsBPCTestD.Item(1, 2).Value = "275"
                        dgVMatWMAsBPCTestD.Item(1, 3).Value = "77"
                        dgVMatWMAsBPCTestD.Item(1, 4).Value = "275"
                        dgVMatWMAsBPCTestD.Item(1, 5).Value = "77"
                    End If
                End If
                nn = nn + 1
            ElseIf (iFRM10NOOFLOAD(iASPMATINDEX) > 0 And iASPMATTYPE(iASPMATINDEX) = 2 And iASPWMBINDERDATATYPE(iASPMATINDEX) = 2) Then
                If nn = 0 Then
                    dgVMatWMAsBPCTestD.Rows.Add(6)
                    dgVMatWMAsBPCTestD.Rows(0).Height = 20
                    dgVMatWMAsBPCTestD.Rows(1).Height = 20
                    dgVMatWMAsBPCTestD.Rows(2).Height = 20
                    dgVMatWMAsBPCTestD.Rows(3).Height = 20
                    dgVMatWMAsBPCTestD.Rows(4).Height = 20
                    dgVMatWMAsBPCTestD.Rows(5).Height = 20
                    dgVMatWMAsBPCTestD.Item(0, 0).Value = "Softening Point(P)"
                    dgVMatWMAsBPCTestD.Item(0, 1).Value = "Absolute Viscosity(P)"
                    dgVMatWMAsBPCTestD.Item(0, 2).Value = "Kinematic Viscosity(CS)"
                    dgVMatWMAsBPCTestD.Item(0, 3).Value = "Penetration"
                    dgVMatWMAsBPCTestD.Item(0, 4).Value = "Brookfield Viscosity"
                    dgVMatWMAsBPCTestD.Item(0, 5).Value = "Specific Gravity"
                End If
                ' Array slots 0–4 fill rows 0–4 as temperature/value pairs, and row 5 takes the
                ' two single fields. These values replace the presets, including the value in row
                ' 0.
                dgVMatWMAsBPCTestD.Item(1, 0).Value = d_tempwmcbt(0)
                dgVMatWMAsBPCTestD.Item(2, 0).Value = d_viswmcbt(0)
                dgVMatWMAsBPCTestD.Item(1, 1).Value = d_tempwmcbt(1)
                dgVMatWMAsBPCTestD.Item(2, 1).Value = d_viswmcbt(1)
                dgVMatWMAsBPCTestD.Item(1, 2).Value = d_tempwmcbt(2)
                dgVMatWMAsBPCTestD.Item(2, 2).Value = d_viswmcbt(2)
                dgVMatWMAsBPCTestD.Item(1, 3).Value = d_tempwmcbt(3)
                dgVMatWMAsBPCTestD.Item(2, 3).Value = d_viswmcbt(3)
                dgVMatWMAsBPCTestD.Item(1, 4).Value = d_tempwmcbt(4)
                dgVMatWMAsBPCTestD.Item(2, 4).Value = d_viswmcbt(4)
                dgVMatWMAsBPCTestD.Item(1, 5).Value = d_wmcbtgrat
                dgVMatWMAsBPCTestD.Item(2, 5).Value = d_wmcbtgra

                nn = nn + 1
            End If
            ' Runs after either branch and locks the cells that carry presets: the temperature
            ' column of rows 1–5 and the value cell of row 0. Row 0's temperature and the values
            ' of rows 1–5 stay editable.
            dgVMatWMAsBPCTestD.Item(1, 1).ReadOnly = True
            dgVMatWMAsBPCTestD.Item(1, 2).ReadOnly = True
            dgVMatWMAsBPCTestD.Item(1, 3).ReadOnly = True
            dgVMatWMAsBPCTestD.Item(1, 4).ReadOnly = True
            dgVMatWMAsBPCTestD.Item(1, 5).ReadOnly = True
            dgVMatWMAsBPCTestD.Item(2, 0).ReadOnly = True

            ' Readiness test, repeated in all four mode handlers: the nine monitor terms must add
            ' up to 7 + 3×(number of temperatures) + 6. For example, with 4 temperatures the
            ' target is 25; after the PG, AC and Pen handlers set i_mon_vmatwmsbtt to 12 and
            ' i_mon_vmatwmcbtt to 6, the remaining seven terms must add up to 7.
            If i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = _
                7 + i_vmatwmsbtnooftemp * 3 + 6 Then
                ' Builds 21 frequencies, one per decade: i = 0 gives 1e-10, i = 10 gives 1 and i =
                ' 20 gives 1e10. The modulus at each frequency is computed from the gradation,
                ' volume and temperature fields together with d_wa and d_wvts. None of the grade
                ' handlers in this file assign d_wa or d_wvts.
                For i = 0 To 20
                    d_wfreq(i) = 10.0R ^ (-10 + i)
                    d_westar(i) = CalcWitzackEStar(iUNITS, d_vmatwmagg200, d_vmatwmagg4, d_vmatwmagg34, d_vmatwmagg38, d_vmatwmvbeff, d_vmatwmva, d_wfreq(i), d_wa, d_wvts, d_vmatwmanatemp)
                Next
                DrawMasterCurveWit(d_wfreq, d_westar)
                ' Second gate for btnOK: this sum must equal 5 + 2×(column count − 1), e.g. 9 for
                ' 3 columns, and iANALYSIS must be 0. The comparisons bind tighter than And, so
                ' both must hold.
                If h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = _
                    5 + (i_vmatwmfreqnoofcol - 1) * 2 And iANALYSIS = 0 Then
                    btnOK.Enabled = True
                Else
                    btnOK.Enabled = False
                End If
            Else
                ' If the inputs are not complete, btnOK is disabled and the initial curve is drawn
                ' in place of a computed one.
                btnOK.Enabled = False
                DrawMasterCurveWitInitial()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the mode code to 3 and shows the PG group.
    ''' </summary>
    Private Sub rbVMatWMAsBPSuperBG_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatWMAsBPSuperBG.CheckedChanged
        Dim i As Integer
        If rbVMatWMAsBPSuperBG.Checked Then
            i_vmatwmavtstype = 3
            gbVMatWMAsBPSuperBTD.Visible = False
            gbVMatWMAsBPCTestD.Visible = False
            gbVMatWMAsBPSuperG.Visible = True
            gbVMatWMAsBPSuperG.Location = New Point(161, 127)
            gbVMatWMAsBPACG.Visible = False
            gbVMatWMAsBPPenG.Visible = False
            zchtVMatWML11AVTS.Visible = False
            ' Setting the index to -1 and then back to the stored index makes SelectedIndexChanged
            ' fire even when the index is unchanged. This rebuilds the low-temperature list and
            ' reloads A and VTS from the tables.
            cbbVMatWMAsBPSuperGHT.SelectedIndex = -1
            cbbVMatWMAsBPSuperGHT.SelectedIndex = i_vmatwmsbghtempindex

            ' The two temperature-related monitor terms are forced to their full values here, so
            ' only the other seven flags can hold the readiness test back.
            i_mon_vmatwmsbtt = i_vmatwmsbtnooftemp * 3
            i_mon_vmatwmcbtt = 6

            If i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = _
                7 + i_vmatwmsbtnooftemp * 3 + 6 Then
                For i = 0 To 20
                    d_wfreq(i) = 10.0R ^ (-10 + i)
                    d_westar(i) = CalcWitzackEStar(iUNITS, d_vmatwmagg200, d_vmatwmagg4, d_vmatwmagg34, d_vmatwmagg38, d_vmatwmvbeff, d_vmatwmva, d_wfreq(i), d_wa, d_wvts, d_vmatwmanatemp)
                Next
                DrawMasterCurveWit(d_wfreq, d_westar)
                If h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = _
                    5 + (i_vmatwmfreqnoofcol - 1) * 2 And iANALYSIS = 0 Then
                    btnOK.Enabled = True
                Else
                    btnOK.Enabled = False
                End If
            Else
                btnOK.Enabled = False
                DrawMasterCurveWitInitial()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the low-temperature list for the chosen high temperature. A stored low index past
    ''' the new list's end is reset to 0. For example, a stored index of 5 ("-40" in the six-item
    ''' lists) becomes 0 ("-10") when switching to "76", whose list ends at index 4. A value not
    ''' listed in the Select Case leaves the list as it was.
    ''' </summary>
    Private Sub cbbVMatWMAsBPSuperGHT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbVMatWMAsBPSuperGHT.SelectedIndexChanged
        If cbbVMatWMAsBPSuperGHT.SelectedIndex > -1 Then
            s_vmatwmsbghtemp = cbbVMatWMAsBPSuperGHT.SelectedItem
            Select Case s_vmatwmsbghtemp
                Case "46"
                    cbbVMatWMAsBPSuperGLT.Items.Clear()
                    cbbVMatWMAsBPSuperGLT.Items.Add("-34")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-40")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-46")
                    If i_vmatwmsbgltempindex > 2 Then
                        i_vmatwmsbgltempindex = 0
                    End If
                Case "52"
                    cbbVMatWMAsBPSuperGLT.Items.Clear()
                    cbbVMatWMAsBPSuperGLT.Items.Add("-10")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-16")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-22")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-28")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-34")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-40")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-46")
                    If i_vmatwmsbgltempindex > 6 Then
                        i_vmatwmsbgltempindex = 0
                    End If
                Case "58"
                    cbbVMatWMAsBPSuperGLT.Items.Clear()
                    cbbVMatWMAsBPSuperGLT.Items.Add("-10")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-16")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-22")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-28")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-34")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-40")
                    If i_vmatwmsbgltempindex > 5 Then
                        i_vmatwmsbgltempindex = 0
                    End If
                Case "64"
                    cbbVMatWMAsBPSuperGLT.Items.Clear()
                    cbbVMatWMAsBPSuperGLT.Items.Add("-10")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-16")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-22")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-28")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-34")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-40")
                    If i_vmatwmsbgltempindex > 5 Then
                        i_vmatwmsbgltempindex = 0
                    End If
                Case "70"
                    cbbVMatWMAsBPSuperGLT.Items.Clear()
                    cbbVMatWMAsBPSuperGLT.Items.Add("-10")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-16")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-22")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-28")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-34")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-40")
                    If i_vmatwmsbgltempindex > 5 Then
                        i_vmatwmsbgltempindex = 0
                    End If
                Case "76"
                    cbbVMatWMAsBPSuperGLT.Items.Clear()
                    cbbVMatWMAsBPSuperGLT.Items.Add("-10")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-16")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-22")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-28")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-34")
                    If i_vmatwmsbgltempindex > 4 Then
                        i_vmatwmsbgltempindex = 0
                    End If
                Case "82"
                    cbbVMatWMAsBPSuperGLT.Items.Clear()
                    cbbVMatWMAsBPSuperGLT.Items.Add("-10")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-16")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-22")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-28")
                    cbbVMatWMAsBPSuperGLT.Items.Add("-34")
                    If i_vmatwmsbgltempindex > 4 Then
                        i_vmatwmsbgltempindex = 0
                    End If
            End Select
            ' The -1 step passes through the low-temperature handler's guard. Setting the stored
            ' index then runs that handler, which sets s_vmatwmsbgltemp before the label below is
            ' built.
            cbbVMatWMAsBPSuperGLT.SelectedIndex = -1
            cbbVMatWMAsBPSuperGLT.SelectedIndex = i_vmatwmsbgltempindex

            ' Both stored indices are re-read from the combos. They then serve as the [high][low]
            ' indices into the jagged d_a and d_vts tables. The low index is only valid because
            ' the list was rebuilt for this high temperature.
            i_vmatwmsbghtempindex = cbbVMatWMAsBPSuperGHT.SelectedIndex
            i_vmatwmsbgltempindex = cbbVMatWMAsBPSuperGLT.SelectedIndex
            ' The label joins the two selected strings, e.g. "64" and "-22" give "Selected Binder
            ' Grade - PG64-22".
            lblVMatWMAsBPSuperG.Text = "Selected Binder Grade - PG" & s_vmatwmsbghtemp & s_vmatwmsbgltemp
            ' The A and VTS text boxes are shared by the PG, AC and Pen modes, so they show
            ' whichever grade was loaded last. Each mode keeps its own pair of fields: sbga/sbgvts
            ' here, aca/acvts and pena/penvts in the handlers below.
            txtVMatWMAsBPA.Text = d_a(i_vmatwmsbghtempindex)(i_vmatwmsbgltempindex).ToString
            txtVMatWMAsBPVTS.Text = d_vts(i_vmatwmsbghtempindex)(i_vmatwmsbgltempindex).ToString
            d_vmatwmsbga = d_a(i_vmatwmsbghtempindex)(i_vmatwmsbgltempindex)
            d_vmatwmsbgvts = d_vts(i_vmatwmsbghtempindex)(i_vmatwmsbgltempindex)
        End If
    End Sub
    ''' <summary>
    ''' Runs on its own when the user picks a low temperature, and also through the -1/index
    ''' sequence above. An index of -1 is ignored, so the values loaded before stay in place.
    ''' </summary>
    Private Sub cbbVMatWMAsBPSuperGLT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbVMatWMAsBPSuperGLT.SelectedIndexChanged
        If cbbVMatWMAsBPSuperGLT.SelectedIndex > -1 Then
            s_vmatwmsbgltemp = cbbVMatWMAsBPSuperGLT.SelectedItem

            i_vmatwmsbghtempindex = cbbVMatWMAsBPSuperGHT.SelectedIndex
            i_vmatwmsbgltempindex = cbbVMatWMAsBPSuperGLT.SelectedIndex
            lblVMatWMAsBPSuperG.Text = "Selected Binder Grade - PG" & s_vmatwmsbghtemp & s_vmatwmsbgltemp
            txtVMatWMAsBPA.Text = d_a(i_vmatwmsbghtempindex)(i_vmatwmsbgltempindex).ToString
            txtVMatWMAsBPVTS.Text = d_vts(i_vmatwmsbghtempindex)(i_vmatwmsbgltempindex).ToString
            d_vmatwmsbga = d_a(i_vmatwmsbghtempindex)(i_vmatwmsbgltempindex)
            d_vmatwmsbgvts = d_vts(i_vmatwmsbghtempindex)(i_vmatwmsbgltempindex)
        End If
    End Sub
    ''' <summary>
    ''' Shows the AC grade group. It reselects the stored grade so that its handler reloads that
    ''' grade's A and VTS into the shared text boxes. It then runs the same readiness test and curve
    ''' update.
    ''' </summary>
    Private Sub rbVMatWMAsBPACG_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatWMAsBPACG.CheckedChanged
        Dim i As Integer
        If rbVMatWMAsBPACG.Checked Then
            gbVMatWMAsBPSuperBTD.Visible = False
            gbVMatWMAsBPSuperG.Visible = False
            gbVMatWMAsBPCTestD.Visible = False
            gbVMatWMAsBPACG.Visible = True
            gbVMatWMAsBPACG.Location = New Point(161, 127)
            gbVMatWMAsBPPenG.Visible = False
            zchtVMatWML11AVTS.Visible = False

            ' Setting the button to False and then True makes CheckedChanged fire again even if it
            ' was already checked. A stored grade string other than these six forces no button,
            ' and the text boxes keep what they showed before.
            If s_vmatwmacno = "AC 2.5" Then
                rbVMatWMAsBPACG2.Checked = False
                rbVMatWMAsBPACG2.Checked = True
            ElseIf s_vmatwmacno = "AC 5" Then
                rbVMatWMAsBPACG5.Checked = False
                rbVMatWMAsBPACG5.Checked = True
            ElseIf s_vmatwmacno = "AC 10" Then
                rbVMatWMAsBPACG10.Checked = False
                rbVMatWMAsBPACG10.Checked = True
            ElseIf s_vmatwmacno = "AC 20" Then
                rbVMatWMAsBPACG20.Checked = False
                rbVMatWMAsBPACG20.Checked = True
            ElseIf s_vmatwmacno = "AC 30" Then
                rbVMatWMAsBPACG30.Checked = False
                rbVMatWMAsBPACG30.Checked = True
            ElseIf s_vmatwmacno = "AC 40" Then
                rbVMatWMAsBPACG40.Checked = False
                rbVMatWMAsBPACG40.Checked = True
            End If

            ' Same forced monitor values as the PG handler, so the readiness test depends only on
            ' the remaining seven flags.
            i_mon_vmatwmsbtt = i_vmatwmsbtnooftemp * 3
            i_mon_vmatwmcbtt = 6

            If i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = _
                7 + i_vmatwmsbtnooftemp * 3 + 6 Then
                For i = 0 To 20
                    d_wfreq(i) = 10.0R ^ (-10 + i)
                    d_westar(i) = CalcWitzackEStar(iUNITS, d_vmatwmagg200, d_vmatwmagg4, d_vmatwmagg34, d_vmatwmagg38, d_vmatwmvbeff, d_vmatwmva, d_wfreq(i), d_wa, d_wvts, d_vmatwmanatemp)
                Next
                DrawMasterCurveWit(d_wfreq, d_westar)
                If h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = 5 + (i_vmatwmfreqnoofcol - 1) * 2 And iANALYSIS = 0 Then
                    btnOK.Enabled = True
                Else
                    btnOK.Enabled = False
                End If
            Else
                btnOK.Enabled = False
                DrawMasterCurveWitInitial()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Has no Checked test, so it writes this grade's values every time the button's state changes,
    ''' including when it is cleared. The numeric grade, A, VTS and grade string are kept together
    ''' so the AC mode handler can restore the choice from the string.
    ''' </summary>
    Private Sub rbVMatWMAsBPACG2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatWMAsBPACG2.CheckedChanged
        txtVMatWMAsBPA.Text = "11.5167"
        txtVMatWMAsBPVTS.Text = "-3.89"

        d_vmatwmaca = 11.5167
        d_vmatwmacvts = -3.89
        d_vmatwmacno = 2.5
        s_vmatwmacno = "AC 2.5"
    End Sub

    ''' <summary>
    ''' Same pattern as the other grade handlers: fixed A and VTS go into the shared text boxes and
    ''' into the AC field pair, and the grade string is stored for restoring later.
    ''' </summary>
    Private Sub rbVMatWMAsBPACG5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatWMAsBPACG5.CheckedChanged
        txtVMatWMAsBPA.Text = "11.2614"
        txtVMatWMAsBPVTS.Text = "-3.7914"

        d_vmatwmaca = 11.2614
        d_vmatwmacvts = -3.7914
        d_vmatwmacno = 5.0R
        s_vmatwmacno = "AC 5"
    End Sub

    ''' <summary>
    ''' Fixed A and VTS for this grade. The numeric grade 10 sits alongside the string "AC 10" used
    ''' to restore the choice.
    ''' </summary>
    Private Sub rbVMatWMAsBPACG10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatWMAsBPACG10.CheckedChanged
        txtVMatWMAsBPA.Text = "11.0134"
        txtVMatWMAsBPVTS.Text = "-3.6954"

        d_vmatwmaca = 11.0134
        d_vmatwmacvts = -3.6954
        d_vmatwmacno = 10.0R
        s_vmatwmacno = "AC 10"
    End Sub

    ''' <summary>
    ''' Fixed A and VTS for this grade. The string "AC 20" must match the restore chain in the AC
    ''' mode handler exactly.
    ''' </summary>
    Private Sub rbVMatWMAsBPACG20_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatWMAsBPACG20.CheckedChanged
        txtVMatWMAsBPA.Text = "10.7709"
        txtVMatWMAsBPVTS.Text = "-3.6017"

        d_vmatwmaca = 10.7709
        d_vmatwmacvts = -3.6017
        d_vmatwmacno = 20.0R
        s_vmatwmacno = "AC 20"
    End Sub

    ''' <summary>
    ''' Fixed A and VTS for this grade, stored in the AC field pair and the shared text boxes.
    ''' </summary>
    Private Sub rbVMatWMAsBPACG30_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatWMAsBPACG30.CheckedChanged
        txtVMatWMAsBPA.Text = "10.6316"
        txtVMatWMAsBPVTS.Text = "-3.548"

        d_vmatwmaca = 10.6316
        d_vmatwmacvts = -3.548
        d_vmatwmacno = 30.0R
        s_vmatwmacno = "AC 30"
    End Sub

    ''' <summary>
    ''' Fixed A and VTS for this grade. A is the lowest and VTS the least negative among the AC
    ''' grades set in this file.
    ''' </summary>
    Private Sub rbVMatWMAsBPACG40_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatWMAsBPACG40.CheckedChanged
        txtVMatWMAsBPA.Text = "10.5338"
        txtVMatWMAsBPVTS.Text = "-3.5104"

        d_vmatwmaca = 10.5338
        d_vmatwmacvts = -3.5104
        d_vmatwmacno = 40.0R
        s_vmatwmacno = "AC 40"
    End Sub

    ''' <summary>
    ''' Shows the Pen grade group and restores the stored Pen grade the same way the AC handler
    ''' does. Of the five strings it checks, only "Pen 40-50" and "Pen 60-70" have handlers in this
    ''' file that assign them.
    ''' </summary>
    Private Sub rbVMatWMAsBPPenG_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatWMAsBPPenG.CheckedChanged
        Dim i As Integer
        If rbVMatWMAsBPPenG.Checked Then
            gbVMatWMAsBPSuperBTD.Visible = False
            gbVMatWMAsBPCTestD.Visible = False
            gbVMatWMAsBPSuperG.Visible = False
            gbVMatWMAsBPACG.Visible = False
            gbVMatWMAsBPPenG.Visible = True
            gbVMatWMAsBPPenG.Location = New Point(161, 127)
            zchtVMatWML11AVTS.Visible = False

            ' Each branch clears and then sets its button so its handler reloads A and VTS. An
            ' unmatched string leaves the text boxes as they were.
            If s_vmatwmpenno = "Pen 40-50" Then
                rbVMatWMAsBPPenG4050.Checked = False
                rbVMatWMAsBPPenG4050.Checked = True
            ElseIf s_vmatwmpenno = "Pen 60-70" Then
                rbVMatWMAsBPPenG6070.Checked = False
                rbVMatWMAsBPPenG6070.Checked = True
            ElseIf s_vmatwmpenno = "Pen 85-100" Then
                rbVMatWMAsBPPenG85100.Checked = False
                rbVMatWMAsBPPenG85100.Checked = True
            ElseIf s_vmatwmpenno = "Pen 120-150" Then
                rbVMatWMAsBPPenG120150.Checked = False
                rbVMatWMAsBPPenG120150.Checked = True
            ElseIf s_vmatwmpenno = "Pen 200-300" Then
                rbVMatWMAsBPPenG200300.Checked = False
                rbVMatWMAsBPPenG200300.Checked = True
            End If

            ' Same forced monitor values and readiness test as the other modes.
            i_mon_vmatwmsbtt = i_vmatwmsbtnooftemp * 3
            i_mon_vmatwmcbtt = 6

            If i_mon_vmatwmag34 + i_mon_vmatwmag38 + i_mon_vmatwmag4 + i_mon_vmatwmag200 + i_mon_vmatwmvbeff + i_mon_vmatwmva + i_mon_vmatwmsbtt + i_mon_vmatwmcbtt + i_mon_vmatwmanatemp = _
                7 + i_vmatwmsbtnooftemp * 3 + 6 Then
                For i = 0 To 20
                    d_wfreq(i) = 10.0R ^ (-10 + i)
                    d_westar(i) = CalcWitzackEStar(iUNITS, d_vmatwmagg200, d_vmatwmagg4, d_vmatwmagg34, d_vmatwmagg38, d_vmatwmvbeff, d_vmatwmva, d_wfreq(i), d_wa, d_wvts, d_vmatwmanatemp)
                Next
                DrawMasterCurveWit(d_wfreq, d_westar)
                If h + i_mon_vmatwmuw + i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + i_mon_vmatwmfreqpoisst + i_mon_vmatwmpdamp = 5 + (i_vmatwmfreqnoofcol - 1) * 2 And iANALYSIS = 0 Then
                    btnOK.Enabled = True
                Else
                    btnOK.Enabled = False
                End If
            Else
                btnOK.Enabled = False
                DrawMasterCurveWitInitial()
            End If

        End If
    End Sub

    ''' <summary>
    ''' The numeric grade joins the two range ends into one number, so "Pen 40-50" is stored as
    ''' 4050. Like the AC handlers, this has no Checked test, so the values are also written when
    ''' the button is cleared.
    ''' </summary>
    Private Sub rbVMatWMAsBPPenG4050_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatWMAsBPPenG4050.CheckedChanged
        txtVMatWMAsBPA.Text = "10.5254"
        txtVMatWMAsBPVTS.Text = "-3.5047"

        d_vmatwmpena = 10.5254
        d_vmatwmpenvts = -3.5047
        d_vmatwmpenno = 4050.0R
        s_vmatwmpenno = "Pen 40-50"
    End Sub

    ''' <summary>
    ''' Same pattern as the 40-50 handler: "Pen 60-70" is stored as 6070, and fixed A and VTS go
    ''' into the Pen field pair and the shared text boxes.
    ''' </summary>
    Private Sub rbVMatWMAsBPPenG6070_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMatWMAsBPPenG6070.CheckedChanged
        txtVMatWMAsBPA.Text = "10.6508"
        txtVMatWMAsBPVTS.Text = "-3.5537"

        d_vmatwmpenno = 6070.0R
        s_vmatwmpenno = "Pen 60-70"
        d_vmatwmpena = 10.6508
        d_vmatwmpenvts = -3.5537
    End Sub
#End Region

#End Region

End Class
