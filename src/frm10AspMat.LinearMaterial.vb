' Handles the linear-elastic material inputs on this form. Choosing the linear option shows its
' tab, turns off the viscoelastic choices and refills the boxes from stored d_ values. Each
' TextChanged handler then checks its entry, stores the parsed value and sets a 0/1 flag. The
' eight n_ flags act as a shared checklist: after every change, OK is enabled only when they sum
' to 8 and GlobVar_frm01.iANALYSIS is 0. In model Poisson mode, E and the a and b coefficients
' feed a sigmoid whose result fills the read-only calculated box, so E, a and b must all be valid
' before that flag can be set.
Imports System
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports Microsoft.Office.Interop
Imports NPOI.SS.Util
Imports NPOI.SS
Imports NPOI.HSSF

Partial Public Class frm10AspMat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Completion flags for the OK check, each 0 or 1. In constant Poisson mode the a, b and
    ''' calculated flags are set to 1, so only the constant box decides the Poisson part of the sum.
    ''' In model mode n_lmatpoiss follows the a and b boxes.
    ''' </summary>
    Dim n_lmatE As Integer
    Dim n_lmatdamp As Integer
    Dim n_lmatpoiss As Integer
    Dim n_lmatpoissa As Integer
    Dim n_lmatpoissb As Integer
    Dim n_lmatcalpoiss As Integer
    Dim n_layerthick As Integer
    Dim n_lmatuw As Integer


    ''' <summary>
    ''' Setting Checked or Text on the controls below raises their own handlers, which re-validate
    ''' and update the flags. That is why OK is first disabled here and only re-evaluated at the
    ''' end.
    ''' </summary>
    Private Sub rbLMat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbLMat.CheckedChanged

        If rbLMat.Checked = True Then

            Me.btnOK.Enabled = False
            Me.btnPrevious.Enabled = False
            Me.btnNext.Enabled = False

            ' The linear tab shares screen space with the three viscoelastic tabs, so it is placed
            ' at a fixed point and brought to the front while the others are hidden and sent back.
            Me.tcLMat.Visible = True
            Me.tcLMat.BringToFront()
            Me.tcLMat.Location = New System.Drawing.Point(12, 153)

            Me.gbLMatEDamp.Visible = True
            Me.gbLMatPoiss.Visible = True

            ' Each viscoelastic sub-choice is both disabled and unchecked, so none of their
            ' handlers treat the viscoelastic inputs as active while linear is selected.
            Me.rbVMatDTest.Enabled = False
            Me.rbVMatDTest.Checked = False

            Me.rbVMatWModel.Enabled = False
            Me.rbVMatWModel.Checked = False

            Me.rbVMatUser.Enabled = False
            Me.rbVMatUser.Checked = False

            Me.rbVMat.Checked = False

            Me.tcVMatDTest.Visible = False
            Me.tcVMatDTest.SendToBack()

            Me.tcVMatWModel.Visible = False
            Me.tcVMatWModel.SendToBack()

            Me.tcVMatUser.Visible = False
            Me.tcVMatUser.SendToBack()


            ' Unit weight is editable only when iANATYPE is 1. Otherwise the box is disabled, and
            ' txtLMatUW_TextChanged counts the flag as satisfied whenever it fires.
            Me.lblLMatEU.Text = GlobVar_frm02.sSTRESSUNIT
            If GlobVar_frm04_1.iANATYPE = 1 Then

                If GlobVar_frm02.iUNITS = 1 Then
                    Me.lblLMatUWu.Text = "kN/m³"
                Else
                    Me.lblLMatUWu.Text = "lb/in³"
                End If
                Me.lblLMatUWu.Enabled = True
                Me.lblLMatUW.Enabled = True
                Me.txtLMatUW.Enabled = True
            Else

                If GlobVar_frm02.iUNITS = 1 Then
                    Me.lblLMatUWu.Text = "kN/m³"
                Else
                    Me.lblLMatUWu.Text = "lb/in³"
                End If
                Me.lblLMatUWu.Enabled = False
                Me.lblLMatUW.Enabled = False
                Me.txtLMatUW.Enabled = False
            End If

            ' A stored E is shown only if it is positive, matching the check in
            ' txtLMatE_TextChanged. Zero or negative values leave the box empty so it shows as
            ' invalid.
            If d_lmate > 0 Then
                Me.txtLMatE.Text = d_lmate
            Else
                Me.txtLMatE.Text = ""
            End If

            ' Damping uses >= 0 because zero damping passes the 0 to 100 range in
            ' txtLMatDamp_TextChanged.
            If d_lmatdamp >= 0 Then
                Me.txtLMatDamp.Text = d_lmatdamp
            Else
                Me.txtLMatDamp.Text = ""
            End If

            ' Checking either Poisson radio raises its CheckedChanged handler, which sets up the
            ' Poisson flags and box contents for that mode.
            If i_lmatpoisstype = 0 Then
                Me.rbLMatConstPoiss.Checked = True
            Else
                Me.rbLMatModelPoiss.Checked = True

            End If


            If GlobVar_frm04_1.iANATYPE = 1 Then
                If d_lmatuw > 0 Then
                    Me.txtLMatUW.Text = d_lmatuw
                Else
                    Me.txtLMatUW.Text = ""
                End If
            Else
                Me.txtLMatUW.Text = ""

            End If
            Me.txtLMatE.Focus()

            ' Same eight-flag completion check used after every input change on the linear tab.
            If n_lmatE + n_lmatdamp + n_lmatpoiss + n_lmatpoissa + n_lmatpoissb + n_lmatcalpoiss + n_layerthick + n_lmatuw = 8 And GlobVar_frm01.iANALYSIS = 0 Then
                Me.btnOK.Enabled = True
            Else
                Me.btnOK.Enabled = False
            End If
        End If

    End Sub


    ''' <summary>
    ''' Constant mode disables and clears the model boxes. It presets the a, b and calculated flags
    ''' to 1 and leaves n_lmatpoiss at 0 until the constant box validates.
    ''' </summary>
    Private Sub rbLMatConstPoiss_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbLMatConstPoiss.CheckedChanged


        If rbLMatConstPoiss.Checked = True Then

            Me.txtLMatModelPoissEqna.Enabled = False
            Me.txtLMatModelPoissEqnb.Enabled = False

            Me.txtLMatModelPoissCalPoiss.Enabled = False
            Me.btnLMatModelPoissEqn.Enabled = False

            Me.txtLMatConstPoiss.Enabled = True
            Me.txtLMatModelPoissCalPoiss.Enabled = False

            n_lmatpoiss = 0

            n_lmatpoissa = 1
            n_lmatpoissb = 1
            n_lmatcalpoiss = 1

            ' A stored ratio is restored only if positive. Writing it raises
            ' txtLMatConstPoiss_TextChanged, which applies the 0.01 to 0.495 range.
            If d_lmatpoiss > 0 Then
                Me.txtLMatConstPoiss.Text = d_lmatpoiss
            Else
                Me.txtLMatConstPoiss.Text = ""
            End If

            Me.txtLMatModelPoissEqna.Text = ""
            Me.txtLMatModelPoissEqnb.Text = ""
            Me.txtLMatModelPoissCalPoiss.Text = ""
            Me.txtLMatConstPoiss.Focus()

        Else
            ' Leaving constant mode clears its flag, so a ratio from the previous mode cannot
            ' count toward the OK check.
            n_lmatpoiss = 0

            Me.txtLMatConstPoiss.Text = "" ' this statement is a kludge to make sure if the form is being created for the first time then the textchanged event would be fired because if there is already "" in string then change will not be registered
        End If

    End Sub

    ''' <summary>
    ''' Model mode lets the user edit a and b. The calculated box stays disabled because only the
    ''' code fills it.
    ''' </summary>
    Private Sub rbLMatModelPoiss_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbLMatModelPoiss.CheckedChanged
        If rbLMatModelPoiss.Checked = True Then

            Me.btnLMatModelPoissEqn.Enabled = True
            Me.txtLMatModelPoissEqna.Enabled = True
            Me.txtLMatModelPoissEqnb.Enabled = True
            Me.txtLMatModelPoissCalPoiss.Enabled = False
            Me.txtLMatConstPoiss.Enabled = False
            Me.txtLMatModelPoissEqna.Text = ""
            Me.txtLMatModelPoissEqnb.Text = ""

            n_lmatpoissa = 0
            n_lmatpoissb = 0
            n_lmatcalpoiss = 0
            n_lmatpoiss = 1

            ' A stored coefficient of exactly zero is treated as "not set" and replaced with a
            ' fixed default. As a result, a user-entered zero for a or b is never restored here.
            If d_lmatpoissa <> 0 Then
                Me.txtLMatModelPoissEqna.Text = d_lmatpoissa
            Else
                Me.txtLMatModelPoissEqna.Text = "-1.63"
            End If

            If d_lmatpoissb <> 0 Then
                Me.txtLMatModelPoissEqnb.Text = d_lmatpoissb
            Else
                Me.txtLMatModelPoissEqnb.Text = "3.84E-6"
            End If

            Me.txtLMatConstPoiss.Text = ""
            Me.txtLMatModelPoissEqna.Focus()


        Else
            ' On uncheck the model boxes are cleared. The code below still runs, so the empty a
            ' box then sets n_lmatpoissa and n_lmatpoiss to 0.
            Me.txtLMatModelPoissEqna.Text = ""
            Me.txtLMatModelPoissEqnb.Text = ""
            Me.txtLMatModelPoissCalPoiss.Text = ""

        End If

        ' This re-reads the a box after the texts above were set, so the flags reflect what is now
        ' on screen in either branch.
        If IsNumeric(Me.txtLMatModelPoissEqna.Text) Then
            Me.txtLMatModelPoissEqna.ForeColor = Color.Black
            d_lmatpoissa = Me.txtLMatModelPoissEqna.Text

            n_lmatpoissa = 1
            n_lmatpoiss = 1
        Else
            Me.txtLMatModelPoissEqna.ForeColor = Color.Red
            n_lmatpoissa = 0
            n_lmatpoiss = 0

        End If

        ' The ratio is computed only when E, a and b are all flagged valid. Example with iUNITS 0,
        ' a = -1.63, b = 3.84E-6, E = 500000: exponent = -1.63 + 1.92 = 0.29, exp = 1.336, 0.35 /
        ' 2.336 = 0.1498, result 0.2998, shown as "0.30".
        If n_lmatE + n_lmatpoissa + n_lmatpoissb = 3 Then

            If GlobVar_frm02.iUNITS = 0 Then
                d_lmatcalpoiss = 0.15 + (0.35 / (1.0 + Math.Exp(d_lmatpoissa + (d_lmatpoissb * d_lmate))))
            ElseIf GlobVar_frm02.iUNITS = 1 Then
                ' With iUNITS 1, E is multiplied by the fixed factor 0.145037737730209 before
                ' entering the exponent. The same a and b therefore apply in both unit settings.
                d_lmatcalpoiss = 0.15 + (0.35 / (1.0 + Math.Exp(d_lmatpoissa + (d_lmatpoissb * d_lmate * 0.145037737730209))))
            End If
            ' The sigmoid always yields a value between 0.15 and 0.5, so only the 0.495 ceiling
            ' can reject it. That happens when the exponent falls below about -4.23. On rejection
            ' both coefficient boxes turn red and the a flag is cleared.
            If d_lmatcalpoiss >= 0.01 And d_lmatcalpoiss <= 0.495 Then
                Me.txtLMatModelPoissCalPoiss.Text = FormatNumber(d_lmatcalpoiss, 2)
                n_lmatcalpoiss = 1
                Me.txtLMatModelPoissEqna.ForeColor = Color.Black
                Me.txtLMatModelPoissEqnb.ForeColor = Color.Black
            Else
                Me.txtLMatModelPoissCalPoiss.Text = ""
                Me.txtLMatModelPoissEqna.ForeColor = Color.Red
                Me.txtLMatModelPoissEqnb.ForeColor = Color.Red
                n_lmatcalpoiss = 0
                n_lmatpoissa = 0
            End If

        Else
            Me.txtLMatModelPoissCalPoiss.Text = ""
            n_lmatcalpoiss = 0
        End If


        If n_lmatE + n_lmatdamp + n_lmatpoiss + n_lmatpoissa + n_lmatpoissb + n_lmatcalpoiss + n_layerthick + n_lmatuw = 8 And GlobVar_frm01.iANALYSIS = 0 Then

            Me.btnOK.Enabled = True
        Else
            Me.btnOK.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' E must parse and be strictly positive. The Text-to-number comparison relies on Visual
    ''' Basic's implicit conversion, which only runs after IsNumeric has passed.
    ''' </summary>
    Private Sub txtLMatE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLMatE.TextChanged
        If IsNumeric(Me.txtLMatE.Text) Then
            If Me.txtLMatE.Text > 0 Then
                Me.txtLMatE.ForeColor = Color.Black
                d_lmate = Me.txtLMatE.Text

                n_lmatE = 1
            Else
                Me.txtLMatE.ForeColor = Color.Red
                n_lmatE = 0

            End If

        Else
            Me.txtLMatE.ForeColor = Color.Red
            n_lmatE = 0

        End If

        ' The calculated ratio depends on E, so a change to E recomputes it in model mode. The a
        ' and b flags are rebuilt from IsNumeric first, so coefficients rejected by an earlier
        ' range failure count again here.
        If Me.rbLMatModelPoiss.Checked = True Then
            n_lmatpoissa = If(IsNumeric(Me.txtLMatModelPoissEqna.Text), 1, 0)
            n_lmatpoissb = If(IsNumeric(Me.txtLMatModelPoissEqnb.Text), 1, 0)
            If n_lmatE + n_lmatpoissa + n_lmatpoissb = 3 Then
                If GlobVar_frm02.iUNITS = 0 Then
                    d_lmatcalpoiss = 0.15 + (0.35 / (1.0 + Math.Exp(d_lmatpoissa + (d_lmatpoissb * d_lmate))))
                Else
                    d_lmatcalpoiss = 0.15 + (0.35 / (1.0 + Math.Exp(d_lmatpoissa + (d_lmatpoissb * d_lmate * 0.145037737730209))))
                End If

                ' A range failure here clears both the a and b flags, unlike the coefficient
                ' handlers, which each clear only their own.
                If d_lmatcalpoiss >= 0.01 And d_lmatcalpoiss <= 0.495 Then
                    Me.txtLMatModelPoissCalPoiss.Text = FormatNumber(d_lmatcalpoiss, 2)
                    n_lmatcalpoiss = 1
                    Me.txtLMatModelPoissEqna.ForeColor = Color.Black
                    Me.txtLMatModelPoissEqnb.ForeColor = Color.Black
                Else
                    Me.txtLMatModelPoissCalPoiss.Text = ""
                    Me.txtLMatModelPoissEqna.ForeColor = Color.Red
                    Me.txtLMatModelPoissEqnb.ForeColor = Color.Red
                    n_lmatcalpoiss = 0
                    n_lmatpoissa = 0
                    n_lmatpoissb = 0
                End If
            Else
                Me.txtLMatModelPoissCalPoiss.Text = ""
                n_lmatcalpoiss = 0
            End If

        End If

        If n_lmatE + n_lmatdamp + n_lmatpoiss + n_lmatpoissa + n_lmatpoissb + n_lmatcalpoiss + n_layerthick + n_lmatuw = 8 And GlobVar_frm01.iANALYSIS = 0 Then

            Me.btnOK.Enabled = True
        Else
            Me.btnOK.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Damping is accepted from 0 to 100 inclusive. Non-numeric text and out-of-range values both
    ''' turn red and clear the flag.
    ''' </summary>
    Private Sub txtLMatDamp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLMatDamp.TextChanged
        If IsNumeric(Me.txtLMatDamp.Text) Then
            If Me.txtLMatDamp.Text >= 0 And Me.txtLMatDamp.Text <= 100 Then
                Me.txtLMatDamp.ForeColor = Color.Black
                d_lmatdamp = Me.txtLMatDamp.Text

                n_lmatdamp = 1
            Else
                Me.txtLMatDamp.ForeColor = Color.Red
                n_lmatdamp = 0

            End If

        Else
            Me.txtLMatDamp.ForeColor = Color.Red
            n_lmatdamp = 0

        End If

        If n_lmatE + n_lmatdamp + n_lmatpoiss + n_lmatpoissa + n_lmatpoissb + n_lmatcalpoiss + n_layerthick + n_lmatuw = 8 And GlobVar_frm01.iANALYSIS = 0 Then

            Me.btnOK.Enabled = True
        Else
            Me.btnOK.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' The tooltip text is reset and activated on every mouse move over the box. It states the same
    ''' range txtLMatConstPoiss_TextChanged enforces.
    ''' </summary>
    Private Sub txtLMatConstPoiss_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtLMatConstPoiss.MouseMove

        ToolTip1.SetToolTip(Me.txtLMatConstPoiss, " 0.01 <= Poisson's ratio <= 0.495")
        ToolTip1.Active = True
    End Sub


    ''' <summary>
    ''' A valid constant ratio sets all four Poisson flags to 1, since the model-side flags are
    ''' unused in constant mode. An invalid entry clears all four, which keeps the sum below 8.
    ''' </summary>
    Private Sub txtLMatConstPoiss_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLMatConstPoiss.TextChanged

        If IsNumeric(Me.txtLMatConstPoiss.Text) Then
            If Me.txtLMatConstPoiss.Text >= 0.01 And Me.txtLMatConstPoiss.Text <= 0.495 Then
                Me.txtLMatConstPoiss.ForeColor = Color.Black
                d_lmatpoiss = Me.txtLMatConstPoiss.Text

                n_lmatpoiss = 1
                n_lmatpoissa = 1
                n_lmatpoissb = 1
                n_lmatcalpoiss = 1
            Else
                n_lmatpoissa = 0
                n_lmatpoissb = 0
                n_lmatpoiss = 0
                n_lmatcalpoiss = 0
                Me.txtLMatConstPoiss.ForeColor = Color.Red

            End If

        Else
            n_lmatpoissa = 0
            n_lmatpoissb = 0
            n_lmatcalpoiss = 0
            n_lmatpoiss = 0
            Me.txtLMatConstPoiss.ForeColor = Color.Red

        End If

        If n_lmatE + n_lmatdamp + n_lmatpoiss + n_lmatpoissa + n_lmatpoissb + n_lmatcalpoiss + n_layerthick + n_lmatuw = 8 And GlobVar_frm01.iANALYSIS = 0 Then

            Me.btnOK.Enabled = True
        Else
            Me.btnOK.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' a is stored as soon as it parses, and n_lmatpoiss follows a's validity. The b flag is
    ''' refreshed from its box only in model mode, so leftover flags from constant mode do not make
    ''' the sum reach 3.
    ''' </summary>
    Private Sub txtLMatModelPoissEqna_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLMatModelPoissEqna.TextChanged

        If IsNumeric(Me.txtLMatModelPoissEqna.Text) Then

            Me.txtLMatModelPoissEqna.ForeColor = Color.Black
            d_lmatpoissa = Me.txtLMatModelPoissEqna.Text
            n_lmatpoissa = 1
            n_lmatpoiss = 1
        Else
            Me.txtLMatModelPoissEqna.ForeColor = Color.Red
            n_lmatpoissa = 0
            n_lmatpoiss = 0

        End If

        If Me.rbLMatModelPoiss.Checked = True Then
            n_lmatpoissb = If(IsNumeric(Me.txtLMatModelPoissEqnb.Text), 1, 0)
        End If

        If n_lmatE + n_lmatpoissa + n_lmatpoissb = 3 Then

            If GlobVar_frm02.iUNITS = 0 Then
                d_lmatcalpoiss = 0.15 + (0.35 / (1.0 + Math.Exp(d_lmatpoissa + (d_lmatpoissb * d_lmate))))
            ElseIf GlobVar_frm02.iUNITS = 1 Then
                d_lmatcalpoiss = 0.15 + (0.35 / (1.0 + Math.Exp(d_lmatpoissa + (d_lmatpoissb * d_lmate * 0.145037737730209))))
            End If
            ' Rejection here clears only the a flag. The b flag stays set, so fixing a alone can
            ' re-enable OK.
            If d_lmatcalpoiss >= 0.01 And d_lmatcalpoiss <= 0.495 Then
                Me.txtLMatModelPoissCalPoiss.Text = FormatNumber(d_lmatcalpoiss, 2)
                n_lmatcalpoiss = 1
                Me.txtLMatModelPoissEqna.ForeColor = Color.Black
                Me.txtLMatModelPoissEqnb.ForeColor = Color.Black
            Else
                Me.txtLMatModelPoissCalPoiss.Text = ""
                Me.txtLMatModelPoissEqna.ForeColor = Color.Red
                Me.txtLMatModelPoissEqnb.ForeColor = Color.Red
                n_lmatcalpoiss = 0
                n_lmatpoissa = 0
            End If

        Else
            Me.txtLMatModelPoissCalPoiss.Text = ""
            n_lmatcalpoiss = 0
        End If


        If n_lmatE + n_lmatdamp + n_lmatpoiss + n_lmatpoissa + n_lmatpoissb + n_lmatcalpoiss + n_layerthick + n_lmatuw = 8 And GlobVar_frm01.iANALYSIS = 0 Then

            Me.btnOK.Enabled = True
        Else
            Me.btnOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' When b fails to parse, its own flag is cleared but n_lmatpoiss is left as it was. The a flag
    ''' is refreshed only in model mode.
    ''' </summary>
    Private Sub txtLMatModelPoissEqnb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLMatModelPoissEqnb.TextChanged


        If IsNumeric(Me.txtLMatModelPoissEqnb.Text) Then

            Me.txtLMatModelPoissEqnb.ForeColor = Color.Black
            d_lmatpoissb = Me.txtLMatModelPoissEqnb.Text
            n_lmatpoissb = 1
            n_lmatpoiss = 1
        Else
            Me.txtLMatModelPoissEqnb.ForeColor = Color.Red
            n_lmatpoissb = 0

        End If

        If Me.rbLMatModelPoiss.Checked = True Then
            n_lmatpoissa = If(IsNumeric(Me.txtLMatModelPoissEqna.Text), 1, 0)
        End If

        If n_lmatE + n_lmatpoissa + n_lmatpoissb = 3 Then

            If GlobVar_frm02.iUNITS = 0 Then
                d_lmatcalpoiss = 0.15 + (0.35 / (1.0 + Math.Exp(d_lmatpoissa + (d_lmatpoissb * d_lmate))))
            ElseIf GlobVar_frm02.iUNITS = 1 Then
                d_lmatcalpoiss = 0.15 + (0.35 / (1.0 + Math.Exp(d_lmatpoissa + (d_lmatpoissb * d_lmate * 0.145037737730209))))
            End If

            ' This handler accepts a calculated ratio from 0 upward, while the other three Poisson
            ' calculations require at least 0.01. Rejection clears only the b flag.
            If d_lmatcalpoiss >= 0 And d_lmatcalpoiss <= 0.495 Then
                Me.txtLMatModelPoissCalPoiss.Text = FormatNumber(d_lmatcalpoiss, 2)
                n_lmatcalpoiss = 1
                Me.txtLMatModelPoissEqna.ForeColor = Color.Black
                Me.txtLMatModelPoissEqnb.ForeColor = Color.Black
            Else
                Me.txtLMatModelPoissCalPoiss.Text = ""
                Me.txtLMatModelPoissEqna.ForeColor = Color.Red
                Me.txtLMatModelPoissEqnb.ForeColor = Color.Red
                n_lmatcalpoiss = 0
                n_lmatpoissb = 0
            End If

        Else
            Me.txtLMatModelPoissCalPoiss.Text = ""
            n_lmatcalpoiss = 0
        End If

        ' b is the one coefficient handler that re-checks OK for whichever material type is
        ' selected. For the user-defined table, the total is compared against a flag per cell.
        If Me.rbLMat.Checked = True Then
            If n_lmatE + n_lmatdamp + n_lmatpoiss + n_lmatpoissa + n_lmatpoissb + n_lmatcalpoiss + n_layerthick + n_lmatuw = 8 And GlobVar_frm01.iANALYSIS = 0 Then

                Me.btnOK.Enabled = True
            Else
                Me.btnOK.Enabled = False
            End If

        ElseIf Me.rbVMatDTest.Checked = True Then


        ElseIf Me.rbVMatWModel.Checked = True Then

        ElseIf Me.rbVMatUser.Checked = True Then

            ' The user table is tracked as one 0/1 flag per cell over four columns. The sum is
            ' rebuilt from zero on each check so stale totals never carry over.
            Me.i_mon_vmatusertotal = 0

            For i = 0 To (dgVMatUser.Rows.Count - 1)

                For j = 0 To 3

                    Me.i_mon_vmatusertotal = Me.i_mon_vmatusertotal + Me.i_mon_vmatusertable(i)(j) 'above sum of 4 columns of user defined EV values

                Next

            Next

            ' Expected total is four flags per row plus thickness plus unit weight. For example, 3
            ' rows need 12 + 1 + 1 = 14.
            If i_mon_vmatusertotal + n_layerthick + i_mon_vmatuseruw = (dgVMatUser.Rows.Count * 4) + 1 + 1 And GlobVar_frm01.iANALYSIS = 0 Then
                Me.btnOK.Enabled = True
            Else
                Me.btnOK.Enabled = False
            End If


        End If

    End Sub

    ''' <summary>
    ''' Thickness is shared by every material type, so after validating it the handler re-runs the
    ''' completion check for whichever material radio is checked.
    ''' </summary>
    Private Sub txtLAYERTHICK_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLAYERTHICK.TextChanged

        Dim LAYERTHICK As String = Me.txtLAYERTHICK.Text
        Dim dLAYERTHICK As Double = 0

        ' TryParse guards the following numeric comparison. d_layerthick is updated only for a
        ' strictly positive value, so a rejected entry leaves the previous value in place.
        If Double.TryParse(LAYERTHICK, dLAYERTHICK) Then
            If Me.txtLAYERTHICK.Text > 0 Then
                Me.n_layerthick = 1
                Me.txtLAYERTHICK.ForeColor = Color.Black
                d_layerthick = Me.txtLAYERTHICK.Text
            Else
                n_layerthick = 0
                Me.txtLAYERTHICK.ForeColor = Color.Red
            End If
        Else
            Me.txtLAYERTHICK.ForeColor = Color.Red
            n_layerthick = 0
        End If

        If Me.rbLMat.Checked = True Then

            If n_lmatE + n_lmatdamp + n_lmatpoiss + n_lmatpoissa + n_lmatpoissb + n_lmatcalpoiss + n_layerthick + n_lmatuw = 8 And GlobVar_frm01.iANALYSIS = 0 Then

                Me.btnOK.Enabled = True
            Else
                Me.btnOK.Enabled = False
            End If

        ElseIf Me.rbVMatDTest.Checked = True Then

            ' The dynamic-test check compares the sum of its monitor counters with an expected
            ' count built from the numbers of temperatures, frequencies, frequency columns and
            ' extra test temperatures. For example, 3 temperatures, 4 frequencies, 2 columns and 2
            ' extra temperatures give 51.
            If n_layerthick + Me.i_mon_vmatdtestatt + Me.i_mon_vmatdtestatfreqt + Me.i_mon_vmatdtestattempt + _
                Me.i_mon_vmatdtreftemp + Me.i_mon_vmatdtpoiss(0) + i_mon_vmatdtpoiss(1) + Me.i_mon_vmatdtfreqpoisst + Me.i_mon_vmatdtpdampt + _
                Me.i_mon_vmatdtuw + Me.i_mon_vmatdtsbtt + Me.i_mon_vmatdtcbtt + i_mon_vmatdtanatemp = 1 + (Me.i_dtevdnotemp * Me.i_dtevdnofreq) + Me.i_dtevdnofreq + Me.i_dtevdnotemp + 1 + 1 + 1 + _
                (i_vmatdtfreqnoofcol - 1) * 2 + (Me.i_dtevdnotemp * Me.i_dtevdnofreq) + 1 + Me.i_vmatdt_supertest_nooftemp * 3 + 6 + 1 _
                And GlobVar_frm01.iANALYSIS = 0 Then
                Me.btnOK.Enabled = True
            Else
                Me.btnOK.Enabled = False
            End If

        ElseIf Me.rbVMatWModel.Checked = True Then

            ' The model curve is computed and drawn only once the model's own inputs are complete:
            ' seven base inputs plus three per temperature plus six. Otherwise OK is disabled and
            ' the initial plot is drawn.
            If Me.i_mon_vmatwmag34 + Me.i_mon_vmatwmag38 + Me.i_mon_vmatwmag4 + Me.i_mon_vmatwmag200 + Me.i_mon_vmatwmvbeff + Me.i_mon_vmatwmva + Me.i_mon_vmatwmsbtt + Me.i_mon_vmatwmcbtt + Me.i_mon_vmatwmanatemp = 7 + i_vmatwmsbtnooftemp * 3 + 6 Then
                ' The 21 sample frequencies are spaced one decade apart, 10^(i - 10): i = 0 gives
                ' 1E-10, i = 10 gives 1 and i = 20 gives 1E10. Each E* value is taken from
                ' CalcWitzackEStar at that frequency.
                For i = 0 To 20
                    Me.d_wfreq(i) = 10 ^ (-10 + i)
                    Me.d_westar(i) = CalcWitzackEStar(GlobVar_frm02.iUNITS, d_vmatwmagg200, d_vmatwmagg4, d_vmatwmagg34, d_vmatwmagg38, Me.d_vmatwmvbeff, Me.d_vmatwmva, Me.d_wfreq(i), Me.d_wa, Me.d_wvts, Me.d_vmatwmanatemp)
                Next

                DrawMasterCurveWit((Me.d_wfreq), (Me.d_westar))

                ' Beyond the curve inputs, OK also needs thickness, unit weight, the two Poisson
                ' entries, two per extra frequency column, and damping.
                If Me.n_layerthick + Me.i_mon_vmatwmuw + Me.i_mon_vmatwmpoiss(0) + i_mon_vmatwmpoiss(1) + Me.i_mon_vmatwmfreqpoisst + Me.i_mon_vmatwmpdamp = 5 + (Me.i_vmatwmfreqnoofcol - 1) * 2 And GlobVar_frm01.iANALYSIS = 0 Then
                    Me.btnOK.Enabled = True
                Else
                    Me.btnOK.Enabled = False
                End If
            Else
                Me.btnOK.Enabled = False
                DrawMasterCurveWitInitial()
            End If

        ElseIf Me.rbVMatUser.Checked = True Then

            Me.i_mon_vmatusertotal = 0

            For i = 0 To (dgVMatUser.Rows.Count - 1)

                For j = 0 To 3

                    Me.i_mon_vmatusertotal = Me.i_mon_vmatusertotal + Me.i_mon_vmatusertable(i)(j) 'above sum of 4 columns of user defined EV values

                Next

            Next

            If i_mon_vmatusertotal + n_layerthick + i_mon_vmatuseruw = (dgVMatUser.Rows.Count * 4) + 1 + 1 And GlobVar_frm01.iANALYSIS = 0 Then
                Me.btnOK.Enabled = True
            Else
                Me.btnOK.Enabled = False
            End If

        End If

    End Sub


    ''' <summary>
    ''' The help window opens modeless with this form as owner, and only while
    ''' GlobVar_ShowHide.iPOISSMODELHELP is 0.
    ''' </summary>
    Private Sub btnLMatModelPoissEqn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLMatModelPoissEqn.Click

        If GlobVar_ShowHide.iPOISSMODELHELP = 0 Then
            Call frmPOISSMODEL.Show(Me)
        End If

    End Sub

    ''' <summary>
    ''' The flag is cleared first so every path below decides it afresh. When iANATYPE is not 1,
    ''' unit weight is not required and the flag is set to 1 regardless of the box's text.
    ''' </summary>
    Private Sub txtLMatUW_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLMatUW.TextChanged

        n_lmatuw = 0

        If GlobVar_frm04_1.iANATYPE = 1 Then

            If IsNumeric(Me.txtLMatUW.Text) Then
                If Me.txtLMatUW.Text > 0 Then
                    Me.txtLMatUW.ForeColor = Color.Black
                    n_lmatuw = 1
                Else
                    Me.txtLMatUW.ForeColor = Color.Red
                End If
            Else
                Me.txtLMatUW.ForeColor = Color.Red
            End If
        Else
            n_lmatuw = 1
        End If

        If n_lmatE + n_lmatdamp + n_lmatpoiss + n_lmatpoissa + n_lmatpoissb + n_lmatcalpoiss + n_layerthick + n_lmatuw = 8 And GlobVar_frm01.iANALYSIS = 0 Then

            Me.btnOK.Enabled = True
        Else
            Me.btnOK.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' All three sub-choices are unchecked before the saved one in i_aspVMattype is checked. This
    ''' ensures its CheckedChanged handler runs even if it was already selected. A value outside 0
    ''' to 2 leaves none selected.
    ''' </summary>
    Private Sub rbVMat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVMat.CheckedChanged

        If rbVMat.Checked = True Then
            Me.rbVMatDTest.Enabled = True
            Me.rbVMatDTest.Checked = False
            Me.rbVMatWModel.Checked = False
            Me.rbVMatUser.Checked = False
            Me.rbVMatWModel.Enabled = True
            Me.rbVMatUser.Enabled = True

            If Me.i_aspVMattype = 0 Then
                Me.rbVMatDTest.Checked = True

            ElseIf Me.i_aspVMattype = 1 Then
                Me.rbVMatWModel.Checked = True

            ElseIf Me.i_aspVMattype = 2 Then
                Me.rbVMatUser.Checked = True
            End If

        End If

    End Sub

End Class
