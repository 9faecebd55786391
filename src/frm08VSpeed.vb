''' <summary>
''' Dialog for the dynamic load coefficient (DLC). In table mode (i_dlctype 0) the DLC is
''' interpolated by vehicle speed from an 11-point table chosen by suspension, roughness and data
''' source. In regression mode (i_dlctype 1) it comes from a formula in speed and roughness. Nothing
''' reaches the shared GlobVar_frm08 settings until OK.
''' </summary>
Public Class frm08VSpeed

    ''' <summary>
    ''' 0 means table mode and 1 means regression mode. Only the two option-button handlers set it,
    ''' and OK and Load branch on it.
    ''' </summary>
    Dim i_dlctype As Integer = 0
    ''' <summary>
    ''' Vehicle speed, copied once in Load from GlobVar_frm04_1.dVSPEED and not assigned anywhere
    ''' else in this class. DLCInter compares it against a grid whose units follow
    ''' GlobVar_frm02.iUNITS, so it is taken to be in those same units.
    ''' </summary>
    Dim d_vspeed As Double = 0.0
    ''' <summary>
    ''' Text of the chosen table suspension, taken from cbbVSUSPENSION.SelectedItem. OK commits it
    ''' as sVSUSPENSION only in table mode, and Load reads it back only when the last commit was in
    ''' table mode.
    ''' </summary>
    Dim s_vsuspension As String
    ''' <summary>
    ''' Text of the chosen roughness entry. For the default suspension it is the single placeholder
    ''' entry that cbbVSUSPENSION_SelectedIndexChanged adds.
    ''' </summary>
    Dim s_roadrough As String
    ''' <summary>
    ''' Text of the chosen data source. It becomes Nothing whenever cbbSourceData has no selection.
    ''' </summary>
    Dim s_database As String
    ''' <summary>
    ''' Table suspension index, 0 to 4, with 0 as the default that gives a DLC of 0.0. It supplies
    ''' the first digit of both the two-digit and the three-digit table keys.
    ''' </summary>
    Dim i_vsuspensionindex As Integer = 0
    ''' <summary>
    ''' Roughness index, 0 to 2 for a real suspension and 0 for the default one. It supplies the
    ''' second digit of the table keys, and the table lookups are skipped while it is negative.
    ''' </summary>
    Dim i_roadroughindex As Integer = 0
    ''' <summary>
    ''' Source index and third digit of the table key. It mirrors cbbSourceData.SelectedIndex, so it
    ''' becomes -1 whenever that combo loses its selection. Handlers that clear and then reselect
    ''' the combo copy it to a local first.
    ''' </summary>
    Dim i_databaseindex As Integer = 0
    ''' <summary>
    ''' Regression roughness, taken from txtRoadRough only after it parses to a positive whole
    ''' number. It stays 0 until then, and rbDataBase_CheckedChanged keeps OK disabled while it is
    ''' 0.
    ''' </summary>
    Dim d_roughr As Double = 0.0
    ''' <summary>
    ''' Current DLC for whichever mode's handler ran last. The table handlers set it to the
    ''' interpolated value or to 0.0, and the regression handlers set it from a formula. OK commits
    ''' it as dDLC in both modes.
    ''' </summary>
    Dim d_dlcr As Double = 0.0
    ''' <summary>
    ''' Regression axle type, 0 or 1. It picks the suspension list in
    ''' cbbAxleType_SelectedIndexChanged and the formula set in every regression computation.
    ''' </summary>
    Dim i_axletype As Integer = 0
    ''' <summary>
    ''' Text of the chosen axle type. It is committed as sAXLETYPE in regression mode only.
    ''' </summary>
    Dim s_axletype As String
    ''' <summary>
    ''' Regression suspension index within the list for the current axle type: 0 to 4 for axle type
    ''' 0 and 0 to 3 for axle type 1. On commit it overwrites the same global index that table mode
    ''' uses.
    ''' </summary>
    Dim i_vsuspensionindexr As Integer = 0
    ''' <summary>
    ''' Regression suspension text, read from cbbVSuspensionr when OK is clicked.
    ''' </summary>
    Dim s_vsuspensionr As String
    ''' <summary>
    ''' Two-digit key made of the suspension index followed by the roughness index, e.g. suspension
    ''' 3 with roughness 1 gives "31", which converts to 31. It selects which data sources are
    ''' offered.
    ''' </summary>
    Dim selectdata As Integer = 0
    ''' <summary>
    ''' Eleven values, indices 0 to 10, one for each speed grid point in DLCInter. It is refilled
    ''' from the table selects and read by DLCInter.
    ''' </summary>
    Dim d_dlc(10) As Double

    ''' <summary>
    ''' Commits the dialog. Only the fields of the active mode are written, but iVSUSPENSIONINDEX
    ''' and sVSUSPENSION are shared by both modes, so the last commit decides which mode's
    ''' suspension they hold. Load uses iDLCTYPE to tell which set to read back.
    ''' </summary>
    Private Sub cbtOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' The mode is written first. On the next opening Load reads it to decide whether the
        ' shared suspension fields, and the rest of the commit, describe a table choice or a
        ' regression choice.
        GlobVar_frm08.iDLCTYPE = i_dlctype
        ' Each branch writes only its own mode's globals. The other mode's globals keep whatever
        ' an earlier commit left in them, and Load ignores them while the mode flag points the
        ' other way.
        If i_dlctype = 0 Then
            GlobVar_frm08.iVSUSPENSIONINDEX = i_vsuspensionindex
            GlobVar_frm08.iROADROUGHINDEX = i_roadroughindex
            ' This can be -1 when no source was selected, as with the default suspension. On
            ' restore, rbDataBase_CheckedChanged pushes it back into cbbSourceData only when the
            ' suspension index is above 0.
            GlobVar_frm08.iDATABASEINDEX = i_databaseindex
            GlobVar_frm08.sVSUSPENSION = s_vsuspension
            GlobVar_frm08.sROADROUGH = s_roadrough
            GlobVar_frm08.sDATABASE = s_database
        ElseIf i_dlctype = 1 Then
            ' The regression suspension is read from the combo at commit time; the other
            ' regression fields were kept up to date by their handlers.
            i_vsuspensionindexr = Me.cbbVSuspensionr.SelectedIndex
            ' SelectedItem is an Object and is converted to String here. With no selection it is
            ' Nothing and SelectedIndex is -1.
            s_vsuspensionr = Me.cbbVSuspensionr.SelectedItem
            ' The axle type index and text were kept current by cbbAxleType_SelectedIndexChanged,
            ' so they are copied as they are.
            GlobVar_frm08.iAXLETYPE = i_axletype
            GlobVar_frm08.iVSUSPENSIONINDEX = i_vsuspensionindexr
            ' This is the last roughness that passed the positive whole-number check in
            ' txtRoadRough_TextChanged. An invalid entry that is still showing in the box leaves
            ' this value unchanged.
            GlobVar_frm08.dROADROUGH = d_roughr
            GlobVar_frm08.sAXLETYPE = s_axletype
            GlobVar_frm08.sVSUSPENSION = s_vsuspensionr
        End If
        ' Written in both modes. In table mode it is the interpolated value, and it is 0.0 for the
        ' default suspension.
        GlobVar_frm08.dDLC = d_dlcr

        ' Counts commits. Load treats any value above 0 as "restore the previous choice" instead
        ' of starting from defaults.
        GlobVar_frm08.iFRM8NOOFLOAD = GlobVar_frm08.iFRM8NOOFLOAD + 1

        ' Set to 1 on every commit and never cleared in this class. Cancel does not touch it.
        GlobVar_frm08.iFRM8DONE = 1

        ' Gives the tree entry for this step image 1 in both selected and unselected states,
        ' matching iFRM8DONE = 1.
        frm01NEW.tvInput.Nodes(0).Nodes(1).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(0).Nodes(1).ImageIndex = 1
        ' Leaves tvInput with no selected node once the dialog is done.
        frm01NEW.tvInput.SelectedNode = Nothing

        ' Load disabled the main form and its trees while this dialog is open. Both OK and Cancel
        ' must enable them again, or the main window stays locked.
        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvResults.Enabled = True

        ' Closing comes last, after the commit and after the main form has been enabled again.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Locks the main form, sets the roughness unit label, then either sets first-time defaults or
    ''' restores the last committed choice. Fonts are applied last and replace the designer fonts.
    ''' </summary>
    Private Sub frm07VEHICLESPEED_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Raises this dialog above the main form, which is disabled just below.
        Me.BringToFront()

        ' The main form and three of its trees stay disabled while the dialog is open. The OK and
        ' Cancel handlers turn them back on.
        frm01NEW.Enabled = False
        frm01NEW.tvInput.Enabled = False
        frm01NEW.tvProject.Enabled = False
        frm01NEW.tvResults.Enabled = False

        ' DLCInter reads the same units flag to choose its speed grid. With 1 the grid is in km/h,
        ' and otherwise it is the km/h grid divided by 1.6.
        If GlobVar_frm02.iUNITS = 1 Then
            ' Any units value other than 0 or 1 leaves the label's designer text in place.
            Me.Label11.Text = "counts/km"
        ElseIf GlobVar_frm02.iUNITS = 0 Then
            Me.Label11.Text = "counts/miles"
        End If

        ' Speed is read once here. Every table lookup and regression in this dialog uses this
        ' copy.
        d_vspeed = GlobVar_frm04_1.dVSPEED

        ' First opening: no commit exists yet, so table mode is shown with the default suspension
        ' and an empty, disabled DLC box.
        If GlobVar_frm08.iFRM8NOOFLOAD = 0 Then

            ' When this changes the check state, it raises rbDataBase_CheckedChanged. That handler
            ' sets table mode and pushes the current field values, which are 0 on a new form, into
            ' the combos.
            Me.rbDataBase.Checked = True

            ' These are assigned after the option is checked, so they only confirm the initial
            ' values the handler already used.
            Me.i_roadroughindex = 0
            Me.i_vsuspensionindex = 0
            ' Clearing the source selection raises cbbSourceData_SelectedIndexChanged when the
            ' index actually changes, and that handler writes -1 into i_databaseindex.
            Me.cbbSourceData.SelectedIndex = -1
            Me.cbbSourceData.Enabled = False
            Me.txtxDLCTable.Enabled = False
            Me.txtxDLCTable.Text = ""

        ElseIf GlobVar_frm08.iFRM8NOOFLOAD > 0 Then

            ' Clearing both options first makes the later assignment of True a real change. That
            ' raises CheckedChanged, which shows the right panel and pushes the restored indices
            ' into the combos.
            i_dlctype = GlobVar_frm08.iDLCTYPE
            ' The committed DLC is restored first. The handlers raised by checking an option below
            ' then recompute it from the restored selections.
            d_dlcr = GlobVar_frm08.dDLC
            Me.rbDataBase.Checked = False
            Me.rbRegressionEq.Checked = False


            If i_dlctype = 0 Then

                ' The fields must be filled before the option is checked, because the
                ' CheckedChanged handler copies them into the combos.
                i_vsuspensionindex = GlobVar_frm08.iVSUSPENSIONINDEX
                s_vsuspension = GlobVar_frm08.sVSUSPENSION
                i_roadroughindex = GlobVar_frm08.iROADROUGHINDEX
                s_roadrough = GlobVar_frm08.sROADROUGH
                i_databaseindex = GlobVar_frm08.iDATABASEINDEX
                s_database = GlobVar_frm08.sDATABASE
                ' Checking this option raises rbDataBase_CheckedChanged. The handler for
                ' rbRegressionEq does not fire, because that option was already cleared above.
                Me.rbDataBase.Checked = True

            ElseIf i_dlctype = 1 Then

                ' Same order rule for regression mode: the axle type and suspension must be
                ' restored before rbRegressionEq is checked.
                i_axletype = GlobVar_frm08.iAXLETYPE
                s_axletype = GlobVar_frm08.sAXLETYPE
                i_vsuspensionindexr = GlobVar_frm08.iVSUSPENSIONINDEX
                s_vsuspensionr = GlobVar_frm08.sVSUSPENSION
                d_roughr = GlobVar_frm08.dROADROUGH
                ' Checking this option raises rbRegressionEq_CheckedChanged, which restores the
                ' axle type, the suspension and the roughness text in that order.
                Me.rbRegressionEq.Checked = True

            End If

            ' This runs after the option handlers, which enable OK. Putting it first would let
            ' them re-enable OK when the analysis flag is 1000.
            If Globvar_frm01.iANALYSIS = 1000 Then
                ' A stored analysis value of 1000 opens the dialog with OK disabled. Cancel stays
                ' available.
                Me.btnOK.Enabled = False
            Else
                Me.btnOK.Enabled = True
            End If

        End If

        ' Fonts are set after all selection work, so none of the handlers above depend on them.
        SetFonts()
    End Sub

    ''' <summary>
    ''' Every font uses the second family of CGetFonts.FntFC, so that collection must hold at least
    ''' two families or indexing fails here.
    ''' </summary>
    Sub SetFonts()
        ' The form gets 8.25 point and every control below gets 9 point. All of them use the
        ' second family of the collection. The last argument is the GDI character set, given here
        ' as 0.
        Me.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        ' The panels and the group box are given explicit fonts, so their children no longer
        ' inherit the form's 8.25 point font.
        Me.paRegEqn.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.paTable.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        ' Every label is set one by one, so a label added to the form keeps its designer font
        ' unless a line is added here.
        Me.Label1.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        ' The three text boxes for the DLC results and the roughness entry.
        Me.txtDLCEq.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoadRough.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtxDLCTable.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        Me.RichTextBox1.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox2.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        ' Both mode option buttons.
        Me.rbDataBase.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbRegressionEq.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        ' All five combos. Each table and regression combo gets the same 9 point font.
        Me.cbbAxleType.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbbROADROUGH.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbbSourceData.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbbVSUSPENSION.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbbVSuspensionr.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        ' The OK and Cancel buttons are set last.
        Me.cbtCANCEL.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Font = New System.Drawing.Font(ThreeDMoveAnalysis.CGetFonts.FntFC.Families(1), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Show opens the converter modelessly, so this dialog stays usable while it is open. The
        ' option handlers show this button in table mode and hide it in regression mode.
        frmUConvertVSpeed.Show()
    End Sub

    Private Sub txtVSPEED_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Rebuilds the roughness and data-source lists for the chosen table suspension and reloads the
    ''' DLC table. Index 0 is "Default (DLC = 0.0)", which gives one roughness entry, no source and
    ''' a DLC of 0.0.
    ''' </summary>
    Private Sub cbbVSUSPENSION_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbVSUSPENSION.SelectedIndexChanged

        ' SelectedItem is converted to String. It is Nothing when the combo is set to -1.
        s_vsuspension = cbbVSUSPENSION.SelectedItem
        Me.i_vsuspensionindex = Me.cbbVSUSPENSION.SelectedIndex
        ' Built before the roughness list is rebuilt, so it still uses the previous roughness
        ' index.
        Me.selectdata = CStr(i_vsuspensionindex) & CStr(i_roadroughindex)

        ' Suspension 0 gets an empty source list. That leaves the key at 0 or 00, which matches
        ' none of the cases below.
        If Me.i_vsuspensionindex = 0 Then

            ' The default suspension has no picture, so any earlier image is removed.
            Me.pbSuspension.Image = Nothing

            Me.cbbROADROUGH.Items.Clear()
            ' One placeholder entry keeps index 0 valid for the roughness combo while no real
            ' table applies.
            cbbROADROUGH.Items.Add("Default (DLC = 0.0)")

            ' Raises cbbROADROUGH_SelectedIndexChanged if the index changes. With suspension 0,
            ' that handler clears and disables the source combo.
            Me.cbbROADROUGH.SelectedIndex = 0

            Me.cbbSourceData.Items.Clear()
            Me.cbbSourceData.SelectedIndex = -1
            Me.cbbSourceData.Enabled = False
            Me.txtxDLCTable.Text = ""
            Me.txtxDLCTable.Enabled = False
            d_dlcr = 0.0

        ElseIf Me.i_vsuspensionindex = 1 Then

            ' The file name is joined to sIMAGESFOLDER by plain concatenation, so the folder value
            ' must already end with a path separator. The Bitmap constructor throws if the file
            ' cannot be opened.
            Me.pbSuspension.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AirBag.jpg")
            Me.cbbROADROUGH.Items.Clear()

            ' Indices 0, 1 and 2 of this list become the second digit of the table keys. All four
            ' real suspensions use the same three entries.
            Me.cbbROADROUGH.Items.Add("Smooth")
            Me.cbbROADROUGH.Items.Add("Average")
            Me.cbbROADROUGH.Items.Add("Rough")

            ' Source selection is possible only for a real suspension. The default branch above
            ' disables it.
            Me.cbbSourceData.Enabled = True

        ElseIf Me.i_vsuspensionindex = 2 Then

            ' This branch differs from suspension 1 only in its picture. Its roughness entries and
            ' source handling are the same.
            Me.pbSuspension.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "Leafspring.jpg")
            Me.cbbROADROUGH.Items.Clear()
            Me.cbbROADROUGH.Items.Add("Smooth")
            Me.cbbROADROUGH.Items.Add("Average")
            Me.cbbROADROUGH.Items.Add("Rough")
            Me.cbbSourceData.Enabled = True

        ElseIf Me.i_vsuspensionindex = 3 Then

            Me.pbSuspension.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "wbeam.gif")
            Me.cbbROADROUGH.Items.Clear()
            Me.cbbROADROUGH.Items.Add("Smooth")
            Me.cbbROADROUGH.Items.Add("Average")
            Me.cbbROADROUGH.Items.Add("Rough")
            Me.cbbSourceData.Enabled = True

        ElseIf Me.i_vsuspensionindex = 4 Then

            ' The last real suspension. Its source list, built further down, has a single entry.
            Me.pbSuspension.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "Dyna.gif")
            Me.cbbROADROUGH.Items.Clear()
            Me.cbbROADROUGH.Items.Add("Smooth")
            Me.cbbROADROUGH.Items.Add("Average")
            Me.cbbROADROUGH.Items.Add("Rough")
            Me.cbbSourceData.Enabled = True

        End If

        If Me.i_vsuspensionindex = 0 Then
            ' For the default suspension, roughness stays pinned to the one placeholder entry.
            Me.cbbROADROUGH.SelectedIndex = 0
        ElseIf Me.i_vsuspensionindex > 0 Then

            ' Clearing the items already reset the selection, and -1 followed by the stored index
            ' makes the assignment a change. That raises cbbROADROUGH_SelectedIndexChanged with
            ' the previous roughness kept.
            Dim j As Integer = i_roadroughindex
            ' The stored roughness was copied to j first because this -1 assignment, if it changes
            ' the index, runs the roughness handler, which writes -1 into i_roadroughindex.
            cbbROADROUGH.SelectedIndex = -1
            cbbROADROUGH.SelectedIndex = j

        End If

        ' Source lists per suspension: 1 and 3 offer two sources, 2 offers a different second
        ' source, and 4 offers only one. The same table appears in
        ' cbbROADROUGH_SelectedIndexChanged and must be kept identical.
        Select Case Me.selectdata

            ' Key 10 is suspension 1 with the first roughness. The key is built before the
            ' roughness list was refilled, so it uses the previously stored roughness index.
            Case 10

                Me.cbbSourceData.Items.Clear()
                Me.cbbSourceData.Items.Add("Woodrooffe and LeBlanc (1986, 1995)")
                Me.cbbSourceData.Items.Add("Sweatman (1983)")
                ' Assigning the stored source may raise cbbSourceData_SelectedIndexChanged, which
                ' loads and interpolates the table for the new key. A stored -1 leaves the list
                ' unselected.
                Me.cbbSourceData.SelectedIndex = i_databaseindex

            Case 11

                Me.cbbSourceData.Items.Clear()
                Me.cbbSourceData.Items.Add("Woodrooffe and LeBlanc (1986, 1995)")
                Me.cbbSourceData.Items.Add("Sweatman (1983)")
                Me.cbbSourceData.SelectedIndex = i_databaseindex

            Case 12

                Me.cbbSourceData.Items.Clear()
                Me.cbbSourceData.Items.Add("Woodrooffe and LeBlanc (1986, 1995)")
                Me.cbbSourceData.Items.Add("Sweatman (1983)")
                Me.cbbSourceData.SelectedIndex = i_databaseindex

            ' Suspension 2 lists a different second source, so for this suspension source index 1
            ' selects the 2x1 tables.
            Case 20

                Me.cbbSourceData.Items.Clear()
                Me.cbbSourceData.Items.Add("Woodrooffe and LeBlanc (1986, 1995)")
                Me.cbbSourceData.Items.Add("Gillespie (1993)")
                Me.cbbSourceData.SelectedIndex = i_databaseindex

            Case 21

                Me.cbbSourceData.Items.Clear()
                Me.cbbSourceData.Items.Add("Woodrooffe and LeBlanc (1986, 1995)")
                Me.cbbSourceData.Items.Add("Gillespie (1993)")
                Me.cbbSourceData.SelectedIndex = i_databaseindex

            Case 22

                Me.cbbSourceData.Items.Clear()
                Me.cbbSourceData.Items.Add("Woodrooffe and LeBlanc (1986, 1995)")
                Me.cbbSourceData.Items.Add("Gillespie (1993)")
                Me.cbbSourceData.SelectedIndex = i_databaseindex

            ' Suspension 3 offers the same two sources as suspension 1, so source 1 here selects
            ' the 3x1 tables.
            Case 30

                Me.cbbSourceData.Items.Clear()
                Me.cbbSourceData.Items.Add("Woodrooffe and LeBlanc (1986, 1995)")
                Me.cbbSourceData.Items.Add("Sweatman (1983)")
                Me.cbbSourceData.SelectedIndex = i_databaseindex

            Case 31

                Me.cbbSourceData.Items.Clear()
                Me.cbbSourceData.Items.Add("Woodrooffe and LeBlanc (1986, 1995)")
                Me.cbbSourceData.Items.Add("Sweatman (1983)")
                Me.cbbSourceData.SelectedIndex = i_databaseindex

            Case 32

                Me.cbbSourceData.Items.Clear()
                Me.cbbSourceData.Items.Add("Woodrooffe and LeBlanc (1986, 1995)")
                Me.cbbSourceData.Items.Add("Sweatman (1983)")
                Me.cbbSourceData.SelectedIndex = i_databaseindex

            Case 40

                Me.cbbSourceData.Items.Clear()
                Me.cbbSourceData.Items.Add("Sweatman (1983)")
                ' Suspension 4 has a single source, so index 0 is forced whatever was stored.
                Me.cbbSourceData.SelectedIndex = 0

            Case 41

                Me.cbbSourceData.Items.Clear()
                Me.cbbSourceData.Items.Add("Sweatman (1983)")
                Me.cbbSourceData.SelectedIndex = 0

            Case 42

                Me.cbbSourceData.Items.Clear()
                Me.cbbSourceData.Items.Add("Sweatman (1983)")
                Me.cbbSourceData.SelectedIndex = 0

        End Select

        If Me.i_vsuspensionindex = 0 Then
            ' The default suspension keeps no source. If the index changes, the source handler
            ' stores -1 in i_databaseindex.
            Me.cbbSourceData.SelectedIndex = -1
        ElseIf Me.i_vsuspensionindex > 0 Then
            ' The stored source is copied before the reset on the next line. That reset runs
            ' cbbSourceData_SelectedIndexChanged, which would overwrite i_databaseindex with -1.
            Dim j As Integer = i_databaseindex
            Me.cbbSourceData.SelectedIndex = -1

            ' A stored source index past the end of the new list falls back to 0. For example,
            ' source 1 on suspension 1 becomes source 0 after switching to suspension 4, which has
            ' one entry.
            If Me.cbbSourceData.Items.Count >= (j + 1) Then
                ' A stored -1 also passes this test, since Count is always at least 0. The list
                ' then stays unselected and no table is loaded.
                Me.cbbSourceData.SelectedIndex = j
            Else
                ' Index 0 always exists here, because every real suspension's list has at least
                ' one entry.
                Me.cbbSourceData.SelectedIndex = 0
            End If

        End If

        ' The three-digit key is suspension, roughness, then source, e.g. 2, 1, 1 gives "211",
        ' which is 211. Each case holds DLC values for speeds 30, 35 ... 80 km/h. This whole table
        ' is repeated in cbbROADROUGH_SelectedIndexChanged and cbbSourceData_SelectedIndexChanged.
        ' Whichever control changed last supplies the DLC, so all three copies must match.
        If Me.i_vsuspensionindex > 0 And Me.i_roadroughindex >= 0 And i_databaseindex > -1 Then

            ' The three digits are concatenated as text and converted to Integer. For example,
            ' suspension 1, roughness 2 and source 0 give "120", which becomes 120.
            Dim vsuspension_roughness_data As Integer = CStr(i_vsuspensionindex) & CStr(i_roadroughindex) & CStr(i_databaseindex)

            ' Every key the combos can produce has a case below. An unmatched key would leave
            ' d_dlc holding the previously loaded table.
            Select Case vsuspension_roughness_data

                Case 100

                    ' Slot i holds the value at 30 + 5 × i km/h. In this table, speeds up to 40
                    ' get 0.03, and the value then rises by 0.0025 per step to 0.05 at 80.
                    d_dlc(0) = 0.03
                    d_dlc(1) = 0.03
                    d_dlc(2) = 0.03
                    d_dlc(3) = 0.0325
                    d_dlc(4) = 0.035
                    d_dlc(5) = 0.0375
                    d_dlc(6) = 0.04
                    d_dlc(7) = 0.0425
                    d_dlc(8) = 0.045
                    d_dlc(9) = 0.0475
                    d_dlc(10) = 0.05

                Case 110

                    d_dlc(0) = 0.04
                    d_dlc(1) = 0.04
                    d_dlc(2) = 0.04
                    d_dlc(3) = 0.045
                    d_dlc(4) = 0.05
                    d_dlc(5) = 0.055
                    d_dlc(6) = 0.06
                    d_dlc(7) = 0.0675
                    d_dlc(8) = 0.075
                    d_dlc(9) = 0.0825
                    d_dlc(10) = 0.09

                Case 120

                    d_dlc(0) = 0.05
                    d_dlc(1) = 0.05
                    d_dlc(2) = 0.05
                    d_dlc(3) = 0.0575
                    d_dlc(4) = 0.065
                    d_dlc(5) = 0.0725
                    d_dlc(6) = 0.08
                    d_dlc(7) = 0.085
                    d_dlc(8) = 0.09
                    d_dlc(9) = 0.095
                    d_dlc(10) = 0.1

                Case 200

                    ' Tables 200 and 300 hold identical values, so suspensions 2 and 3 give the
                    ' same DLC for the first roughness with source 0.
                    d_dlc(0) = 0.04
                    d_dlc(1) = 0.04
                    d_dlc(2) = 0.04
                    d_dlc(3) = 0.04
                    d_dlc(4) = 0.04
                    d_dlc(5) = 0.04
                    d_dlc(6) = 0.04
                    d_dlc(7) = 0.0475
                    d_dlc(8) = 0.055
                    d_dlc(9) = 0.0625
                    d_dlc(10) = 0.07

                Case 210

                    ' Worked example at 62 km/h: slots 6 and 7 hold 0.08 and 0.0925, so the result
                    ' is 0.08 + (0.0125 / 5) × 2 = 0.085.
                    d_dlc(0) = 0.05
                    d_dlc(1) = 0.05
                    d_dlc(2) = 0.05
                    d_dlc(3) = 0.0575
                    d_dlc(4) = 0.065
                    d_dlc(5) = 0.0725
                    d_dlc(6) = 0.08
                    d_dlc(7) = 0.0925
                    d_dlc(8) = 0.105
                    d_dlc(9) = 0.1175
                    d_dlc(10) = 0.13

                Case 220

                    ' From 60 km/h upward this table is flat, so any speed of 60 or more returns
                    ' 0.09.
                    d_dlc(0) = 0.08
                    d_dlc(1) = 0.08
                    d_dlc(2) = 0.08
                    d_dlc(3) = 0.0825
                    d_dlc(4) = 0.085
                    d_dlc(5) = 0.0875
                    d_dlc(6) = 0.09
                    d_dlc(7) = 0.09
                    d_dlc(8) = 0.09
                    d_dlc(9) = 0.09
                    d_dlc(10) = 0.09

                Case 300

                    d_dlc(0) = 0.04
                    d_dlc(1) = 0.04
                    d_dlc(2) = 0.04
                    d_dlc(3) = 0.04
                    d_dlc(4) = 0.04
                    d_dlc(5) = 0.04
                    d_dlc(6) = 0.04
                    d_dlc(7) = 0.0475
                    d_dlc(8) = 0.055
                    d_dlc(9) = 0.0625
                    d_dlc(10) = 0.07

                Case 310

                    d_dlc(0) = 0.08
                    d_dlc(1) = 0.08
                    d_dlc(2) = 0.08
                    d_dlc(3) = 0.08
                    d_dlc(4) = 0.08
                    d_dlc(5) = 0.08
                    d_dlc(6) = 0.08
                    d_dlc(7) = 0.115
                    d_dlc(8) = 0.15
                    d_dlc(9) = 0.185
                    d_dlc(10) = 0.22

                Case 320

                    d_dlc(0) = 0.08
                    d_dlc(1) = 0.08
                    d_dlc(2) = 0.08
                    d_dlc(3) = 0.0875
                    d_dlc(4) = 0.095
                    d_dlc(5) = 0.1025
                    d_dlc(6) = 0.11
                    d_dlc(7) = 0.145
                    d_dlc(8) = 0.18
                    d_dlc(9) = 0.215
                    d_dlc(10) = 0.25
                    ' data from Gillespie, 1993
                Case 201
                    ' The 2x1 tables already change between 30, 35 and 40, so low speeds are
                    ' interpolated too. Their last two values are equal, which makes 75 to 80
                    ' flat.
                    d_dlc(0) = 0.03
                    d_dlc(1) = 0.034
                    d_dlc(2) = 0.035
                    d_dlc(3) = 0.045
                    d_dlc(4) = 0.055
                    d_dlc(5) = 0.062
                    d_dlc(6) = 0.07
                    d_dlc(7) = 0.074
                    d_dlc(8) = 0.077
                    d_dlc(9) = 0.08
                    d_dlc(10) = 0.08

                Case 211
                    d_dlc(0) = 0.05
                    d_dlc(1) = 0.055
                    d_dlc(2) = 0.065
                    d_dlc(3) = 0.082
                    d_dlc(4) = 0.095
                    d_dlc(5) = 0.104
                    d_dlc(6) = 0.108
                    d_dlc(7) = 0.112
                    d_dlc(8) = 0.118
                    d_dlc(9) = 0.122
                    d_dlc(10) = 0.122

                Case 221
                    d_dlc(0) = 0.07
                    d_dlc(1) = 0.082
                    d_dlc(2) = 0.1
                    d_dlc(3) = 0.122
                    d_dlc(4) = 0.137
                    d_dlc(5) = 0.15
                    d_dlc(6) = 0.155
                    d_dlc(7) = 0.162
                    d_dlc(8) = 0.169
                    d_dlc(9) = 0.175
                    d_dlc(10) = 0.175

                Case 101

                    d_dlc(0) = 0.04
                    d_dlc(1) = 0.04
                    d_dlc(2) = 0.04
                    d_dlc(3) = 0.040125
                    d_dlc(4) = 0.04025
                    d_dlc(5) = 0.040375
                    d_dlc(6) = 0.0405
                    d_dlc(7) = 0.044125
                    d_dlc(8) = 0.04775
                    d_dlc(9) = 0.051375
                    d_dlc(10) = 0.055

                Case 111

                    ' This table falls from 0.07 at 40 to 0.012 at 60 and then rises to 0.14 at
                    ' 80, so here the DLC does not grow steadily with speed.
                    d_dlc(0) = 0.07
                    d_dlc(1) = 0.07
                    d_dlc(2) = 0.07
                    d_dlc(3) = 0.0555
                    d_dlc(4) = 0.041
                    d_dlc(5) = 0.0265
                    d_dlc(6) = 0.012
                    d_dlc(7) = 0.044
                    d_dlc(8) = 0.076
                    d_dlc(9) = 0.108
                    d_dlc(10) = 0.14

                Case 121

                    d_dlc(0) = 0.1
                    d_dlc(1) = 0.1
                    d_dlc(2) = 0.1
                    d_dlc(3) = 0.11125
                    d_dlc(4) = 0.1225
                    d_dlc(5) = 0.13375
                    d_dlc(6) = 0.145
                    d_dlc(7) = 0.155
                    d_dlc(8) = 0.165
                    d_dlc(9) = 0.175
                    d_dlc(10) = 0.185

                    ' data from sweatman (1983)
                Case 400

                    ' Suspension 4 has source 0 only, so keys 400, 410 and 420 are the only ones
                    ' it reaches.
                    d_dlc(0) = 0.04
                    d_dlc(1) = 0.04
                    d_dlc(2) = 0.04
                    d_dlc(3) = 0.045
                    d_dlc(4) = 0.05
                    d_dlc(5) = 0.055
                    d_dlc(6) = 0.06
                    d_dlc(7) = 0.0625
                    d_dlc(8) = 0.065
                    d_dlc(9) = 0.0675
                    d_dlc(10) = 0.07

                Case 410

                    d_dlc(0) = 0.1
                    d_dlc(1) = 0.1
                    d_dlc(2) = 0.1
                    d_dlc(3) = 0.1175
                    d_dlc(4) = 0.135
                    d_dlc(5) = 0.1525
                    d_dlc(6) = 0.17
                    d_dlc(7) = 0.1875
                    d_dlc(8) = 0.205
                    d_dlc(9) = 0.2225
                    d_dlc(10) = 0.24

                Case 420

                    d_dlc(0) = 0.13
                    d_dlc(1) = 0.13
                    d_dlc(2) = 0.13
                    d_dlc(3) = 0.17
                    d_dlc(4) = 0.21
                    d_dlc(5) = 0.25
                    d_dlc(6) = 0.29
                    d_dlc(7) = 0.3175
                    d_dlc(8) = 0.345
                    d_dlc(9) = 0.3725
                    d_dlc(10) = 0.4

                Case 301

                    ' For suspension 3 with source 1, the values rise from 0.03 at 40 to 0.1 at
                    ' 80.
                    d_dlc(0) = 0.03
                    d_dlc(1) = 0.03
                    d_dlc(2) = 0.03
                    d_dlc(3) = 0.035
                    d_dlc(4) = 0.04
                    d_dlc(5) = 0.045
                    d_dlc(6) = 0.05
                    d_dlc(7) = 0.0625
                    d_dlc(8) = 0.075
                    d_dlc(9) = 0.0875
                    d_dlc(10) = 0.1

                Case 311

                    d_dlc(0) = 0.075
                    d_dlc(1) = 0.075
                    d_dlc(2) = 0.075
                    d_dlc(3) = 0.09375
                    d_dlc(4) = 0.1125
                    d_dlc(5) = 0.13125
                    d_dlc(6) = 0.15
                    d_dlc(7) = 0.1725
                    d_dlc(8) = 0.195
                    d_dlc(9) = 0.2175
                    d_dlc(10) = 0.24

                Case 321

                    d_dlc(0) = 0.1
                    d_dlc(1) = 0.1
                    d_dlc(2) = 0.1
                    d_dlc(3) = 0.1275
                    d_dlc(4) = 0.155
                    d_dlc(5) = 0.1825
                    d_dlc(6) = 0.21
                    d_dlc(7) = 0.225
                    d_dlc(8) = 0.24
                    d_dlc(9) = 0.255
                    d_dlc(10) = 0.27

            End Select

        End If

        ' The box is filled only for a real suspension. FormatNumber rounds to 3 decimals for
        ' display only, and d_dlcr keeps full precision.
        If Me.cbbVSUSPENSION.SelectedIndex > 0 Then
            ' Interpolates the table loaded above at the speed read in Load. The result replaces
            ' any value computed by the handlers raised earlier in this method.
            d_dlcr = DLCInter(d_vspeed, d_dlc)
            ' FormatNumber shows three decimals, so 0.085 shows as 0.085 and 0.1234 would show as
            ' 0.123. d_dlcr itself is not rounded.
            Me.txtxDLCTable.Text = FormatNumber(d_dlcr, 3)
            Me.txtxDLCTable.Enabled = True
        Else
            ' The default suspension commits a DLC of exactly 0.0, and the box is emptied and
            ' disabled.
            d_dlcr = 0.0
            Me.txtxDLCTable.Text = ""
            Me.txtxDLCTable.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Reruns the source-list choice and table lookup when roughness changes. It mirrors the logic
    ''' of cbbVSUSPENSION_SelectedIndexChanged, with the key now built from the new roughness index.
    ''' </summary>
    Private Sub cbbROADROUGH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbROADROUGH.SelectedIndexChanged

        ' SelectedItem is converted to String. It is Nothing when the index is -1.
        s_roadrough = cbbROADROUGH.SelectedItem
        Me.i_roadroughindex = Me.cbbROADROUGH.SelectedIndex
        ' The key now uses the new roughness. For example, suspension 2 with roughness 2 gives
        ' "22", which becomes 22.
        Me.selectdata = CStr(i_vsuspensionindex) & CStr(i_roadroughindex)

        ' A key for suspension 0 matches no case, so its source list is not rebuilt here.
        Select Case Me.selectdata

            Case 10

                Me.cbbSourceData.Items.Clear()
                Me.cbbSourceData.Items.Add("Woodrooffe and LeBlanc (1986, 1995)")
                Me.cbbSourceData.Items.Add("Sweatman (1983)")
                Me.cbbSourceData.SelectedIndex = i_databaseindex

            Case 11

                Me.cbbSourceData.Items.Clear()
                Me.cbbSourceData.Items.Add("Woodrooffe and LeBlanc (1986, 1995)")
                Me.cbbSourceData.Items.Add("Sweatman (1983)")
                Me.cbbSourceData.SelectedIndex = i_databaseindex

            Case 12

                Me.cbbSourceData.Items.Clear()
                Me.cbbSourceData.Items.Add("Woodrooffe and LeBlanc (1986, 1995)")
                Me.cbbSourceData.Items.Add("Sweatman (1983)")
                Me.cbbSourceData.SelectedIndex = i_databaseindex

            Case 20

                Me.cbbSourceData.Items.Clear()
                Me.cbbSourceData.Items.Add("Woodrooffe and LeBlanc (1986, 1995)")
                Me.cbbSourceData.Items.Add("Gillespie (1993)")
                Me.cbbSourceData.SelectedIndex = i_databaseindex

            Case 21

                Me.cbbSourceData.Items.Clear()
                Me.cbbSourceData.Items.Add("Woodrooffe and LeBlanc (1986, 1995)")
                Me.cbbSourceData.Items.Add("Gillespie (1993)")
                Me.cbbSourceData.SelectedIndex = i_databaseindex

            Case 22

                Me.cbbSourceData.Items.Clear()
                Me.cbbSourceData.Items.Add("Woodrooffe and LeBlanc (1986, 1995)")
                Me.cbbSourceData.Items.Add("Gillespie (1993)")
                Me.cbbSourceData.SelectedIndex = i_databaseindex

            Case 30

                Me.cbbSourceData.Items.Clear()
                Me.cbbSourceData.Items.Add("Woodrooffe and LeBlanc (1986, 1995)")
                Me.cbbSourceData.Items.Add("Sweatman (1983)")
                Me.cbbSourceData.SelectedIndex = i_databaseindex

            Case 31

                Me.cbbSourceData.Items.Clear()
                Me.cbbSourceData.Items.Add("Woodrooffe and LeBlanc (1986, 1995)")
                Me.cbbSourceData.Items.Add("Sweatman (1983)")
                Me.cbbSourceData.SelectedIndex = i_databaseindex

            Case 32

                Me.cbbSourceData.Items.Clear()
                Me.cbbSourceData.Items.Add("Woodrooffe and LeBlanc (1986, 1995)")
                Me.cbbSourceData.Items.Add("Sweatman (1983)")
                Me.cbbSourceData.SelectedIndex = i_databaseindex

            Case 40

                Me.cbbSourceData.Items.Clear()
                Me.cbbSourceData.Items.Add("Sweatman (1983)")
                Me.cbbSourceData.SelectedIndex = 0

            Case 41

                Me.cbbSourceData.Items.Clear()
                Me.cbbSourceData.Items.Add("Sweatman (1983)")
                Me.cbbSourceData.SelectedIndex = 0

            Case 42

                Me.cbbSourceData.Items.Clear()
                Me.cbbSourceData.Items.Add("Sweatman (1983)")
                Me.cbbSourceData.SelectedIndex = 0

        End Select

        If Me.i_vsuspensionindex = 0 Then
            Me.cbbSourceData.SelectedIndex = -1
            ' Disabling the source combo keeps it unusable for the default suspension, whatever
            ' roughness event triggered this.
            Me.cbbSourceData.Enabled = False
        ElseIf Me.i_vsuspensionindex > 0 Then
            ' Resetting to -1 before assigning the stored index raises
            ' cbbSourceData_SelectedIndexChanged even when the number is unchanged, which reloads
            ' the table for the new roughness.
            Dim j As Integer = i_databaseindex
            Me.cbbSourceData.SelectedIndex = -1
            ' j is used rather than i_databaseindex, because the -1 assignment just ran the source
            ' handler, which set i_databaseindex to -1.
            Me.cbbSourceData.SelectedIndex = j
        End If

        ' This runs after the source handler that the line above may have raised, and it uses the
        ' same three indices, so it loads the same table.
        If Me.i_vsuspensionindex > 0 And Me.i_roadroughindex >= 0 And i_databaseindex > -1 Then

            ' The key is built the same way as in the other handlers. For example, 3, 1 and 1 give
            ' "311", which becomes 311.
            Dim vsuspression_roughness_data As Integer = CStr(i_vsuspensionindex) & CStr(i_roadroughindex) & CStr(i_databaseindex)

            ' This table matches the one in cbbVSUSPENSION_SelectedIndexChanged case for case.
            Select Case vsuspression_roughness_data

                Case 100

                    d_dlc(0) = 0.03
                    d_dlc(1) = 0.03
                    d_dlc(2) = 0.03
                    d_dlc(3) = 0.0325
                    d_dlc(4) = 0.035
                    d_dlc(5) = 0.0375
                    d_dlc(6) = 0.04
                    d_dlc(7) = 0.0425
                    d_dlc(8) = 0.045
                    d_dlc(9) = 0.0475
                    d_dlc(10) = 0.05

                Case 110

                    d_dlc(0) = 0.04
                    d_dlc(1) = 0.04
                    d_dlc(2) = 0.04
                    d_dlc(3) = 0.045
                    d_dlc(4) = 0.05
                    d_dlc(5) = 0.055
                    d_dlc(6) = 0.06
                    d_dlc(7) = 0.0675
                    d_dlc(8) = 0.075
                    d_dlc(9) = 0.0825
                    d_dlc(10) = 0.09

                Case 120

                    d_dlc(0) = 0.05
                    d_dlc(1) = 0.05
                    d_dlc(2) = 0.05
                    d_dlc(3) = 0.0575
                    d_dlc(4) = 0.065
                    d_dlc(5) = 0.0725
                    d_dlc(6) = 0.08
                    d_dlc(7) = 0.085
                    d_dlc(8) = 0.09
                    d_dlc(9) = 0.095
                    d_dlc(10) = 0.1

                Case 200

                    d_dlc(0) = 0.04
                    d_dlc(1) = 0.04
                    d_dlc(2) = 0.04
                    d_dlc(3) = 0.04
                    d_dlc(4) = 0.04
                    d_dlc(5) = 0.04
                    d_dlc(6) = 0.04
                    d_dlc(7) = 0.0475
                    d_dlc(8) = 0.055
                    d_dlc(9) = 0.0625
                    d_dlc(10) = 0.07

                Case 210

                    d_dlc(0) = 0.05
                    d_dlc(1) = 0.05
                    d_dlc(2) = 0.05
                    d_dlc(3) = 0.0575
                    d_dlc(4) = 0.065
                    d_dlc(5) = 0.0725
                    d_dlc(6) = 0.08
                    d_dlc(7) = 0.0925
                    d_dlc(8) = 0.105
                    d_dlc(9) = 0.1175
                    d_dlc(10) = 0.13

                Case 220

                    d_dlc(0) = 0.08
                    d_dlc(1) = 0.08
                    d_dlc(2) = 0.08
                    d_dlc(3) = 0.0825
                    d_dlc(4) = 0.085
                    d_dlc(5) = 0.0875
                    d_dlc(6) = 0.09
                    d_dlc(7) = 0.09
                    d_dlc(8) = 0.09
                    d_dlc(9) = 0.09
                    d_dlc(10) = 0.09

                Case 300

                    d_dlc(0) = 0.04
                    d_dlc(1) = 0.04
                    d_dlc(2) = 0.04
                    d_dlc(3) = 0.04
                    d_dlc(4) = 0.04
                    d_dlc(5) = 0.04
                    d_dlc(6) = 0.04
                    d_dlc(7) = 0.0475
                    d_dlc(8) = 0.055
                    d_dlc(9) = 0.0625
                    d_dlc(10) = 0.07

                Case 310

                    d_dlc(0) = 0.08
                    d_dlc(1) = 0.08
                    d_dlc(2) = 0.08
                    d_dlc(3) = 0.08
                    d_dlc(4) = 0.08
                    d_dlc(5) = 0.08
                    d_dlc(6) = 0.08
                    d_dlc(7) = 0.115
                    d_dlc(8) = 0.15
                    d_dlc(9) = 0.185
                    d_dlc(10) = 0.22

                Case 320

                    d_dlc(0) = 0.08
                    d_dlc(1) = 0.08
                    d_dlc(2) = 0.08
                    d_dlc(3) = 0.0875
                    d_dlc(4) = 0.095
                    d_dlc(5) = 0.1025
                    d_dlc(6) = 0.11
                    d_dlc(7) = 0.145
                    d_dlc(8) = 0.18
                    d_dlc(9) = 0.215
                    d_dlc(10) = 0.25
                    ' data from Gillespie, 1993
                Case 201
                    d_dlc(0) = 0.03
                    d_dlc(1) = 0.034
                    d_dlc(2) = 0.035
                    d_dlc(3) = 0.045
                    d_dlc(4) = 0.055
                    d_dlc(5) = 0.062
                    d_dlc(6) = 0.07
                    d_dlc(7) = 0.074
                    d_dlc(8) = 0.077
                    d_dlc(9) = 0.08
                    d_dlc(10) = 0.08

                Case 211
                    d_dlc(0) = 0.05
                    d_dlc(1) = 0.055
                    d_dlc(2) = 0.065
                    d_dlc(3) = 0.082
                    d_dlc(4) = 0.095
                    d_dlc(5) = 0.104
                    d_dlc(6) = 0.108
                    d_dlc(7) = 0.112
                    d_dlc(8) = 0.118
                    d_dlc(9) = 0.122
                    d_dlc(10) = 0.122

                Case 221
                    d_dlc(0) = 0.07
                    d_dlc(1) = 0.082
                    d_dlc(2) = 0.1
                    d_dlc(3) = 0.122
                    d_dlc(4) = 0.137
                    d_dlc(5) = 0.15
                    d_dlc(6) = 0.155
                    d_dlc(7) = 0.162
                    d_dlc(8) = 0.169
                    d_dlc(9) = 0.175
                    d_dlc(10) = 0.175

                Case 101

                    d_dlc(0) = 0.04
                    d_dlc(1) = 0.04
                    d_dlc(2) = 0.04
                    d_dlc(3) = 0.040125
                    d_dlc(4) = 0.04025
                    d_dlc(5) = 0.040375
                    d_dlc(6) = 0.0405
                    d_dlc(7) = 0.044125
                    d_dlc(8) = 0.04775
                    d_dlc(9) = 0.051375
                    d_dlc(10) = 0.055

                Case 111

                    d_dlc(0) = 0.07
                    d_dlc(1) = 0.07
                    d_dlc(2) = 0.07
                    d_dlc(3) = 0.0555
                    d_dlc(4) = 0.041
                    d_dlc(5) = 0.0265
                    d_dlc(6) = 0.012
                    d_dlc(7) = 0.044
                    d_dlc(8) = 0.076
                    d_dlc(9) = 0.108
                    d_dlc(10) = 0.14

                Case 121

                    d_dlc(0) = 0.1
                    d_dlc(1) = 0.1
                    d_dlc(2) = 0.1
                    d_dlc(3) = 0.11125
                    d_dlc(4) = 0.1225
                    d_dlc(5) = 0.13375
                    d_dlc(6) = 0.145
                    d_dlc(7) = 0.155
                    d_dlc(8) = 0.165
                    d_dlc(9) = 0.175
                    d_dlc(10) = 0.185

                Case 400

                    d_dlc(0) = 0.04
                    d_dlc(1) = 0.04
                    d_dlc(2) = 0.04
                    d_dlc(3) = 0.045
                    d_dlc(4) = 0.05
                    d_dlc(5) = 0.055
                    d_dlc(6) = 0.06
                    d_dlc(7) = 0.0625
                    d_dlc(8) = 0.065
                    d_dlc(9) = 0.0675
                    d_dlc(10) = 0.07

                Case 410

                    d_dlc(0) = 0.1
                    d_dlc(1) = 0.1
                    d_dlc(2) = 0.1
                    d_dlc(3) = 0.1175
                    d_dlc(4) = 0.135
                    d_dlc(5) = 0.1525
                    d_dlc(6) = 0.17
                    d_dlc(7) = 0.1875
                    d_dlc(8) = 0.205
                    d_dlc(9) = 0.2225
                    d_dlc(10) = 0.24

                Case 420

                    d_dlc(0) = 0.13
                    d_dlc(1) = 0.13
                    d_dlc(2) = 0.13
                    d_dlc(3) = 0.17
                    d_dlc(4) = 0.21
                    d_dlc(5) = 0.25
                    d_dlc(6) = 0.29
                    d_dlc(7) = 0.3175
                    d_dlc(8) = 0.345
                    d_dlc(9) = 0.3725
                    d_dlc(10) = 0.4

                Case 301

                    d_dlc(0) = 0.03
                    d_dlc(1) = 0.03
                    d_dlc(2) = 0.03
                    d_dlc(3) = 0.035
                    d_dlc(4) = 0.04
                    d_dlc(5) = 0.045
                    d_dlc(6) = 0.05
                    d_dlc(7) = 0.0625
                    d_dlc(8) = 0.075
                    d_dlc(9) = 0.0875
                    d_dlc(10) = 0.1

                Case 311

                    d_dlc(0) = 0.075
                    d_dlc(1) = 0.075
                    d_dlc(2) = 0.075
                    d_dlc(3) = 0.09375
                    d_dlc(4) = 0.1125
                    d_dlc(5) = 0.13125
                    d_dlc(6) = 0.15
                    d_dlc(7) = 0.1725
                    d_dlc(8) = 0.195
                    d_dlc(9) = 0.2175
                    d_dlc(10) = 0.24

                Case 321

                    d_dlc(0) = 0.1
                    d_dlc(1) = 0.1
                    d_dlc(2) = 0.1
                    d_dlc(3) = 0.1275
                    d_dlc(4) = 0.155
                    d_dlc(5) = 0.1825
                    d_dlc(6) = 0.21
                    d_dlc(7) = 0.225
                    d_dlc(8) = 0.24
                    d_dlc(9) = 0.255
                    d_dlc(10) = 0.27

            End Select

        End If

        ' The enabled state of the box depends on the combo's current index, so a default
        ' suspension clears the result even after a roughness change.
        If Me.cbbVSUSPENSION.SelectedIndex > 0 Then
            d_dlcr = DLCInter(d_vspeed, d_dlc)
            Me.txtxDLCTable.Text = FormatNumber(d_dlcr, 3)
            Me.txtxDLCTable.Enabled = True
        Else
            d_dlcr = 0.0
            Me.txtxDLCTable.Text = ""
            Me.txtxDLCTable.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' Leaves all GlobVar_frm08 values untouched, so the last committed choice, or none, stays in
    ''' force.
    ''' </summary>
    Private Sub cbtCANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbtCANCEL.Click

        ' These are the same controls that Load disabled, turned back on so that the main form can
        ' be used again.
        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvResults.Enabled = True

        ' Leaves tvInput with no selected node, as OK does.
        frm01NEW.tvInput.SelectedNode = Nothing
        ' Forces a full garbage collection before the form is released.
        GC.Collect()
        Me.Dispose()
        Me.Close()

    End Sub


    ''' <summary>
    ''' Both option buttons sit in GroupBox1, so one click raises this handler and
    ''' rbRegressionEq_CheckedChanged together. Each hides one panel and shows the other.
    ''' </summary>
    Private Sub rbDataBase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDataBase.CheckedChanged
        ' The unchecked branch below runs when the user switches to regression mode, because
        ' rbDataBase loses its check at that moment.
        If Me.rbDataBase.Checked = True Then

            ' Table mode is recorded as soon as the option is checked, so OK commits the table
            ' fields from then on.
            i_dlctype = 0

            ' The converter button is offered only alongside the table panel.
            Me.Button1.Enabled = True
            Me.Button1.Visible = True

            Me.paTable.Visible = True
            Me.paTable.Enabled = True
            ' Both panels are placed at the same point, (9, 69), and overlap. Visibility and
            ' z-order decide which one the user sees.
            Me.paTable.Location = New System.Drawing.Point(9, 69)
            Me.paTable.BringToFront()

            Me.paRegEqn.Visible = False
            Me.paRegEqn.Enabled = False
            Me.paRegEqn.SendToBack()

            ' Each assignment raises the combo handlers, which rebuild the dependent lists and
            ' recompute the DLC from the stored indices.
            Me.cbbVSUSPENSION.SelectedIndex = i_vsuspensionindex
            Me.cbbROADROUGH.SelectedIndex = i_roadroughindex
            ' The source list is empty for the default suspension, so an index is applied only for
            ' a real suspension.
            If Me.cbbVSUSPENSION.SelectedIndex > 0 Then
                Me.cbbSourceData.SelectedIndex = i_databaseindex
            End If

            ' In table mode OK is enabled even for the default suspension, which commits a DLC of
            ' 0.0.
            Me.btnOK.Enabled = True

        ElseIf Me.rbDataBase.Checked = False Then

            ' Hiding the converter button goes with hiding the table panel.
            Me.Button1.Enabled = False
            Me.Button1.Visible = False

            Me.paRegEqn.Visible = True
            Me.paRegEqn.Enabled = True

            ' The regression panel takes the same place the table panel had.
            Me.paRegEqn.Location = New System.Drawing.Point(9, 69)
            Me.paRegEqn.BringToFront()

            Me.paTable.Visible = False
            Me.paTable.Enabled = False
            Me.paTable.SendToBack()

            ' The table combos are refreshed even though their panel is hidden, so the table
            ' indices stay consistent if the user switches back.
            Me.cbbVSUSPENSION.SelectedIndex = i_vsuspensionindex
            Me.cbbROADROUGH.SelectedIndex = i_roadroughindex
            ' With no positive roughness stored there is no regression DLC to commit, so OK stays
            ' disabled.
            If d_roughr > 0.0 Then
                ' The Double is converted to text. For example, 120 becomes "120", and the change
                ' raises txtRoadRough_TextChanged, which recomputes the regression DLC.
                Me.txtRoadRough.Text = d_roughr
                Me.btnOK.Enabled = True
            Else
                Me.btnOK.Enabled = False
            End If

        End If

    End Sub

    Private Sub rbRegressionEq_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbRegressionEq.CheckedChanged

        ' This branch only shows the table panel and does not set i_dlctype. The rbDataBase
        ' handler, raised by the same click, records table mode.
        If Me.rbRegressionEq.Checked = False Then

            Me.Button1.Enabled = True
            Me.Button1.Visible = True

            Me.paTable.Visible = True
            Me.paTable.Enabled = True
            Me.paTable.Location = New System.Drawing.Point(9, 69)
            Me.paTable.BringToFront()

            Me.paRegEqn.Visible = False
            Me.paRegEqn.Enabled = False
            Me.paRegEqn.SendToBack()

        ElseIf Me.rbRegressionEq.Checked = True Then

            ' Regression mode is recorded here, and OK will then commit the axle type, the
            ' roughness and the regression suspension.
            i_dlctype = 1

            ' The converter button is hidden while the regression panel is shown.
            Me.Button1.Enabled = False
            Me.Button1.Visible = False

            Me.paRegEqn.Visible = True
            Me.paRegEqn.Enabled = True

            Me.paRegEqn.Location = New System.Drawing.Point(9, 69)
            Me.paRegEqn.BringToFront()

            Me.paTable.Visible = False
            Me.paTable.Enabled = False
            Me.paTable.SendToBack()

            ' The axle type must be set first, because its handler fills cbbVSuspensionr. Setting
            ' the suspension index on the empty list would be out of range.
            Me.cbbAxleType.SelectedIndex = Me.i_axletype
            ' Raises cbbVSuspensionr_SelectedIndexChanged when the index changes, which computes
            ' the regression DLC from the stored speed and roughness.
            Me.cbbVSuspensionr.SelectedIndex = Me.i_vsuspensionindexr

            ' Assigning the stored roughness raises txtRoadRough_TextChanged when the text
            ' differs, and that recomputes the DLC. A stored 0 shows in red and disables OK.
            Me.txtRoadRough.Text = d_roughr

        End If

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Reloads the DLC table for the chosen source and interpolates it at the stored speed. The key
    ''' needs all three selections, and -1 for the source skips the reload.
    ''' </summary>
    Private Sub cbbSourceData_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbSourceData.SelectedIndexChanged
        ' This becomes -1 whenever the combo is cleared or reset. The other handlers rely on that
        ' when they save the index before a reset.
        i_databaseindex = cbbSourceData.SelectedIndex
        ' SelectedItem is converted to String and is Nothing at index -1.
        s_database = cbbSourceData.SelectedItem

        ' The table is loaded only when a real suspension, a roughness and a source are all
        ' selected. A -1 source skips straight to the interpolation below, which then uses the
        ' table already in d_dlc.
        If Me.i_vsuspensionindex > 0 And Me.i_roadroughindex >= 0 And i_databaseindex > -1 Then

            ' The three digits are concatenated and converted. For example, suspension 2,
            ' roughness 0 and source 1 give "201", which becomes 201.
            Dim vsuspression_roughness_data As Integer = CStr(i_vsuspensionindex) & CStr(i_roadroughindex) & CStr(i_databaseindex)

            ' This is the third copy of the table, and it matches the two earlier copies case for
            ' case.
            Select Case vsuspression_roughness_data

                Case 100

                    d_dlc(0) = 0.03
                    d_dlc(1) = 0.03
                    d_dlc(2) = 0.03
                    d_dlc(3) = 0.0325
                    d_dlc(4) = 0.035
                    d_dlc(5) = 0.0375
                    d_dlc(6) = 0.04
                    d_dlc(7) = 0.0425
                    d_dlc(8) = 0.045
                    d_dlc(9) = 0.0475
                    d_dlc(10) = 0.05

                Case 110

                    d_dlc(0) = 0.04
                    d_dlc(1) = 0.04
                    d_dlc(2) = 0.04
                    d_dlc(3) = 0.045
                    d_dlc(4) = 0.05
                    d_dlc(5) = 0.055
                    d_dlc(6) = 0.06
                    d_dlc(7) = 0.0675
                    d_dlc(8) = 0.075
                    d_dlc(9) = 0.0825
                    d_dlc(10) = 0.09

                Case 120

                    d_dlc(0) = 0.05
                    d_dlc(1) = 0.05
                    d_dlc(2) = 0.05
                    d_dlc(3) = 0.0575
                    d_dlc(4) = 0.065
                    d_dlc(5) = 0.0725
                    d_dlc(6) = 0.08
                    d_dlc(7) = 0.085
                    d_dlc(8) = 0.09
                    d_dlc(9) = 0.095
                    d_dlc(10) = 0.1

                Case 200

                    d_dlc(0) = 0.04
                    d_dlc(1) = 0.04
                    d_dlc(2) = 0.04
                    d_dlc(3) = 0.04
                    d_dlc(4) = 0.04
                    d_dlc(5) = 0.04
                    d_dlc(6) = 0.04
                    d_dlc(7) = 0.0475
                    d_dlc(8) = 0.055
                    d_dlc(9) = 0.0625
                    d_dlc(10) = 0.07

                Case 210

                    d_dlc(0) = 0.05
                    d_dlc(1) = 0.05
                    d_dlc(2) = 0.05
                    d_dlc(3) = 0.0575
                    d_dlc(4) = 0.065
                    d_dlc(5) = 0.0725
                    d_dlc(6) = 0.08
                    d_dlc(7) = 0.0925
                    d_dlc(8) = 0.105
                    d_dlc(9) = 0.1175
                    d_dlc(10) = 0.13

                Case 220

                    d_dlc(0) = 0.08
                    d_dlc(1) = 0.08
                    d_dlc(2) = 0.08
                    d_dlc(3) = 0.0825
                    d_dlc(4) = 0.085
                    d_dlc(5) = 0.0875
                    d_dlc(6) = 0.09
                    d_dlc(7) = 0.09
                    d_dlc(8) = 0.09
                    d_dlc(9) = 0.09
                    d_dlc(10) = 0.09

                Case 300

                    d_dlc(0) = 0.04
                    d_dlc(1) = 0.04
                    d_dlc(2) = 0.04
                    d_dlc(3) = 0.04
                    d_dlc(4) = 0.04
                    d_dlc(5) = 0.04
                    d_dlc(6) = 0.04
                    d_dlc(7) = 0.0475
                    d_dlc(8) = 0.055
                    d_dlc(9) = 0.0625
                    d_dlc(10) = 0.07

                Case 310

                    d_dlc(0) = 0.08
                    d_dlc(1) = 0.08
                    d_dlc(2) = 0.08
                    d_dlc(3) = 0.08
                    d_dlc(4) = 0.08
                    d_dlc(5) = 0.08
                    d_dlc(6) = 0.08
                    d_dlc(7) = 0.115
                    d_dlc(8) = 0.15
                    d_dlc(9) = 0.185
                    d_dlc(10) = 0.22

                Case 320

                    d_dlc(0) = 0.08
                    d_dlc(1) = 0.08
                    d_dlc(2) = 0.08
                    d_dlc(3) = 0.0875
                    d_dlc(4) = 0.095
                    d_dlc(5) = 0.1025
                    d_dlc(6) = 0.11
                    d_dlc(7) = 0.145
                    d_dlc(8) = 0.18
                    d_dlc(9) = 0.215
                    d_dlc(10) = 0.25
                    ' data from Gillespie, 1993
                Case 201
                    d_dlc(0) = 0.03
                    d_dlc(1) = 0.034
                    d_dlc(2) = 0.035
                    d_dlc(3) = 0.045
                    d_dlc(4) = 0.055
                    d_dlc(5) = 0.062
                    d_dlc(6) = 0.07
                    d_dlc(7) = 0.074
                    d_dlc(8) = 0.077
                    d_dlc(9) = 0.08
                    d_dlc(10) = 0.08

                Case 211
                    d_dlc(0) = 0.05
                    d_dlc(1) = 0.055
                    d_dlc(2) = 0.065
                    d_dlc(3) = 0.082
                    d_dlc(4) = 0.095
                    d_dlc(5) = 0.104
                    d_dlc(6) = 0.108
                    d_dlc(7) = 0.112
                    d_dlc(8) = 0.118
                    d_dlc(9) = 0.122
                    d_dlc(10) = 0.122

                Case 221
                    d_dlc(0) = 0.07
                    d_dlc(1) = 0.082
                    d_dlc(2) = 0.1
                    d_dlc(3) = 0.122
                    d_dlc(4) = 0.137
                    d_dlc(5) = 0.15
                    d_dlc(6) = 0.155
                    d_dlc(7) = 0.162
                    d_dlc(8) = 0.169
                    d_dlc(9) = 0.175
                    d_dlc(10) = 0.175

                Case 101

                    d_dlc(0) = 0.04
                    d_dlc(1) = 0.04
                    d_dlc(2) = 0.04
                    d_dlc(3) = 0.040125
                    d_dlc(4) = 0.04025
                    d_dlc(5) = 0.040375
                    d_dlc(6) = 0.0405
                    d_dlc(7) = 0.044125
                    d_dlc(8) = 0.04775
                    d_dlc(9) = 0.051375
                    d_dlc(10) = 0.055

                Case 111

                    d_dlc(0) = 0.07
                    d_dlc(1) = 0.07
                    d_dlc(2) = 0.07
                    d_dlc(3) = 0.0555
                    d_dlc(4) = 0.041
                    d_dlc(5) = 0.0265
                    d_dlc(6) = 0.012
                    d_dlc(7) = 0.044
                    d_dlc(8) = 0.076
                    d_dlc(9) = 0.108
                    d_dlc(10) = 0.14

                Case 121

                    d_dlc(0) = 0.1
                    d_dlc(1) = 0.1
                    d_dlc(2) = 0.1
                    d_dlc(3) = 0.11125
                    d_dlc(4) = 0.1225
                    d_dlc(5) = 0.13375
                    d_dlc(6) = 0.145
                    d_dlc(7) = 0.155
                    d_dlc(8) = 0.165
                    d_dlc(9) = 0.175
                    d_dlc(10) = 0.185

                Case 400

                    d_dlc(0) = 0.04
                    d_dlc(1) = 0.04
                    d_dlc(2) = 0.04
                    d_dlc(3) = 0.045
                    d_dlc(4) = 0.05
                    d_dlc(5) = 0.055
                    d_dlc(6) = 0.06
                    d_dlc(7) = 0.0625
                    d_dlc(8) = 0.065
                    d_dlc(9) = 0.0675
                    d_dlc(10) = 0.07

                Case 410

                    d_dlc(0) = 0.1
                    d_dlc(1) = 0.1
                    d_dlc(2) = 0.1
                    d_dlc(3) = 0.1175
                    d_dlc(4) = 0.135
                    d_dlc(5) = 0.1525
                    d_dlc(6) = 0.17
                    d_dlc(7) = 0.1875
                    d_dlc(8) = 0.205
                    d_dlc(9) = 0.2225
                    d_dlc(10) = 0.24

                Case 420

                    d_dlc(0) = 0.13
                    d_dlc(1) = 0.13
                    d_dlc(2) = 0.13
                    d_dlc(3) = 0.17
                    d_dlc(4) = 0.21
                    d_dlc(5) = 0.25
                    d_dlc(6) = 0.29
                    d_dlc(7) = 0.3175
                    d_dlc(8) = 0.345
                    d_dlc(9) = 0.3725
                    d_dlc(10) = 0.4

                Case 301

                    d_dlc(0) = 0.03
                    d_dlc(1) = 0.03
                    d_dlc(2) = 0.03
                    d_dlc(3) = 0.035
                    d_dlc(4) = 0.04
                    d_dlc(5) = 0.045
                    d_dlc(6) = 0.05
                    d_dlc(7) = 0.0625
                    d_dlc(8) = 0.075
                    d_dlc(9) = 0.0875
                    d_dlc(10) = 0.1

                Case 311

                    d_dlc(0) = 0.075
                    d_dlc(1) = 0.075
                    d_dlc(2) = 0.075
                    d_dlc(3) = 0.09375
                    d_dlc(4) = 0.1125
                    d_dlc(5) = 0.13125
                    d_dlc(6) = 0.15
                    d_dlc(7) = 0.1725
                    d_dlc(8) = 0.195
                    d_dlc(9) = 0.2175
                    d_dlc(10) = 0.24

                Case 321

                    d_dlc(0) = 0.1
                    d_dlc(1) = 0.1
                    d_dlc(2) = 0.1
                    d_dlc(3) = 0.1275
                    d_dlc(4) = 0.155
                    d_dlc(5) = 0.1825
                    d_dlc(6) = 0.21
                    d_dlc(7) = 0.225
                    d_dlc(8) = 0.24
                    d_dlc(9) = 0.255
                    d_dlc(10) = 0.27

            End Select

        End If

        ' The result is shown only when a real suspension is selected. Otherwise d_dlcr is forced
        ' to 0.0.
        If Me.cbbVSUSPENSION.SelectedIndex > 0 Then
            d_dlcr = DLCInter(d_vspeed, d_dlc)
            Me.txtxDLCTable.Text = FormatNumber(d_dlcr, 3)
            Me.txtxDLCTable.Enabled = True
        Else
            d_dlcr = 0.0
            Me.txtxDLCTable.Text = ""
            Me.txtxDLCTable.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Regression DLC for the chosen suspension, using the stored speed and roughness. The same
    ''' formulas appear in txtRoadRough_TextChanged and cbbAxleType_SelectedIndexChanged, and all
    ''' three copies must stay identical.
    ''' </summary>
    Private Sub cbbVSuspensionr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbVSuspensionr.SelectedIndexChanged

        ' The locals carry the same values as the fields. The linear terms use these locals, and
        ' the powers and roots below are computed from the fields.
        Dim v_speed, roughness As Double

        v_speed = Me.d_vspeed
        roughness = Me.d_roughr

        ' Speed and roughness powers are computed once for the formulas. For example, speed 64 and
        ' roughness 100 give squares of 4096 and 10000 and square roots of 8 and 10.
        Dim v_speed_sq As Double = d_vspeed * d_vspeed
        Dim roughness_sq As Double = d_roughr * d_roughr
        ' The formulas take square roots of speed and roughness, so both are expected to be zero
        ' or positive. Roughness only ever takes positive values from the text box.
        Dim v_speed_sqrt As Double = System.Math.Sqrt(d_vspeed)
        ' Roughness is 0 before any valid entry, so before the first valid entry the formulas are
        ' evaluated with a roughness of 0.
        Dim roughness_sqrt As Double = System.Math.Sqrt(d_roughr)

        ' Axle type 0 lists five suspensions and axle type 1 lists four, which matches the index
        ' ranges handled here.
        If i_axletype = 0 Then

            ' Each suspension index has its own fitted polynomial in speed, roughness, their
            ' square roots, their squares and their products.
            If cbbVSuspensionr.SelectedIndex = 0 Then

                ' With speed and roughness both 0, this formula reduces to its constant, 0.356.
                d_dlcr = 0.356 - 0.0595 * v_speed_sqrt - 0.00118 * roughness + 0.0000505 * v_speed_sq + 0.0000753 * roughness * v_speed - 0.000342 * v_speed * roughness_sqrt - 0.00000000181 * roughness_sq * v_speed_sq + 0.00000000736 * roughness_sq * v_speed

                ' Only this suspension sets a picture. Choosing any other regression suspension
                ' leaves the last picture showing.
                pbSuspension.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "rt340.bmp")

            ElseIf cbbVSuspensionr.SelectedIndex = 1 Then

                d_dlcr = 0.371 - 0.0797 * v_speed_sqrt + 0.0505 * roughness_sqrt - 0.0125 * roughness + 0.0000769 * v_speed_sq - 0.000946 * v_speed * roughness_sqrt + 0.00193 * v_speed_sqrt * roughness - 0.00000000226 * roughness_sq * v_speed_sq + 0.00000337 * roughness_sq

            ElseIf cbbVSuspensionr.SelectedIndex = 2 Then

                ' Worked example with speed 64 and roughness 100: 0.6 − 0.152 × 8 + 0.00883 × 64 −
                ' 0.000275 × 100 + 0.000257 × 64 × 10 = 0.0861, which shows as 0.086.
                d_dlcr = 0.6 - 0.152 * v_speed_sqrt + 0.00883 * v_speed - 0.000275 * roughness + 0.000257 * v_speed * roughness_sqrt

            ElseIf cbbVSuspensionr.SelectedIndex = 3 Then

                ' Worked example with speed 64 and roughness 100: 0.259 − 0.36 + 0.110592 +
                ' 0.1306624 − 0.024781 gives about 0.1155, which shows as 0.115.
                d_dlcr = 0.259 - 0.045 * v_speed_sqrt + 0.000027 * v_speed_sq + 0.000000319 * roughness * v_speed_sq - 0.000000000605 * roughness_sq * v_speed_sq

            ElseIf cbbVSuspensionr.SelectedIndex = 4 Then

                ' The small constant and the negative root-of-roughness term can bring this result
                ' to zero or below at low speeds. The check below then flags the roughness.
                d_dlcr = 0.0337 - 0.0133 * roughness_sqrt - 0.0000174 * v_speed_sq + 0.000521 * v_speed * roughness_sqrt + 0.0000000634 * roughness * v_speed_sq

            End If

        ElseIf i_axletype = 1 Then

            ' Axle type 1 has four suspensions, indices 0 to 3. An index of 4 matches no branch
            ' here and leaves d_dlcr as it was.
            If cbbVSuspensionr.SelectedIndex = 0 Then

                d_dlcr = 0.00938 - 0.00824 * roughness_sqrt - 0.0000131 * v_speed_sq - 0.00000117 * roughness_sq + 0.000612 * v_speed * roughness_sqrt - 0.000000281 * roughness * v_speed_sq + 0.000000000451 * roughness_sq * v_speed_sq

            ElseIf cbbVSuspensionr.SelectedIndex = 1 Then

                ' This formula starts from a negative constant, so its sign depends on the speed
                ' and roughness terms, and non-positive results are rejected below.
                d_dlcr = -0.142 + 0.0131 * roughness_sqrt - 0.0000175 * v_speed_sq + 0.00000322 * roughness_sq - 0.0000492 * roughness * v_speed + 0.024 * v_speed_sqrt + 0.000000723 * roughness * v_speed_sq - 0.000000000805 * roughness_sq * v_speed_sq

            ElseIf cbbVSuspensionr.SelectedIndex = 2 Then

                ' This formula has no pure speed term. Speed enters only through its products with
                ' roughness.
                d_dlcr = 0.0956 - 0.0185 * roughness_sqrt + 0.00000236 * roughness_sq - 0.000316 * v_speed * roughness_sqrt + 0.000083 * roughness * v_speed - 0.000000213 * roughness_sq * v_speed

            ElseIf cbbVSuspensionr.SelectedIndex = 3 Then

                ' This is the only formula here with a plain linear speed term subtracted,
                ' alongside the roughness products.
                d_dlcr = 0.0998 - 0.0265 * roughness_sqrt - 0.00376 * v_speed + 0.00000555 * v_speed_sq + 0.00099 * v_speed * roughness_sqrt - 0.00000038 * roughness * v_speed_sq + 0.0000000215 * roughness_sq * v_speed

            End If

        End If

        ' The result is shown only while the roughness box holds a positive number. Otherwise the
        ' text colour, the DLC box and OK keep their earlier state.
        If IsNumeric(Me.txtRoadRough.Text) Then
            ' The entry is rounded before the comparison, and Math.Round rounds halves to even, so
            ' 0.4 and 0.5 both become 0 and fail the test, while 1.5 becomes 2.
            If System.Math.Round(CDbl(Me.txtRoadRough.Text)) > 0 Then
                ' A positive roughness with a non-positive DLC is marked in red and OK is
                ' disabled, the same as in txtRoadRough_TextChanged.
                If Me.d_dlcr > 0.0 Then
                    Me.txtDLCEq.Text = FormatNumber(d_dlcr, 3)
                    Me.txtRoadRough.ForeColor = Color.Black
                    Me.btnOK.Enabled = True
                Else
                    Me.txtRoadRough.ForeColor = Color.Red
                    Me.txtDLCEq.Text = ""
                    Me.btnOK.Enabled = False
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Checks the roughness entry and recomputes the regression DLC. Non-numeric, zero or negative
    ''' input, or a non-positive result, turns the text red, clears the DLC and disables OK.
    ''' </summary>
    Private Sub txtRoadRough_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRoadRough.TextChanged

        ' The same local pattern as the other regression handlers, so the formulas can be copied
        ' between them unchanged.
        Dim v_speed, roughness As Double

        ' An empty box is not numeric, so clearing the text turns it red and disables OK.
        If IsNumeric(Me.txtRoadRough.Text) Then
            ' For example, "0.4" rounds to 0 and "-3" rounds to -3, and both take the red branch
            ' below without touching d_roughr.
            If System.Math.Round(CDbl(Me.txtRoadRough.Text)) > 0 Then

                ' The entry is rounded to the nearest whole number, so a fractional entry such as
                ' 12.6 is used as 13.
                d_roughr = System.Math.Round(CDbl(Me.txtRoadRough.Text))
                ' These two lines turn the box black and enable OK before the formula runs. The
                ' check of the result further down can undo both.
                Me.txtRoadRough.ForeColor = Color.Black
                ' Enabling OK here is provisional. A non-positive DLC below disables it again.
                Me.btnOK.Enabled = True

                v_speed = Me.d_vspeed
                roughness = Me.d_roughr


                Dim v_speed_sq As Double = d_vspeed * d_vspeed
                Dim roughness_sq As Double = d_roughr * d_roughr
                Dim v_speed_sqrt As Double = System.Math.Sqrt(d_vspeed)
                Dim roughness_sqrt As Double = System.Math.Sqrt(d_roughr)

                ' An axle type other than 0 or 1, such as -1 before any selection, matches neither
                ' branch and leaves d_dlcr unchanged.
                If i_axletype = 0 Then

                    If cbbVSuspensionr.SelectedIndex = 0 Then

                        d_dlcr = 0.356 - 0.0595 * v_speed_sqrt - 0.00118 * roughness + 0.0000505 * v_speed_sq + 0.0000753 * roughness * v_speed - 0.000342 * v_speed * roughness_sqrt - 0.00000000181 * roughness_sq * v_speed_sq + 0.00000000736 * roughness_sq * v_speed

                        SetPictureImage(pbSuspension, "rt340.bmp")

                    ElseIf cbbVSuspensionr.SelectedIndex = 1 Then

                        d_dlcr = 0.371 - 0.0797 * v_speed_sqrt + 0.0505 * roughness_sqrt - 0.0125 * roughness + 0.0000769 * v_speed_sq - 0.000946 * v_speed * roughness_sqrt + 0.00193 * v_speed_sqrt * roughness - 0.00000000226 * roughness_sq * v_speed_sq + 0.00000337 * roughness_sq

                    ElseIf cbbVSuspensionr.SelectedIndex = 2 Then

                        d_dlcr = 0.6 - 0.152 * v_speed_sqrt + 0.00883 * v_speed - 0.000275 * roughness + 0.000257 * v_speed * roughness_sqrt

                    ElseIf cbbVSuspensionr.SelectedIndex = 3 Then

                        d_dlcr = 0.259 - 0.045 * v_speed_sqrt + 0.000027 * v_speed_sq + 0.000000319 * roughness * v_speed_sq - 0.000000000605 * roughness_sq * v_speed_sq

                    ElseIf cbbVSuspensionr.SelectedIndex = 4 Then

                        d_dlcr = 0.0337 - 0.0133 * roughness_sqrt - 0.0000174 * v_speed_sq + 0.000521 * v_speed * roughness_sqrt + 0.0000000634 * roughness * v_speed_sq

                    End If

                ElseIf i_axletype = 1 Then

                    If cbbVSuspensionr.SelectedIndex = 0 Then

                        d_dlcr = 0.00938 - 0.00824 * roughness_sqrt - 0.0000131 * v_speed_sq - 0.00000117 * roughness_sq + 0.000612 * v_speed * roughness_sqrt - 0.000000281 * roughness * v_speed_sq + 0.000000000451 * roughness_sq * v_speed_sq

                    ElseIf cbbVSuspensionr.SelectedIndex = 1 Then

                        d_dlcr = -0.142 + 0.0131 * roughness_sqrt - 0.0000175 * v_speed_sq + 0.00000322 * roughness_sq - 0.0000492 * roughness * v_speed + 0.024 * v_speed_sqrt + 0.000000723 * roughness * v_speed_sq - 0.000000000805 * roughness_sq * v_speed_sq

                    ElseIf cbbVSuspensionr.SelectedIndex = 2 Then

                        d_dlcr = 0.0956 - 0.0185 * roughness_sqrt + 0.00000236 * roughness_sq - 0.000316 * v_speed * roughness_sqrt + 0.000083 * roughness * v_speed - 0.000000213 * roughness_sq * v_speed

                    ElseIf cbbVSuspensionr.SelectedIndex = 3 Then

                        d_dlcr = 0.0998 - 0.0265 * roughness_sqrt - 0.00376 * v_speed + 0.00000555 * v_speed_sq + 0.00099 * v_speed * roughness_sqrt - 0.00000038 * roughness * v_speed_sq + 0.0000000215 * roughness_sq * v_speed

                    End If

                End If

                ' A DLC of zero or less is treated as unusable for these inputs, and the roughness
                ' is flagged rather than the suspension.
                If Me.d_dlcr > 0.0 Then
                    ' The shown value is rounded to three decimals, while d_dlcr keeps full
                    ' precision for the commit.
                    Me.txtDLCEq.Text = FormatNumber(d_dlcr, 3)
                    Me.txtRoadRough.ForeColor = Color.Black
                    Me.btnOK.Enabled = True
                Else
                    Me.txtRoadRough.ForeColor = Color.Red
                    Me.txtDLCEq.Text = ""
                    Me.btnOK.Enabled = False
                End If

            Else
                ' A rounded value of 0 or less ends here. d_roughr keeps its last valid value, but
                ' OK stays disabled.
                Me.txtRoadRough.ForeColor = Color.Red
                Me.txtDLCEq.Text = ""
                Me.btnOK.Enabled = False
            End If

        Else
            ' Text that is not numeric ends here, with the same red marking and disabled OK.
            Me.txtRoadRough.ForeColor = Color.Red
            Me.txtDLCEq.Text = ""
            Me.btnOK.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the suspension list for the new axle type and recomputes the regression DLC.
    ''' </summary>
    Private Sub cbbAxleType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbAxleType.SelectedIndexChanged
        ' Changing the axle type always resets the regression suspension to the first entry. When
        ' restoring, rbRegressionEq_CheckedChanged applies the stored suspension afterwards.
        i_axletype = cbbAxleType.SelectedIndex
        ' SelectedItem is converted to String and committed as sAXLETYPE.
        s_axletype = cbbAxleType.SelectedItem


        ' Any index other than 0 or 1 leaves the suspension list unchanged. Selecting index 0
        ' below would then fail if that list were empty.
        Select Case i_axletype

            Case 0

                ' Five entries, matching the five formula branches for axle type 0, indices 0 to
                ' 4.
                Me.cbbVSuspensionr.Items.Clear()
                Me.cbbVSuspensionr.Items.Add("Hendrickson RT 340 Walking beam")
                Me.cbbVSuspensionr.Items.Add("Hendrickson RT 380 Walking beam")
                Me.cbbVSuspensionr.Items.Add("Kenworth KW TBB Torsion Bar Tandem")
                Me.cbbVSuspensionr.Items.Add("Kenworth KW 'Big 6' Single Point")
                Me.cbbVSuspensionr.Items.Add("Ridewell Dynalastic")

            Case 1

                ' Four entries, matching the four formula branches for axle type 1, indices 0 to
                ' 3.
                Me.cbbVSuspensionr.Items.Clear()
                Me.cbbVSuspensionr.Items.Add("Friegters TAA-35 four Spring Tandem")
                Me.cbbVSuspensionr.Items.Add("Friegters TAA-35 six Spring Tandem")
                Me.cbbVSuspensionr.Items.Add("Franglin 282 Air Bag Tandem")
                Me.cbbVSuspensionr.Items.Add("Franglin 282 Air Bag Triaxle")

        End Select
        ' Setting index 0 on the rebuilt list raises cbbVSuspensionr_SelectedIndexChanged. The
        ' formulas below then repeat that computation for the same selection.
        Me.cbbVSuspensionr.SelectedIndex = 0


        ' Same local setup as the other regression handlers, evaluated for suspension 0 of the new
        ' axle type.
        Dim v_speed, roughness As Double

        v_speed = Me.d_vspeed
        roughness = Me.d_roughr


        ' Powers and roots are taken from the stored speed and roughness. Roughness is still 0 if
        ' no valid entry has been made yet.
        Dim v_speed_sq As Double = d_vspeed * d_vspeed
        Dim roughness_sq As Double = d_roughr * d_roughr
        Dim v_speed_sqrt As Double = System.Math.Sqrt(d_vspeed)
        Dim roughness_sqrt As Double = System.Math.Sqrt(d_roughr)

        ' The branches below reproduce cbbVSuspensionr_SelectedIndexChanged for index 0, the
        ' selection that was just made.
        If i_axletype = 0 Then

            If cbbVSuspensionr.SelectedIndex = 0 Then

                d_dlcr = 0.356 - 0.0595 * v_speed_sqrt - 0.00118 * roughness + 0.0000505 * v_speed_sq + 0.0000753 * roughness * v_speed - 0.000342 * v_speed * roughness_sqrt - 0.00000000181 * roughness_sq * v_speed_sq + 0.00000000736 * roughness_sq * v_speed

                pbSuspension.Image = New System.Drawing.Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "rt340.bmp")

            ElseIf cbbVSuspensionr.SelectedIndex = 1 Then

                d_dlcr = 0.371 - 0.0797 * v_speed_sqrt + 0.0505 * roughness_sqrt - 0.0125 * roughness + 0.0000769 * v_speed_sq - 0.000946 * v_speed * roughness_sqrt + 0.00193 * v_speed_sqrt * roughness - 0.00000000226 * roughness_sq * v_speed_sq + 0.00000337 * roughness_sq

            ElseIf cbbVSuspensionr.SelectedIndex = 2 Then

                d_dlcr = 0.6 - 0.152 * v_speed_sqrt + 0.00883 * v_speed - 0.000275 * roughness + 0.000257 * v_speed * roughness_sqrt

            ElseIf cbbVSuspensionr.SelectedIndex = 3 Then

                d_dlcr = 0.259 - 0.045 * v_speed_sqrt + 0.000027 * v_speed_sq + 0.000000319 * roughness * v_speed_sq - 0.000000000605 * roughness_sq * v_speed_sq

            ElseIf cbbVSuspensionr.SelectedIndex = 4 Then

                d_dlcr = 0.0337 - 0.0133 * roughness_sqrt - 0.0000174 * v_speed_sq + 0.000521 * v_speed * roughness_sqrt + 0.0000000634 * roughness * v_speed_sq

            End If

        ElseIf i_axletype = 1 Then

            If cbbVSuspensionr.SelectedIndex = 0 Then

                d_dlcr = 0.00938 - 0.00824 * roughness_sqrt - 0.0000131 * v_speed_sq - 0.00000117 * roughness_sq + 0.000612 * v_speed * roughness_sqrt - 0.000000281 * roughness * v_speed_sq + 0.000000000451 * roughness_sq * v_speed_sq

            ElseIf cbbVSuspensionr.SelectedIndex = 1 Then

                d_dlcr = -0.142 + 0.0131 * roughness_sqrt - 0.0000175 * v_speed_sq + 0.00000322 * roughness_sq - 0.0000492 * roughness * v_speed + 0.024 * v_speed_sqrt + 0.000000723 * roughness * v_speed_sq - 0.000000000805 * roughness_sq * v_speed_sq

            ElseIf cbbVSuspensionr.SelectedIndex = 2 Then

                d_dlcr = 0.0956 - 0.0185 * roughness_sqrt + 0.00000236 * roughness_sq - 0.000316 * v_speed * roughness_sqrt + 0.000083 * roughness * v_speed - 0.000000213 * roughness_sq * v_speed

            ElseIf cbbVSuspensionr.SelectedIndex = 3 Then

                d_dlcr = 0.0998 - 0.0265 * roughness_sqrt - 0.00376 * v_speed + 0.00000555 * v_speed_sq + 0.00099 * v_speed * roughness_sqrt - 0.00000038 * roughness * v_speed_sq + 0.0000000215 * roughness_sq * v_speed

            End If

        End If

        ' The result is shown only when the box holds a rounded positive value. A box with an
        ' invalid entry keeps its red state and disabled OK.
        If IsNumeric(Me.txtRoadRough.Text) Then
            If System.Math.Round(CDbl(Me.txtRoadRough.Text)) > 0 Then
                If Me.d_dlcr > 0.0 Then
                    Me.txtDLCEq.Text = FormatNumber(d_dlcr, 3)
                    Me.txtRoadRough.ForeColor = Color.Black
                    Me.btnOK.Enabled = True
                Else
                    Me.txtRoadRough.ForeColor = Color.Red
                    Me.txtDLCEq.Text = ""
                    Me.btnOK.Enabled = False
                End If

            End If
        End If


    End Sub

    ''' <summary>
    ''' Piecewise-linear interpolation of an 11-value table over speed. Speeds at or below the first
    ''' grid point return dlc(0), and speeds at or above the last return dlc(10). The dlc array must
    ''' hold at least 11 values. Example with km/h, a speed of 57 and the table 0.0375 at 55 and
    ''' 0.04 at 60: 0.0375 + (0.0025 / 5) × 2 = 0.0385.
    ''' </summary>
    Function DLCInter(ByVal vspeed As Double, ByVal dlc() As Double) As Double
        ' Loop counter shared by the grid-building loop and the search loop.
        Dim i As Integer
        ' Eleven grid speeds, indices 0 to 10, filled below in km/h or in the divided grid,
        ' depending on the units flag.
        Dim vspeed_kph(10) As Double
        'Check Units
        DLCInter = 0.0
        ' The grid is rebuilt on every call, so a change to the units flag takes effect at the
        ' next interpolation.
        For i = 0 To 10
            ' Only the value 1 gives the km/h grid. Every other units value, not just 0, gives the
            ' divided grid.
            If GlobVar_frm02.iUNITS = 1 Then
                ' The grid is 30, 35 ... 80 km/h, with i from 0 to 10.
                vspeed_kph(i) = 30 + 5 * i
            Else
                ' The same grid divided by 1.6, running from 18.75 to 50 in steps of 3.125.
                vspeed_kph(i) = (30 + i * 5) / 1.6
            End If

        Next i

        ' The loop searches the ten intervals between the eleven grid points. A NaN speed fails
        ' every comparison, so the function returns the initial 0.0.
        For i = 0 To 9
            ' The first iteration already applies both clamps, so only in-range speeds reach the
            ' later iterations. A speed exactly on a grid point fails the strict bounds test and
            ' is caught by the equality branch.
            If vspeed > vspeed_kph(i) And vspeed < vspeed_kph(i + 1) Then
                ' Linear interpolation inside interval i. Example on the divided grid with speed
                ' 40 and table 100: slots 6 and 7 sit at 37.5 and 40.625 with values 0.04 and
                ' 0.0425, so the result is 0.04 + (0.0025 / 3.125) × 2.5 = 0.042.
                DLCInter = dlc(i) + (dlc(i + 1) - dlc(i)) / (vspeed_kph(i + 1) - vspeed_kph(i)) * (vspeed - vspeed_kph(i))
                Exit For
            ElseIf vspeed <= vspeed_kph(0) Then

                ' Low clamp. For example, 20 km/h on the km/h grid returns dlc(0).
                DLCInter = dlc(0)
                Exit For
            ElseIf vspeed >= vspeed_kph(10) Then
                ' High clamp. For example, 100 km/h, and also exactly 80, on the km/h grid returns
                ' dlc(10).
                DLCInter = dlc(10)
                Exit For
            ElseIf vspeed = vspeed_kph(i) Then
                ' Exact grid hits land here. For example, 45 km/h fails the strict test in every
                ' interval up to i = 3, where it equals the grid value, and dlc(3) is returned.
                DLCInter = dlc(i)
                Exit For
            End If
        Next i
    End Function

End Class
