' Prepares the dynamic response-points dialog from program-wide state and then applies its fonts.
' The Load handler locks the main window and sums the layer thicknesses. It fills both
' layer-thickness grids and labels the unit, speed and load-geometry fields. When iFRM13NOOFLOAD
' is positive, it also restores the saved individual points and point arrays into the grid, list
' box, text boxes and the form's working arrays (d_resdyiy, s_arrayname and the rest). SetFonts
' runs last and rebuilds every listed control's font from the second family of FntFC, after all
' text and rows are in place.
Imports TVComboxTree
Imports TabControlC
Imports NPOI
Imports NPOI.HSSF
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Model
Imports NPOI.HSSF.Record
Imports NPOI.HSSF.Extractor
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Printing
Imports MultiEditDataGridViewApplication
Imports CarlosAg.ExcelXmlWriter

Partial Public Class frm13ResPointsDynamic
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order matters here. Button states are set first, the main form is locked, and the layer
    ''' data is built next. Saved point and array data are restored only when iFRM13NOOFLOAD &gt; 0.
    ''' btnOK begins disabled and is turned on again only in the restore branch, depending on
    ''' iANALYSIS.
    ''' </summary>
    Private Sub frm13ResPointsDynamic_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BringToFront()
        btnOK.Enabled = False
        ' To be enabled when the user clicks on the OK Button.
        If iANALYSIS = 0 Then
            ' The add and delete buttons for points and arrays stay editable only while iANALYSIS
            ' is 0. Any other value, including 1000, leaves them disabled for this session of the
            ' dialog.
            btnResDArrayAdd.Enabled = True
            btnResDArrayDelete.Enabled = True
            btnResDyAdd.Enabled = True
            btnResDyDelete.Enabled = True
        Else
            btnResDArrayAdd.Enabled = False
            btnResDArrayDelete.Enabled = False
            btnResDyAdd.Enabled = False
            btnResDyDelete.Enabled = False
        End If
        Dim i, j, k, l, m, n, o, p, q As Integer
        'Disabling Main form and its controls
        frm01NEW.Enabled = False
        ' The main form and its four tree views are disabled while this dialog is open. The code
        ' here does not re-enable them, so closing the dialog has to restore them.
        frm01NEW.tvInput.Enabled = False
        frm01NEW.tvProInfo.Enabled = False
        frm01NEW.tvProject.Enabled = False
        frm01NEW.tvResults.Enabled = False
        ' Highlights the tvInput node at index 1, so the tree must hold at least two root nodes
        ' when this form loads.
        frm01NEW.tvInput.Nodes.Item(1).BackColor = Color.FromKnownColor(KnownColor.Highlight)
        ' d_totallayerdepth is not a local variable, so it is reset before summing. Without the
        ' reset, each reload would add onto the old total. For example, thicknesses 4, 6 and 10
        ' give 20.
        d_totallayerdepth = 0.0
        For i = 0 To iNLAYERS - 1
            d_totallayerdepth = d_totallayerdepth + dLAYERTHICKNESS(i)
        Next i
        ' The array panel stays disabled unless saved arrays exist. Only the restore branch below
        ' turns it on, when iNOOFARRAY > 0.
        Panel2.Enabled = False
        ' Starts each working point array with one element. These arrays are replaced with the
        ' saved ones when saved points exist.
        ReDim d_resdyiy(0), d_resdyiz(0), i_resdylayerno(0)
        ' The vbCrLf splits each coordinate header into two lines, with the length unit on the
        ' second line.
        dgResDynamicIndi.Columns(1).HeaderText = "Y - Coordinate" & vbCrLf & "( " & sLENGTHUNIT & " )"
        dgResDynamicIndi.Columns(2).HeaderText = "Z - Coordinate" & vbCrLf & "( " & sLENGTHUNIT & " )"
        dgResDynamicIndi.Columns(3).HeaderText = "Layer No"

        lblResDynamicDArrayOriginZminU.Text = sLENGTHUNIT
        lblResDynamicDArrayOriginZmaxU.Text = sLENGTHUNIT
        lblResDynamicDArrayOriginYminU.Text = sLENGTHUNIT
        lblResDynamicDArrayOriginYmaxU.Text = sLENGTHUNIT
        ' Adds one row per layer to each thickness grid. The loop below fills these rows by index,
        ' so the row counts must match iNLAYERS.
        dgResDynamicIPThickNote.Rows.Add(iNLAYERS)
        dgResDynamicDAThickNote.Rows.Add(iNLAYERS)

        dgResDynamicIPThickNote.Columns(0).HeaderText = "Layer"
        dgResDynamicIPThickNote.Columns(1).HeaderText = "Thickness(" & sLENGTHUNIT & ")"
        dgResDynamicDAThickNote.Columns(0).HeaderText = "Layer"
        dgResDynamicDAThickNote.Columns(1).HeaderText = "Thickness (" & sLENGTHUNIT & ")"
        ' The height fits a 25-pixel header plus 25 pixels per row, plus 3. For example, 3 layers
        ' give (3+1)*25+3 = 103. Above five layers the height is fixed at 153, the same as five
        ' layers, and the grid scrolls. This fixed height also applies when iNLAYERS is 0.
        If (iNLAYERS > 0) And (iNLAYERS <= 5) Then
            dgResDynamicIPThickNote.Height = (iNLAYERS + 1) * 25 + 3
            dgResDynamicDAThickNote.Height = (iNLAYERS + 1) * 25 + 3
        Else
            dgResDynamicIPThickNote.Height = 153
            dgResDynamicDAThickNote.Height = 153
        End If
        ' In VB, & binds more loosely than +, so i + 1 is added first. For i = 0 with type "Base",
        ' the label reads "Layer1 - Base".
        For i = 0 To iNLAYERS - 1
            dgResDynamicIPThickNote.Item(0, i).Value = "Layer" & i + 1 & " - " & sLAYERTYPE(i)
            dgResDynamicIPThickNote.Item(1, i).Value = dLAYERTHICKNESS(i)
            dgResDynamicIPThickNote.Rows(i).Height = 25
            dgResDynamicDAThickNote.Rows(i).Height = 25

            dgResDynamicDAThickNote.Item(0, i).Value = "Layer" & i + 1 & " - " & sLAYERTYPE(i)
            dgResDynamicDAThickNote.Item(1, i).Value = dLAYERTHICKNESS(i)
        Next i


        ' The same vehicle speed text is shown on both tabs.
        lblDRPVSPEED.Text = "Vehicle Speed = " & dVSPEED.ToString() & " " & sSPEEDUNIT
        lblResDynamicVSpeed.Text = "Vehicle Speed = " & dVSPEED.ToString() & " " & sSPEEDUNIT

        ' The geometry labels are filled only for load cases 1 to 5. Every other case blanks all
        ' fourteen labels, so no stale values stay visible.
        If iLCASENO = 1 Or iLCASENO = 2 Or iLCASENO = 3 Or iLCASENO = 4 Or iLCASENO = 5 Then
            ' iUNITS = 0 formats with two decimals, and any other unit system uses three. The "n"
            ' format also adds group separators for the current culture, so 1234.5 shows as
            ' 1,234.50 or 1,234.500.
            If iUNITS = 0 Then
                lblL11.Text = "L1 = " & String.Format("{0:n2}", dimageL1) & " " & sLENGTHUNIT
                lblL21.Text = "L2 = " & String.Format("{0:n2}", dimageL2) & " " & sLENGTHUNIT
                lblS11.Text = "S1 = " & String.Format("{0:n2}", dimageS1) & " " & sLENGTHUNIT
                lblXc1.Text = "Xc = " & String.Format("{0:n2}", dimageXC) & " " & sLENGTHUNIT
                lblYc1.Text = "Yc = " & String.Format("{0:n2}", dimageYC) & " " & sLENGTHUNIT
                lblXe1.Text = "Xe = " & String.Format("{0:n2}", dimageXE) & " " & sLENGTHUNIT
                lblYe1.Text = "Ye = " & String.Format("{0:n2}", dimageYE) & " " & sLENGTHUNIT

                lblL12.Text = "L1 = " & String.Format("{0:n2}", dimageL1) & " " & sLENGTHUNIT
                lblL22.Text = "L2 = " & String.Format("{0:n2}", dimageL2) & " " & sLENGTHUNIT
                lblS12.Text = "S1 = " & String.Format("{0:n2}", dimageS1) & " " & sLENGTHUNIT
                lblXc2.Text = "Xc = " & String.Format("{0:n2}", dimageXC) & " " & sLENGTHUNIT
                lblYc2.Text = "Yc = " & String.Format("{0:n2}", dimageYC) & " " & sLENGTHUNIT
                lblXe2.Text = "Xe = " & String.Format("{0:n2}", dimageXE) & " " & sLENGTHUNIT
                lblYe2.Text = "Ye = " & String.Format("{0:n2}", dimageYE) & " " & sLENGTHUNIT
            Else
                lblL11.Text = "L1 = " & String.Format("{0:n3}", dimageL1) & " " & sLENGTHUNIT
                lblL21.Text = "L2 = " & String.Format("{0:n3}", dimageL2) & " " & sLENGTHUNIT
                lblS11.Text = "S1 = " & String.Format("{0:n3}", dimageS1) & " " & sLENGTHUNIT
                lblXc1.Text = "Xc = " & String.Format("{0:n3}", dimageXC) & " " & sLENGTHUNIT
                lblYc1.Text = "Yc = " & String.Format("{0:n3}", dimageYC) & " " & sLENGTHUNIT
                lblXe1.Text = "Xe = " & String.Format("{0:n3}", dimageXE) & " " & sLENGTHUNIT
                lblYe1.Text = "Ye = " & String.Format("{0:n3}", dimageYE) & " " & sLENGTHUNIT

                lblL12.Text = "L1 = " & String.Format("{0:n3}", dimageL1) & " " & sLENGTHUNIT
                lblL22.Text = "L2 = " & String.Format("{0:n3}", dimageL2) & " " & sLENGTHUNIT
                lblS12.Text = "S1 = " & String.Format("{0:n3}", dimageS1) & " " & sLENGTHUNIT
                lblXc2.Text = "Xc = " & String.Format("{0:n3}", dimageXC) & " " & sLENGTHUNIT
                lblYc2.Text = "Yc = " & String.Format("{0:n3}", dimageYC) & " " & sLENGTHUNIT
                lblXe2.Text = "Xe = " & String.Format("{0:n3}", dimageXE) & " " & sLENGTHUNIT
                lblYe2.Text = "Ye = " & String.Format("{0:n3}", dimageYE) & " " & sLENGTHUNIT
            End If
        Else
            lblL11.Text = ""
            lblL21.Text = ""
            lblS11.Text = ""
            lblXc1.Text = ""
            lblYc1.Text = ""
            lblXe1.Text = ""
            lblYe1.Text = ""
            lblL12.Text = ""
            lblL22.Text = ""
            lblS12.Text = ""
            lblXc2.Text = ""
            lblYc2.Text = ""
            lblXe2.Text = ""
            lblYe2.Text = ""
        End If
        ' When no load data has been saved, no points or arrays are restored. A negative count
        ' skips both branches and keeps the disabled state set above.
        If iFRM13NOOFLOAD = 0 Then
            btnOK.Enabled = False
            Panel2.Enabled = False
        ElseIf iFRM13NOOFLOAD > 0 Then
            btnOK.Enabled = True
            Panel2.Enabled = False
            ' Sizes the outer countblackcell array to one entry per saved point. Each entry is
            ' then given a fresh two-element inner array (indices 0 and 1), and the loop below
            ' sets both elements to 1. A count of 0 produces an empty outer array.
            ReDim Preserve countblackcell(iRESDYINO - 1)
            For i = 0 To iRESDYINO - 1
                ReDim countblackcell(i)(1)
            Next i


            For j = 0 To iRESDYINO - 1
                For k = 0 To 1
                    countblackcell(j)(k) = 1
                Next k
            Next j

            ' Every saved point adds two cells to the count. For example, 3 points give
            ' totalcountblackcell = 6, and i_noofcell takes the same value.
            totalcountblackcell = 2 * iRESDYINO
            i_noofcell = totalcountblackcell
            If iRESDYINO > 0 Then
                ' Adds one grid row per saved point. The loop below writes into rows 0 to
                ' iRESDYINO-1, so these rows must exist first.
                dgResDynamicIndi.Rows.Add(iRESDYINO)
                i_noofindipoints = iRESDYINO

                ' After the ReDim, the array assignments make the working fields refer to the same
                ' array objects as dRESDYIY, dRESDYIZ and iRESDYLAYERNO. An element change made
                ' through either name is then visible through the other.
                ReDim d_resdyiy(dRESDYIY.GetUpperBound(0)), d_resdyiz(dRESDYIZ.GetUpperBound(0)), i_resdylayerno(iRESDYLAYERNO.GetUpperBound(0))
                d_resdyiy = dRESDYIY
                d_resdyiz = dRESDYIZ
                i_resdylayerno = iRESDYLAYERNO
                ' Column 0 holds a 1-based point number. Columns 1 to 3 hold Y, Z and the layer
                ' number, and all three are stored as Double values, including the layer number.
                For l = 0 To iRESDYINO - 1
                    dgResDynamicIndi.Item(0, l).Value = l + 1
                    dgResDynamicIndi.Item(1, l).Value = CDbl(dRESDYIY(l))
                    dgResDynamicIndi.Item(2, l).Value = CDbl(dRESDYIZ(l))
                    dgResDynamicIndi.Item(3, l).Value = CDbl(iRESDYLAYERNO(l))
                Next l
            End If

            ' Restores the saved point arrays. As with the points, each assignment makes the
            ' working field refer to the saved global array.
            If iNOOFARRAY > 0 Then
                Panel2.Enabled = True
                i_noofarray = iNOOFARRAY
                ReDim s_arrayname(sRESDYARRAYNAME.GetUpperBound(0)), d_resdydymin(dRESDYDYMIN.GetUpperBound(0)), d_resdydymax(dRESDYDYMAX.GetUpperBound(0)), d_resdydzmin(dRESDYDZMIN.GetUpperBound(0)), _
                d_resdydzmax(dRESDYDYMAX.GetUpperBound(0)), i_resdydm(iRESDYDM.GetUpperBound(0)), i_resdydn(iRESDYDN.GetUpperBound(0))
                s_arrayname = sRESDYARRAYNAME
                d_resdydymin = dRESDYDYMIN
                d_resdydymax = dRESDYDYMAX
                d_resdydzmin = dRESDYDZMIN
                d_resdydzmax = dRESDYDZMAX
                i_resdydm = iRESDYDM
                i_resdydn = iRESDYDN
                ' One flag per array in each of the six flag arrays, all set to 1, like
                ' countblackcell for the points. For example, 2 arrays give indices 0 and 1 in
                ' each.
                ReDim i_a(iNOOFARRAY - 1), i_b(iNOOFARRAY - 1), i_c(iNOOFARRAY - 1), _
             i_d(iNOOFARRAY - 1), i_e(iNOOFARRAY - 1), i_f(iNOOFARRAY - 1)
                For m = 0 To iNOOFARRAY - 1
                    i_a(m) = 1
                    i_b(m) = 1
                    i_c(m) = 1
                    i_d(m) = 1
                    i_e(m) = 1
                    i_f(m) = 1
                Next m

                ' The list entries are numbered from 1 ("Array 1", "Array 2", …). Index 0 is then
                ' selected, and the text boxes below show the first array's bounds and counts.
                For n = 1 To iNOOFARRAY
                    lsbArrayList.Items.Add("Array " & n)
                Next n
                lsbArrayList.SelectedIndex = 0
                ' Assigning numbers to Text relies on implicit conversion to a string in the
                ' current culture. These values also assume the saved arrays have at least one
                ' element, which iNOOFARRAY > 0 is expected to guarantee.
                txtResDynamicDArrayOriginYmin.Text = dRESDYDYMIN(0)
                txtResDynamicDArrayOriginYmax.Text = dRESDYDYMAX(0)
                txtResDynamicDArrayOriginZmin.Text = dRESDYDZMIN(0)
                txtResDynamicDArrayOriginZmax.Text = dRESDYDZMAX(0)
                txtResDynamicDArrayM.Text = iRESDYDM(0)
                txtResDynamicDArrayN.Text = iRESDYDN(0)

            End If

            ' An iANALYSIS value of 1000 keeps OK disabled even after data is restored, overriding
            ' the earlier enable. Any other value leaves OK usable.
            If iANALYSIS = 1000 Then
                btnOK.Enabled = False ' To be enabled when the user clicks on the OK Button.
            Else
                btnOK.Enabled = True
            End If


        End If
        ' Runs after all labels, grids and list items are filled, so the fonts are applied to the
        ' populated controls.
        SetFonts()

    End Sub
    ''' <summary>
    ''' Rebuilds fonts from FntFC.Families(1), the second family in the collection, so FntFC must
    ''' hold at least two families. The form gets 8.25 pt and almost every listed control gets 9 pt
    ''' regular. Each call creates new Font objects. Controls not listed here take the ambient font
    ''' of their container, such as the panels and tab pages.
    ''' </summary>
    Public Sub SetFonts()
        Me.Font = New Font(FntFC.Families(1), 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tcResponseDynamic.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        TabPage1.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        TabPage2.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label1.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblResDynamicDArrayOriginYmaxU.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label12.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblResDynamicDArrayOriginZmaxU.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label17.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label2.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label7.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label9.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' The speed label on the first tab is the only control set larger (9.75 pt) and bold. Its
        ' twin on the array tab, lblResDynamicVSpeed, stays at 9 pt regular.
        lblDRPVSPEED.Font = New Font(FntFC.Families(1), 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        lblL11.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblL12.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblL21.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblL22.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblResDynamicDANote.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblResDynamicDArrayOrigin.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblResDynamicDArrayOriginYmin.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblResDynamicDArrayOriginZmin.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblResDynamicDArrayOriginZminU.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblResDynamicVSpeed.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblResponsePoints.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblS11.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblS12.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblXc1.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblXc2.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblXe1.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblXe2.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblYc1.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblYc2.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblYe1.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblYe2.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtResDynamicDArrayM.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtResDynamicDArrayN.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtResDynamicDArrayOriginYmax.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtResDynamicDArrayOriginYmin.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblResDynamicDArrayOriginYminU.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtResDynamicDArrayOriginZmax.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        txtResDynamicDArrayOriginZmin.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        rtxtResDynamicDANote.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        rtxtResDynamicNote.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        gbResDynamicDArray.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        gbResDynamicDArrayLoc.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' Setting the panels' fonts also changes any child control inside them that has no font of
        ' its own, through the WinForms ambient font.
        Panel1.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Panel2.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Panel3.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Panel4.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Panel5.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lsbArrayList.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnCANCEL.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnOK.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnResDArrayAdd.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnResDArrayDelete.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnResDyAdd.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnResDyDelete.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' The two length-conversion buttons get the same 9 pt regular font as the other action
        ' buttons.
        btnResDynamicConvLen.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btnResDynamicDArrayConvLen.Font = New Font(FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

    End Sub


End Class
