' Prepares the static response-points form when it opens, and checks its point and array lists for
' duplicates. The load handler locks the main form and sums the layer thicknesses. It shows
' geometry labels for load cases 1 to 5 and fills the layer-thickness grids. When iFRM12NOOFLOAD
' is above zero, it also copies the stored indicative points and result arrays from the uppercase
' globals into the form's working arrays and controls. The two scan routines compare every pair of
' entries by exact equality and report the first duplicate through a flag and a two-slot index
' array, which must already hold at least two entries.
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Printing
Imports ZedGraph
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class frm12ResPointsStatic
    Inherits System.Windows.Forms.Form


    Private Sub responsestatic_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim m As Integer
        aaaa = 0
        Me.BringToFront()
        ' Disables the main form and its tree views so that input goes only to this form, and
        ' paints node 1 of tvInput with the system highlight colour.
        frm01NEW.Enabled = False
        frm01NEW.tvInput.Enabled = False
        frm01NEW.tvProject.Enabled = False
        frm01NEW.tvProInfo.Enabled = False
        frm01NEW.tvResults.Enabled = False
        frm01NEW.tvInput.Nodes.Item(1).BackColor = Color.FromKnownColor(KnownColor.Highlight)

        ' Resets the working coordinate arrays to two default entries each; when stored points
        ' exist, they are replaced further down.
        ReDim d_resstaticix(1)
        ReDim d_resstaticiy(1)
        ReDim d_resstaticiz(1)
        ' Adds every layer thickness onto d_totallayer's current value, e.g. layers of 0.1, 0.2
        ' and 0.3 raise it by 0.6.
        For m = 0 To iNLAYERS - 1
            d_totallayer = d_totallayer + dLAYERTHICKNESS(m)
        Next m

        ' The add and delete buttons are enabled only when iANALYSIS is 0. When iFRM12NOOFLOAD is
        ' above zero, the iANALYSIS = 1000 test near the end of this handler sets them again, so
        ' that later test decides their final state.
        If iANALYSIS = 0 Then
            btnResDArrayAdd.Enabled = True
            btnResDArrayDelete.Enabled = True
            btnResStaAdd.Enabled = True
            btnResStaDelete.Enabled = True
        Else
            btnResDArrayAdd.Enabled = False
            btnResDArrayDelete.Enabled = False
            btnResStaAdd.Enabled = False
            btnResStaDelete.Enabled = False
        End If
        ' Geometry labels are filled only for load cases 1 to 5 and are cleared for any other
        ' value; both label sets (suffix 1 and 2) show the same values.
        If iLCASENO = 1 Or iLCASENO = 2 Or iLCASENO = 3 Or iLCASENO = 4 Or iLCASENO = 5 Then
            ' With iUNITS 0, L1, L2 and S1 use two decimals, otherwise three; the centre and end
            ' coordinates always use three, e.g. 1.5 shows as 1.50 or 1.500.
            If iUNITS = 0 Then
                lblL11.Text = "L1 = " & String.Format("{0:n2}", dimageL1) & " " & sLENGTHUNIT
                lblL21.Text = "L2 = " & String.Format("{0:n2}", dimageL2) & " " & sLENGTHUNIT
                lblS11.Text = "S1 = " & String.Format("{0:n2}", dimageS1) & " " & sLENGTHUNIT
                lblXc1.Text = "Xc = " & String.Format("{0:n3}", dimageXC) & " " & sLENGTHUNIT
                lblYc1.Text = "Yc = " & String.Format("{0:n3}", dimageYC) & " " & sLENGTHUNIT
                lblXe1.Text = "Xe = " & String.Format("{0:n3}", dimageXE) & " " & sLENGTHUNIT
                lblYe1.Text = "Ye = " & String.Format("{0:n3}", dimageYE) & " " & sLENGTHUNIT
                lblL12.Text = "L1 = " & String.Format("{0:n2}", dimageL1) & " " & sLENGTHUNIT
                lblL22.Text = "L2 = " & String.Format("{0:n2}", dimageL2) & " " & sLENGTHUNIT
                lblS12.Text = "S1 = " & String.Format("{0:n2}", dimageS1) & " " & sLENGTHUNIT
                lblXc2.Text = "Xc = " & String.Format("{0:n3}", dimageXC) & " " & sLENGTHUNIT
                lblYc2.Text = "Yc = " & String.Format("{0:n3}", dimageYC) & " " & sLENGTHUNIT
                lblXe2.Text = "Xe = " & String.Format("{0:n3}", dimageXE) & " " & sLENGTHUNIT
                lblYe2.Text = "Ye = " & String.Format("{0:n3}", dimageYE) & " " & sLENGTHUNIT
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
        ' The unit suffixes and grid headers all take sLENGTHUNIT, so every length shown on this
        ' form carries the same unit text.
        lblResStaticDArrayOriginYminU.Text = sLENGTHUNIT
        lblResStaticDArrayOriginYmaxU.Text = sLENGTHUNIT
        lblResStaticDArrayOriginZminU.Text = sLENGTHUNIT
        lblResStaticDArrayOriginZmaxU.Text = sLENGTHUNIT
        lblResStaticDArrayOffsetU.Text = sLENGTHUNIT
        dgResStaticIndi.Columns(1).HeaderText = "X-Coordinate (" & sLENGTHUNIT & ")"
        dgResStaticIndi.Columns(2).HeaderText = "Y-Coordinate (" & sLENGTHUNIT & ")"
        dgResStaticIndi.Columns(3).HeaderText = "Z-Coordinate (" & sLENGTHUNIT & ")"
        ' An iFRM12NOOFLOAD of 0 builds only the layer grids; OK stays off and the array panel is
        ' disabled.
        If iFRM12NOOFLOAD = 0 Then
            btnOK.Enabled = False
            dgResStaticIPThickNote.Rows.Add(iNLAYERS)
            dgResStaticDAThickNote.Rows.Add(iNLAYERS)
            dgResStaticIPThickNote.Columns(0).HeaderText = "Layer"
            dgResStaticIPThickNote.Columns(1).HeaderText = "Thickness (" & sLENGTHUNIT & ")"
            dgResStaticDAThickNote.Columns(0).HeaderText = "Layer"
            dgResStaticDAThickNote.Columns(1).HeaderText = "Thickness (" & sLENGTHUNIT & ")"
            ' Grid height fits a header plus one 25-pixel row per layer, plus 3, e.g. 2 layers
            ' give 78. Any count outside 1 to 3 gets 103, the height that 3 rows would give.
            If iNLAYERS > 0 And iNLAYERS <= 3 Then
                dgResStaticIPThickNote.Height = (iNLAYERS + 1) * 25 + 3
                dgResStaticDAThickNote.Height = (iNLAYERS + 1) * 25 + 3
            Else
                dgResStaticIPThickNote.Height = 103
                dgResStaticDAThickNote.Height = 103
            End If
            Dim j As Integer
            For j = 0 To iNLAYERS - 1
                ' Column 0 labels each row with its 1-based layer number and type, and column 1
                ' shows the thickness; both grids get identical contents.
                dgResStaticIPThickNote(0, j).Value = "Layer" & (j + 1) & " - " & sLAYERTYPE(j)
                dgResStaticIPThickNote(1, j).Value = dLAYERTHICKNESS(j)
                dgResStaticIPThickNote.Rows(j).Height = 25
                dgResStaticDAThickNote.Rows(j).Height = 25
                dgResStaticDAThickNote(0, j).Value = "Layer" & (j + 1) & " - " & sLAYERTYPE(j)
                dgResStaticDAThickNote(1, j).Value = dLAYERTHICKNESS(j)
            Next j

            Panel2.Enabled = False
        ElseIf iFRM12NOOFLOAD > 0 Then
            ' With iFRM12NOOFLOAD above zero, the layer grids are built exactly as in the first
            ' branch, and then the stored points and arrays are loaded.
            btnOK.Enabled = True
            dgResStaticIPThickNote.Rows.Add(iNLAYERS)
            dgResStaticDAThickNote.Rows.Add(iNLAYERS)
            dgResStaticIPThickNote.Columns(0).HeaderText = "Layer"
            dgResStaticIPThickNote.Columns(1).HeaderText = "Thickness (" & sLENGTHUNIT & ")"
            dgResStaticDAThickNote.Columns(0).HeaderText = "Layer"
            dgResStaticDAThickNote.Columns(1).HeaderText = "Thickness (" & sLENGTHUNIT & ")"
            If iNLAYERS > 0 And iNLAYERS <= 3 Then
                dgResStaticIPThickNote.Height = (iNLAYERS + 1) * 25 + 3
                dgResStaticDAThickNote.Height = (iNLAYERS + 1) * 25 + 3
            Else
                dgResStaticIPThickNote.Height = 103
                dgResStaticDAThickNote.Height = 103
            End If
            Dim k As Integer
            For k = 0 To iNLAYERS - 1
                dgResStaticIPThickNote(0, k).Value = "Layer" & (k + 1) & " - " & sLAYERTYPE(k)
                dgResStaticIPThickNote(1, k).Value = dLAYERTHICKNESS(k)
                dgResStaticIPThickNote.Rows(k).Height = 25
                dgResStaticDAThickNote.Rows(k).Height = 25
                dgResStaticDAThickNote(0, k).Value = "Layer" & (k + 1) & " - " & sLAYERTYPE(k)
                dgResStaticDAThickNote(1, k).Value = dLAYERTHICKNESS(k)
            Next k
            ' countblackcell gets one three-slot row per indicative point, with every slot set to
            ' 1. Both totals start at 3 per point, e.g. 4 points give 12 for totalcountblackcell
            ' and i_noofcell.
            ReDim Preserve countblackcell(iRESSTATICINO - 1)
            Dim x, y As Integer
            For x = 0 To iRESSTATICINO - 1
                ReDim countblackcell(x)(2)
            Next x
            For x = 0 To iRESSTATICINO - 1
                For y = 0 To 2
                    countblackcell(x)(y) = 1
                Next y
            Next x
            totalcountblackcell = 3 * iRESSTATICINO
            i_noofcell = totalcountblackcell
            'all indicative points
            If iRESSTATICINO > 0 Then
                ' Runs only when points are stored: the working coordinate arrays take the stored
                ' X, Y and Z arrays, and the grid gets one row per point.
                ReDim d_resstaticix(iRESSTATICINO - 1)
                ReDim d_resstaticiy(iRESSTATICINO - 1)
                ReDim d_resstaticiz(iRESSTATICINO - 1)
                d_resstaticix = dRESSTATICIX
                d_resstaticiy = dRESSTATICIY
                d_resstaticiz = dRESSTATICIZ
                dgResStaticIndi.Rows.Add(iRESSTATICINO)
                Dim i As Integer
                For i = 0 To iRESSTATICINO - 1
                    ' Column 0 numbers the points from 1; the coordinates are written through
                    ' CStr, so the grid cells hold strings rather than numbers.
                    dgResStaticIndi(0, i).Value = CStr(i + 1)
                    dgResStaticIndi(1, i).Value = CStr(dRESSTATICIX(i))
                    dgResStaticIndi(2, i).Value = CStr(dRESSTATICIY(i))
                    dgResStaticIndi(3, i).Value = CStr(dRESSTATICIZ(i))
                Next i
            End If
            If iRESSTATICNOOFARRAY > 0 Then
                ' Each result array's Y and Z limits, X offset and m/n counts are taken from the
                ' stored uppercase arrays into the form's working arrays, keeping the same index
                ' per array.
                ReDim s_arrayname(iRESSTATICNOOFARRAY - 1)
                ReDim d_resst_ymax(iRESSTATICNOOFARRAY - 1)
                ReDim d_resst_zmax(iRESSTATICNOOFARRAY - 1)
                ReDim d_resst_ymin(iRESSTATICNOOFARRAY - 1)
                ReDim d_resst_zmin(iRESSTATICNOOFARRAY - 1)
                ReDim d_resst_xoff(iRESSTATICNOOFARRAY - 1)
                ReDim i_resst_n(iRESSTATICNOOFARRAY - 1)
                ReDim i_resst_m(iRESSTATICNOOFARRAY - 1)
                s_arrayname = sRESSTATICARRAYNAME
                d_resst_ymax = dRESSTATICDYMAX
                d_resst_zmax = dRESSTATICDZMAX
                d_resst_ymin = dRESSTATICDYMIN
                d_resst_zmin = dRESSTATICDZMIN
                d_resst_xoff = dRESSTATICDXOFF
                i_resst_m = iRESSTATICDM
                i_resst_n = iRESSTATICDN

                ' i_a through i_g each get one entry per array, all set to 1.
                ReDim i_a(iRESSTATICNOOFARRAY - 1)
                ReDim i_b(iRESSTATICNOOFARRAY - 1)
                ReDim i_c(iRESSTATICNOOFARRAY - 1)
                ReDim i_d(iRESSTATICNOOFARRAY - 1)
                ReDim i_e(iRESSTATICNOOFARRAY - 1)
                ReDim i_f(iRESSTATICNOOFARRAY - 1)
                ReDim i_g(iRESSTATICNOOFARRAY - 1)
                Dim j As Integer
                For j = 0 To iRESSTATICNOOFARRAY - 1 'number of array
                    i_a(j) = 1
                    i_b(j) = 1
                    i_c(j) = 1
                    i_d(j) = 1
                    i_e(j) = 1
                    i_f(j) = 1
                    i_g(j) = 1
                Next j

                ' List entries are named Array 1 to Array n by position, not from s_arrayname. The
                ' first entry is selected, and the text boxes show array 0's stored values.
                Dim i As Integer = 1
                For i = 1 To iRESSTATICNOOFARRAY
                    lsbResStaArrayList.Items.Add("Array " & i)
                Next i
                lsbResStaArrayList.SelectedIndex = 0
                txtResStaticDArrayOriginYmin.Text = CStr(dRESSTATICDYMIN(0))
                txtResStaticDArrayOriginYmax.Text = CStr(dRESSTATICDYMAX(0))
                txtResStaticDArrayOriginZmin.Text = CStr(dRESSTATICDZMIN(0))
                txtResStaticDArrayOriginZmax.Text = CStr(dRESSTATICDZMAX(0))
                txtResStaticDArrayOffset.Text = CStr(dRESSTATICDXOFF(0))
                txtResStaticDArrayGeoM.Text = CStr(iRESSTATICDM(0))
                txtResStaticDArrayGeoN.Text = CStr(iRESSTATICDN(0))
                ' i_noofarray and i_okenabled both start at the array count, and the array panel
                ' is enabled only when at least one array is stored.
                i_noofarray = iRESSTATICNOOFARRAY
                i_okenabled = i_noofarray
                Panel2.Enabled = True
            Else
                ' With no stored arrays, both counters are 0 and the array panel stays disabled.
                i_okenabled = 0
                i_noofarray = 0
                Panel2.Enabled = False
            End If
            ' An iANALYSIS of 1000 locks OK and all add/delete buttons; any other value enables
            ' them, overriding the earlier iANALYSIS = 0 setting.
            If iANALYSIS = 1000 Then
                btnOK.Enabled = False
                btnResStaAdd.Enabled = False
                btnResStaDelete.Enabled = False
                btnResDArrayAdd.Enabled = False
                btnResDArrayDelete.Enabled = False
            Else
                btnOK.Enabled = True
                btnResStaAdd.Enabled = True
                btnResStaDelete.Enabled = True
                btnResDArrayAdd.Enabled = True
                btnResDArrayDelete.Enabled = True
            End If
        End If
        ' Fonts are applied last, after every control has its content, whatever the value of
        ' iFRM12NOOFLOAD.
        SetFonts()

    End Sub
    ''' <summary>
    ''' Sets i_ipsmonitor to 1 and stops at the first two indicative points whose X, Y and Z are
    ''' exactly equal. The flag stays 0 if no pair matches or only one point is given. Both loop
    ''' bounds come from _dy, so _dx and _dz need at least as many entries.
    ''' </summary>
    Private Sub IndiPointsScan(ByVal _dx() As Double, ByVal _dy() As Double, _
    ByVal _dz() As Double)
        Dim i, j As Integer
        i_ipsmonitor = 0
        For i = 0 To _dy.GetUpperBound(0)
            For j = 0 To _dy.GetUpperBound(0)
                ' Because i runs outermost from 0, the first hit always has i < j: for points
                ' (1,2,3), (4,5,6), (1,2,3) it records 0 then 2.
                If i <> j And _dx(i) = _dx(j) Then
                    If _dy(i) = _dy(j) Then
                        If _dz(i) = _dz(j) Then
                            i_ipsmonitor = 1
                            i_ipsmonitorindex(0) = i
                            i_ipsmonitorindex(1) = j
                            Exit Sub
                        End If
                    End If
                End If
            Next j
        Next i
    End Sub
    ''' <summary>
    ''' Runs the same pairwise test for arrays, matching on the X offset and the Y and Z limits
    ''' only. The m/n counts are not passed in, so two arrays that differ only in those counts are
    ''' still flagged. Both loop bounds come from _dymin, so the other four arrays need at least as
    ''' many entries.
    ''' </summary>
    Private Sub ArrayPointsScan(ByVal _dymin() As Double, ByVal _dymax() As Double, _
 ByVal _dzmin() As Double, ByVal _dzmax() As Double, _
 ByVal _dxoff() As Double)
        Dim i, j As Integer
        i_apsmonitor = 0
        For i = 0 To _dymin.GetUpperBound(0)
            For j = 0 To _dymin.GetUpperBound(0)
                If i <> j And _dxoff(i) = _dxoff(j) Then
                    If _dymin(i) = _dymin(j) Then
                        If _dymax(i) = _dymax(j) Then
                            If _dzmin(i) = _dzmin(j) Then
                                If _dzmax(i) = _dzmax(j) Then
                                    i_apsmonitor = 1
                                    ' Indices are stored in the reverse order to IndiPointsScan:
                                    ' for identical arrays 0 and 2, it records 2 in slot 0 and 0
                                    ' in slot 1.
                                    i_apsmonitorindex(0) = j
                                    i_apsmonitorindex(1) = i
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            Next j
        Next i

    End Sub
End Class
