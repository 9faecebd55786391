''' <summary>
''' Dialog that edits the graph's page settings (margins, border, fill, main title and graph line)
''' held in shared variables outside the form. Load copies those variables into the controls, and
''' five page buttons switch which of the five stacked group boxes is shown. OK checks the numeric
''' boxes, writes every control back, reloads the selected response's time and value arrays through
''' out, rebuilds the titles and closes. Cancel closes without writing anything, so the shared
''' variables keep their previous values.
''' </summary>
Public Class frmGeneral
    Private colorarray As String()
    ''' <summary>
    ''' Runs whenever this radio's state changes, whether it becomes checked or unchecked, and
    ''' disables the border group box either way.
    ''' </summary>
    Private Sub rbNoBorder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNoBorder.CheckedChanged

        gbBorder.Enabled = False

    End Sub

    Private Sub rbLineBorder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbLineBorder.CheckedChanged

        gbBorder.Enabled = True

    End Sub
    ''' <summary>
    ''' Each combo box stores both its text and its SelectedIndex; Load restores the selection from
    ''' the index. An empty or non-numeric margin or title offset box leaves every setting as it
    ''' was and the dialog open.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' And evaluates all six tests without short-circuiting. IsNumeric accepts text that CInt
        ' then rounds: "2.5" becomes 2 and "3.5" becomes 4 by banker's rounding. A value beyond
        ' Integer range, such as "1e20", passes this check but makes CInt throw.
        If Not (IsNumeric(txtLeft.Text) And IsNumeric(txtRight.Text) And IsNumeric(txtBottom.Text) And IsNumeric(txtTop.Text) And IsNumeric(txtMTDeltaX.Text) And IsNumeric(txtMTDeltaY.Text)) Then
            MsgBox("Enter a numeric value for each margin and main title offset.")
            Exit Sub
        End If

        'Margin
        iLEFT = CInt(txtLeft.Text)
        iRIGHT = CInt(txtRight.Text)
        iBOTTOM = CInt(txtBottom.Text)
        iTOP = CInt(txtTop.Text)
        'Border
        If rbNoBorder.Checked = True Then
            ' If neither radio is checked, iBORDER keeps its earlier value.
            iBORDER = 0
        ElseIf rbLineBorder.Checked = True Then
            iBORDER = 1
        End If
        ' Each combo box stores its display value for drawing and its index so that Load can
        ' restore the selection. With no selection, SelectedItem is Nothing and the index is -1.
        sBORDERLINESTYLE = CStr(cbbBLineStyle.SelectedItem)
        iBORDERLINESTYLEINDEX = cbbBLineStyle.SelectedIndex

        ' The thickness items must convert to Integer. CInt(Nothing) gives 0 when nothing is
        ' selected.
        iBORDERLINETHICKNESS = CInt(cbbBLINETHICK.SelectedItem)
        iBORDERLINETHICKNESSINDEX = cbbBLINETHICK.SelectedIndex
        sBORDERLINECOLOR = CStr(cbbBLINECOLOR.SelectedItem)
        iBORDERLINECOLORINDEX = cbbBLINECOLOR.SelectedIndex

        'Main Title
        dMTITLEDELTAX = CDbl(txtMTDeltaX.Text)
        dMTITLEDELTAY = CDbl(txtMTDeltaY.Text)
        sMTITLEFONT = CStr(cbbMTFONT.SelectedItem)
        iMTITLEFONTINDEX = cbbMTFONT.SelectedIndex
        ' Font size goes through CDbl, so an item such as "10.5" keeps its fraction.
        dMTITLEFONTSIZE = CDbl(cbbMTFONTSIZE.SelectedItem)
        iMTITLEFONTSIZEINDEX = cbbMTFONTSIZE.SelectedIndex
        sMTITLEFONTSTYLE = CStr(cbbMTFONTSTYLE.SelectedItem)
        iMTITLEFONTSTYLEINDEX = cbbMTFONTSTYLE.SelectedIndex
        sMTITLEFONTCOLOR = CStr(cbbMTFONTCOLOR.SelectedItem)
        iMTITLEFONTCOLORINDEX = cbbMTFONTCOLOR.SelectedIndex

        'Fill
        If rbNofill.Checked = True Then
            ' Same rule as the border: with neither fill radio checked, iFILLOPTION is left
            ' unchanged.
            iFILLOPTION = 0
        ElseIf rbFill.Checked = True Then
            iFILLOPTION = 1
        End If
        sFILLCOLOR = CStr(cbbFillColor.SelectedItem)
        iFILLCOLORINDEX = cbbFillColor.SelectedIndex

        'Graph Line
        sGRAPHLINESTYLE = CStr(cbbGLineStyle.SelectedItem)
        iGRAPHLINESTYLEINDEX = cbbGLineStyle.SelectedIndex
        sGRAPHLINECOLOR = CStr(cbbGLineColor.SelectedItem)
        IGRAPHLINECOLORINDEX = cbbGLineColor.SelectedIndex
        iGRAPHLINETHICK = CInt(cbbGLineThick.SelectedItem)
        iGRAPHLINETHICKINDEX = cbbGLineThick.SelectedIndex

        ' These four calls on out run first, locating the selected response component and
        ' preparing its time data for the selected point, and only then do the getters below read
        ' results.
        out.findRescompno(Genvar.i_SelResponse)
        out.DefFileLineString()
        out.NoofTime()
        out.TransferPoints(i_SelPointno)

        ' nooftimei sizes the ReDims below. A count of 0 gives ReDim x(-1), which is a legal
        ' zero-length array.
        Genvar.nooftimei = out.getNoofTime

        ReDim resvalueetime(nooftimei - 1)
        ReDim resvaluee(nooftimei - 1)
        resvalueetime = out.getResSelectedCompTimeValue
        resvaluee = out.getResSelectedCompValue
        ' The titles are rebuilt after the new settings and data are stored, so they reflect this
        ' dialog's choices.
        GraphTitle()
        YAxisTitle()
        ' Closing happens only after every setting has been written. The validation exit above
        ' leaves the form open.
        Me.Close()
    End Sub


    ''' <summary>
    ''' Starts on the Margin page with the same layout as btnMargin_Click, then fills every control
    ''' from the shared variables.
    ''' </summary>
    Private Sub frmGeneral_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        gbMargin.Enabled = True
        gbMargin.Visible = True
        gbMargin.BringToFront()
        gbMargin.Location = New Point(8, 2)
        gbBorder.Enabled = False
        gbBorder.Visible = False
        gbBorder.SendToBack()
        gbFill.Enabled = False
        gbFill.Visible = False
        gbFill.SendToBack()
        gbMainTitle.Enabled = False
        gbMainTitle.Visible = False
        gbMainTitle.SendToBack()
        gbGraphLine.Enabled = False
        gbGraphLine.Visible = False
        gbGraphLine.SendToBack()

        btnMargin.FlatStyle = FlatStyle.Standard

        btnBorder.FlatStyle = FlatStyle.Flat
        btnFill.FlatStyle = FlatStyle.Flat
        btnTitle.FlatStyle = FlatStyle.Flat
        btnGraphLine.FlatStyle = FlatStyle.Flat

        ' The Integer margins are converted implicitly to text.
        txtBottom.Text = iBOTTOM
        txtTop.Text = iTOP
        txtLeft.Text = iLEFT
        txtRight.Text = iRIGHT
        ' Any nonzero iBORDER is treated as a line border. Setting Checked here fires the radios'
        ' CheckedChanged handlers during Load.
        If (iBORDER = 0) Then
            rbNoBorder.Checked = True
            rbLineBorder.Checked = False
            gbBorder.Enabled = False
            ' Setting SelectedIndex to -1 clears the selection; an index at or past the item count
            ' throws ArgumentOutOfRangeException.
            cbbBLineStyle.SelectedIndex = iBORDERLINESTYLEINDEX

            cbbBLINECOLOR.SelectedIndex = iBORDERLINECOLORINDEX

            cbbBLINETHICK.SelectedIndex = iBORDERLINETHICKNESSINDEX


        Else
            rbNoBorder.Checked = False
            rbLineBorder.Checked = True
            gbBorder.Enabled = True
            cbbBLineStyle.SelectedIndex = iBORDERLINESTYLEINDEX

            cbbBLINECOLOR.SelectedIndex = iBORDERLINECOLORINDEX

            cbbBLINETHICK.SelectedIndex = iBORDERLINETHICKNESSINDEX
        End If

        ' An iFILLOPTION other than 0 or 1 leaves the fill radios and the colour box as the
        ' designer set them.
        If iFILLOPTION = 0 Then
            rbNofill.Checked = True
            rbFill.Checked = False
            cbbFillColor.SelectedIndex = iFILLCOLORINDEX

        ElseIf iFILLOPTION = 1 Then
            rbNofill.Checked = False
            rbFill.Checked = True
            cbbFillColor.SelectedIndex = iFILLCOLORINDEX
        End If
        ' Doubles become text in the current culture's format, which is the format IsNumeric and
        ' CDbl in btnOK_Click parse.
        txtMTDeltaX.Text = dMTITLEDELTAX
        txtMTDeltaY.Text = dMTITLEDELTAY
        cbbMTFONT.SelectedIndex = iMTITLEFONTINDEX
        cbbMTFONTSIZE.SelectedIndex = iMTITLEFONTSIZEINDEX
        cbbMTFONTSTYLE.SelectedIndex = iMTITLEFONTSTYLEINDEX
        cbbMTFONTCOLOR.SelectedIndex = iMTITLEFONTCOLORINDEX
        cbbGLineStyle.SelectedIndex = iGRAPHLINESTYLEINDEX
        cbbGLineColor.SelectedIndex = IGRAPHLINECOLORINDEX
        cbbGLineThick.SelectedIndex = iGRAPHLINETHICKINDEX
    End Sub

    Private Sub rbNofill_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNofill.CheckedChanged

        cbbFillColor.Enabled = False
        lblFillColor.Enabled = False
    End Sub

    Private Sub rbFill_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFill.CheckedChanged
        cbbFillColor.Enabled = True
        lblFillColor.Enabled = True
        ' Turning fill back on resets the colour to the last saved index. For example, picking a
        ' new colour, clicking No fill and then Fill again restores the saved colour and drops the
        ' new pick.
        cbbFillColor.SelectedIndex = iFILLCOLORINDEX

    End Sub

    ''' <summary>
    ''' Each page button shows exactly one of the five group boxes, enabled and moved to (8,2),
    ''' hides and disables the other four, and marks itself Standard while the other buttons go
    ''' Flat. This shows which page is active.
    ''' </summary>
    Private Sub btnMargin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMargin.Click


        gbMargin.Enabled = True
        gbMargin.Visible = True
        gbMargin.BringToFront()
        gbMargin.Location = New Point(8, 2)
        gbBorder.Enabled = False
        gbBorder.Visible = False
        gbBorder.SendToBack()
        gbFill.Enabled = False
        gbFill.Visible = False
        gbFill.SendToBack()
        gbMainTitle.Enabled = False
        gbMainTitle.Visible = False
        gbMainTitle.SendToBack()
        gbGraphLine.Enabled = False
        gbGraphLine.Visible = False
        gbGraphLine.SendToBack()

        btnMargin.FlatStyle = FlatStyle.Standard

        btnBorder.FlatStyle = FlatStyle.Flat
        btnFill.FlatStyle = FlatStyle.Flat
        btnTitle.FlatStyle = FlatStyle.Flat
        btnGraphLine.FlatStyle = FlatStyle.Flat


    End Sub

    ''' <summary>
    ''' Same page switch as btnMargin_Click, here for the Border page.
    ''' </summary>
    Private Sub btnBorder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorder.Click

        gbBorder.Enabled = True
        gbBorder.Visible = True
        gbBorder.BringToFront()
        gbBorder.Location = New Point(8, 2)
        gbMargin.Enabled = False
        gbMargin.Visible = False
        gbMargin.SendToBack()
        gbFill.Enabled = False
        gbFill.Visible = False
        gbFill.SendToBack()
        gbMainTitle.Enabled = False
        gbMainTitle.Visible = False
        gbMainTitle.SendToBack()
        gbGraphLine.Enabled = False
        gbGraphLine.Visible = False
        gbGraphLine.SendToBack()

        btnMargin.FlatStyle = FlatStyle.Flat
        btnBorder.FlatStyle = FlatStyle.Standard
        btnFill.FlatStyle = FlatStyle.Flat
        btnTitle.FlatStyle = FlatStyle.Flat
        btnGraphLine.FlatStyle = FlatStyle.Flat


    End Sub

    ''' <summary>
    ''' Same page switch, here for the Fill page.
    ''' </summary>
    Private Sub btnFill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFill.Click


        gbFill.Enabled = True
        gbFill.Visible = True
        gbFill.BringToFront()
        gbFill.Location = New Point(8, 2)
        gbMargin.Enabled = False
        gbMargin.Visible = False
        gbMargin.SendToBack()
        gbBorder.Enabled = False
        gbBorder.Visible = False
        gbBorder.SendToBack()
        gbMainTitle.Enabled = False
        gbMainTitle.Visible = False
        gbMainTitle.SendToBack()
        gbGraphLine.Enabled = False
        gbGraphLine.Visible = False
        gbGraphLine.SendToBack()

        btnMargin.FlatStyle = FlatStyle.Flat
        btnBorder.FlatStyle = FlatStyle.Flat

        btnFill.FlatStyle = FlatStyle.Standard
        btnTitle.FlatStyle = FlatStyle.Flat
        btnGraphLine.FlatStyle = FlatStyle.Flat

    End Sub

    ''' <summary>
    ''' Same page switch, here for the Main Title page.
    ''' </summary>
    Private Sub btnTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTitle.Click


        gbMainTitle.Enabled = True
        gbMainTitle.Visible = True
        gbMainTitle.BringToFront()
        gbMainTitle.Location = New Point(8, 2)
        gbMargin.Enabled = False
        gbMargin.Visible = False
        gbMargin.SendToBack()
        gbBorder.Enabled = False
        gbBorder.Visible = False
        gbBorder.SendToBack()
        gbFill.Enabled = False
        gbFill.Visible = False
        gbFill.SendToBack()
        gbGraphLine.Enabled = False
        gbGraphLine.Visible = False
        gbGraphLine.SendToBack()

        btnMargin.FlatStyle = FlatStyle.Flat
        btnBorder.FlatStyle = FlatStyle.Flat
        btnFill.FlatStyle = FlatStyle.Flat

        btnTitle.FlatStyle = FlatStyle.Standard
        btnGraphLine.FlatStyle = FlatStyle.Flat


    End Sub

    ''' <summary>
    ''' Same page switch, here for the Graph Line page.
    ''' </summary>
    Private Sub btnGraphLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGraphLine.Click

        gbGraphLine.Enabled = True
        gbGraphLine.Visible = True
        gbGraphLine.BringToFront()
        gbGraphLine.Location = New Point(8, 2)
        gbMargin.Enabled = False
        gbMargin.Visible = False
        gbMargin.SendToBack()
        gbBorder.Enabled = False
        gbBorder.Visible = False
        gbBorder.SendToBack()
        gbFill.Enabled = False
        gbFill.Visible = False
        gbFill.SendToBack()

        gbMainTitle.Enabled = False
        gbMainTitle.Visible = False
        gbMainTitle.SendToBack()

        btnMargin.FlatStyle = FlatStyle.Flat
        btnBorder.FlatStyle = FlatStyle.Flat
        btnFill.FlatStyle = FlatStyle.Flat
        btnTitle.FlatStyle = FlatStyle.Flat

        btnGraphLine.FlatStyle = FlatStyle.Standard
    End Sub

    ''' <summary>
    ''' Closes without saving, so edits made in the controls are dropped. The next Load refills the
    ''' controls from the unchanged shared variables.
    ''' </summary>
    Private Sub btnCANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCEL.Click
        Me.Close()
    End Sub
End Class
