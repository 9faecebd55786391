' Runs a two-step vehicle picker: choosing a row in lbTypeVehicle fills lbManufact, and choosing a
' row in lbManufact fills lbProductID, with each step clearing every input further down. The type
' handler stores the type row in i_listManufact, swaps the vehicle picture and rearranges which
' dimension, payload and load-centre controls are shown and where they sit. The maker handler
' combines both row indexes into i_listProductID and uses it to pick the product list, the axle
' picture and the visible length fields. Both handlers load bitmaps from
' GlobVar_frm01_1.sIMAGESFOLDER and dispose the picture they replace. The order matters, because
' the maker key reads lbTypeVehicle.SelectedIndex and the maker list is only filled once a type is
' chosen.
Partial Public Class frm07_05nonhigh
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents in this part of the partial class; the type handler shows it only for
    ''' the forklift row, and the maker handler writes its text for key 10.
    ''' </summary>
    Private WithEvents lblMaxLoadCenter As System.Windows.Forms.Label

    ''' <summary>
    ''' Resets the picker to the "choose a maker" stage for the newly selected vehicle type, then
    ''' rebuilds the maker list and the layout for that type.
    ''' </summary>
    Private Sub lbTypeVehicle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbTypeVehicle.SelectedIndexChanged
        ' Both guards matter because the event also fires when the selection is cleared, and
        ' SelectedIndex is then -1.
        If (lbTypeVehicle.Items.Count > 0) Then
            If (lbTypeVehicle.SelectedIndex > -1) Then
                ' Holds the type row index, and the Select Case below branches on it; rows above 4
                ' match no case, so the maker list, the picture and the layout stay as they were.
                i_listManufact = lbTypeVehicle.SelectedIndex 'Filter out lbManufact in terms of selected row in lbTypeVehicle;
                lbManufact.Enabled = True
                ' Only the maker list stays usable, so the user must pick a maker before products
                ' or any group box can be reached again.
                lbProductID.Enabled = False
                gbVehicleDim.Enabled = False
                gbWheelLoad.Enabled = False
                gbTire.Enabled = False
                ' The selection is dropped before the product list is emptied, so no stale product
                ' stays selected once its items are gone.
                lbProductID.SelectedIndex = -1
                lbProductID.Items.Clear()
                cbbFrontWheel.SelectedIndex = -1
                cbbRearWheel.SelectedIndex = -1
                txtL1.Text = ""
                txtL2.Text = ""
                txtS1.Text = ""
                txtEdgeFtoLC.Text = ""
                cbbTireType.SelectedIndex = -1
                txtLoadedarea.Text = ""
                txtFrontTireELoad.Text = ""
                txtRearTireELoad.Text = ""
                txtPayLoad.Text = ""
                txtLoadCenter.Text = ""
                txtFrontAxleLoadPer.Text = ""
                txtRearAxleLoadPer.Text = ""
                ' The current picture is kept so it can be disposed after the replacement below is
                ' in place; disposing it first would leave the PictureBox showing a released
                ' image.
                Dim oldVehicleImage As System.Drawing.Image = pbVehicelImage.Image
                Select Case i_listManufact
                    ' Row 0 shows L1, L2 and S1, hides the edge-to-load-centre and load-centre
                    ' fields, and moves payload up to y 92 into the space they leave.
                    Case 0
                        lbManufact.Items.Clear()
                        lbManufact.Items.Add("BELAZ")
                        lbManufact.Items.Add("Caterpillar")
                        lbManufact.Items.Add("Komatsu")
                        lbManufact.Items.Add("Terex")
                        pbVehicelImage.Image = New Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "Belaz1.jpg")
                        lblL1.Visible = True
                        lblL1u.Visible = True
                        txtL1.Visible = True
                        lblL2.Visible = True
                        lblL2U.Visible = True
                        txtL2.Visible = True
                        lblS1.Visible = True
                        lblS1u.Visible = True
                        txtS1.Visible = True
                        lblEdgeFtoLC.Visible = False
                        lblEdgeFtoLCU.Visible = False
                        txtEdgeFtoLC.Visible = False
                        ' Payload moves back to the top slot here because the forklift layout in
                        ' Case 1 pushes it down to y 137.
                        lblPayLoad.Location = New System.Drawing.Point(9, 92)
                        txtPayLoad.Location = New System.Drawing.Point(189, 89)
                        lblPayLoadU.Location = New System.Drawing.Point(281, 92)
                        lblMaxPayLoad.Location = New System.Drawing.Point(8, 117)
                        LineShape1.Visible = True
                        LineShape3.Visible = False
                        lblLoadCenter.Visible = False
                        txtLoadCenter.Visible = False
                        lblLoadCenterU.Visible = False
                        lblMaxLoadCenter.Visible = False
                        lblLoadDistr.Visible = True
                        lblLoadDistr.Enabled = True
                        ' The load-distribution caption and the two percentage boxes are placed at
                        ' y 145 to 161, just below the max-payload line at y 117.
                        lblLoadDistr.Location = New System.Drawing.Point(8, 159)
                        lblFrontAxleLDP.Visible = True
                        lblFrontAxleLDP.Enabled = True
                        lblFrontAxleLDP.Location = New System.Drawing.Point(119, 145)
                        lblRearAxleLDP.Visible = True
                        lblRearAxleLDP.Enabled = True
                        lblRearAxleLDP.Location = New System.Drawing.Point(229, 145)
                        txtFrontAxleLoadPer.Visible = True
                        txtFrontAxleLoadPer.Enabled = True
                        txtFrontAxleLoadPer.Location = New System.Drawing.Point(110, 161)
                        txtRearAxleLoadPer.Visible = True
                        txtRearAxleLoadPer.Enabled = True
                        txtRearAxleLoadPer.Location = New System.Drawing.Point(215, 161)
                    Case 1 'Hyster
                        lbManufact.Items.Clear()
                        lbManufact.Items.Add("Hyster")
                        ' The forklift layout hides L2 and shows the edge-to-load-centre and
                        ' load-centre fields, so the rows shift down: load centre sits at y 92,
                        ' max load centre at 117, payload at 137, and the axle captions at 183.
                        pbVehicelImage.Image = New Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "forklift.bmp")
                        lblL1.Visible = True
                        lblL1u.Visible = True
                        txtL1.Visible = True
                        lblL2.Visible = False
                        lblL2U.Visible = False
                        txtL2.Visible = False
                        lblS1.Visible = True
                        lblS1u.Visible = True
                        txtS1.Visible = True
                        lblEdgeFtoLC.Visible = True
                        lblEdgeFtoLCU.Visible = True
                        txtEdgeFtoLC.Visible = True
                        lblLoadCenter.Visible = True
                        txtLoadCenter.Visible = True
                        lblLoadCenterU.Visible = True
                        lblMaxLoadCenter.Visible = True
                        lblLoadCenter.Location = New System.Drawing.Point(8, 92)
                        lblMaxLoadCenter.Location = New System.Drawing.Point(8, 117)
                        txtLoadCenter.Location = New System.Drawing.Point(189, 91)
                        lblLoadCenterU.Location = New System.Drawing.Point(282, 94)
                        lblPayLoad.Location = New System.Drawing.Point(8, 137)
                        lblMaxPayLoad.Location = New System.Drawing.Point(8, 160)
                        txtPayLoad.Location = New System.Drawing.Point(188, 134)
                        lblPayLoadU.Location = New System.Drawing.Point(281, 137)
                        LineShape1.Visible = False
                        LineShape3.Visible = True
                        lblLoadDistr.Visible = True
                        lblLoadDistr.Enabled = True
                        lblFrontAxleLDP.Visible = True
                        lblFrontAxleLDP.Enabled = True
                        lblFrontAxleLDP.Location = New System.Drawing.Point(119, 183)
                        lblRearAxleLDP.Visible = True
                        lblRearAxleLDP.Enabled = True
                        lblRearAxleLDP.Location = New System.Drawing.Point(229, 183)
                        ' The percentage boxes are hidden and disabled for this type, and the
                        ' load-distribution caption ends up hidden by the later assignment, so
                        ' only the two axle captions remain.
                        txtFrontAxleLoadPer.Visible = False
                        txtFrontAxleLoadPer.Enabled = False
                        txtRearAxleLoadPer.Visible = False
                        txtRearAxleLoadPer.Enabled = False
                        lblLoadDistr.Visible = False
                        LineShape1.Visible = False
                        LineShape3.Visible = True

                    ' Rows 2 to 4 change only the maker list and the picture; every visibility and
                    ' position set by a previous Case 0 or Case 1 is left as it was.
                    Case 2 'Reachstacker
                        lbManufact.Items.Clear()
                        lbManufact.Items.Add("Hyster")
                        pbVehicelImage.Image = New Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "Reachstacker.jpg")
                    Case 3
                        lbManufact.Items.Clear()
                        lbManufact.Items.Add("Kalmar")
                        lbManufact.Items.Add("Noell")
                        pbVehicelImage.Image = New Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "Reachstacker.jpg")
                    Case 4
                        lbManufact.Items.Clear()
                        lbManufact.Items.Add("Komatsu")
                        lbManufact.Items.Add("Terex")
                        lbManufact.Items.Add("Volvo")
                        pbVehicelImage.Image = New Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "Reachstacker.jpg")
                End Select
                ' The old bitmap is released only when a case actually put a new one in place; a
                ' GDI+ bitmap loaded from a file keeps that file locked until disposed, and
                ' repeated selections would otherwise pile up image handles.
                If oldVehicleImage IsNot Nothing AndAlso pbVehicelImage.Image IsNot oldVehicleImage Then oldVehicleImage.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resets the form to the "choose a product" stage for the selected maker, then fills the
    ''' product list and the axle layout keyed by both the type row and the maker row.
    ''' </summary>
    Private Sub lbManufact_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbManufact.SelectedIndexChanged
        If (lbManufact.Items.Count > 0) Then
            ' Emptying lbManufact from the type handler can raise this event with no selection;
            ' this guard lets that pass without doing anything.
            If (lbManufact.SelectedIndex <> -1) Then
                ' Builds the key by joining the two row indexes as text: type 1 with maker 0 gives
                ' "10", which is 10, while type 0 with maker 2 gives "02", which is 2. Keys stay
                ' distinct only while each index is a single digit.
                i_listProductID = CInt(CStr(lbTypeVehicle.SelectedIndex) & CStr(lbManufact.SelectedIndex))
                lbProductID.Enabled = True
                ' The group boxes stay disabled until a product is chosen; only Case 4 below turns
                ' them back on itself.
                gbVehicleDim.Enabled = False
                gbWheelLoad.Enabled = False
                gbTire.Enabled = False
                cbbFrontWheel.SelectedIndex = -1
                cbbRearWheel.SelectedIndex = -1
                txtL1.Text = ""
                txtL2.Text = ""
                txtS1.Text = ""
                cbbTireType.SelectedIndex = -1
                txtLoadedarea.Text = ""
                txtFrontTireELoad.Text = ""
                txtRearTireELoad.Text = ""
                txtPayLoad.Text = ""
                ' For "User Defined" the wheel combos are shown but kept disabled, and the axle
                ' text boxes are hidden; any other maker reverses this, so exactly one of the two
                ' pairs is visible.
                If lbManufact.SelectedItem.ToString() = "User Defined" Then
                    cbbFrontWheel.Visible = True
                    cbbFrontWheel.Enabled = False
                    cbbRearWheel.Visible = True
                    cbbRearWheel.Enabled = False
                    txtFrontAxle.Visible = False
                    txtFrontAxle.Enabled = False
                    txtRearAxle.Visible = False
                    txtRearAxle.Enabled = False
                Else
                    cbbFrontWheel.Visible = False
                    cbbFrontWheel.Enabled = False
                    cbbRearWheel.Visible = False
                    cbbRearWheel.Enabled = False
                    txtFrontAxle.Visible = True
                    txtFrontAxle.Enabled = True
                    txtRearAxle.Visible = True
                    txtRearAxle.Enabled = True
                End If

                ' Kept for the same reason as the vehicle picture: a case may or may not replace
                ' the axle diagram, and only a replaced one is disposed.
                Dim oldAxleImage As System.Drawing.Image = pbAxle.Image
                ' Keys that no case names, such as 30 (type 3, maker 0), leave the product list,
                ' length fields and axle picture as they were; after a type change that product
                ' list is already empty.
                Select Case i_listProductID
                    ' Key 0 is type 0, maker 0; this layout shows L1 and S1, hides L2, and uses
                    ' axle diagram 1 with front and rear image numbers 1 and 2.
                    Case 0 ' Belaz
                        lbProductID.Items.Clear()
                        lbProductID.Items.Add("BELAZ-7513 Series")
                        lbProductID.Items.Add("BELAZ-7530 Series")
                        lbProductID.Items.Add("BELAZ-7540 Series")
                        lbProductID.Items.Add("BELAZ-7547 Series")
                        lbProductID.Items.Add("BELAZ-7555 Series")
                        lblL1.Visible = True
                        lblL1u.Visible = True
                        txtL1.Visible = True
                        lblL2.Visible = False
                        lblL2U.Visible = False
                        txtL2.Visible = False
                        lblS1.Visible = True
                        lblS1u.Visible = True
                        txtS1.Visible = True
                        i_frontimage = 1
                        i_rearimage = 2
                        pbAxle.Image = New Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia1.bmp")

                    ' Keys 1 and 3 share one layout: L1 and L2 shown, S1 hidden, diagram 2, and
                    ' image numbers 3 and 4.
                    Case 1 ' Caterpillar
                        lbProductID.Items.Clear()
                        lbProductID.Items.Add("Cat 725")
                        lbProductID.Items.Add("Cat 730")
                        lbProductID.Items.Add("Cat 730 Ejected")
                        lbProductID.Items.Add("Cat 735")
                        lbProductID.Items.Add("Cat 740")
                        lbProductID.Items.Add("Cat 740 Ejected")
                        lblL1.Visible = True
                        lblL1u.Visible = True
                        txtL1.Visible = True
                        lblL2.Visible = True
                        lblL2U.Visible = True
                        txtL2.Visible = True
                        lblS1.Visible = False
                        lblS1u.Visible = False
                        txtS1.Visible = False
                        i_frontimage = 3
                        i_rearimage = 4
                        pbAxle.Image = New Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia2.bmp")

                    ' Key 2 fills only the product list, so the length fields, i_frontimage,
                    ' i_rearimage and the axle picture keep their previous state, and the dispose
                    ' check leaves that picture alone.
                    Case 2 ' Komatsu
                        lbProductID.Items.Clear()
                        lbProductID.Items.Add("730E")
                        lbProductID.Items.Add("830E-Ac")
                        lbProductID.Items.Add("930E-4")
                        lbProductID.Items.Add("930E-1")
                        lbProductID.Items.Add("HD325-7")
                        lbProductID.Items.Add("HD405-7")
                        lbProductID.Items.Add("HD465-7")
                        lbProductID.Items.Add("HD605-7")
                        lbProductID.Items.Add("HM 300-2")
                        lbProductID.Items.Add("HM 350-2")
                        lbProductID.Items.Add("HM 400-2")

                    Case 3 'Terex
                        lbProductID.Items.Clear()
                        lbProductID.Items.Add("TA25")
                        lbProductID.Items.Add("TA27")
                        lbProductID.Items.Add("TA30")
                        lbProductID.Items.Add("TA30-IS")
                        lbProductID.Items.Add("TA35")
                        lbProductID.Items.Add("TA40")
                        lblL1.Visible = True
                        lblL1u.Visible = True
                        txtL1.Visible = True
                        lblL2.Visible = True
                        lblL2U.Visible = True
                        txtL2.Visible = True
                        lblS1.Visible = False
                        lblS1u.Visible = False
                        txtS1.Visible = False
                        i_frontimage = 3
                        i_rearimage = 4
                        pbAxle.Image = New Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia2.bmp")
                    ' Unlike the other keys, this one fills in a complete vehicle at once: it
                    ' enables the dimension, wheel-load and tire groups, fills one wheel option
                    ' per combo and selects it, fills the tire list with the first entry selected,
                    ' and sets the wheel loads and the max-payload caption.
                    Case 4
                        lbProductID.Items.Clear()
                        lblL1.Visible = True
                        lblL1u.Visible = True
                        txtL1.Visible = True
                        txtL1.ReadOnly = False
                        ' This value is replaced further down, so L1 ends up as "5.30".
                        txtL1.Text = "5.21"
                        lblL2.Visible = True
                        lblL2U.Visible = True
                        txtL2.Visible = True
                        txtL2.ReadOnly = False
                        lblS1.Visible = False
                        lblS1u.Visible = False
                        txtS1.Visible = False

                        txtL2.Text = "1.42"
                        pbAxle.Image = New Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia2.bmp")
                        txtRearAxleLoadPer.Enabled = True
                        txtFrontAxleLoadPer.Enabled = True
                        lbProductID.Enabled = True
                        gbVehicleDim.Enabled = True
                        gbWheelLoad.Enabled = True
                        gbTire.Enabled = True
                        cbbFrontWheel.Items.Clear()
                        cbbFrontWheel.Items.Add("Single Axis - Single Tire")
                        ' Selecting index 0 right after filling each combo means both wheel combos
                        ' always hold their only entry, even though the "User Defined" branch
                        ' above left them disabled.
                        cbbFrontWheel.SelectedIndex = 0
                        cbbRearWheel.Items.Clear()
                        cbbRearWheel.Items.Add("Single Axis - Dual Tire")
                        cbbRearWheel.SelectedIndex = 0
                        txtL1.Text = "5.30"
                        txtS1.Text = "1.42"
                        cbbTireType.Items.Clear()
                        cbbTireType.Items.Add("GoodYear 33.00-51")
                        cbbTireType.Items.Add("GoodYear 33.00R51")
                        cbbTireType.Items.Add("BridgeStone 33.00R51")
                        cbbTireType.Items.Add("Other")
                        cbbTireType.SelectedIndex = 0
                        ' CStr turns the fixed numbers into text using the current culture.
                        txtFrontTireELoad.Text = CStr(267)
                        txtRearTireELoad.Text = CStr(129)
                        lblMaxPayLoad.Text = "(Max Pay Load is " & CStr(1275) & " kN)"
                    ' Key 10 is type 1, maker 0; besides the product list and diagram 3, it sets
                    ' the rated, maximum and minimum load centre from the unit setting.
                    Case 10
                        lbProductID.Items.Clear()
                        lbProductID.Items.Add("H170HD")
                        lbProductID.Items.Add("H190HD")
                        lbProductID.Items.Add("H210HD")
                        lbProductID.Items.Add("H230HD")
                        lbProductID.Items.Add("H250HD")
                        lbProductID.Items.Add("H280HD")
                        lbProductID.Items.Add("H300HD")
                        lbProductID.Items.Add("H330HD")
                        lbProductID.Items.Add("H360HD")
                        i_frontimage = 3
                        i_rearimage = 4
                        pbAxle.Image = New Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia3.bmp")
                        ' iUNITS 0 gives 24, 72 and 24, and iUNITS 1 gives 0.6, 1.8 and 0.6; any
                        ' other value leaves the three fields as they were.
                        If GlobVar_frm02.iUNITS = 0 Then
                            d_RatedLoadCenter = 24
                            d_MaxLoadCenter = 72
                            d_MinLoadCenter = 24
                        ElseIf GlobVar_frm02.iUNITS = 1 Then
                            d_RatedLoadCenter = 0.6
                            d_MaxLoadCenter = 1.8
                            d_MinLoadCenter = 0.6
                        End If
                        ' With iUNITS 1 this reads "(Max Load Center is 1.8 " followed by
                        ' sLENGTHUNIT and ".)"; CStr follows the current culture, so the decimal
                        ' separator can differ.
                        lblMaxLoadCenter.Text = "(Max Load Center is " & CStr(d_MaxLoadCenter) & " " & GlobVar_frm02.sLENGTHUNIT & ".)"
                    ' Keys 11, 20 and 21 share one layout (L1 and S1 shown, L2 hidden, diagram 3)
                    ' but, unlike key 10, do not set i_frontimage, i_rearimage or the load-centre
                    ' values.
                    Case 11
                        lbProductID.Items.Clear()
                        lbProductID.Items.Add("DCE 60-6")
                        lbProductID.Items.Add("DCE 70-6")
                        lbProductID.Items.Add("DCE 75-6")
                        lbProductID.Items.Add("DCE 80-6")
                        lbProductID.Items.Add("DCE 80-9")
                        lbProductID.Items.Add("DCE 90-6L")
                        lblL1.Visible = True
                        lblL1u.Visible = True
                        txtL1.Visible = True
                        lblL2.Visible = False
                        lblL2U.Visible = False
                        txtL2.Visible = False
                        lblS1.Visible = True
                        lblS1u.Visible = True
                        txtS1.Visible = True
                        pbAxle.Image = New Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia3.bmp")

                    ' Key 20 is type 2, maker 0, and key 21 is type 2, maker 1, by the same digit
                    ' joining.
                    Case 20
                        lbProductID.Items.Clear()
                        lbProductID.Items.Add("ESC340")
                        lbProductID.Items.Add("ESC350")
                        lbProductID.Items.Add("ESC440")
                        lbProductID.Items.Add("ESC450")
                        lblL1.Visible = True
                        lblL1u.Visible = True
                        txtL1.Visible = True
                        lblL2.Visible = False
                        lblL2U.Visible = False
                        txtL2.Visible = False
                        lblS1.Visible = True
                        lblS1u.Visible = True
                        txtS1.Visible = True
                        pbAxle.Image = New Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia3.bmp")
                    Case 21
                        lbProductID.Items.Clear()
                        lbProductID.Items.Add("NSC 634E")
                        lbProductID.Items.Add("NSC 634H")
                        lbProductID.Items.Add("NSC 634T")
                        lbProductID.Items.Add("NSC 644E")
                        lbProductID.Items.Add("NSC 644H")
                        lblL1.Visible = True
                        lblL1u.Visible = True
                        txtL1.Visible = True
                        lblL2.Visible = False
                        lblL2U.Visible = False
                        txtL2.Visible = False
                        lblS1.Visible = True
                        lblS1u.Visible = True
                        txtS1.Visible = True
                        pbAxle.Image = New Bitmap(GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia3.bmp")

                End Select
                ' Runs after the Select Case, so a branch that loaded no new diagram leaves
                ' pbAxle.Image equal to oldAxleImage, and that image is not disposed.
                If oldAxleImage IsNot Nothing AndAlso pbAxle.Image IsNot oldAxleImage Then oldAxleImage.Dispose()
            End If
        End If
    End Sub

End Class
