' Lets the user pick one of six load-case kinds with radio buttons, records the pick in shared
' GlobVar_frm04 state, and opens the matching input form owned by frm01NEW. Load disables the main
' form and its trees. Once at least one OK has happened, Load restores the earlier pick, and it
' locks the options when iANALYSIS is 1000. The CheckedChanged handlers only store a case number
' and text in the two fields. OK compares that number with the stored iLCASENO and clears
' downstream done flags on a change. Cancel re-enables the main form and marks the stored case's
' forms done.
Option Explicit On

Public Class frm04LoadCases
    ''' <summary>
    ''' Text of the chosen radio button; paired with i_lcaseno, which holds its case number 1 to 6,
    ''' or 0 while nothing is picked.
    ''' </summary>
    Private s_lcase As String
    Private i_lcaseno As Integer
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' First OK ever, because the counter is only raised further down: no earlier load exists,
        ' so every downstream done flag and the load-finish flag start at 0.
        If GlobVar_frm04.iFRM04NOOFLOAD = 0 Then
            GlobVar_frm05.iFRM05DONE = 0
            GlobVar_frm06.iFRM06DONE = 0
            GlobVar_frm07.iFRM07DONE = 0
            GlobVar_frm07_1.iFRM07_1DONE = 0
            GlobVar_frm07_2.iFRM07_2DONE = 0
            GlobVar_frm07_3.iFRM07_3DONE = 0
            GlobVar_frm07_4.iFRM07_4DONE = 0
            GlobVar_frm07_05.iFRM07_05DONE = 0
            GlobVar_frm07_06.iFRM07_06DONE = 0
            GlobVar_frm04.iFRMLOADFINISH = 0
        End If

        ' A different case invalidates earlier input. For example, stored iLCASENO 3 and a new
        ' pick of 1 clears all the flags, so forms from case 3 are no longer counted as finished.
        ' iLCASENO itself is not written here; only the committed copies sLCASEc and iLCASENOc
        ' are.
        If GlobVar_frm04.iLCASENO <> i_lcaseno Then
            GlobVar_frm05.iFRM05DONE = 0
            GlobVar_frm06.iFRM06DONE = 0
            GlobVar_frm07.iFRM07DONE = 0
            GlobVar_frm07_1.iFRM07_1DONE = 0
            GlobVar_frm07_2.iFRM07_2DONE = 0
            GlobVar_frm07_3.iFRM07_3DONE = 0
            GlobVar_frm07_4.iFRM07_4DONE = 0
            GlobVar_frm07_05.iFRM07_05DONE = 0
            GlobVar_frm07_06.iFRM07_06DONE = 0
            GlobVar_frm04.iFRMLOADFINISH = 0
        End If

        GlobVar_frm04.sLCASEc = s_lcase
        GlobVar_frm04.iLCASENOc = i_lcaseno

        ' iTLTYPE is 1 only for case 1; every other pick, including 0, gives 0.
        If i_lcaseno = 1 Then
            GlobVar_frm04.iTLTYPE = 1
        Else
            GlobVar_frm04.iTLTYPE = 0
        End If
        GlobVar_frm04.iFRM4SIGNAL = 1
        GlobVar_frm04.iFRM04DONE = 1

        If Globvar_frm01.iANALYSIS = 1000 Then
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If

        ' Load tests this counter against 0 to decide between a blank dialog and restoring the
        ' previous pick.
        GlobVar_frm04.iFRM04NOOFLOAD = GlobVar_frm04.iFRM04NOOFLOAD + 1

        ' Each case number writes its caption into column 1, row 3 of dgProInfo and opens its own
        ' form owned by frm01NEW. A number outside 1 to 6 changes no caption and opens no form.
        If i_lcaseno = 1 Then
            frm01NEW.dgProInfo(1, 3).Value = "Pre-Defined Load Cases"
            frm05PreLoadCase.Show(frm01NEW)
        ElseIf i_lcaseno = 2 Then
            frm01NEW.dgProInfo(1, 3).Value = "User-Selected  Pre-Defined " & vbCrLf & "Axle/Tire Configuration (Uniform Pressure)"
            frm07UserPreLoadCase.Show(frm01NEW)

        ElseIf i_lcaseno = 3 Then
            frm01NEW.dgProInfo(1, 3).Value = "User-Selected Tire Configuration and Contact Pressure Distribution from Database"
            frm07_1Userdataload.Show(frm01NEW)

        ElseIf i_lcaseno = 4 Then
            frm01NEW.dgProInfo(1, 3).Value = "Semi-Trailor Truck Including Vehicle Dynamics"
            frm07_3UserLoadVech.Show(frm01NEW)

        ElseIf i_lcaseno = 5 Then
            frm01NEW.dgProInfo(1, 3).Value = "Special Non-Highway Vehicles"
            frm07_05nonhigh.Show(frm01NEW)

        ElseIf i_lcaseno = 6 Then
            frm01NEW.dgProInfo(1, 3).Value = "User-Input Tire Configuration and Contact Pressure Distribution"
            frm06UserLoadCase.Show(frm01NEW)

        End If

        ' Assigning Nothing to the Integer field sets it to 0.
        s_lcase = Nothing
        i_lcaseno = Nothing

        Me.Close()
    End Sub

    Private Sub btnCANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCEL.Click

        ' Undoes the disabling done in Load and clears the tvInput selection, because no follow-on
        ' form is opened on this path.
        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvResults.Enabled = True
        frm01NEW.tvInput.SelectedNode = Nothing

        ' Cancel looks at the stored iLCASENO, not at any pending radio pick. It marks that case's
        ' form flags and the load-finish flag as done. Cases 3, 4 and 5 each set two form flags.
        ' An unmatched value, such as 0, leaves every flag and the caption as they were.
        If GlobVar_frm04.iLCASENO = 1 Then
            frm01NEW.dgProInfo(1, 3).Value = "Pre-Defined Load Cases"
            GlobVar_frm05.iFRM05DONE = 1
            GlobVar_frm04.iFRMLOADFINISH = 1
        ElseIf GlobVar_frm04.iLCASENO = 2 Then
            frm01NEW.dgProInfo(1, 3).Value = "User-Selected  Pre-Defined " & vbCrLf & "Axle/Tire Configuration (Uniform Pressure)"
            GlobVar_frm07.iFRM07DONE = 1
            GlobVar_frm04.iFRMLOADFINISH = 1
        ElseIf GlobVar_frm04.iLCASENO = 3 Then
            frm01NEW.dgProInfo(1, 3).Value = "User-Selected Tire Configuration and Contact Pressure Distribution from Database"
            GlobVar_frm07_1.iFRM07_1DONE = 1
            GlobVar_frm07_2.iFRM07_2DONE = 1
            GlobVar_frm04.iFRMLOADFINISH = 1
        ElseIf GlobVar_frm04.iLCASENO = 4 Then
            frm01NEW.dgProInfo(1, 3).Value = "Semi-Trailor Truck Including Vehicle Dynamics"
            GlobVar_frm07_3.iFRM07_3DONE = 1
            GlobVar_frm07_4.iFRM07_4DONE = 1
            GlobVar_frm04.iFRMLOADFINISH = 1
        ElseIf GlobVar_frm04.iLCASENO = 5 Then
            frm01NEW.dgProInfo(1, 3).Value = "Special Non-Highway Vehicles"
            GlobVar_frm07_05.iFRM07_05DONE = 1
            GlobVar_frm07_06.iFRM07_06DONE = 1
            GlobVar_frm04.iFRMLOADFINISH = 1
        ElseIf GlobVar_frm04.iLCASENO = 6 Then
            frm01NEW.dgProInfo(1, 3).Value = "User-Input Tire Configuration and Contact Pressure Distribution"
            GlobVar_frm06.iFRM06DONE = 1
            GlobVar_frm06.iFRM06DONE = 1
            GlobVar_frm04.iFRMLOADFINISH = 1
        End If
        GC.Collect()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Uses the second family (index 1) of CGetFonts.FntFC: 8.25 pt for the form itself and 9 pt
    ''' for the group box, the six radio buttons and both buttons.
    ''' </summary>
    Public Sub SetFonts()
        Me.Font = New Font(CGetFonts.FntFC.Families(1), 8.25, FontStyle.Regular, GraphicsUnit.Point, 0)
        gbLoadCase.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        rbPreLoadCase.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        rbUserPreLoadCase.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        rbUserLoadCaseData.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        rbVehicleDyna.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        rbNonHighVehiLoad.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        rbUserLoadCase.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        btnOK.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        btnCANCEL.Font = New Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, 0)
    End Sub

    ''' <summary>
    ''' Locks the main form while this dialog is open; only OK-opened forms or Cancel give control
    ''' back.
    ''' </summary>
    Private Sub frm04LCase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.BringToFront()
        Dim ua As Integer
        Dim ub As Integer

        frm01NEW.Enabled = False
        frm01NEW.tvInput.Enabled = False
        frm01NEW.tvProject.Enabled = False
        frm01NEW.tvProInfo.Enabled = False
        frm01NEW.tvResults.Enabled = False

        ' Highlights the first child of the first tvInput node to show which input step is active.
        frm01NEW.tvInput.Nodes(0).Nodes(0).BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Highlight)
        ' With no earlier OK, nothing is preselected and OK stays disabled until a radio handler
        ' enables it.
        If GlobVar_frm04.iFRM04NOOFLOAD = 0 Then
            rbPreLoadCase.Checked = False
            rbUserPreLoadCase.Checked = False
            rbUserLoadCaseData.Checked = False
            rbVehicleDyna.Checked = False
            rbNonHighVehiLoad.Checked = False
            rbUserLoadCase.Checked = False
            btnOK.Enabled = False
        ElseIf GlobVar_frm04.iFRM04NOOFLOAD > 0 Then
            s_lcase = GlobVar_frm04.sLCASE
            i_lcaseno = GlobVar_frm04.iLCASENO

            ' A positive iLCASENO wins. Otherwise the committed copies from the last OK are used,
            ' because OK writes only sLCASEc and iLCASENOc.
            If i_lcaseno > 0 Then
                ' Setting Checked to True raises that button's CheckedChanged, which stores the
                ' same number again along with the button's own text.
                Select Case i_lcaseno
                    Case 1
                        rbPreLoadCase.Checked = True
                    Case 2
                        rbUserPreLoadCase.Checked = True
                    Case 3
                        rbUserLoadCaseData.Checked = True
                    Case 4
                        rbVehicleDyna.Checked = True
                    Case 5
                        rbNonHighVehiLoad.Checked = True
                    Case 6
                        rbUserLoadCase.Checked = True
                End Select

            Else
                s_lcase = GlobVar_frm04.sLCASEc
                i_lcaseno = GlobVar_frm04.iLCASENOc

                ' Same mapping as above, applied to the committed number. A value outside 1 to 6
                ' checks no button, yet OK is still enabled below.
                Select Case i_lcaseno
                    Case 1
                        rbPreLoadCase.Checked = True
                    Case 2
                        rbUserPreLoadCase.Checked = True
                    Case 3
                        rbUserLoadCaseData.Checked = True
                    Case 4
                        rbVehicleDyna.Checked = True
                    Case 5
                        rbNonHighVehiLoad.Checked = True
                    Case 6
                        rbUserLoadCase.Checked = True
                End Select
            End If

            btnOK.Enabled = True

        End If

        ' iANALYSIS 0 unlocks all six options and 1000 locks them. Any other value leaves their
        ' Enabled state untouched.
        If Globvar_frm01.iANALYSIS = 0 Then
            rbPreLoadCase.Enabled = True
            rbUserPreLoadCase.Enabled = True
            rbUserLoadCaseData.Enabled = True
            rbVehicleDyna.Enabled = True
            rbNonHighVehiLoad.Enabled = True
            rbUserLoadCase.Enabled = True
        ElseIf Globvar_frm01.iANALYSIS = 1000 Then
            rbPreLoadCase.Enabled = False
            rbUserPreLoadCase.Enabled = False
            rbUserLoadCaseData.Enabled = False
            rbVehicleDyna.Enabled = False
            rbNonHighVehiLoad.Enabled = False
            rbUserLoadCase.Enabled = False
        End If

        SetFonts()

    End Sub

    ''' <summary>
    ''' The handler does not test Checked, so it runs on uncheck as well as check. Each of the six
    ''' handlers follows this pattern with its own number from 1 to 6, and enables OK so a pick can
    ''' be confirmed.
    ''' </summary>
    Private Sub rbPreLoadCase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPreLoadCase.CheckedChanged
        i_lcaseno = 1
        s_lcase = rbPreLoadCase.Text
        btnOK.Enabled = True
    End Sub

    Private Sub rbUserPreLoadCase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUserPreLoadCase.CheckedChanged
        i_lcaseno = 2
        s_lcase = rbUserPreLoadCase.Text
        btnOK.Enabled = True
    End Sub

    Private Sub rbUserLoadCaseData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUserLoadCaseData.CheckedChanged
        i_lcaseno = 3
        s_lcase = rbUserLoadCaseData.Text
        btnOK.Enabled = True
    End Sub

    Private Sub rbVehicleDyna_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVehicleDyna.CheckedChanged
        i_lcaseno = 4
        s_lcase = rbVehicleDyna.Text
        btnOK.Enabled = True
    End Sub

    Private Sub rbNonHighVehiLoad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNonHighVehiLoad.CheckedChanged
        i_lcaseno = 5
        s_lcase = rbNonHighVehiLoad.Text
        btnOK.Enabled = True
    End Sub

    Private Sub rbUserLoadCase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUserLoadCase.CheckedChanged
        i_lcaseno = 6
        s_lcase = rbUserLoadCase.Text
        btnOK.Enabled = True
    End Sub

    Private Sub gbLoadCase_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbLoadCase.Enter

    End Sub
End Class
