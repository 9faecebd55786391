' Collects the static response points entered on this form and stores them in shared arrays that
' other code reads. SetFonts gives the form and its controls fonts from FntFC.Families(1). When OK
' is clicked, btnOK_Click scans the individual-point grid and the array list, and stops if the
' duplicate flags are set or the entered counts do not match. Otherwise it expands each array into
' a grid of points and appends them after the individual points. It then copies the totals and
' array definitions into the upper-case shared variables, marks the input tree nodes as done on
' frm01NEW, re-enables that window and disposes this form.
Partial Public Class frm12ResPointsStatic
    Inherits System.Windows.Forms.Form

    'To set font of all the objects in the form
    Sub SetFonts()
        'To set the FontOutput of the objects in the form
        Me.Font = New Font(FntFC.Families(1), 8.25, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ' The tab control and both tab pages are set one by one, so their text matches the labels
        ' inside them and not the 8.25 point form font.
        Me.tcResponseStatic.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.tpRESSTATICARRAY.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.tpRESSTATICINDI.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblL11.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblL12.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblL21.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblL22.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblResponsePoints.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblResStaticDArrayEPoint.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblResStaticDArrayGeoM.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblResStaticDArrayGeoN.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblResStaticDArrayOffset.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblResStaticDArrayOffsetU.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblResStaticDArrayOrigin.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblResStaticDArrayOriginYmax.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblResStaticDArrayOriginYmaxU.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblResStaticDArrayOriginYmin.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblResStaticDArrayOriginYminU.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblResStaticDArrayOriginZmax.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblResStaticDArrayOriginZmaxU.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblResStaticDArrayOriginZmin.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblResStaticDArrayOriginZminU.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' This label alone is bold and slightly larger (9.75 point), which sets it apart from the
        ' regular 9 point text around it.
        Me.lblResStaticVSpeed.Font = New Font(FntFC.Families(1), 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.lblS11.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblS12.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblXc1.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblXc2.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblXe1.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblXe2.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblYc1.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblYc2.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblYe1.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lblYe2.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtResStaticDArrayGeoM.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtResStaticDArrayGeoN.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtResStaticDArrayOffset.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtResStaticDArrayOriginYmax.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtResStaticDArrayOriginYmin.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtResStaticDArrayOriginZmax.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.txtResStaticDArrayOriginZmin.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.rtxtResStaticDANote.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.rtxtResStaticNote.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' Each grid is set at the control level and on every cell-style layer: default, column
        ' header, row header, rows and row template. Cells, headers and rows added later then all
        ' show the same font, whatever was already on those styles.
        Me.dgResStaticIndi.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgResStaticIndi.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgResStaticIndi.ColumnHeadersDefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgResStaticIndi.RowHeadersDefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgResStaticIndi.RowsDefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgResStaticIndi.RowTemplate.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgResStaticDAThickNote.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgResStaticDAThickNote.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgResStaticDAThickNote.ColumnHeadersDefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgResStaticDAThickNote.RowHeadersDefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgResStaticDAThickNote.RowsDefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgResStaticDAThickNote.RowTemplate.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgResStaticIPThickNote.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgResStaticIPThickNote.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgResStaticIPThickNote.ColumnHeadersDefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgResStaticIPThickNote.RowHeadersDefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgResStaticIPThickNote.RowsDefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgResStaticIPThickNote.RowTemplate.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' A column's own DefaultCellStyle takes precedence over the grid's style, so the named
        ' columns are set as well to keep their cells in line with the grid.
        Me.dgcTHICKVALUE.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.dgcTHICKVAR.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.No.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Xc.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Yc.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Zc.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Layerno.DefaultCellStyle.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' Panels and group boxes pass their font to any child that has no font of its own, so
        ' setting them covers controls not listed here.
        Me.Panel1.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Panel4.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Panel5.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.gbResStaticDArray.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.gbResStaticDArrayLoc.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.lsbResStaArrayList.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.btnResDArrayAdd.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.btnResDArrayDelete.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.btnResStaAdd.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.btnResStaDelete.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.btnResStaticConvLen.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.btnResStaticDArrayConvLen.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    End Sub
    ''' <summary>
    ''' Validates the entered points, builds the full list of response points, publishes it to the
    ''' shared variables and closes the form. Every early Exit Sub leaves the form open and stores
    ''' nothing.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Holds the button result of the duplicate-array message box.
        Dim iAPsOKok As Integer
        Dim i_countart As Integer
        Dim i_totalaip As Integer 'apip = add ip
        ' iLaxcol walks arrays while counting points, iArraycol walks them while filling
        ' coordinates, iLm and iLa are the z and y grid steps.
        Dim iLaxcol, iArraycol As Integer
        Dim iLa, iLm As Integer

        ' The scans run only when their input has entries, and they fill the working coordinate
        ' and array-definition arrays used below.
        If dgResStaticIndi.Rows.Count > 0 Then
            IndiPointsScan(d_resstaticix, d_resstaticiy, d_resstaticiz)
        End If
        If lsbResStaArrayList.Items.Count > 0 Then
            ArrayPointsScan(d_resst_ymin, d_resst_ymax, d_resst_zmin, d_resst_zmax, d_resst_xoff)
        End If

        ' The indices are zero-based and shown one-based, so indices 0 and 2 appear as "Point 1
        ' and Point 3".
        If i_ipsmonitor = 1 Then
            MsgBox("Point " & (i_ipsmonitorindex(0) + 1) & " and Point " & (i_ipsmonitorindex(1) + 1) & " are same.", MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton2, "3D-Move Analysis Warning")
            Exit Sub
        End If
        ' The same check applies to arrays: when two arrays are flagged as identical, the user is
        ' warned and nothing is stored.
        If i_apsmonitor = 1 Then
            iAPsOKok = MsgBox("Array " & (i_apsmonitorindex(0) + 1) & " is same as Array " & (i_apsmonitorindex(1) + 1), MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton2, "3D-Move Analysis Warning")
            Exit Sub
        End If

        ' When both counts match, OK stays enabled. When only one count differs, OK is disabled
        ' and the tab for that input is selected. When both differ, OK is disabled and no tab is
        ' selected. When any count differs, the handler returns without storing anything.
        If i_okenabled = i_noofarray And totalcountblackcell = i_noofcell Then
            btnOK.Enabled = True
        ElseIf i_okenabled <> i_noofarray And totalcountblackcell <> i_noofcell Then
            btnOK.Enabled = False
        ElseIf i_okenabled <> i_noofarray And totalcountblackcell = i_noofcell Then
            btnOK.Enabled = False
            tcResponseStatic.TabPages(0).Select()
        ElseIf i_okenabled = i_noofarray And totalcountblackcell <> i_noofcell Then
            btnOK.Enabled = False
            tcResponseStatic.TabPages(1).Select()
        End If
        If Not btnOK.Enabled Then Exit Sub

        i_countart = 0
        ' The counts are read again from the controls, so i_noofarray is overwritten here after
        ' its use in the comparison above.
        i_noofindipoints = dgResStaticIndi.Rows.Count
        i_noofarray = lsbResStaArrayList.Items.Count
        iRESSTATICINO = i_noofindipoints
        iRESSTATICNOOFARRAY = i_noofarray

        If iRESSTATICINO <> 0 Then
            ' Assigning an array variable makes it refer to the same array object, so the ReDim
            ' allocation is replaced. The ReDim Preserve below allocates a new working array, so
            ' dRESSTATICIX, dRESSTATICIY and dRESSTATICIZ keep only the individual points.
            ReDim dRESSTATICIX(i_noofindipoints - 1)
            ReDim dRESSTATICIY(i_noofindipoints - 1)
            ReDim dRESSTATICIZ(i_noofindipoints - 1)
            dRESSTATICIX = d_resstaticix
            dRESSTATICIY = d_resstaticiy
            dRESSTATICIZ = d_resstaticiz
        End If

        ' An array with m and n divisions yields (m+1)*(n+1) points, for example m=2 and n=3 give
        ' 12. With 5 individual points and that one array, i_countart becomes 17.
        For iLaxcol = 0 To i_noofarray - 1
            i_countart = i_countart + (i_resst_m(iLaxcol) + 1) * (i_resst_n(iLaxcol) + 1)
        Next iLaxcol
        i_countart = i_countart + i_noofindipoints
        iSTATICNOOFPOINTS = i_countart
        'add and insert deformation and response points
        ReDim Preserve d_resstaticix(i_countart - 1)
        ReDim Preserve d_resstaticiy(i_countart - 1)
        ReDim Preserve d_resstaticiz(i_countart - 1)
        ' The write index starts just past the individual points, so array points are appended in
        ' array order after them.
        i_totalaip = i_noofindipoints
        For iArraycol = 0 To i_noofarray - 1
            ' The outer loop steps through z and the inner loop through y, so y changes fastest.
            ' Every point of one array shares that array's x offset.
            For iLm = 0 To i_resst_n(iArraycol)
                For iLa = 0 To i_resst_m(iArraycol)
                    ' Each generated point takes the array's x offset as its x coordinate,
                    ' whatever its position in the y-z grid.
                    d_resstaticix(i_totalaip) = d_resst_xoff(iArraycol)
                    ' When m is zero, all points sit at ymin and no division by zero happens.
                    ' Otherwise the span is split evenly: ymin 0, ymax 10 and m=2 give y values 0,
                    ' 5 and 10.
                    If i_resst_m(iArraycol) > 0 Then
                        d_resstaticiy(i_totalaip) = d_resst_ymin(iArraycol) + ((d_resst_ymax(iArraycol) - d_resst_ymin(iArraycol)) / (i_resst_m(iArraycol)) * iLa)
                    Else
                        d_resstaticiy(i_totalaip) = d_resst_ymin(iArraycol)
                    End If
                    ' The z coordinate follows the same rule: n equal steps from zmin to zmax, or
                    ' zmin alone when n is zero.
                    If i_resst_n(iArraycol) > 0 Then
                        d_resstaticiz(i_totalaip) = d_resst_zmin(iArraycol) + ((d_resst_zmax(iArraycol) - d_resst_zmin(iArraycol)) / (i_resst_n(iArraycol)) * iLm)
                    Else
                        d_resstaticiz(i_totalaip) = d_resst_zmin(iArraycol)
                    End If
                    ' Advancing after each point keeps the write index equal to the number of
                    ' points filled so far. After the loops it equals i_countart.
                    i_totalaip = i_totalaip + 1
                Next iLa
            Next iLm
        Next iArraycol
        ' After these assignments the shared arrays refer to the expanded working arrays, so they
        ' hold individual points followed by all array points.
        ReDim dRESSTATICX(i_countart - 1)
        ReDim dRESSTATICY(i_countart - 1)
        ReDim dRESSTATICZ(i_countart - 1)
        dRESSTATICX = d_resstaticix
        dRESSTATICY = d_resstaticiy
        dRESSTATICZ = d_resstaticiz

        'dRESSTATICXYZ now means response points

        'dm
        If iRESSTATICNOOFARRAY > 0 Then
            ReDim sRESSTATICARRAYNAME(i_noofarray - 1)
            ReDim dRESSTATICDYMIN(i_noofarray - 1)
            ReDim dRESSTATICDYMAX(i_noofarray - 1)
            ReDim dRESSTATICDZMIN(i_noofarray - 1)
            ReDim dRESSTATICDZMAX(i_noofarray - 1)
            ReDim iRESSTATICDM(i_noofarray - 1)
            ReDim iRESSTATICDN(i_noofarray - 1)
            ReDim dRESSTATICDXOFF(i_noofarray - 1)

            ' As above, each assignment replaces the freshly ReDimmed array with a reference to
            ' the working array, so the shared variables and this form's arrays point to the same
            ' data.
            sRESSTATICARRAYNAME = s_arrayname
            dRESSTATICDYMIN = d_resst_ymin
            dRESSTATICDYMAX = d_resst_ymax
            dRESSTATICDZMIN = d_resst_zmin
            dRESSTATICDZMAX = d_resst_zmax
            iRESSTATICDM = i_resst_m
            iRESSTATICDN = i_resst_n
            dRESSTATICDXOFF = d_resst_xoff
        End If

        ' Marks this input step as done, counts one more load, and switches tree node 1 to image 1
        ' for both its normal and selected states.
        iFRM12DONE = 1
        iFRM12NOOFLOAD += 1
        frm01NEW.tvInput.Nodes(1).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(1).ImageIndex = 1

        ' The same OK also marks the step counted by iFRM14DONE, and sets nodes 2 and 0 to image 1
        ' as well.
        iFRM14DONE = 1
        iFRM14NOOFLOAD += 1
        frm01NEW.tvInput.Nodes(2).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(2).ImageIndex = 1
        frm01NEW.tvInput.Nodes(0).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(0).ImageIndex = 1

        ' The main window and all its trees are enabled again, and its input tree has no selected
        ' node afterward.
        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvResults.Enabled = True
        frm01NEW.tvInput.SelectedNode = Nothing
        GC.Collect()

        ' The form is disposed right after its results are published, so none of its controls or
        ' arrays may be used after this point.
        Me.Dispose()
        Me.Close()
    End Sub
End Class
