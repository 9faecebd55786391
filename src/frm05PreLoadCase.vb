''' <summary>
''' Lets the user pick one of nine fixed load cases, spread over three tabs, and commits that case's
''' contact-area geometry into shared global variables. Load disables the main form and its trees,
''' closes frm04LoadCases, and sets d_lfactor, the button images and the description texts from
''' GlobVar_frm02.iUNITS. It then either starts with nothing chosen or replays the stored case's
''' click handler. Each case handler fills i_selpreloadcase and the d_ fields, and btOK_Click copies
''' them to the globals, updates the flags and re-enables the main form. Cancel and Previous rewrite
''' the grid's category text from iLCASENO, and Previous and Next move between tabs.
''' </summary>
Public Class frm05PreLoadCase
    ''' <summary>
    ''' Number 1 to 9 of the highlighted case. OK copies it to iPRELOADCASE and into the grid text.
    ''' On a first opening Load sets it to 1 even though no case handler has run.
    ''' </summary>
    Dim i_selpreloadcase As Integer
    ''' <summary>
    ''' Centre value for the chosen case: the base number times d_lfactor, with no four-decimal
    ''' rounding. OK copies it to both dLOADINGAREACENTER and dRESDYX. For case 1 with d_lfactor
    ''' 39.37 it is 3.26 × 39.37 = 128.3462.
    ''' </summary>
    Dim d_Loadareacenter As Double
    ''' <summary>
    ''' Each case handler scales this, and OK copies it unchanged to dimageL1. Cases 2 and 6 set it
    ''' to 0.
    ''' </summary>
    Dim d_l1 As Double
    ''' <summary>
    ''' Copied to dimageS1 on OK and also added into dLOADAREAWIDTH. Cases 7, 8 and 9 set it to 0,
    ''' so their width is just d_yc plus d_ye.
    ''' </summary>
    Dim d_s1 As Double
    ''' <summary>
    ''' Every case handler gives d_xc and d_xe the same value, and OK copies them to dimageXC and
    ''' dimageXE.
    ''' </summary>
    Dim d_xc As Double
    Dim d_xe As Double
    ''' <summary>
    ''' Every handler also gives d_yc and d_ye the same value. Both enter dLOADAREAWIDTH, so that
    ''' value is counted twice in the width.
    ''' </summary>
    Dim d_yc As Double
    Dim d_ye As Double
    ''' <summary>
    ''' Multiplier applied to every base dimension: 39.37 when iUNITS is 0 and 1 when it is 1. Any
    ''' other iUNITS value leaves the Double default of 0, so every dimension and the centre
    ''' computed by the case handlers become 0.
    ''' </summary>
    Dim d_lfactor As Double

#Region "Font"

    ''' <summary>
    ''' Applies fonts from the second family (index 1) of CGetFonts.FntFC, so that collection must
    ''' hold at least two families or this throws. The form gets 8.25 points, and every tab, panel,
    ''' label, button and description box gets 9-point regular text. Each control receives its own
    ''' Font instance. Load calls this last.
    ''' </summary>
    Private Sub SetFonts()
        ' Form-level font. The child controls below are each set explicitly, so they do not depend
        ' on inheriting this size.
        Me.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' The tab control and its three pages, which hold cases 1–4, 5–8 and 9, matching the tab
        ' indexes 0, 1 and 2 that Load and the navigation buttons use.
        tcPreLoadCase.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tpLCase1to4.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tpLCase5to8.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tpLCase9.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        ' Each case has a panel, a title label, an image button and a description box. The same
        ' 9-point font is applied group by group for cases 1 to 9.
        paPreLoadCase1.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblPreLoad1.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnPreLoadCase1.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        rtxtPreLoadCase1.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        paPreLoadCase2.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblPreLoadCase2.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnPreLoadCase2.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        rtxtPreLoadCase2.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        paPreLoadCase3.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblPreLoadCase3.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnPreLoadCase3.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        rtxtPreLoadCase3.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        paPreLoadCase4.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblPreLoadCase4.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnPreLoadCase4.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        rtxtPreLoadCase4.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        paPreLoadCase5.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblPreLoadCase5.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnPreLoadCase5.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        rtxtPreLoadCase5.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        paPreLoadCase6.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblPreLoadCase6.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnPreLoadCase6.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        rtxtPreLoadCase6.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        paPreLoadCase7.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblPreLoadCase7.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnPreLoadCase7.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        rtxtPreLoadCase7.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        paPreLoadCase8.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblPreLoadCase8.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnPreLoadCase8.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        rtxtPreLoadCase8.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        paPreLoadCase9.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblPreLoadCase9.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnPreLoadCase9.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        rtxtPreLoadCase9.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        ' lblSelLoadCase is the label the case handlers rewrite with the chosen case number.
        lblNote.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblSelLoadCase.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        ' Navigation and exit buttons, whose enabled states Load, the case handlers and
        ' tcPreLoadCase_SelectedIndexChanged control.
        btnOK.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnCancel.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnNext.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnPrevious.Font = New Drawing.Font(CGetFonts.FntFC.Families(1), 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    End Sub

#End Region

    ''' <summary>
    ''' Opens on top of the main form and disables the main form and its trees until OK, Cancel or
    ''' Previous. A stored case is restored by its case button's click.
    ''' </summary>
    Private Sub frm05PreLoadCase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Raises this form and disables frm01NEW and, separately, each of its four trees, so no
        ' other input step can start while a case is chosen. btOK_Click and btnCancel_Click
        ' re-enable all five.
        Me.BringToFront()
        frm01NEW.Enabled = False

        frm01NEW.tvInput.Enabled = False
        frm01NEW.tvProInfo.Enabled = False

        frm01NEW.tvProject.Enabled = False
        frm01NEW.tvResults.Enabled = False

        ' Colours the first child of the first input-tree node with the system highlight colour.
        ' OK later gives that same node icon index 1.
        frm01NEW.tvInput.Nodes(0).Nodes(0).BackColor = System.Drawing.Color.FromKnownColor(Drawing.KnownColor.Highlight)

        ' frm04LoadCases is closed here and shown again by btnPrevious_Click from the first tab,
        ' so the two forms take turns.
        frm04LoadCases.Close()


        ' The same unit flag picks the factor here and the image set and texts below, so both
        ' blocks must agree on what 0 and 1 mean.
        If (GlobVar_frm02.iUNITS = 0) Then
            d_lfactor = 39.37
        ElseIf (GlobVar_frm02.iUNITS = 1) Then
            d_lfactor = 1
        End If

        ' Unit set 0 uses image names ending in i and descriptions quoting psi and kips. Unit set
        ' 1 uses the plain names and texts in kPa and kN. The Bitmap constructor throws if a file
        ' under sIMAGESFOLDER is missing, which aborts Load before SetFonts runs.
        If GlobVar_frm02.iUNITS = 0 Then

            btnPreLoadCase1.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "LCASE1i" & ".jpg")
            btnPreLoadCase2.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "LCASE2i" & ".jpg")
            btnPreLoadCase3.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "LCASE3i" & ".jpg")
            btnPreLoadCase4.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "LCASE4i" & ".jpg")
            btnPreLoadCase5.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "LCASE5i" & ".jpg")
            btnPreLoadCase6.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "LCASE6i" & ".jpg")
            btnPreLoadCase7.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "LCASE7i" & ".jpg")
            btnPreLoadCase8.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "LCASE8i" & ".jpg")
            btnPreLoadCase9.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "LCASE8i" & ".jpg")

            ' The descriptions are fixed text and never read the d_ values, so changing a case's
            ' numbers in its handler does not change what is shown here.
            rtxtPreLoadCase1.Text = "This is a dual tire tandem axle load configuration with four circular contact areas. The contact pressure is assumed to be uniform over contact area with a magnitude of 125 psi. The half axle load is 20.2kips(5.05kips/tire)."
            rtxtPreLoadCase2.Text = "This is a dual tire single axle load configuration with four circular contact areas. The contact pressure is assumed to be uniform over contact area with a magnitude of 125 psi. The half axle load is 10.1kips(5.05kips/tire)."
            rtxtPreLoadCase3.Text = "This is a dual tire tandem axle load represented by four elliptical contact areas. The contact pressure is assumed to be uniform over contact area with a magnitude of 125 psi. The half axle load is 20.2kips(5.05kips/tire)."
            rtxtPreLoadCase4.Text = "This is a dual tire tandem axle load represented with four rectangular contact areas. The contact pressure is assumed to be non-uniform over the contact area (Sebbaly et al.1992).Here it is assumbed that uniform stresses exist within each rib and there are no contact stresses in the gap between the ribs.The half axle load is 20.2kips(5.05kips/tire)."
            rtxtPreLoadCase5.Text = "This is a dual tire tandem axle load represented with four rectangular contact areas. The contact pressure is assumed to be non-uniform over the contact area (Sebbaly et al. 1992). Here it is assumbed that uniform stresses exist within each rib and there is non zero contact stresses in the gap between the ribs. The half axleload is 20.2kips(5.05kips/tire)."
            rtxtPreLoadCase6.Text = "This is a dual tire single  axle loadrepresented with two rectangular contact areas. The contact pressure is assumed to be non-uniform over the contact area (Sebbaly et al., 1992). Here it is assumbed that uniform stresses exist within each rib and there are no contact stresses in the gap between the ribs.The half axlel load is 10.1kips (5.05kips/tire)."
            rtxtPreLoadCase7.Text = "This is a super single tire tandem axle load represented by two circular contact areas. The contact pressure is assummed to be uniform over the contact area with magnitude of 125 psi. The half axle load is 20.2kips(10.1kips/tire)."
            rtxtPreLoadCase8.Text = "This is a super single tire tandem axle load represented by two elliptical contact areas(as per de Beer et al., 1996). The contact pressure is assummed to be non-uniform over the contact area. The half axle load is 20.2kips(10.1kips/tire)."
            rtxtPreLoadCase9.Text = "This is a super single tire tandem axle load represented by two elliptical contact areas. The contact pressure is assummed to be non-uniform over the contact area.The total load is 20.2kips (10.1kips/tire). It includes interface shear stresses ."

        ElseIf GlobVar_frm02.iUNITS = 1 Then

            ' Same button order as the first set; only the file names and the units in the texts
            ' differ.
            btnPreLoadCase1.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "LCASE1" & ".jpg")
            btnPreLoadCase2.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "LCASE2" & ".jpg")
            btnPreLoadCase3.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "LCASE3" & ".jpg")
            btnPreLoadCase4.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "LCASE4" & ".jpg")
            btnPreLoadCase5.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "LCASE5" & ".jpg")
            btnPreLoadCase6.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "LCASE6" & ".jpg")
            btnPreLoadCase7.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "LCASE7" & ".jpg")
            btnPreLoadCase8.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "LCASE8" & ".jpg")
            btnPreLoadCase9.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & "LCASE8" & ".jpg")

            rtxtPreLoadCase1.Text = "This is a dual tire tandem axle load configuration with four circular contact areas. The contact pressure is assumed to be uniform over contact area with a magnitude of 862kPa(125 psi). The half axle load is 90 kN ( 22.5 kN/tire)."
            rtxtPreLoadCase2.Text = "This is a dual tire single axle load configuration with four circular contact areas. The contact pressure is assumed to be uniform over contact area with a magnitude of 862 kPa. The half axle load is 45 kN ( 22.5 kN/tire)."
            rtxtPreLoadCase3.Text = "This is a dual tire tandem axle load represented by four elliptical contact areas. The contact pressure is assumed to be uniform over contact area with a magnitude of 862 kPa. The half axle load is 90 kN( 22.5 kN/tire)."
            rtxtPreLoadCase4.Text = "This is a dual tire tandem axle load represented with four rectangular contact areas. The contact pressure is assumed to be non-uniform over the contact area (Sebbaly et al. 1992). Here it is assumbed that uniform stresses exist within each rib and there are no contact stresses in the gap between the ribs. The half axle load is 90 kN( 22.5 kN/tire)."
            rtxtPreLoadCase5.Text = "This is a dual tire tandem axle load represented with four rectangular contact areas. The contact pressure is assumed to be non-uniform over the contact area (Sebbaly et al. 1992). Here it is assumbed that uniform stresses exist within each rib and there is non zero  contact stresses in the gap between the ribs. The half axle load is 90 kN( 22.5 kN/tire)."
            rtxtPreLoadCase6.Text = "This is a dual tire single  axle loadrepresented with two rectangular contact areas. The contact pressure is assumed to be non-uniform over the contact area (Sebbaly et al., 1992). Here it is assumbed that uniform stresses exist within each rib and there are no contact stresses in the gap between the ribs. The half axlel load is 45 kN ( 22.5 kN/tire)."
            rtxtPreLoadCase7.Text = "This is a super single tire tandem axle load represented by two circular contact areas. The contact pressure is assummed to be uniform over the contact area with magnitude of 862 kPa. The half axle load is 90 kN (45 kN/tire)."
            rtxtPreLoadCase8.Text = "This is a super single tire tandem axle load represented by two elliptical contact areas (as per de Beer et al., 1996). The contact pressure is assummed to be non-uniform over the contact area. The half axle load is 90.0 kN (45.0 kN/tire)."
            rtxtPreLoadCase9.Text = "This is a super single tire tandem axle load represented by two elliptical contact areas. The contact pressure is assummed to be non-uniform over the contact area.The total load is 90.0 kN (45.0 kN/tire). It includes interface shear stresses ."

        End If

        ' iFRM05NOOFLOAD at zero means no earlier commit is recorded, so nothing is restored and
        ' the user must click a case.
        If GlobVar_frm05.iFRM05NOOFLOAD = 0 Then

            ' First visit: the form opens on tab 0 with OK disabled, so the d_ fields, still 0,
            ' cannot be committed before a case button runs.
            tcPreLoadCase.SelectedIndex = 0
            btnPrevious.Enabled = True
            btnNext.Enabled = True
            btnOK.Enabled = False

            ' All nine buttons start black and flat. A case handler later draws the chosen one
            ' dark blue in standard style.
            btnPreLoadCase1.ForeColor = Drawing.Color.Black
            btnPreLoadCase2.ForeColor = Drawing.Color.Black
            btnPreLoadCase3.ForeColor = Drawing.Color.Black
            btnPreLoadCase4.ForeColor = Drawing.Color.Black
            btnPreLoadCase5.ForeColor = Drawing.Color.Black
            btnPreLoadCase6.ForeColor = Drawing.Color.Black
            btnPreLoadCase7.ForeColor = Drawing.Color.Black
            btnPreLoadCase8.ForeColor = Drawing.Color.Black
            btnPreLoadCase9.ForeColor = Drawing.Color.Black

            btnPreLoadCase1.FlatStyle = FlatStyle.Flat
            btnPreLoadCase2.FlatStyle = FlatStyle.Flat
            btnPreLoadCase3.FlatStyle = FlatStyle.Flat
            btnPreLoadCase4.FlatStyle = FlatStyle.Flat
            btnPreLoadCase5.FlatStyle = FlatStyle.Flat
            btnPreLoadCase6.FlatStyle = FlatStyle.Flat
            btnPreLoadCase7.FlatStyle = FlatStyle.Flat
            btnPreLoadCase8.FlatStyle = FlatStyle.Flat
            btnPreLoadCase9.FlatStyle = FlatStyle.Flat


            ' Defaults the number to 1 without running btnPreLoadCase1_Click, so lblSelLoadCase is
            ' not rewritten and the d_ fields stay 0 until a click.
            i_selpreloadcase = 1

        ElseIf GlobVar_frm05.iFRM05NOOFLOAD > 0 Then

            ' After an earlier OK, the stored case is shown again: its tab is opened, its button
            ' is focused and raised. The d_ fields are refilled by running that case button's
            ' click handler.
            i_selpreloadcase = GlobVar_frm05.iPRELOADCASE
            ' Cases 1–4 live on tab 0, 5–8 on tab 1 and 9 on tab 2. Each branch opens the tab,
            ' runs the handler, then repeats the handler's colour and style settings and sets the
            ' navigation buttons. A stored number outside 1–9 matches no Case, which leaves the
            ' tab, the styles and the d_ fields untouched.
            Select Case i_selpreloadcase
                Case Is = 1
                    tcPreLoadCase.SelectedIndex = 0
                    ' Focus moves to the button before its handler runs. The handler then sets
                    ' i_selpreloadcase and the d_ fields from the same numbers a click would use.
                    btnPreLoadCase1.Select()
                    btnPreLoadCase1_Click(btnPreLoadCase1, EventArgs.Empty)
                    btnPrevious.Enabled = True
                    btnNext.Enabled = True
                    ' Forces OK on after the handler, which may have turned it off. The iANALYSIS
                    ' check after the Select block decides the final state.
                    btnOK.Enabled = True
                    lblSelLoadCase.Text = "Selected Load case : Load case " & i_selpreloadcase
                    btnPreLoadCase1.ForeColor = Drawing.Color.DarkBlue
                    btnPreLoadCase2.ForeColor = Drawing.Color.Black
                    btnPreLoadCase3.ForeColor = Drawing.Color.Black
                    btnPreLoadCase4.ForeColor = Drawing.Color.Black
                    btnPreLoadCase5.ForeColor = Drawing.Color.Black
                    btnPreLoadCase6.ForeColor = Drawing.Color.Black
                    btnPreLoadCase7.ForeColor = Drawing.Color.Black
                    btnPreLoadCase8.ForeColor = Drawing.Color.Black
                    btnPreLoadCase9.ForeColor = Drawing.Color.Black
                    btnPreLoadCase1.FlatStyle = FlatStyle.Standard
                    btnPreLoadCase2.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase3.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase4.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase5.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase6.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase7.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase8.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase9.FlatStyle = FlatStyle.Flat
                Case Is = 2
                    tcPreLoadCase.SelectedIndex = 0
                    btnPreLoadCase2.Select()
                    btnPreLoadCase2_Click(btnPreLoadCase2, EventArgs.Empty)
                    btnPrevious.Enabled = True
                    btnNext.Enabled = True
                    btnOK.Enabled = True
                    lblSelLoadCase.Text = "Selected Load case : Load case " & i_selpreloadcase
                    btnPreLoadCase1.ForeColor = Drawing.Color.Black
                    btnPreLoadCase2.ForeColor = Drawing.Color.DarkBlue
                    btnPreLoadCase3.ForeColor = Drawing.Color.Black
                    btnPreLoadCase4.ForeColor = Drawing.Color.Black
                    btnPreLoadCase5.ForeColor = Drawing.Color.Black
                    btnPreLoadCase6.ForeColor = Drawing.Color.Black
                    btnPreLoadCase7.ForeColor = Drawing.Color.Black
                    btnPreLoadCase8.ForeColor = Drawing.Color.Black
                    btnPreLoadCase9.ForeColor = Drawing.Color.Black
                    btnPreLoadCase1.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase2.FlatStyle = FlatStyle.Standard
                    btnPreLoadCase3.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase4.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase5.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase6.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase7.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase8.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase9.FlatStyle = FlatStyle.Flat
                Case Is = 3
                    tcPreLoadCase.SelectedIndex = 0
                    btnPreLoadCase3.Select()
                    btnPreLoadCase3_Click(btnPreLoadCase3, EventArgs.Empty)
                    btnPrevious.Enabled = True
                    btnNext.Enabled = True
                    btnOK.Enabled = True
                    lblSelLoadCase.Text = "Selected Load case : Load case " & i_selpreloadcase
                    btnPreLoadCase1.ForeColor = Drawing.Color.Black
                    btnPreLoadCase2.ForeColor = Drawing.Color.Black
                    btnPreLoadCase3.ForeColor = Drawing.Color.DarkBlue
                    btnPreLoadCase4.ForeColor = Drawing.Color.Black
                    btnPreLoadCase5.ForeColor = Drawing.Color.Black
                    btnPreLoadCase6.ForeColor = Drawing.Color.Black
                    btnPreLoadCase7.ForeColor = Drawing.Color.Black
                    btnPreLoadCase8.ForeColor = Drawing.Color.Black
                    btnPreLoadCase9.ForeColor = Drawing.Color.Black
                    btnPreLoadCase1.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase2.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase3.FlatStyle = FlatStyle.Standard
                    btnPreLoadCase4.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase5.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase6.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase7.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase8.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase9.FlatStyle = FlatStyle.Flat
                Case Is = 4
                    tcPreLoadCase.SelectedIndex = 0
                    btnPreLoadCase4.Select()
                    btnPreLoadCase4_Click(btnPreLoadCase4, EventArgs.Empty)
                    btnPrevious.Enabled = True
                    btnNext.Enabled = True
                    btnOK.Enabled = True
                    lblSelLoadCase.Text = "Selected Load case : Load case " & i_selpreloadcase
                    btnPreLoadCase1.ForeColor = Drawing.Color.Black
                    btnPreLoadCase2.ForeColor = Drawing.Color.Black
                    btnPreLoadCase3.ForeColor = Drawing.Color.Black
                    btnPreLoadCase4.ForeColor = Drawing.Color.DarkBlue
                    btnPreLoadCase5.ForeColor = Drawing.Color.Black
                    btnPreLoadCase6.ForeColor = Drawing.Color.Black
                    btnPreLoadCase7.ForeColor = Drawing.Color.Black
                    btnPreLoadCase8.ForeColor = Drawing.Color.Black
                    btnPreLoadCase9.ForeColor = Drawing.Color.Black
                    btnPreLoadCase1.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase2.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase3.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase4.FlatStyle = FlatStyle.Standard
                    btnPreLoadCase5.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase6.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase7.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase8.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase9.FlatStyle = FlatStyle.Flat
                Case Is = 5
                    ' Cases 5 to 8 are on the second tab page, index 1.
                    tcPreLoadCase.SelectedIndex = 1
                    btnPreLoadCase5.Select()
                    btnPreLoadCase5_Click(btnPreLoadCase5, EventArgs.Empty)
                    btnPrevious.Enabled = True
                    btnNext.Enabled = True
                    btnOK.Enabled = True
                    lblSelLoadCase.Text = "Selected Load case : Load case " & i_selpreloadcase
                    btnPreLoadCase1.ForeColor = Drawing.Color.Black
                    btnPreLoadCase2.ForeColor = Drawing.Color.Black
                    btnPreLoadCase3.ForeColor = Drawing.Color.Black
                    btnPreLoadCase4.ForeColor = Drawing.Color.Black
                    btnPreLoadCase5.ForeColor = Drawing.Color.DarkBlue
                    btnPreLoadCase6.ForeColor = Drawing.Color.Black
                    btnPreLoadCase7.ForeColor = Drawing.Color.Black
                    btnPreLoadCase8.ForeColor = Drawing.Color.Black
                    btnPreLoadCase9.ForeColor = Drawing.Color.Black
                    btnPreLoadCase1.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase2.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase3.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase4.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase5.FlatStyle = FlatStyle.Standard
                    btnPreLoadCase6.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase7.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase8.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase9.FlatStyle = FlatStyle.Flat
                Case Is = 6
                    tcPreLoadCase.SelectedIndex = 1
                    btnPreLoadCase6.Select()
                    btnPreLoadCase6_Click(btnPreLoadCase6, EventArgs.Empty)
                    btnPrevious.Enabled = True
                    btnNext.Enabled = True
                    btnOK.Enabled = True
                    lblSelLoadCase.Text = "Selected Load case : Load case " & i_selpreloadcase
                    btnPreLoadCase1.ForeColor = Drawing.Color.Black
                    btnPreLoadCase2.ForeColor = Drawing.Color.Black
                    btnPreLoadCase3.ForeColor = Drawing.Color.Black
                    btnPreLoadCase4.ForeColor = Drawing.Color.Black
                    btnPreLoadCase5.ForeColor = Drawing.Color.Black
                    btnPreLoadCase6.ForeColor = Drawing.Color.DarkBlue
                    btnPreLoadCase7.ForeColor = Drawing.Color.Black
                    btnPreLoadCase8.ForeColor = Drawing.Color.Black
                    btnPreLoadCase9.ForeColor = Drawing.Color.Black
                    btnPreLoadCase1.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase2.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase3.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase4.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase5.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase6.FlatStyle = FlatStyle.Standard
                    btnPreLoadCase7.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase8.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase9.FlatStyle = FlatStyle.Flat
                Case Is = 7
                    tcPreLoadCase.SelectedIndex = 1
                    btnPreLoadCase7.Select()
                    btnPreLoadCase7_Click(btnPreLoadCase7, EventArgs.Empty)
                    btnPrevious.Enabled = True
                    btnNext.Enabled = True
                    btnOK.Enabled = True
                    lblSelLoadCase.Text = "Selected Load case : Load case " & i_selpreloadcase
                    btnPreLoadCase1.ForeColor = Drawing.Color.Black
                    btnPreLoadCase2.ForeColor = Drawing.Color.Black
                    btnPreLoadCase3.ForeColor = Drawing.Color.Black
                    btnPreLoadCase4.ForeColor = Drawing.Color.Black
                    btnPreLoadCase5.ForeColor = Drawing.Color.Black
                    btnPreLoadCase6.ForeColor = Drawing.Color.Black
                    btnPreLoadCase7.ForeColor = Drawing.Color.DarkBlue
                    btnPreLoadCase8.ForeColor = Drawing.Color.Black
                    btnPreLoadCase9.ForeColor = Drawing.Color.Black
                    btnPreLoadCase1.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase2.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase3.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase4.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase5.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase6.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase7.FlatStyle = FlatStyle.Standard
                    btnPreLoadCase8.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase9.FlatStyle = FlatStyle.Flat
                Case Is = 8
                    tcPreLoadCase.SelectedIndex = 1
                    btnPreLoadCase8.Select()
                    btnPreLoadCase8_Click(btnPreLoadCase8, EventArgs.Empty)
                    btnPrevious.Enabled = True
                    btnNext.Enabled = True
                    btnOK.Enabled = True
                    lblSelLoadCase.Text = "Selected Load case : Load case " & i_selpreloadcase
                    btnPreLoadCase1.ForeColor = Drawing.Color.Black
                    btnPreLoadCase2.ForeColor = Drawing.Color.Black
                    btnPreLoadCase3.ForeColor = Drawing.Color.Black
                    btnPreLoadCase4.ForeColor = Drawing.Color.Black
                    btnPreLoadCase5.ForeColor = Drawing.Color.Black
                    btnPreLoadCase6.ForeColor = Drawing.Color.Black
                    btnPreLoadCase7.ForeColor = Drawing.Color.Black
                    btnPreLoadCase8.ForeColor = Drawing.Color.DarkBlue
                    btnPreLoadCase9.ForeColor = Drawing.Color.Black
                    btnPreLoadCase1.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase2.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase3.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase4.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase5.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase6.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase7.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase8.FlatStyle = FlatStyle.Standard
                    btnPreLoadCase9.FlatStyle = FlatStyle.Flat
                Case Is = 9
                    ' Case 9 sits on the last tab, so Next is turned off here, matching what
                    ' tcPreLoadCase_SelectedIndexChanged does for index 2.
                    tcPreLoadCase.SelectedIndex = 2
                    btnPreLoadCase9.Select()
                    btnPreLoadCase9_Click(btnPreLoadCase9, EventArgs.Empty)
                    btnPrevious.Enabled = True
                    ' Previous stays on because tab 2 can still step back to tab 1.
                    btnNext.Enabled = False
                    btnOK.Enabled = True
                    lblSelLoadCase.Text = "Selected Load case : Load case " & i_selpreloadcase
                    btnPreLoadCase1.ForeColor = Drawing.Color.Black
                    btnPreLoadCase2.ForeColor = Drawing.Color.Black
                    btnPreLoadCase3.ForeColor = Drawing.Color.Black
                    btnPreLoadCase4.ForeColor = Drawing.Color.Black
                    btnPreLoadCase5.ForeColor = Drawing.Color.Black
                    btnPreLoadCase6.ForeColor = Drawing.Color.Black
                    btnPreLoadCase7.ForeColor = Drawing.Color.Black
                    btnPreLoadCase8.ForeColor = Drawing.Color.Black
                    btnPreLoadCase9.ForeColor = Drawing.Color.DarkBlue
                    btnPreLoadCase1.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase2.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase3.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase4.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase5.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase6.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase7.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase8.FlatStyle = FlatStyle.Flat
                    btnPreLoadCase9.FlatStyle = FlatStyle.Standard
            End Select
            ' Final OK state on a restore: off only when iANALYSIS is 1000 and on for every other
            ' value, overriding the per-case settings above. For example, iANALYSIS 0 with stored
            ' case 7 ends with OK enabled.
            If Globvar_frm01.iANALYSIS = 1000 Then
                btnOK.Enabled = False
            Else
                btnOK.Enabled = True
            End If

            ' Written again so the label shows the stored number even when it matched no Case
            ' branch.
            lblSelLoadCase.Text = "Selected Load case : Load case " & i_selpreloadcase

        End If

        ' Only case 1's title is set in code, with a line break before the second part.
        lblPreLoad1.Text = "Load Case 1 : Circular Shaped Dual Tire Tandem Axle Load with" & vbCrLf & " Uniform Pressure"

        ' Fonts are applied after all texts, images and enabled states are in place.
        SetFonts()

    End Sub
    ''' <summary>
    ''' Selects case 1. It records the number, shows it in lblSelLoadCase, draws button 1 dark blue
    ''' in standard style and the other eight black and flat, then fills the d_ fields. With
    ''' d_lfactor 39.37: d_l1 = 1.22 × 39.37 = 48.0314, d_s1 = 0.37 × 39.37 = 14.5669, and the four
    ''' sizes are 0.09 × 39.37 = 3.5433. Load also calls this to restore a stored case 1.
    ''' </summary>
    Private Sub btnPreLoadCase1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreLoadCase1.Click


        i_selpreloadcase = 1
        lblSelLoadCase.Text = "Selected Load case : Load case " & i_selpreloadcase

        btnPreLoadCase1.ForeColor = Drawing.Color.DarkBlue
        btnPreLoadCase2.ForeColor = Drawing.Color.Black
        btnPreLoadCase3.ForeColor = Drawing.Color.Black
        btnPreLoadCase4.ForeColor = Drawing.Color.Black
        btnPreLoadCase5.ForeColor = Drawing.Color.Black
        btnPreLoadCase6.ForeColor = Drawing.Color.Black
        btnPreLoadCase7.ForeColor = Drawing.Color.Black
        btnPreLoadCase8.ForeColor = Drawing.Color.Black
        btnPreLoadCase9.ForeColor = Drawing.Color.Black
        btnPreLoadCase1.FlatStyle = FlatStyle.Standard
        btnPreLoadCase2.FlatStyle = FlatStyle.Flat
        btnPreLoadCase3.FlatStyle = FlatStyle.Flat
        btnPreLoadCase4.FlatStyle = FlatStyle.Flat
        btnPreLoadCase5.FlatStyle = FlatStyle.Flat
        btnPreLoadCase6.FlatStyle = FlatStyle.Flat
        btnPreLoadCase7.FlatStyle = FlatStyle.Flat
        btnPreLoadCase8.FlatStyle = FlatStyle.Flat
        btnPreLoadCase9.FlatStyle = FlatStyle.Flat

        ' Formatting with n4 and converting back with CDbl rounds each dimension to four decimals.
        ' Both steps use the current culture, so the decimal separator survives the text round
        ' trip.
        d_l1 = CDbl(String.Format("{0:n4}", 1.22 * d_lfactor))
        d_s1 = CDbl(String.Format("{0:n4}", 0.37 * d_lfactor))
        d_xc = CDbl(String.Format("{0:n4}", 0.09 * d_lfactor))
        d_yc = CDbl(String.Format("{0:n4}", 0.09 * d_lfactor))
        d_xe = CDbl(String.Format("{0:n4}", 0.09 * d_lfactor))
        d_ye = CDbl(String.Format("{0:n4}", 0.09 * d_lfactor))
        ' The centre is not passed through the rounding: 3.26 × 39.37 = 128.3462, or 3.26 when
        ' d_lfactor is 1.
        d_Loadareacenter = 3.26 * d_lfactor

        ' OK follows iANALYSIS: enabled for 0, disabled for 1000, and left as it was for any other
        ' value. On a first visit, where Load turned OK off, another value would therefore keep it
        ' off. Cases 2 to 9 repeat this rule.
        If Globvar_frm01.iANALYSIS = 0 Then
            btnOK.Enabled = True
        ElseIf Globvar_frm01.iANALYSIS = 1000 Then
            btnOK.Enabled = False
        End If


    End Sub
    ''' <summary>
    ''' Case 2 shares case 1's sizes and d_s1, but sets d_l1 to 0 and uses centre 2.65 × d_lfactor.
    ''' With d_lfactor 1, the width OK computes is 0.09 + 0.09 + 0.37 = 0.55.
    ''' </summary>
    Private Sub btnPreLoadCase2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreLoadCase2.Click


        i_selpreloadcase = 2
        lblSelLoadCase.Text = "Selected Load case : Load case " & i_selpreloadcase

        btnPreLoadCase1.ForeColor = Drawing.Color.Black
        btnPreLoadCase2.ForeColor = Drawing.Color.DarkBlue
        btnPreLoadCase3.ForeColor = Drawing.Color.Black
        btnPreLoadCase4.ForeColor = Drawing.Color.Black
        btnPreLoadCase5.ForeColor = Drawing.Color.Black
        btnPreLoadCase6.ForeColor = Drawing.Color.Black
        btnPreLoadCase7.ForeColor = Drawing.Color.Black
        btnPreLoadCase8.ForeColor = Drawing.Color.Black
        btnPreLoadCase9.ForeColor = Drawing.Color.Black
        btnPreLoadCase1.FlatStyle = FlatStyle.Flat
        btnPreLoadCase2.FlatStyle = FlatStyle.Standard
        btnPreLoadCase3.FlatStyle = FlatStyle.Flat
        btnPreLoadCase4.FlatStyle = FlatStyle.Flat
        btnPreLoadCase5.FlatStyle = FlatStyle.Flat
        btnPreLoadCase6.FlatStyle = FlatStyle.Flat
        btnPreLoadCase7.FlatStyle = FlatStyle.Flat
        btnPreLoadCase8.FlatStyle = FlatStyle.Flat
        btnPreLoadCase9.FlatStyle = FlatStyle.Flat

        ' Zero times either factor stays 0, so d_l1 is 0 in both unit sets.
        d_l1 = CDbl(String.Format("{0:n4}", 0 * d_lfactor))
        d_s1 = CDbl(String.Format("{0:n4}", 0.37 * d_lfactor))
        d_xc = CDbl(String.Format("{0:n4}", 0.09 * d_lfactor))
        d_yc = CDbl(String.Format("{0:n4}", 0.09 * d_lfactor))
        d_xe = CDbl(String.Format("{0:n4}", 0.09 * d_lfactor))
        d_ye = CDbl(String.Format("{0:n4}", 0.09 * d_lfactor))
        d_Loadareacenter = 2.65 * d_lfactor

        If Globvar_frm01.iANALYSIS = 0 Then
            btnOK.Enabled = True
        ElseIf Globvar_frm01.iANALYSIS = 1000 Then
            btnOK.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Case 3 uses two different sizes: d_xc and d_xe from 1.2 / 10 = 0.12, and d_yc and d_ye from
    ''' 0.6 / 10 = 0.06. With d_lfactor 39.37 these become 4.7244 and 2.3622, and the width on OK is
    ''' 2.3622 + 2.3622 + 14.5669 = 19.2913.
    ''' </summary>
    Private Sub btnPreLoadCase3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreLoadCase3.Click


        i_selpreloadcase = 3
        lblSelLoadCase.Text = "Selected Load case : Load case " & i_selpreloadcase

        btnPreLoadCase1.ForeColor = Drawing.Color.Black
        btnPreLoadCase2.ForeColor = Drawing.Color.Black
        btnPreLoadCase3.ForeColor = Drawing.Color.DarkBlue
        btnPreLoadCase4.ForeColor = Drawing.Color.Black
        btnPreLoadCase5.ForeColor = Drawing.Color.Black
        btnPreLoadCase6.ForeColor = Drawing.Color.Black
        btnPreLoadCase7.ForeColor = Drawing.Color.Black
        btnPreLoadCase8.ForeColor = Drawing.Color.Black
        btnPreLoadCase9.ForeColor = Drawing.Color.Black
        btnPreLoadCase1.FlatStyle = FlatStyle.Flat
        btnPreLoadCase2.FlatStyle = FlatStyle.Flat
        btnPreLoadCase3.FlatStyle = FlatStyle.Standard
        btnPreLoadCase4.FlatStyle = FlatStyle.Flat
        btnPreLoadCase5.FlatStyle = FlatStyle.Flat
        btnPreLoadCase6.FlatStyle = FlatStyle.Flat
        btnPreLoadCase7.FlatStyle = FlatStyle.Flat
        btnPreLoadCase8.FlatStyle = FlatStyle.Flat
        btnPreLoadCase9.FlatStyle = FlatStyle.Flat

        d_l1 = CDbl(String.Format("{0:n4}", 1.22 * d_lfactor))
        d_s1 = CDbl(String.Format("{0:n4}", 0.37 * d_lfactor))
        ' Division and multiplication run left to right, so the base is divided by 10 first and
        ' then scaled by d_lfactor.
        d_xc = CDbl(String.Format("{0:n4}", 1.2 / 10 * d_lfactor))
        d_yc = CDbl(String.Format("{0:n4}", 0.6 / 10 * d_lfactor))
        d_xe = CDbl(String.Format("{0:n4}", 1.2 / 10 * d_lfactor))
        d_ye = CDbl(String.Format("{0:n4}", 0.6 / 10 * d_lfactor))
        d_Loadareacenter = 3.29 * d_lfactor

        If Globvar_frm01.iANALYSIS = 0 Then
            btnOK.Enabled = True
        ElseIf Globvar_frm01.iANALYSIS = 1000 Then
            btnOK.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Case 4: d_xc and d_xe from 1 / 10 = 0.1, d_yc and d_ye from 0.9 / 10 = 0.09, and centre
    ''' 3.27. With d_lfactor 39.37, d_xc becomes 3.937 and d_yc 3.5433.
    ''' </summary>
    Private Sub btnPreLoadCase4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreLoadCase4.Click

        i_selpreloadcase = 4
        lblSelLoadCase.Text = "Selected Load case : Load case " & i_selpreloadcase


        btnPreLoadCase1.ForeColor = Drawing.Color.Black
        btnPreLoadCase2.ForeColor = Drawing.Color.Black
        btnPreLoadCase3.ForeColor = Drawing.Color.Black
        btnPreLoadCase4.ForeColor = Drawing.Color.DarkBlue
        btnPreLoadCase5.ForeColor = Drawing.Color.Black
        btnPreLoadCase6.ForeColor = Drawing.Color.Black
        btnPreLoadCase7.ForeColor = Drawing.Color.Black
        btnPreLoadCase8.ForeColor = Drawing.Color.Black
        btnPreLoadCase9.ForeColor = Drawing.Color.Black
        btnPreLoadCase1.FlatStyle = FlatStyle.Flat
        btnPreLoadCase2.FlatStyle = FlatStyle.Flat
        btnPreLoadCase3.FlatStyle = FlatStyle.Flat
        btnPreLoadCase4.FlatStyle = FlatStyle.Standard
        btnPreLoadCase5.FlatStyle = FlatStyle.Flat
        btnPreLoadCase6.FlatStyle = FlatStyle.Flat
        btnPreLoadCase7.FlatStyle = FlatStyle.Flat
        btnPreLoadCase8.FlatStyle = FlatStyle.Flat
        btnPreLoadCase9.FlatStyle = FlatStyle.Flat

        d_l1 = CDbl(String.Format("{0:n4}", 1.22 * d_lfactor))
        d_s1 = CDbl(String.Format("{0:n4}", 0.37 * d_lfactor))
        d_xc = CDbl(String.Format("{0:n4}", 1 / 10 * d_lfactor))
        d_yc = CDbl(String.Format("{0:n4}", 0.9 / 10 * d_lfactor))
        d_xe = CDbl(String.Format("{0:n4}", 1 / 10 * d_lfactor))
        d_ye = CDbl(String.Format("{0:n4}", 0.9 / 10 * d_lfactor))
        d_Loadareacenter = 3.27 * d_lfactor

        If Globvar_frm01.iANALYSIS = 0 Then
            btnOK.Enabled = True
        ElseIf Globvar_frm01.iANALYSIS = 1000 Then
            btnOK.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Case 5 matches case 4 except for d_yc and d_ye, which use 0.95 / 10 = 0.095. With d_lfactor
    ''' 1, the width on OK is 0.095 + 0.095 + 0.37 = 0.56.
    ''' </summary>
    Private Sub btnPreLoadCase5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreLoadCase5.Click


        i_selpreloadcase = 5
        lblSelLoadCase.Text = "Selected Load case : Load case " & i_selpreloadcase


        btnPreLoadCase1.ForeColor = Drawing.Color.Black
        btnPreLoadCase2.ForeColor = Drawing.Color.Black
        btnPreLoadCase3.ForeColor = Drawing.Color.Black
        btnPreLoadCase4.ForeColor = Drawing.Color.Black
        btnPreLoadCase5.ForeColor = Drawing.Color.DarkBlue
        btnPreLoadCase6.ForeColor = Drawing.Color.Black
        btnPreLoadCase7.ForeColor = Drawing.Color.Black
        btnPreLoadCase8.ForeColor = Drawing.Color.Black
        btnPreLoadCase9.ForeColor = Drawing.Color.Black

        btnPreLoadCase1.FlatStyle = FlatStyle.Flat
        btnPreLoadCase2.FlatStyle = FlatStyle.Flat
        btnPreLoadCase3.FlatStyle = FlatStyle.Flat
        btnPreLoadCase4.FlatStyle = FlatStyle.Flat
        btnPreLoadCase5.FlatStyle = FlatStyle.Standard
        btnPreLoadCase6.FlatStyle = FlatStyle.Flat
        btnPreLoadCase7.FlatStyle = FlatStyle.Flat
        btnPreLoadCase8.FlatStyle = FlatStyle.Flat
        btnPreLoadCase9.FlatStyle = FlatStyle.Flat

        d_l1 = CDbl(String.Format("{0:n4}", 1.22 * d_lfactor))
        d_s1 = CDbl(String.Format("{0:n4}", 0.37 * d_lfactor))
        d_xc = CDbl(String.Format("{0:n4}", 1 / 10 * d_lfactor))
        d_yc = CDbl(String.Format("{0:n4}", 0.95 / 10 * d_lfactor))
        d_xe = CDbl(String.Format("{0:n4}", 1 / 10 * d_lfactor))
        d_ye = CDbl(String.Format("{0:n4}", 0.95 / 10 * d_lfactor))
        d_Loadareacenter = 3.27 * d_lfactor

        If Globvar_frm01.iANALYSIS = 0 Then
            btnOK.Enabled = True
        ElseIf Globvar_frm01.iANALYSIS = 1000 Then
            btnOK.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Case 6 uses case 4's sizes with d_l1 set to 0 and centre 2.66. It also enables OK before the
    ''' iANALYSIS rule, so for an iANALYSIS value other than 0 or 1000 OK ends up enabled here,
    ''' unlike in the other handlers.
    ''' </summary>
    Private Sub btnPreLoadCase6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreLoadCase6.Click

        i_selpreloadcase = 6
        lblSelLoadCase.Text = "Selected Load case : Load case " & i_selpreloadcase

        btnOK.Enabled = True


        btnPreLoadCase1.ForeColor = Drawing.Color.Black
        btnPreLoadCase2.ForeColor = Drawing.Color.Black
        btnPreLoadCase3.ForeColor = Drawing.Color.Black
        btnPreLoadCase4.ForeColor = Drawing.Color.Black
        btnPreLoadCase5.ForeColor = Drawing.Color.Black
        btnPreLoadCase6.ForeColor = Drawing.Color.DarkBlue
        btnPreLoadCase7.ForeColor = Drawing.Color.Black
        btnPreLoadCase8.ForeColor = Drawing.Color.Black
        btnPreLoadCase9.ForeColor = Drawing.Color.Black
        btnPreLoadCase1.FlatStyle = FlatStyle.Flat
        btnPreLoadCase2.FlatStyle = FlatStyle.Flat
        btnPreLoadCase3.FlatStyle = FlatStyle.Flat
        btnPreLoadCase4.FlatStyle = FlatStyle.Flat
        btnPreLoadCase5.FlatStyle = FlatStyle.Flat
        btnPreLoadCase6.FlatStyle = FlatStyle.Standard
        btnPreLoadCase7.FlatStyle = FlatStyle.Flat
        btnPreLoadCase8.FlatStyle = FlatStyle.Flat
        btnPreLoadCase9.FlatStyle = FlatStyle.Flat

        d_l1 = CDbl(String.Format("{0:n4}", 0 * d_lfactor))
        d_s1 = CDbl(String.Format("{0:n4}", 0.37 * d_lfactor))
        d_xc = CDbl(String.Format("{0:n4}", 1 / 10 * d_lfactor))
        d_yc = CDbl(String.Format("{0:n4}", 0.9 / 10 * d_lfactor))
        d_xe = CDbl(String.Format("{0:n4}", 1 / 10 * d_lfactor))
        d_ye = CDbl(String.Format("{0:n4}", 0.9 / 10 * d_lfactor))
        d_Loadareacenter = 2.66 * d_lfactor

        If Globvar_frm01.iANALYSIS = 0 Then
            btnOK.Enabled = True
        ElseIf Globvar_frm01.iANALYSIS = 1000 Then
            btnOK.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Case 7 sets d_s1 to 0 and all four sizes to 1.3 / 10 = 0.13, with centre 3.3. With d_lfactor
    ''' 39.37 each size becomes 5.1181, and the width on OK is 5.1181 × 2 = 10.2362.
    ''' </summary>
    Private Sub btnPreLoadCase7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreLoadCase7.Click


        i_selpreloadcase = 7
        lblSelLoadCase.Text = "Selected Load case : Load case " & i_selpreloadcase


        btnPreLoadCase1.ForeColor = Drawing.Color.Black
        btnPreLoadCase2.ForeColor = Drawing.Color.Black
        btnPreLoadCase3.ForeColor = Drawing.Color.Black
        btnPreLoadCase4.ForeColor = Drawing.Color.Black
        btnPreLoadCase5.ForeColor = Drawing.Color.Black
        btnPreLoadCase6.ForeColor = Drawing.Color.Black
        btnPreLoadCase7.ForeColor = Drawing.Color.DarkBlue
        btnPreLoadCase8.ForeColor = Drawing.Color.Black
        btnPreLoadCase9.ForeColor = Drawing.Color.Black
        btnPreLoadCase1.FlatStyle = FlatStyle.Flat
        btnPreLoadCase2.FlatStyle = FlatStyle.Flat
        btnPreLoadCase3.FlatStyle = FlatStyle.Flat
        btnPreLoadCase4.FlatStyle = FlatStyle.Flat
        btnPreLoadCase5.FlatStyle = FlatStyle.Flat
        btnPreLoadCase6.FlatStyle = FlatStyle.Flat
        btnPreLoadCase7.FlatStyle = FlatStyle.Standard
        btnPreLoadCase8.FlatStyle = FlatStyle.Flat
        btnPreLoadCase9.FlatStyle = FlatStyle.Flat

        d_l1 = CDbl(String.Format("{0:n4}", 1.22 * d_lfactor))
        d_s1 = CDbl(String.Format("{0:n4}", 0 * d_lfactor))
        d_xc = CDbl(String.Format("{0:n4}", 1.3 / 10 * d_lfactor))
        d_yc = CDbl(String.Format("{0:n4}", 1.3 / 10 * d_lfactor))
        d_xe = CDbl(String.Format("{0:n4}", 1.3 / 10 * d_lfactor))
        d_ye = CDbl(String.Format("{0:n4}", 1.3 / 10 * d_lfactor))
        d_Loadareacenter = 3.3 * d_lfactor

        If Globvar_frm01.iANALYSIS = 0 Then
            btnOK.Enabled = True
        ElseIf Globvar_frm01.iANALYSIS = 1000 Then
            btnOK.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Case 8: d_s1 is 0, d_xc and d_xe come from 1.6 / 20 = 0.08, d_yc and d_ye from 3.2 / 20 =
    ''' 0.16, and the centre is 3.25. With d_lfactor 39.37 that gives 3.1496 and 6.2992, and the
    ''' width on OK is 12.5984.
    ''' </summary>
    Private Sub btnPreLoadCase8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreLoadCase8.Click

        i_selpreloadcase = 8
        lblSelLoadCase.Text = "Selected Load case : Load case " & i_selpreloadcase


        btnPreLoadCase1.ForeColor = Drawing.Color.Black
        btnPreLoadCase2.ForeColor = Drawing.Color.Black
        btnPreLoadCase3.ForeColor = Drawing.Color.Black
        btnPreLoadCase4.ForeColor = Drawing.Color.Black
        btnPreLoadCase5.ForeColor = Drawing.Color.Black
        btnPreLoadCase6.ForeColor = Drawing.Color.Black
        btnPreLoadCase7.ForeColor = Drawing.Color.Black
        btnPreLoadCase8.ForeColor = Drawing.Color.DarkBlue
        btnPreLoadCase9.ForeColor = Drawing.Color.Black
        btnPreLoadCase1.FlatStyle = FlatStyle.Flat
        btnPreLoadCase2.FlatStyle = FlatStyle.Flat
        btnPreLoadCase3.FlatStyle = FlatStyle.Flat
        btnPreLoadCase4.FlatStyle = FlatStyle.Flat
        btnPreLoadCase5.FlatStyle = FlatStyle.Flat
        btnPreLoadCase6.FlatStyle = FlatStyle.Flat
        btnPreLoadCase7.FlatStyle = FlatStyle.Flat
        btnPreLoadCase8.FlatStyle = FlatStyle.Standard
        btnPreLoadCase9.FlatStyle = FlatStyle.Flat

        d_l1 = CDbl(String.Format("{0:n4}", 1.22 * d_lfactor))
        d_s1 = CDbl(String.Format("{0:n4}", 0 * d_lfactor))
        d_xc = CDbl(String.Format("{0:n4}", 1.6 / 20 * d_lfactor))
        d_yc = CDbl(String.Format("{0:n4}", 3.2 / 20 * d_lfactor))
        d_xe = CDbl(String.Format("{0:n4}", 1.6 / 20 * d_lfactor))
        d_ye = CDbl(String.Format("{0:n4}", 3.2 / 20 * d_lfactor))
        d_Loadareacenter = 3.25 * d_lfactor

        If Globvar_frm01.iANALYSIS = 0 Then
            btnOK.Enabled = True
        ElseIf Globvar_frm01.iANALYSIS = 1000 Then
            btnOK.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Case 9 sets exactly the same dimensions and centre as case 8. The two differ only in the
    ''' stored number, the highlighted button and the tab.
    ''' </summary>
    Private Sub btnPreLoadCase9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreLoadCase9.Click


        i_selpreloadcase = 9
        lblSelLoadCase.Text = "Selected Load case : Load case " & i_selpreloadcase

        btnPreLoadCase1.ForeColor = Drawing.Color.Black
        btnPreLoadCase2.ForeColor = Drawing.Color.Black
        btnPreLoadCase3.ForeColor = Drawing.Color.Black
        btnPreLoadCase4.ForeColor = Drawing.Color.Black
        btnPreLoadCase5.ForeColor = Drawing.Color.Black
        btnPreLoadCase6.ForeColor = Drawing.Color.Black
        btnPreLoadCase7.ForeColor = Drawing.Color.Black
        btnPreLoadCase8.ForeColor = Drawing.Color.Black
        btnPreLoadCase9.ForeColor = Drawing.Color.DarkBlue
        btnPreLoadCase1.FlatStyle = FlatStyle.Flat
        btnPreLoadCase2.FlatStyle = FlatStyle.Flat
        btnPreLoadCase3.FlatStyle = FlatStyle.Flat
        btnPreLoadCase4.FlatStyle = FlatStyle.Flat
        btnPreLoadCase5.FlatStyle = FlatStyle.Flat
        btnPreLoadCase6.FlatStyle = FlatStyle.Flat
        btnPreLoadCase7.FlatStyle = FlatStyle.Flat
        btnPreLoadCase8.FlatStyle = FlatStyle.Flat
        btnPreLoadCase9.FlatStyle = FlatStyle.Standard

        d_l1 = CDbl(String.Format("{0:n4}", 1.22 * d_lfactor))
        d_s1 = CDbl(String.Format("{0:n4}", 0 * d_lfactor))
        d_xc = CDbl(String.Format("{0:n4}", 1.6 / 20 * d_lfactor))
        d_yc = CDbl(String.Format("{0:n4}", 3.2 / 20 * d_lfactor))
        d_xe = CDbl(String.Format("{0:n4}", 1.6 / 20 * d_lfactor))
        d_ye = CDbl(String.Format("{0:n4}", 3.2 / 20 * d_lfactor))
        d_Loadareacenter = 3.25 * d_lfactor

        If Globvar_frm01.iANALYSIS = 0 Then
            btnOK.Enabled = True
        ElseIf Globvar_frm01.iANALYSIS = 1000 Then
            btnOK.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Commits the selected case. It resets dependent input state if the load-category number
    ''' changed, copies the d_ fields into the shared geometry variables, updates the main grid and
    ''' an input-tree icon, sets this form's done flag and clears those of the other loading forms,
    ''' then re-enables the main form and closes. Nothing here checks that a case handler ran; it
    ''' relies on OK staying disabled until one has.
    ''' </summary>
    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click


        '---------------------------------- Swith loading type (another type is defined for custum loading

        iTLTYPE = 0


        ' iLCASENOc holds the pending category. When it differs from the committed iLCASENO, the
        ' done and count flags for frm12, frm13 and frm14 drop to 0, and input-tree nodes 1 and 2
        ' go back to icon 0. The comparison must run before iLCASENO is overwritten below, or the
        ' two would always be equal.
        If iLCASENO <> iLCASENOc Then

            iFRM12DONE = 0
            iFRM12NOOFLOAD = 0
            iFRM13DONE = 0
            iFRM13NOOFLOAD = 0
            iFRM14DONE = 0
            iFRM14NOOFLOAD = 0

            frm01NEW.tvInput.Nodes(1).SelectedImageIndex = 0
            frm01NEW.tvInput.Nodes(1).ImageIndex = 0
            frm01NEW.tvInput.Nodes(2).SelectedImageIndex = 0
            frm01NEW.tvInput.Nodes(2).ImageIndex = 0
        End If

        ' The pending category and its name become the committed ones only here.
        sLCASE = sLCASEc
        iLCASENO = iLCASENOc

        ' dimageL2 is always 0 for these cases; the other six values are copied straight from the
        ' d_ fields.
        dimageL1 = d_l1
        dimageL2 = 0
        dimageS1 = d_s1
        dimageXC = d_xc
        dimageYC = d_yc
        dimageXE = d_xe
        dimageYE = d_ye

        ' For case 1 with d_lfactor 39.37, the width is 3.5433 + 3.5433 + 14.5669 = 21.6535.
        dLOADAREAWIDTH = d_yc + d_ye + d_s1

        ' Grid cell (1, 3) shows the committed case number, for example "(Load Case 8)". Cancel
        ' and Previous write category text into the same cell.
        frm01NEW.dgProInfo.Item(1, 3).Value = "PreDefined Load Cases " & vbCrLf & "(Load Case " & i_selpreloadcase & ")"

        ' Icon 1 on the child node that Load highlighted marks this step as done.
        frm01NEW.tvInput.Nodes(0).Nodes(0).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(0).Nodes(0).ImageIndex = 1

        ' The same unrounded centre feeds both globals. iPRELOADCASE is the value Load reads back
        ' to restore the case.
        dLOADINGAREACENTER = d_Loadareacenter
        dRESDYX = d_Loadareacenter
        iPRELOADCASE = i_selpreloadcase

        'THE FOLLOWING LINE SWITCHES ON THE RESPONSE MODULE
        iFRMLOADSIGNAL = 1


        ' Sets this form's done flag and clears iFRM07DONE, iFRM07_2DONE, iFRM07_4DONE,
        ' iFRM07_06DONE and iFRM06DONE.
        iFRM05DONE = 1
        iFRM07DONE = 0
        iFRM07_2DONE = 0
        iFRM07_4DONE = 0
        iFRM07_06DONE = 0
        iFRM06DONE = 0

        iFRMLOADFINISH = 1

        ' Counts commits made through this form.
        iFRM05NOOFLOAD = iFRM05NOOFLOAD + 1

        ' Re-enables everything Load disabled and clears the tree selection. It then calls
        ' btnRunAnalysis_enabled after every flag above is set, so that call sees the new state.
        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvResults.Enabled = True
        frm01NEW.tvInput.SelectedNode = Nothing
        frm01NEW.btnRunAnalysis_enabled()

        ' Forces a collection, then disposes and closes the form. Nothing on the form is touched
        ' after these calls.
        GC.Collect()
        Me.Dispose()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Leaves without committing. The d_ fields are dropped, and the done flags and grid text are
    ''' set to match the committed category in iLCASENO. For categories 2 to 6, iFRM05DONE becomes 0
    ''' and that category's own flags become 1; for category 1, iFRM05DONE is 1. A value outside 1–6
    ''' clears iFRM05DONE, leaves the grid text and iFRMLOADFINISH as they are, and still re-enables
    ''' the main form.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Categories other than 1 lose this form's done mark; the category 1 branch below sets it
        ' back to 1.
        If iLCASENO <> 1 Then
            iFRM05DONE = 0
        End If

        ' Each branch writes that category's label into grid cell (1, 3) and sets iFRMLOADFINISH
        ' to 1.
        If iLCASENO = 1 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "Pre-Defined Load Cases"
            iFRM05DONE = 1

            iFRMLOADFINISH = 1

        ElseIf iLCASENO = 2 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "User-Selected  Pre-Defined " & vbCrLf & "Axle/Tire Configuration (Uniform Pressure)"
            iFRM07DONE = 1

            iFRMLOADFINISH = 1

        ElseIf iLCASENO = 3 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "User-Selected Tire Configuration and Contact Pressure Distribution from Database"
            iFRM07_1DONE = 1
            iFRM07_2DONE = 1

            iFRMLOADFINISH = 1

        ElseIf iLCASENO = 4 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "Semi-Trailor Truck Including Vehicle Dynamics"
            iFRM07_3DONE = 1
            iFRM07_4DONE = 1

            iFRMLOADFINISH = 1

        ElseIf iLCASENO = 5 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "Special Non-Highway Vehicles"
            iFRM07_05DONE = 1
            iFRM07_06DONE = 1

            iFRMLOADFINISH = 1

        ElseIf iLCASENO = 6 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "User-Input Tire Configuration and Contact Pressure Distribution"
            iFRM06DONE = 1
            iFRM06DONE = 1

            iFRMLOADFINISH = 1
        End If


        ' Re-enables the main form and the trees that Load disabled.
        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvResults.Enabled = True
        frm01NEW.tvInput.SelectedNode = Nothing

        ' Same teardown order as btOK_Click: collect, dispose, then close.
        GC.Collect()
        Me.Dispose()
        Me.Close()

    End Sub
    ''' <summary>
    ''' Writes the committed category's text back into grid cell (1, 3), then either returns to
    ''' frm04LoadCases from the first tab or steps back one tab. The text is rewritten on every
    ''' click, even when only the tab changes.
    ''' </summary>
    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        If iLCASENO = 1 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "Pre-Defined Load Cases"
        ElseIf iLCASENO = 2 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "User-Selected  Pre-Defined " & vbCrLf & "Axle/Tire Configuration (Uniform Pressure)"
        ElseIf iLCASENO = 3 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "User-Selected Tire Configuration and Contact Pressure Distribution from Database"
        ElseIf iLCASENO = 4 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "Semi-Trailor Truck Including Vehicle Dynamics"
        ElseIf iLCASENO = 5 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "Special Non-Highway Vehicles"
        ElseIf iLCASENO = 6 Then
            frm01NEW.dgProInfo.Item(1, 3).Value = "User-Input Tire Configuration and Contact Pressure Distribution"
        End If

        ' From tab 0 the form hands back to frm04LoadCases, clearing iFRM05DONE unless the
        ' committed category is 1, as Cancel does. This handler does not re-enable frm01NEW or its
        ' trees, which Load disabled.
        If tcPreLoadCase.SelectedIndex = 0 Then

            If iLCASENO <> 1 Then
                iFRM05DONE = 0
            End If

            frm04LoadCases.Show()
            frm04LoadCases.BringToFront()
            Me.Close()
        ElseIf tcPreLoadCase.SelectedIndex = 1 Or tcPreLoadCase.SelectedIndex = 2 Then
            ' Tab 1 goes to 0 and tab 2 to 1. The change raises
            ' tcPreLoadCase_SelectedIndexChanged, which resets Previous and Next.
            tcPreLoadCase.SelectedIndex = tcPreLoadCase.SelectedIndex - 1
        End If

    End Sub
    ''' <summary>
    ''' Keeps the navigation buttons in step with the tab. Previous is on for every page because tab
    ''' 0 leads back to frm04LoadCases, and Next is off only on the last page, index 2. Any other
    ''' index changes nothing.
    ''' </summary>
    Private Sub tcPreLoadCase_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcPreLoadCase.SelectedIndexChanged
        If tcPreLoadCase.SelectedIndex = 0 Then
            btnPrevious.Enabled = True
            btnNext.Enabled = True
        ElseIf tcPreLoadCase.SelectedIndex = 1 Then
            btnPrevious.Enabled = True
            btnNext.Enabled = True
        ElseIf tcPreLoadCase.SelectedIndex = 2 Then
            btnPrevious.Enabled = True
            btnNext.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Moves forward one tab from 0 or 1. On tab 2, Next is already off, and this check keeps the
    ''' index from going past the last page.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        If tcPreLoadCase.SelectedIndex = 0 Or tcPreLoadCase.SelectedIndex = 1 Then
            tcPreLoadCase.SelectedIndex = tcPreLoadCase.SelectedIndex + 1
        End If

    End Sub

End Class
