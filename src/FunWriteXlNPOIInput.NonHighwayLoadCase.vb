' Builds the non-highway load case page of the input summary workbook. It adds a sheet named
' NonHighLoadInfo to the shared workbook wb, sets up its print layout and cell grid, and fills it
' with labels, values, unit strings and pictures. Every value printed comes from shared global
' objects: GlobVar_frm07_05 holds vehicle, axle and load data, GlobVar_frm07_06 the analysed
' wheel, load shape and friction, GlobVar_frm02 the units, and GlobVar_frm01_1 the image folder.
' The vehicle type index picks one of two closely matching layouts, end dump truck or fork lift.
' After that, the manufacturer, axle, load-shape and friction indexes decide which rows and image
' files appear. After nearly every write the method polls Globvar_frm01.iCANCELBG, and on 1000 it
' sets iCANCELWRITEXLINPUT to 1 and returns, leaving the sheet partly written.
Imports NPOI.HSSF.UserModel

Partial Public Class FunWriteXlNPOIInput


    ''' <summary>
    ''' Writes the whole sheet in one pass, from the sheet set-up to the final border. It returns
    ''' nothing. The only result besides the workbook contents is iCANCELWRITEXLINPUT, which is set
    ''' to 1 when a cancel is seen. The sheet name is fixed, and NPOI refuses a second sheet with
    ''' the same name, so this runs once per workbook.
    ''' </summary>
    Public Sub WriteXLNP_NonHighLoadcaseInfo()

        ' One cell handle is reused for every write. Each block points it at a new cell through
        ' GetOrCreateRow(row).CreateCell(col), then sets the value and style on that cell.
        Dim oCell As HSSFCell
        Dim oSheet As HSSFSheet

        ' b and c are the loop counters for the cell grid set-up and the column widths. b also
        ' counts columns in the width loop.
        Dim b As Integer
        Dim c As Integer


        'Pic file path 
        Dim sPicPath As String
        ' sPicPath to sPicPath3 hold the vehicle picture, the axle diagram and the wheel picture.
        ' sPicPath4 holds the loaded-area shape picture. Each path is built by appending a
        ' relative name to GlobVar_frm01_1.sIMAGESFOLDER, so that folder string must end with a
        ' path separator.
        Dim sPicPath2 As String
        Dim sPicPath3 As String
        Dim sPicPath4 As String


        ' The suffix groups one picture each: 7 for the vehicle photo, 8 for the axle diagram, 9
        ' for the wheel picture and 10 for the load-shape picture. Each group has an anchor that
        ' places it, a patriarch and the created picture.
        Dim anchor7 As HSSFClientAnchor
        Dim patriarch7 As HSSFPatriarch
        Dim picture7 As HSSFPicture


        Dim anchor8 As HSSFClientAnchor
        Dim patriarch8 As HSSFPatriarch
        Dim picture8 As HSSFPicture

        Dim anchor9 As HSSFClientAnchor
        Dim patriarch9 As HSSFPatriarch
        Dim picture9 As HSSFPicture


        Dim anchor10 As HSSFClientAnchor
        Dim patriarch10 As HSSFPatriarch
        Dim picture10 As HSSFPicture

        ' This is the cancel check repeated throughout the method. iCANCELBG is read again at each
        ' check, so a value of 1000 set while writing is acted on at the next check. Returning
        ' before CreateSheet leaves the workbook without this sheet.
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If


        ' From here on, any early return leaves a NonHighLoadInfo sheet in wb that holds only what
        ' was written so far.
        oSheet = wb.CreateSheet("NonHighLoadInfo")

        ' This hides Excel's gridlines on screen, so only the borders drawn by the helpers show
        ' the layout.
        oSheet.DisplayGridlines = False

        ' The footer has fixed text on the left, the page number in the centre ("&P" is Excel's
        ' page-number field code) and "Input Summary" on the right.
        oSheet.Footer.Left = "3D-Move Analysis"
        oSheet.Footer.Center = "&P"
        oSheet.Footer.Right = "Input Summary"
        ' NPOI header, footer and page margins are given in inches. Here the footer sits 0.3 in
        ' from the bottom edge, inside the 0.6 in bottom margin set below.
        oSheet.PrintSetup.FooterMargin = 0.3


        ' These margins are in inches: 0.75 top, 0.6 bottom, 0.7 left and 0.5 right.
        oSheet.SetMargin(MarginType.TopMargin, 0.75)
        oSheet.SetMargin(MarginType.BottomMargin, 0.6)
        oSheet.SetMargin(MarginType.LeftMargin, 0.7)
        oSheet.SetMargin(MarginType.RightMargin, 0.5)

        ' A second cancel check, after the print settings and before the cell grid is built.
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If


        ' Pre-builds a 61 by 61 block, rows 0–60 and columns 0–60, of blank cells. It fixes every
        ' one of those rows at 15 points high. All later writes fall inside this block, rows 1–44
        ' and columns 1–23.
        For b = 0 To 60

            For c = 0 To 60


                ' GetOrCreateRow returns the existing row after the first pass, so each row object
                ' is made once. The later CreateCell calls at the same positions replace these
                ' blank cells with written ones.
                oSheet.GetOrCreateRow(b).CreateCell(c)
                ' Setting the height inside the inner loop repeats it 61 times per row. The value,
                ' 15 points, is all that matters.
                oSheet.GetOrCreateRow(b).HeightInPoints = 15


            Next


        Next



        ' Only the title row is taller, at 18 points instead of 15, to fit the main heading
        ' written in row 1.
        oSheet.GetOrCreateRow(1).HeightInPoints = 18


        ' Column widths are in 1/256 of a character width. So 512 gives column 0 a margin two
        ' characters wide, and 717 makes columns 1–50 about 2.8 characters each. The layout places
        ' text by column index on this narrow uniform grid.
        oSheet.SetColumnWidth(0, 512)

        For b = 1 To 50

            ' Columns 51–60 are not set and keep the sheet's default width.
            oSheet.SetColumnWidth(b, 717)

        Next

        '----------------------------------------------------------



        Globvar_frm01.sXLLOADSHEET = "NonHighLoadInfo"

        ' This check comes after the sheet name is stored in sXLLOADSHEET, so a cancel here still
        ' leaves that global naming the new sheet.
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        '-----1. Axle Configuration and Tire Pressure Distribution



        oCell = oSheet.GetOrCreateRow(1).CreateCell(1)
        ' The page title goes in row 1, column 1, the row made 18 points high above.
        oCell.SetCellValue("Axle Configuration and Contact Pressure Distribution")
        ' MainHeadingFont takes the workbook as well as the cell. It is applied after the value is
        ' set, like every other style helper in this method.
        MainHeadingFont(wb, oCell)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If


        ' This starts the label / separator / value pattern used for most rows. The label goes in
        ' column 2 (column 1 here), the ":" or "=" in column 11, and the value from column 12
        ' onward. Units usually go in column 16.
        oCell = oSheet.GetOrCreateRow(3).CreateCell(1)
        oCell.SetCellValue("Selected Axle Configuration")
        NormalTextFontL(wb, oCell)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' Columns 11 and 12 are fixed for every row, so all separators and values line up down the
        ' page.
        oCell = oSheet.GetOrCreateRow(3).CreateCell(11)
        oCell.SetCellValue(":")
        NormalTextFontL(wb, oCell)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If

        ' The selected configuration is fixed text here; only non-highway vehicles reach this
        ' sheet's content.
        oCell = oSheet.GetOrCreateRow(3).CreateCell(12)
        oCell.SetCellValue("Special Non-Highway Vehicles")
        NormalTextFontL(wb, oCell)
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELWRITEXLINPUT = 1
            Exit Sub
        End If



        '#######################################################################################################################################
        '-------Endumptruck

        If GlobVar_frm07_05.iVEHICLETYPEINDEX = 0 Then



            ' From here the layout depends on GlobVar_frm07_05.iVEHICLETYPEINDEX. Index 0 builds
            ' the end dump truck page and index 1 the fork lift page. Any other value skips both
            ' and leaves only the title rows and the final border.
            oCell = oSheet.GetOrCreateRow(5).CreateCell(2)
            oCell.SetCellValue("Vehicle Type")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(5).CreateCell(11)
            oCell.SetCellValue(":")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            ' The vehicle type text is fixed per branch rather than read from a global, so it
            ' always matches the branch taken.
            oCell = oSheet.GetOrCreateRow(5).CreateCell(12)
            oCell.SetCellValue("End Dump Truck")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCell = oSheet.GetOrCreateRow(6).CreateCell(2)
            oCell.SetCellValue("Manufacturer ")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(6).CreateCell(11)
            oCell.SetCellValue(":")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCell = oSheet.GetOrCreateRow(6).CreateCell(12)
            ' The manufacturer name printed comes from sVEHICLEMANU. The picture choice below uses
            ' the separate iVEHICLEMANUINDEX, so the two must be kept consistent by whatever sets
            ' them.
            oCell.SetCellValue(GlobVar_frm07_05.sVEHICLEMANU)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            '.....................................................................................................................................
            'Belaz
            '.....................................................................................................................................

            sPicPath = ""
            ' The path strings are cleared before the manufacturer branch. A manufacturer index
            ' outside 0–3 therefore leaves them empty and adds no pictures.
            sPicPath2 = ""
            sPicPath3 = ""


            ' Drawing patriarchs are created for the sheet here. Every picture in the branches
            ' below is created through patriarch7.
            patriarch7 = oSheet.CreateDrawingPatriarch()
            patriarch8 = oSheet.CreateDrawingPatriarch()
            patriarch9 = oSheet.CreateDrawingPatriarch()


            ' The picture handles start as Nothing and are set only by a matching manufacturer and
            ' axle branch.
            picture7 = Nothing
            picture8 = Nothing
            picture9 = Nothing


            ' iVEHICLEMANUINDEX 0 to 3 each choose a vehicle photo, an axle diagram and a pair of
            ' wheel pictures. The diagram and wheel pictures pair up: AxleDia1 goes with WL 1/WL 2
            ' and AxleDia2 with WL 3/WL 4. That same split later decides whether row 13 shows S1
            ' or L2.
            If GlobVar_frm07_05.iVEHICLEMANUINDEX = 0 Then  'Belaz

                sPicPath = GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay\EndDumpTruck\Belaz\Belaz7513.jpg"
                ' The HSSFClientAnchor arguments are (dx1, dy1, dx2, dy2, col1, row1, col2, row2).
                ' This one spans columns 21–31 and rows 4–11, to the right of the text block in
                ' columns 1–16. The top edge is 0 and the bottom offset is 255 within the last
                ' cell.
                anchor7 = New HSSFClientAnchor(0, 0, 0, 255, 21, 4, 31, 11)
                anchor7.AnchorType = 2
                ' LoadImage adds the image file to wb and returns the picture index that
                ' CreatePicture needs. The picture is then bound to the anchor's cell range.
                picture7 = patriarch7.CreatePicture(anchor7, LoadImage(sPicPath, wb))
                ' Resize() scales the picture back to the image's own size, keeping the anchor's
                ' top-left cell. So the image file's dimensions, not col2/row2, set how far it
                ' reaches.
                picture7.Resize()
                ' A solid outline is drawn around the picture.
                picture7.LineStyle = picture7.LINESTYLE_SOLID

                'Axle1-Dia
                sPicPath2 = GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia1.bmp"
                ' The axle diagram is anchored at columns 21–31, rows 17–23. The "Axle
                ' Configuration" caption is written in row 24, column 23, just below the anchor
                ' range.
                anchor8 = New HSSFClientAnchor(0, 0, 0, 255, 21, 17, 31, 23)
                anchor8.AnchorType = 2
                picture8 = patriarch7.CreatePicture(anchor8, LoadImage(sPicPath2, wb))
                picture8.Resize()
                picture8.LineStyle = picture8.LINESTYLE_SOLID

                'Axle
                If GlobVar_frm07_06.iSELAXLE = 0 Then

                    ' iSELAXLE picks the wheel picture: 0 gives WL 1 and 1 gives WL 2. Any other
                    ' value leaves picture9 empty while the rest of the page is still written.
                    sPicPath3 = GlobVar_frm01_1.sIMAGESFOLDER & "WL 1.JPG"

                    ' The wheel picture is anchored at columns 21–31, rows 27–34, and is captioned
                    ' "Selected Wheel to Analysis" in row 35.
                    anchor9 = New HSSFClientAnchor(0, 0, 0, 255, 21, 27, 31, 34)
                    anchor9.AnchorType = 2
                    picture9 = patriarch7.CreatePicture(anchor9, LoadImage(sPicPath3, wb))
                    picture9.Resize()
                    picture9.LineStyle = picture9.LINESTYLE_SOLID

                ElseIf GlobVar_frm07_06.iSELAXLE = 1 Then


                    sPicPath3 = GlobVar_frm01_1.sIMAGESFOLDER & "WL 2.JPG"

                    anchor9 = New HSSFClientAnchor(0, 0, 0, 255, 21, 27, 31, 34)
                    anchor9.AnchorType = 2
                    picture9 = patriarch7.CreatePicture(anchor9, LoadImage(sPicPath3, wb))
                    picture9.Resize()
                    picture9.LineStyle = picture9.LINESTYLE_SOLID

                End If


            ElseIf GlobVar_frm07_05.iVEHICLEMANUINDEX = 1 Then  'CAT


                ' Manufacturer index 1 uses the AxleDia2 diagram and the WL 3/WL 4 wheel pictures.
                ' This matches the L2 row written for index 1 further down.
                sPicPath = GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay\EndDumpTruck\Cat\Cat730E.jpg"
                anchor7 = New HSSFClientAnchor(0, 0, 0, 255, 21, 4, 31, 11)
                anchor7.AnchorType = 2
                picture7 = patriarch7.CreatePicture(anchor7, LoadImage(sPicPath, wb))
                picture7.Resize()
                picture7.LineStyle = picture7.LINESTYLE_SOLID


                'Axle1-Dia
                sPicPath2 = GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia2.bmp"
                anchor8 = New HSSFClientAnchor(0, 0, 0, 255, 21, 17, 31, 23)
                anchor8.AnchorType = 2
                picture8 = patriarch7.CreatePicture(anchor8, LoadImage(sPicPath2, wb))
                picture8.Resize()
                picture8.LineStyle = picture8.LINESTYLE_SOLID


                ' The same axle index rule applies here, with the pictures shifted to WL 3 and WL
                ' 4.
                If GlobVar_frm07_06.iSELAXLE = 0 Then


                    sPicPath3 = GlobVar_frm01_1.sIMAGESFOLDER & "WL 3.JPG"

                    anchor9 = New HSSFClientAnchor(0, 0, 0, 255, 21, 27, 31, 34)
                    anchor9.AnchorType = 2
                    picture9 = patriarch7.CreatePicture(anchor9, LoadImage(sPicPath3, wb))
                    picture9.Resize()
                    picture9.LineStyle = picture9.LINESTYLE_SOLID


                ElseIf GlobVar_frm07_06.iSELAXLE = 1 Then


                    sPicPath3 = GlobVar_frm01_1.sIMAGESFOLDER & "WL 4.JPG"

                    anchor9 = New HSSFClientAnchor(0, 0, 0, 255, 21, 27, 31, 34)
                    anchor9.AnchorType = 2
                    picture9 = patriarch7.CreatePicture(anchor9, LoadImage(sPicPath3, wb))
                    picture9.Resize()
                    picture9.LineStyle = picture9.LINESTYLE_SOLID


                End If


            ElseIf GlobVar_frm07_05.iVEHICLEMANUINDEX = 2 Then  'Komatsu


                ' For manufacturer index 2, the model index iVEHICLEPIDINDEX splits the pictures.
                ' Values up to 7 use the first photo with AxleDia1 and WL 1/2. Values 8 and above
                ' use the second photo with AxleDia2 and WL 3/4. For example, PID 7 takes the
                ' first set and PID 8 the second.
                If GlobVar_frm07_05.iVEHICLEPIDINDEX <= 7 Then


                    sPicPath = GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay\EndDumpTruck\Komatsu\K830E-AC.jpg"
                    anchor7 = New HSSFClientAnchor(0, 0, 0, 255, 21, 4, 31, 11)
                    anchor7.AnchorType = 2
                    picture7 = patriarch7.CreatePicture(anchor7, LoadImage(sPicPath, wb))
                    picture7.Resize()
                    picture7.LineStyle = picture7.LINESTYLE_SOLID


                    'Axle1-Dia
                    sPicPath2 = GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia1.bmp"
                    anchor8 = New HSSFClientAnchor(0, 0, 0, 255, 21, 17, 31, 23)
                    anchor8.AnchorType = 2
                    picture8 = patriarch7.CreatePicture(anchor8, LoadImage(sPicPath2, wb))
                    picture8.Resize()
                    picture8.LineStyle = picture8.LINESTYLE_SOLID

                    'Axle


                    If GlobVar_frm07_06.iSELAXLE = 0 Then


                        sPicPath3 = GlobVar_frm01_1.sIMAGESFOLDER & "WL 1.JPG"

                        anchor9 = New HSSFClientAnchor(0, 0, 0, 255, 21, 27, 31, 34)
                        anchor9.AnchorType = 2
                        picture9 = patriarch7.CreatePicture(anchor9, LoadImage(sPicPath3, wb))
                        picture9.Resize()
                        picture9.LineStyle = picture9.LINESTYLE_SOLID


                    ElseIf GlobVar_frm07_06.iSELAXLE = 1 Then


                        sPicPath3 = GlobVar_frm01_1.sIMAGESFOLDER & "WL 2.JPG"

                        anchor9 = New HSSFClientAnchor(0, 0, 0, 255, 21, 27, 31, 34)
                        anchor9.AnchorType = 2
                        picture9 = patriarch7.CreatePicture(anchor9, LoadImage(sPicPath3, wb))
                        picture9.Resize()
                        picture9.LineStyle = picture9.LINESTYLE_SOLID


                    End If

                Else

                    ' This is the PID > 7 case: the second photo, AxleDia2, and WL 3/WL 4, the
                    ' same diagram set as indexes 1 and 3.
                    sPicPath = GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay\EndDumpTruck\Komatsu\KHM300-2.jpg"
                    anchor7 = New HSSFClientAnchor(0, 0, 0, 255, 21, 4, 31, 11)
                    anchor7.AnchorType = 2
                    picture7 = patriarch7.CreatePicture(anchor7, LoadImage(sPicPath, wb))
                    picture7.Resize()
                    picture7.LineStyle = picture7.LINESTYLE_SOLID

                    'Axle1-Dia
                    sPicPath2 = GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia2.bmp"
                    anchor8 = New HSSFClientAnchor(0, 0, 0, 255, 21, 17, 31, 23)
                    anchor8.AnchorType = 2
                    picture8 = patriarch7.CreatePicture(anchor8, LoadImage(sPicPath2, wb))
                    picture8.Resize()
                    picture8.LineStyle = picture8.LINESTYLE_SOLID

                    'Axle

                    If GlobVar_frm07_06.iSELAXLE = 0 Then


                        sPicPath3 = GlobVar_frm01_1.sIMAGESFOLDER & "WL 3.JPG"

                        anchor9 = New HSSFClientAnchor(0, 0, 0, 255, 21, 27, 31, 34)
                        anchor9.AnchorType = 2
                        picture9 = patriarch7.CreatePicture(anchor9, LoadImage(sPicPath3, wb))
                        picture9.Resize()
                        picture9.LineStyle = picture9.LINESTYLE_SOLID


                    ElseIf GlobVar_frm07_06.iSELAXLE = 1 Then


                        sPicPath3 = GlobVar_frm01_1.sIMAGESFOLDER & "WL 4.JPG"

                        anchor9 = New HSSFClientAnchor(0, 0, 0, 255, 21, 27, 31, 34)
                        anchor9.AnchorType = 2
                        picture9 = patriarch7.CreatePicture(anchor9, LoadImage(sPicPath3, wb))
                        picture9.Resize()
                        picture9.LineStyle = picture9.LINESTYLE_SOLID


                    End If

                End If


            ElseIf GlobVar_frm07_05.iVEHICLEMANUINDEX = 3 Then   'Terex


                ' Manufacturer index 3 has a single photo and always uses AxleDia2 with WL 3/WL 4.
                sPicPath = GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay\EndDumpTruck\Terex\TA27.jpg"

                anchor7 = New HSSFClientAnchor(0, 0, 0, 255, 21, 4, 31, 11)
                anchor7.AnchorType = 2
                picture7 = patriarch7.CreatePicture(anchor7, LoadImage(sPicPath, wb))
                picture7.Resize()
                picture7.LineStyle = picture7.LINESTYLE_SOLID


                'Axle1-Dia
                sPicPath2 = GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia2.bmp"
                anchor8 = New HSSFClientAnchor(0, 0, 0, 255, 21, 17, 31, 23)
                anchor8.AnchorType = 2
                picture8 = patriarch7.CreatePicture(anchor8, LoadImage(sPicPath2, wb))
                picture8.Resize()
                picture8.LineStyle = picture8.LINESTYLE_SOLID

                'Axle

                If GlobVar_frm07_06.iSELAXLE = 0 Then


                    sPicPath3 = GlobVar_frm01_1.sIMAGESFOLDER & "WL 3.JPG"

                    anchor9 = New HSSFClientAnchor(0, 0, 0, 255, 21, 27, 31, 34)
                    anchor9.AnchorType = 2
                    picture9 = patriarch7.CreatePicture(anchor9, LoadImage(sPicPath3, wb))
                    picture9.Resize()
                    picture9.LineStyle = picture9.LINESTYLE_SOLID


                ElseIf GlobVar_frm07_06.iSELAXLE = 1 Then


                    sPicPath3 = GlobVar_frm01_1.sIMAGESFOLDER & "WL 4.JPG"

                    anchor9 = New HSSFClientAnchor(0, 0, 0, 255, 21, 27, 31, 34)
                    anchor9.AnchorType = 2
                    picture9 = patriarch7.CreatePicture(anchor9, LoadImage(sPicPath3, wb))
                    picture9.Resize()
                    picture9.LineStyle = picture9.LINESTYLE_SOLID


                End If


            End If


            ' The two picture captions are written without cancel checks. They are placed one row
            ' below the axle diagram and wheel picture anchor ranges, in column 23.
            oCell = oSheet.GetOrCreateRow(24).CreateCell(23)
            oCell.SetCellValue("Axle Configuration")
            NormalTextFontL(wb, oCell)


            '#######################################################################################################################################

            oCell = oSheet.GetOrCreateRow(35).CreateCell(23)
            ' This caption text is printed exactly as given.
            oCell.SetCellValue("Selected Wheel to Analysis")
            NormalTextFontL(wb, oCell)


            oCell = oSheet.GetOrCreateRow(8).CreateCell(2)
            ' "Axle Configuartion" is a section heading in row 8, above the front and rear axle
            ' rows 9–10 and the spacing rows 12–13.
            oCell.SetCellValue("Axle Configuartion ")
            SubHeadingFont(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(9).CreateCell(2)
            oCell.SetCellValue("Front axle ")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCell = oSheet.GetOrCreateRow(9).CreateCell(11)
            oCell.SetCellValue(":")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(9).CreateCell(12)
            ' sFRONTAXLECONFIG and sREARAXLECONFIG are written as text, in the value column 12.
            oCell.SetCellValue(GlobVar_frm07_05.sFRONTAXLECONFIG)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(10).CreateCell(2)
            oCell.SetCellValue("Rear axle ")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(10).CreateCell(11)
            oCell.SetCellValue(":")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCell = oSheet.GetOrCreateRow(10).CreateCell(12)
            ' The rear axle configuration row mirrors the front axle row in row 9.
            oCell.SetCellValue(GlobVar_frm07_05.sREARAXLECONFIG)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCell = oSheet.GetOrCreateRow(12).CreateCell(2)
            ' The spacing rows use a tighter layout than the rest: name in column 2, "=" in column
            ' 3, value merged over columns 4–6, and the length unit in column 7.
            oCell.SetCellValue("L1")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(12).CreateCell(3)
            oCell.SetCellValue("=")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            ' The merge is done before the value is written. The value goes in column 4, the
            ' merged region's first cell, which is the one Excel shows.
            NMergeCellsCAlign(oSheet, 12, 4, 12, 6)

            oCell = oSheet.GetOrCreateRow(12).CreateCell(4)
            ' dL1 is written as a number, so Excel shows it with the style set by NormalTextFontC
            ' rather than a fixed decimal count.
            oCell.SetCellValue(GlobVar_frm07_05.dL1)
            NormalTextFontC(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(12).CreateCell(7)
            ' The length unit comes from GlobVar_frm02.sLENGTHUNIT, shared with every other length
            ' on the page.
            oCell.SetCellValue(GlobVar_frm02.sLENGTHUNIT)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            ' The "=" and unit for row 13 are written before the manufacturer check. A
            ' manufacturer index outside 0–3 leaves row 13 with those two cells and no name or
            ' value.
            oCell = oSheet.GetOrCreateRow(13).CreateCell(3)
            oCell.SetCellValue("=")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(13).CreateCell(7)
            oCell.SetCellValue(GlobVar_frm02.sLENGTHUNIT)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            ' The second spacing row follows the diagram pairing above. Cases drawn with AxleDia1
            ' (manufacturer 0, and manufacturer 2 with PID up to 7) print S1 from dS1. The
            ' AxleDia2 cases print L2 from dL2.
            If GlobVar_frm07_05.iVEHICLEMANUINDEX = 0 Then

                oCell = oSheet.GetOrCreateRow(13).CreateCell(2)
                oCell.SetCellValue("S1")
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                ' The merge covers columns 4–6, as in row 12, so the two spacing values line up.
                NMergeCellsCAlign(oSheet, 13, 4, 13, 6)

                oCell = oSheet.GetOrCreateRow(13).CreateCell(4)
                oCell.SetCellValue(GlobVar_frm07_05.dS1)
                NormalTextFontC(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

            ElseIf GlobVar_frm07_05.iVEHICLEMANUINDEX = 1 Then

                ' Manufacturer 1 prints L2 from dL2 in the same merged cell.
                oCell = oSheet.GetOrCreateRow(13).CreateCell(2)
                oCell.SetCellValue("L2")
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                NMergeCellsCAlign(oSheet, 13, 4, 13, 6)

                oCell = oSheet.GetOrCreateRow(13).CreateCell(4)
                oCell.SetCellValue(GlobVar_frm07_05.dL2)
                NormalTextFontC(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


            ElseIf GlobVar_frm07_05.iVEHICLEMANUINDEX = 2 Then


                ' Manufacturer 2 repeats the PID threshold from the picture choice, so the printed
                ' spacing matches the diagram shown. PID 7 prints S1 and PID 8 prints L2.
                If GlobVar_frm07_05.iVEHICLEPIDINDEX <= 7 Then


                    oCell = oSheet.GetOrCreateRow(13).CreateCell(2)
                    oCell.SetCellValue("S1")
                    NormalTextFontL(wb, oCell)
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELWRITEXLINPUT = 1
                        Exit Sub
                    End If


                    NMergeCellsCAlign(oSheet, 13, 4, 13, 6)

                    oCell = oSheet.GetOrCreateRow(13).CreateCell(4)
                    oCell.SetCellValue(GlobVar_frm07_05.dS1)
                    NormalTextFontC(wb, oCell)
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELWRITEXLINPUT = 1
                        Exit Sub
                    End If


                ElseIf GlobVar_frm07_05.iVEHICLEPIDINDEX > 7 Then


                    ' The L2 label here is styled with NormalTextFontC, where the other spacing
                    ' labels use NormalTextFontL.
                    oCell = oSheet.GetOrCreateRow(13).CreateCell(2)
                    oCell.SetCellValue("L2")
                    NormalTextFontC(wb, oCell)
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELWRITEXLINPUT = 1
                        Exit Sub
                    End If


                    NMergeCellsCAlign(oSheet, 13, 4, 13, 6)

                    oCell = oSheet.GetOrCreateRow(13).CreateCell(4)
                    oCell.SetCellValue(GlobVar_frm07_05.dL2)
                    NormalTextFontC(wb, oCell)
                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELWRITEXLINPUT = 1
                        Exit Sub
                    End If

                End If

            ElseIf GlobVar_frm07_05.iVEHICLEMANUINDEX = 3 Then


                ' Manufacturer 3 always prints L2, matching its AxleDia2 diagram.
                oCell = oSheet.GetOrCreateRow(13).CreateCell(2)
                oCell.SetCellValue("L2")
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                NMergeCellsCAlign(oSheet, 13, 4, 13, 6)

                oCell = oSheet.GetOrCreateRow(13).CreateCell(4)
                oCell.SetCellValue(GlobVar_frm07_05.dL2)
                NormalTextFontC(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

            End If


            ' The tire type is text from sTIRETYPE, shown in the value column.
            oCell = oSheet.GetOrCreateRow(16).CreateCell(2)
            oCell.SetCellValue("Tire Type")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(16).CreateCell(11)
            oCell.SetCellValue(":")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(16).CreateCell(12)
            oCell.SetCellValue(GlobVar_frm07_05.sTIRETYPE)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(17).CreateCell(2)
            oCell.SetCellValue("Loaded Area")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(17).CreateCell(11)
            oCell.SetCellValue("=")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            ' The loaded area value is merged across columns 12–15 and written into column 12.
            ' This keeps the unit in column 16, clear of the number.
            NMergeCellsCAlign(oSheet, 17, 12, 17, 15)
            oCell = oSheet.GetOrCreateRow(17).CreateCell(12)
            oCell.SetCellValue(GlobVar_frm07_05.dLOADEDAREA)
            NormalTextFontC(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(17).CreateCell(16)

            ' iUNITS 0 gives "sq.in", and every other value gives "sq.m". So a units index of 1 or
            ' 2 shows square metres.
            If GlobVar_frm02.iUNITS = 0 Then

                oCell.SetCellValue("sq.in")

            Else

                oCell.SetCellValue("sq.m")

            End If

            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            ' This merges columns 12–15 in each of rows 20–35 in one loop. The loop counter i is
            ' not declared in this method. Values later written to column 12 of those rows span
            ' the merged width, and their units sit in column 16.
            For i = 0 To 15

                NMergeCellsCAlign(oSheet, 20 + i, 12, 20 + i, 15)

            Next

            oCell = oSheet.GetOrCreateRow(19).CreateCell(2)
            ' The empty-load block covers rows 19–22: a heading, then front tire, rear tire and
            ' pay load, each with the force unit.
            oCell.SetCellValue("Load Distribution When Empty")
            SubSubHeadingFont(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(20).CreateCell(2)
            oCell.SetCellValue("Front Tire Empty Load")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(20).CreateCell(11)
            oCell.SetCellValue("=")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(20).CreateCell(12)
            ' The empty loads are written as numbers into the cells merged by the loop above.
            oCell.SetCellValue(GlobVar_frm07_05.dFRONTEMPTYLOAD)
            NormalTextFontC(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(20).CreateCell(16)
            ' sFORCEUNIT labels all load values on the page, empty, pay and loaded tire loads
            ' alike.
            oCell.SetCellValue(GlobVar_frm02.sFORCEUNIT)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(21).CreateCell(2)
            oCell.SetCellValue("Rear Tire Empty Load")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(21).CreateCell(11)
            oCell.SetCellValue("=")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(21).CreateCell(12)
            oCell.SetCellValue(GlobVar_frm07_05.dREAREMPTYLOAD)
            NormalTextFontC(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCell = oSheet.GetOrCreateRow(21).CreateCell(16)
            oCell.SetCellValue(GlobVar_frm02.sFORCEUNIT)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            ' The pay load row closes the empty-load block. Its value dPAYLOAD is written as a
            ' number.
            oCell = oSheet.GetOrCreateRow(22).CreateCell(2)
            oCell.SetCellValue("Pay Load")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(22).CreateCell(11)
            oCell.SetCellValue("=")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(22).CreateCell(12)
            oCell.SetCellValue(GlobVar_frm07_05.dPAYLOAD)
            NormalTextFontC(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(22).CreateCell(16)
            oCell.SetCellValue(GlobVar_frm02.sFORCEUNIT)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(23).CreateCell(2)
            ' The percentage split between axles takes rows 23–25.
            oCell.SetCellValue("% Load Distribution")
            SubSubHeadingFont(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(24).CreateCell(2)
            oCell.SetCellValue("Front Axle")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(24).CreateCell(11)
            oCell.SetCellValue("=")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(24).CreateCell(12)
            ' The axle share is written as a plain number with the "%" in its own cell. For
            ' example, 60 shows as 60 followed by %, and the cell is not a percent-formatted 0.6.
            oCell.SetCellValue(GlobVar_frm07_05.dFRONTAXLELOADP)
            NormalTextFontC(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(24).CreateCell(16)
            oCell.SetCellValue("%")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(25).CreateCell(2)
            oCell.SetCellValue("Rear Axle")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(25).CreateCell(11)
            oCell.SetCellValue("=")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(25).CreateCell(12)
            ' The rear axle share uses the same layout as the front axle, in row 25.
            oCell.SetCellValue(GlobVar_frm07_05.dREARAXLELOADP)
            NormalTextFontC(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(25).CreateCell(16)
            oCell.SetCellValue("%")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(26).CreateCell(2)
            ' The loaded block covers rows 26–28 and gives each tire's load with the vehicle
            ' loaded.
            oCell.SetCellValue("Load Distribution When Loaded")
            SubSubHeadingFont(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(27).CreateCell(2)
            oCell.SetCellValue("Front Tire")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(27).CreateCell(11)
            oCell.SetCellValue("=")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(27).CreateCell(12)
            ' FormatNumber turns the load into text with one decimal, so the cell holds a string,
            ' not a number. For example, 1234.56 becomes "1,234.6" when the regional settings use
            ' comma grouping.
            oCell.SetCellValue(FormatNumber(GlobVar_frm07_05.dFRONTTIRELOAD, 1))
            NormalTextFontC(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(27).CreateCell(16)
            oCell.SetCellValue(GlobVar_frm02.sFORCEUNIT)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(28).CreateCell(2)
            oCell.SetCellValue("Rear Tire")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(28).CreateCell(11)
            oCell.SetCellValue("=")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(28).CreateCell(12)
            ' The rear tire load is formatted the same way, as one-decimal text.
            oCell.SetCellValue(FormatNumber(GlobVar_frm07_05.dREARTIRELOAD, 1))
            NormalTextFontC(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCell = oSheet.GetOrCreateRow(28).CreateCell(16)
            oCell.SetCellValue(GlobVar_frm02.sFORCEUNIT)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(30).CreateCell(2)
            ' The axle name printed here is sSELAXLE. The wheel picture above was chosen from
            ' iSELAXLE, so the two globals describe the same choice in different forms.
            oCell.SetCellValue("Axle to be Analyzed")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(30).CreateCell(11)
            oCell.SetCellValue(":")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCell = oSheet.GetOrCreateRow(30).CreateCell(12)
            oCell.SetCellValue(GlobVar_frm07_06.sSELAXLE)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(31).CreateCell(2)
            oCell.SetCellValue("Tire Load")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(31).CreateCell(11)
            oCell.SetCellValue("=")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(31).CreateCell(12)
            ' The tire load for the analysed wheel is written as a number with the force unit.
            oCell.SetCellValue(GlobVar_frm07_06.dTIRELOAD)
            NormalTextFontC(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(31).CreateCell(16)
            oCell.SetCellValue(GlobVar_frm02.sFORCEUNIT)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(32).CreateCell(2)
            oCell.SetCellValue("Tire Pressure")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(32).CreateCell(11)
            oCell.SetCellValue("=")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(32).CreateCell(12)
            ' The tire pressure takes its unit from sSTRESSUNIT, not from a pressure-specific
            ' string.
            oCell.SetCellValue(GlobVar_frm07_06.dTIREPRESSURE)
            NormalTextFontC(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(32).CreateCell(16)

            oCell.SetCellValue(GlobVar_frm02.sSTRESSUNIT)


            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            ' The row 34 label cell is fetched before the friction check, so it exists even when
            ' iFRICTYPE is 0 or negative and nothing is written.
            oCell = oSheet.GetOrCreateRow(34).CreateCell(2)

            ' Row 34 appears only for friction types above 0. Type 1 is labelled rolling and type
            ' 2 braking. A type above 2 leaves the label blank but still writes "=" and dFRIC.
            If GlobVar_frm07_06.iFRICTYPE > 0 Then


                If GlobVar_frm07_06.iFRICTYPE = 1 Then
                    oCell.SetCellValue("Rolling Friction")
                ElseIf GlobVar_frm07_06.iFRICTYPE = 2 Then
                    oCell.SetCellValue("Braking Friction")

                End If

                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                oCell = oSheet.GetOrCreateRow(34).CreateCell(11)
                oCell.SetCellValue("=")
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                oCell = oSheet.GetOrCreateRow(34).CreateCell(12)
                ' The friction value lands in column 12 of row 34, inside the rows merged by the
                ' loop above, so it spans columns 12–15.
                oCell.SetCellValue(GlobVar_frm07_06.dFRIC)
                NormalTextFontC(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

            End If


            oCell = oSheet.GetOrCreateRow(37).CreateCell(1)
            ' The load-shape section starts at row 37, column 1, level with the top of the
            ' load-shape picture's anchor.
            oCell.SetCellValue("Unifrom Contact Pressure Distribution")
            SubSubHeadingFont(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(38).CreateCell(2)
            oCell.SetCellValue("Geometry of Loaded Area ")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(38).CreateCell(11)
            oCell.SetCellValue(":")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(38).CreateCell(12)
            ' The shape name printed is sLOADSHAPE. The rows and picture below are picked by the
            ' matching index iLOADSHAPE.
            oCell.SetCellValue(GlobVar_frm07_06.sLOADSHAPE)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            ' The loaded-area picture goes through its own patriarch10. It is anchored at column
            ' 21, row 37, beside its section, and sized by Resize() like the others.
            sPicPath4 = ""

            patriarch10 = oSheet.CreateDrawingPatriarch()
            ' The anchor and picture start as Nothing, so a shape index other than 0, 1 or 2 adds
            ' no picture and no dimension rows.
            anchor10 = Nothing
            picture10 = Nothing


            ' Shape 0 prints the radius, shape 1 the ellipse length, and shape 2 the two rectangle
            ' sides and their ratio. Only the rectangle uses rows 40 and 41.
            If GlobVar_frm07_06.iLOADSHAPE = 0 Then


                ' The dimension labels start in column 1, one column left of the usual label
                ' column.
                oCell = oSheet.GetOrCreateRow(39).CreateCell(1)
                oCell.SetCellValue("Radius of Circle ,R")
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                oCell = oSheet.GetOrCreateRow(39).CreateCell(11)
                oCell.SetCellValue("=")
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

                ' Here the value is merged over columns 12–14 and the unit goes in column 15, one
                ' column left of the unit column used in the upper blocks.
                NMergeCellsCAlign(oSheet, 39, 12, 39, 14)

                oCell = oSheet.GetOrCreateRow(39).CreateCell(12)

                ' Decimal places depend on the unit system: 2 when iUNITS is 0 and 4 otherwise. A
                ' radius of 12.3456 shows as "12.35" or "12.3456". The result is text, not a
                ' number.
                If GlobVar_frm02.iUNITS = 0 Then

                    oCell.SetCellValue(FormatNumber(GlobVar_frm07_06.dCIRR, 2))

                Else

                    oCell.SetCellValue(FormatNumber(GlobVar_frm07_06.dCIRR, 4))

                End If

                NormalTextFontC(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                oCell = oSheet.GetOrCreateRow(39).CreateCell(15)
                oCell.SetCellValue(GlobVar_frm02.sLENGTHUNIT)
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                ' The circle picture file is in the top level of the images folder, not under the
                ' vehicle subfolders.
                sPicPath4 = GlobVar_frm01_1.sIMAGESFOLDER & "CIRCLE.jpg"


                ' The load-shape picture starts at columns 21–31, row 37, and Resize() then sets
                ' its real extent from the image.
                anchor10 = New HSSFClientAnchor(0, 0, 0, 255, 21, 37, 31, 41)
                anchor10.AnchorType = 2
                picture10 = patriarch10.CreatePicture(anchor10, LoadImage(sPicPath4, wb))
                picture10.Resize()
                picture10.LineStyle = picture10.LINESTYLE_SOLID

            ElseIf GlobVar_frm07_06.iLOADSHAPE = 1 Then

                oCell = oSheet.GetOrCreateRow(39).CreateCell(1)
                ' The ellipse uses the same row layout and decimal rule as the circle, with dELLL
                ' as the value.
                oCell.SetCellValue("Length of Ellipse, L")
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                oCell = oSheet.GetOrCreateRow(39).CreateCell(11)
                oCell.SetCellValue("=")
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                NMergeCellsCAlign(oSheet, 39, 12, 39, 14)

                oCell = oSheet.GetOrCreateRow(39).CreateCell(12)

                If GlobVar_frm02.iUNITS = 0 Then

                    ' Two decimals when iUNITS is 0 and four otherwise, written as text.
                    oCell.SetCellValue(FormatNumber(GlobVar_frm07_06.dELLL, 2))

                Else

                    oCell.SetCellValue(FormatNumber(GlobVar_frm07_06.dELLL, 4))

                End If

                NormalTextFontC(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                oCell = oSheet.GetOrCreateRow(39).CreateCell(15)
                oCell.SetCellValue(GlobVar_frm02.sLENGTHUNIT)
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                ' The ellipse picture is placed at the same anchor as the circle picture.
                sPicPath4 = GlobVar_frm01_1.sIMAGESFOLDER & "ELLIPSE.jpg"


                anchor10 = New HSSFClientAnchor(0, 0, 0, 255, 21, 37, 31, 41)
                anchor10.AnchorType = 2
                picture10 = patriarch10.CreatePicture(anchor10, LoadImage(sPicPath4, wb))
                picture10.Resize()
                picture10.LineStyle = picture10.LINESTYLE_SOLID

            ElseIf GlobVar_frm07_06.iLOADSHAPE = 2 Then


                ' The rectangle labels are merged over columns 1–9 with NMergeCellsRAlign and
                ' written into column 1, the region's first cell.
                NMergeCellsRAlign(oSheet, 39, 1, 39, 9)
                oCell = oSheet.GetOrCreateRow(39).CreateCell(1)
                oCell.SetCellValue("a")
                NormalTextFontR(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                oCell = oSheet.GetOrCreateRow(39).CreateCell(11)
                oCell.SetCellValue("=")
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

                NMergeCellsCAlign(oSheet, 39, 12, 39, 14)

                oCell = oSheet.GetOrCreateRow(39).CreateCell(12)

                If GlobVar_frm02.iUNITS = 0 Then

                    ' The side length a follows the same 2-or-4 decimal rule as the circle radius.
                    oCell.SetCellValue(FormatNumber(GlobVar_frm07_06.dRECTa, 2))

                Else

                    oCell.SetCellValue(FormatNumber(GlobVar_frm07_06.dRECTa, 4))

                End If
                NormalTextFontC(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                oCell = oSheet.GetOrCreateRow(39).CreateCell(15)
                oCell.SetCellValue(GlobVar_frm02.sLENGTHUNIT)
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                ' Side b is written in row 40, formatted the same way as a.
                NMergeCellsRAlign(oSheet, 40, 1, 40, 9)
                oCell = oSheet.GetOrCreateRow(40).CreateCell(1)
                oCell.SetCellValue("b")
                NormalTextFontR(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                oCell = oSheet.GetOrCreateRow(40).CreateCell(11)
                oCell.SetCellValue("=")
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

                NMergeCellsRAlign(oSheet, 40, 12, 40, 14)

                oCell = oSheet.GetOrCreateRow(40).CreateCell(12)

                If GlobVar_frm02.iUNITS = 0 Then

                    ' b also gets 2 decimals when iUNITS is 0 and 4 otherwise.
                    oCell.SetCellValue(FormatNumber(GlobVar_frm07_06.dRECTb, 2))

                Else

                    oCell.SetCellValue(FormatNumber(GlobVar_frm07_06.dRECTb, 4))

                End If

                NormalTextFontC(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                oCell = oSheet.GetOrCreateRow(40).CreateCell(15)
                oCell.SetCellValue(GlobVar_frm02.sLENGTHUNIT)
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                ' The aspect ratio label is merged over columns 1–9 through NMergeCellsCAlign,
                ' unlike the a and b labels above.
                NMergeCellsCAlign(oSheet, 41, 1, 41, 9)
                oCell = oSheet.GetOrCreateRow(41).CreateCell(1)
                oCell.SetCellValue("Aspect Ratio a/b")
                NormalTextFontC(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                oCell = oSheet.GetOrCreateRow(41).CreateCell(11)
                oCell.SetCellValue("=")
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

                NMergeCellsCAlign(oSheet, 41, 12, 41, 14)

                oCell = oSheet.GetOrCreateRow(41).CreateCell(12)

                ' dRECTASP is written as a raw number with no FormatNumber and no unit, since a/b
                ' has no dimension.
                oCell.SetCellValue(GlobVar_frm07_06.dRECTASP)

                NormalTextFontC(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                ' The rectangle picture shares the anchor used for the circle and the ellipse.
                sPicPath4 = GlobVar_frm01_1.sIMAGESFOLDER & "rectangle.jpg"


                anchor10 = New HSSFClientAnchor(0, 0, 0, 255, 21, 37, 31, 41)
                anchor10.AnchorType = 2
                picture10 = patriarch10.CreatePicture(anchor10, LoadImage(sPicPath4, wb))
                picture10.Resize()
                picture10.LineStyle = picture10.LINESTYLE_SOLID


            End If


            ' Friction section on rows 43–44. Type 0 (no friction) writes the text "0" as the
            ' coefficient instead of dFRIC. Types 1 (rolling) and 2 (braking) write dFRIC under
            ' their own labels, as row 34 does. Any other type leaves both rows empty. None of
            ' these cells are followed by a cancel check, so a cancel requested from here on is
            ' not reported by this method.
            If GlobVar_frm07_06.iFRICTYPE = 0 Then

                oCell = oSheet.GetOrCreateRow(43).CreateCell(1)
                oCell.SetCellValue("Friction")
                SubSubHeadingFont(wb, oCell)

                oCell = oSheet.GetOrCreateRow(44).CreateCell(2)
                oCell.SetCellValue("Friction Coefficient")
                NormalTextFontL(wb, oCell)

                oCell = oSheet.GetOrCreateRow(44).CreateCell(11)
                oCell.SetCellValue("=")
                NormalTextFontL(wb, oCell)

                NMergeCellsCAlign(oSheet, 44, 12, 44, 14)
                oCell = oSheet.GetOrCreateRow(44).CreateCell(12)
                ' Type 0 writes the string "0", not the number 0, so the cell holds text even
                ' though the friction value column holds numbers for types 1 and 2.
                oCell.SetCellValue("0")
                NormalTextFontC(wb, oCell)

            ElseIf GlobVar_frm07_06.iFRICTYPE = 1 Then

                oCell = oSheet.GetOrCreateRow(43).CreateCell(1)
                oCell.SetCellValue("Friction")
                SubSubHeadingFont(wb, oCell)

                oCell = oSheet.GetOrCreateRow(44).CreateCell(2)
                oCell.SetCellValue("Rollling Friction Coefficient")
                NormalTextFontL(wb, oCell)

                oCell = oSheet.GetOrCreateRow(44).CreateCell(11)
                oCell.SetCellValue("=")
                NormalTextFontL(wb, oCell)

                NMergeCellsCAlign(oSheet, 44, 12, 44, 14)

                oCell = oSheet.GetOrCreateRow(44).CreateCell(12)
                ' Rolling friction writes dFRIC as a number in the merged columns 12–14 of row 44.
                oCell.SetCellValue(GlobVar_frm07_06.dFRIC)
                NormalTextFontC(wb, oCell)

            ElseIf GlobVar_frm07_06.iFRICTYPE = 2 Then

                oCell = oSheet.GetOrCreateRow(43).CreateCell(1)
                oCell.SetCellValue("Friction")
                SubSubHeadingFont(wb, oCell)

                oCell = oSheet.GetOrCreateRow(44).CreateCell(2)
                oCell.SetCellValue("Braking Friction Coefficient")
                NormalTextFontL(wb, oCell)

                oCell = oSheet.GetOrCreateRow(44).CreateCell(11)
                oCell.SetCellValue("=")
                NormalTextFontL(wb, oCell)


                NMergeCellsCAlign(oSheet, 44, 12, 44, 14)

                oCell = oSheet.GetOrCreateRow(44).CreateCell(12)
                ' Braking friction writes dFRIC the same way. Its styling call here is
                ' NormalTextFontL, where the other two types use NormalTextFontC.
                oCell.SetCellValue(GlobVar_frm07_06.dFRIC)
                NormalTextFontL(wb, oCell)
            End If

        ElseIf GlobVar_frm07_05.iVEHICLETYPEINDEX = 1 Then

            ' Fork lift page. The rows match the dump truck page except for the spacing block,
            ' rows 12–14, and the load centre row 24. It also has no "% Load Distribution" heading
            ' and no front-axle share.
            oCell = oSheet.GetOrCreateRow(5).CreateCell(2)
            oCell.SetCellValue("Vehicle Type")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCell = oSheet.GetOrCreateRow(5).CreateCell(11)
            oCell.SetCellValue(":")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCell = oSheet.GetOrCreateRow(5).CreateCell(12)
            ' The vehicle type is again fixed text for the branch.
            oCell.SetCellValue("Fork Lift")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCell = oSheet.GetOrCreateRow(6).CreateCell(2)
            oCell.SetCellValue("Manufacturer ")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(6).CreateCell(11)
            oCell.SetCellValue(":")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCell = oSheet.GetOrCreateRow(6).CreateCell(12)
            ' As in the dump truck branch, the printed manufacturer comes from sVEHICLEMANU,
            ' separate from the index that picks pictures.
            oCell.SetCellValue(GlobVar_frm07_05.sVEHICLEMANU)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            '.....................................................................................................................................
            'Fork Lift

            sPicPath = ""
            ' The paths are cleared so that a manufacturer index other than 0 leaves no pictures.
            sPicPath2 = ""
            sPicPath3 = ""


            ' Patriarchs are made the same way as in the dump truck branch, and all fork lift
            ' pictures also go through patriarch7.
            patriarch7 = oSheet.CreateDrawingPatriarch()
            patriarch8 = oSheet.CreateDrawingPatriarch()
            patriarch9 = oSheet.CreateDrawingPatriarch()


            picture7 = Nothing
            picture8 = Nothing
            picture9 = Nothing


            ' Only manufacturer index 0 has fork lift pictures. Any other index gives a page with
            ' text rows and captions but no vehicle, diagram or wheel picture.
            If GlobVar_frm07_05.iVEHICLEMANUINDEX = 0 Then

                ' The vehicle photo uses the same anchor as the dump truck photo: columns 21–31,
                ' from row 4.
                sPicPath = GlobVar_frm01_1.sIMAGESFOLDER & "NonHighWay\Forklift\Hyster\H250HD.jpg"
                anchor7 = New HSSFClientAnchor(0, 0, 0, 255, 21, 4, 31, 11)
                anchor7.AnchorType = 2
                picture7 = patriarch7.CreatePicture(anchor7, LoadImage(sPicPath, wb))
                picture7.Resize()
                picture7.LineStyle = picture7.LINESTYLE_SOLID


                'Axle1-Dia
                sPicPath2 = GlobVar_frm01_1.sIMAGESFOLDER & "AxleDia3.bmp"
                ' The fork lift uses its own axle diagram, AxleDia3, at the same rows 17–23 anchor
                ' as the dump truck diagrams.
                anchor8 = New HSSFClientAnchor(0, 0, 0, 255, 21, 17, 31, 23)
                anchor8.AnchorType = 2
                picture8 = patriarch7.CreatePicture(anchor8, LoadImage(sPicPath2, wb))
                picture8.Resize()
                picture8.LineStyle = picture8.LINESTYLE_SOLID

                'Axle
                If GlobVar_frm07_06.iSELAXLE = 0 Then

                    ' iSELAXLE 0 picks FL 1 and 1 picks FL 2. Other values add no wheel picture.
                    sPicPath3 = GlobVar_frm01_1.sIMAGESFOLDER & "FL 1.JPG"

                    anchor9 = New HSSFClientAnchor(0, 0, 0, 255, 21, 27, 31, 34)
                    anchor9.AnchorType = 2
                    picture9 = patriarch7.CreatePicture(anchor9, LoadImage(sPicPath3, wb))
                    picture9.Resize()
                    picture9.LineStyle = picture9.LINESTYLE_SOLID


                ElseIf GlobVar_frm07_06.iSELAXLE = 1 Then


                    sPicPath3 = GlobVar_frm01_1.sIMAGESFOLDER & "FL 2.JPG"

                    anchor9 = New HSSFClientAnchor(0, 0, 0, 255, 21, 27, 31, 34)
                    anchor9.AnchorType = 2
                    picture9 = patriarch7.CreatePicture(anchor9, LoadImage(sPicPath3, wb))
                    picture9.Resize()
                    picture9.LineStyle = picture9.LINESTYLE_SOLID


                End If


            End If

            '#######################################################################################################################################


            oCell = oSheet.GetOrCreateRow(24).CreateCell(23)
            ' These captions are the same as in the dump truck branch, at the same cells and again
            ' without cancel checks.
            oCell.SetCellValue("Axle Configuration")
            NormalTextFontL(wb, oCell)


            '#######################################################################################################################################

            oCell = oSheet.GetOrCreateRow(35).CreateCell(23)
            oCell.SetCellValue("Selected Wheel to Analysis")
            NormalTextFontL(wb, oCell)


            oCell = oSheet.GetOrCreateRow(8).CreateCell(2)
            ' This section heading repeats the dump truck layout for rows 8–10.
            oCell.SetCellValue("Axle Configuartion ")
            SubHeadingFont(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCell = oSheet.GetOrCreateRow(9).CreateCell(2)
            oCell.SetCellValue("Front axle ")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCell = oSheet.GetOrCreateRow(9).CreateCell(11)
            oCell.SetCellValue(":")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(9).CreateCell(12)
            ' The axle configuration strings are printed as text, as in the dump truck branch.
            oCell.SetCellValue(GlobVar_frm07_05.sFRONTAXLECONFIG)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(10).CreateCell(2)
            oCell.SetCellValue("Rear axle ")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(10).CreateCell(11)
            oCell.SetCellValue(":")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCell = oSheet.GetOrCreateRow(10).CreateCell(12)
            oCell.SetCellValue(GlobVar_frm07_05.sREARAXLECONFIG)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCell = oSheet.GetOrCreateRow(12).CreateCell(2)
            ' Row 12 uses the compact spacing layout: name in column 2, "=" in column 3, value in
            ' merged columns 4–6, unit in column 7.
            oCell.SetCellValue("L1")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(12).CreateCell(3)
            oCell.SetCellValue("=")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            NMergeCellsCAlign(oSheet, 12, 4, 12, 6)

            oCell = oSheet.GetOrCreateRow(12).CreateCell(4)
            ' dL1 is written as a number.
            oCell.SetCellValue(GlobVar_frm07_05.dL1)
            NormalTextFontC(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(12).CreateCell(7)
            oCell.SetCellValue(GlobVar_frm02.sLENGTHUNIT)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            ' Unlike the dump truck, the fork lift always prints S1 in row 13, whatever the
            ' manufacturer index.
            oCell = oSheet.GetOrCreateRow(13).CreateCell(2)
            oCell.SetCellValue("S1")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(13).CreateCell(3)
            oCell.SetCellValue("=")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            NMergeCellsCAlign(oSheet, 13, 4, 13, 6)

            oCell = oSheet.GetOrCreateRow(13).CreateCell(4)
            ' dS1 is written as a number into the merged columns 4–6.
            oCell.SetCellValue(GlobVar_frm07_05.dS1)
            NormalTextFontC(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCell = oSheet.GetOrCreateRow(13).CreateCell(7)
            oCell.SetCellValue(GlobVar_frm02.sLENGTHUNIT)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            ' A third spacing row, LC, is added only for the fork lift. Its value is dEDGETOLC,
            ' written in the same compact layout.
            oCell = oSheet.GetOrCreateRow(14).CreateCell(2)
            oCell.SetCellValue("LC")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(14).CreateCell(3)
            oCell.SetCellValue("=")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            NMergeCellsCAlign(oSheet, 14, 4, 14, 6)

            oCell = oSheet.GetOrCreateRow(14).CreateCell(4)
            ' dEDGETOLC shares the length unit with L1 and S1.
            oCell.SetCellValue(GlobVar_frm07_05.dEDGETOLC)
            NormalTextFontC(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(14).CreateCell(7)
            oCell.SetCellValue(GlobVar_frm02.sLENGTHUNIT)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(16).CreateCell(2)
            oCell.SetCellValue("Tire Type")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(16).CreateCell(11)
            oCell.SetCellValue(":")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(16).CreateCell(12)
            ' The tire type is printed as text, as in the dump truck page.
            oCell.SetCellValue(GlobVar_frm07_05.sTIRETYPE)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(17).CreateCell(2)
            oCell.SetCellValue("Loaded Area")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(17).CreateCell(11)
            oCell.SetCellValue("=")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            ' The loaded area is merged over columns 12–15, with the unit in column 16.
            NMergeCellsCAlign(oSheet, 17, 12, 17, 15)
            oCell = oSheet.GetOrCreateRow(17).CreateCell(12)
            oCell.SetCellValue(GlobVar_frm07_05.dLOADEDAREA)
            NormalTextFontC(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(17).CreateCell(16)

            ' iUNITS 0 gives "sq.in" and any other value gives "sq.m", the same rule as the dump
            ' truck page.
            If GlobVar_frm02.iUNITS = 0 Then

                oCell.SetCellValue("sq.in")

            Else

                oCell.SetCellValue("sq.m")

            End If

            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            ' The same merge loop over rows 20–35, columns 12–15, so the fork lift values below
            ' span the same width.
            For i = 0 To 15

                NMergeCellsCAlign(oSheet, 20 + i, 12, 20 + i, 15)

            Next

            oCell = oSheet.GetOrCreateRow(19).CreateCell(2)
            ' The empty-load block uses the same rows, 19–22, as the dump truck page.
            oCell.SetCellValue("Load Distribution When Empty")
            SubSubHeadingFont(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(20).CreateCell(2)
            oCell.SetCellValue("Front Tire Empty Load")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(20).CreateCell(11)
            oCell.SetCellValue("=")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(20).CreateCell(12)
            ' The empty loads are written as numbers.
            oCell.SetCellValue(GlobVar_frm07_05.dFRONTEMPTYLOAD)
            NormalTextFontC(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(20).CreateCell(16)
            oCell.SetCellValue(GlobVar_frm02.sFORCEUNIT)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(21).CreateCell(2)
            oCell.SetCellValue("Rear Tire Empty Load")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(21).CreateCell(11)
            oCell.SetCellValue("=")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(21).CreateCell(12)
            oCell.SetCellValue(GlobVar_frm07_05.dREAREMPTYLOAD)
            NormalTextFontC(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCell = oSheet.GetOrCreateRow(21).CreateCell(16)
            oCell.SetCellValue(GlobVar_frm02.sFORCEUNIT)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCell = oSheet.GetOrCreateRow(22).CreateCell(2)
            oCell.SetCellValue("Pay Load")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(22).CreateCell(11)
            oCell.SetCellValue("=")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(22).CreateCell(12)
            ' The pay load is written as a number with the force unit.
            oCell.SetCellValue(GlobVar_frm07_05.dPAYLOAD)
            NormalTextFontC(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(22).CreateCell(16)
            oCell.SetCellValue(GlobVar_frm02.sFORCEUNIT)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            ' Row 24 holds the load centre, a length, where the dump truck page has the front axle
            ' percentage. So its unit is sLENGTHUNIT, not "%".
            oCell = oSheet.GetOrCreateRow(24).CreateCell(2)
            oCell.SetCellValue("Load Center")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(24).CreateCell(11)
            oCell.SetCellValue("=")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCell = oSheet.GetOrCreateRow(24).CreateCell(12)
            ' dLOADCENTER is written as a number.
            oCell.SetCellValue(GlobVar_frm07_05.dLOADCENTER)
            NormalTextFontC(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCell = oSheet.GetOrCreateRow(24).CreateCell(16)
            oCell.SetCellValue(GlobVar_frm02.sLENGTHUNIT)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(25).CreateCell(2)
            oCell.SetCellValue("Rear Axle")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(25).CreateCell(11)
            oCell.SetCellValue("=")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(25).CreateCell(12)
            ' Only the rear axle share is printed for the fork lift, as a plain number with "%" in
            ' column 16.
            oCell.SetCellValue(GlobVar_frm07_05.dREARAXLELOADP)
            NormalTextFontC(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(25).CreateCell(16)
            oCell.SetCellValue("%")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(26).CreateCell(2)
            oCell.SetCellValue("Load Distribution When Loaded")
            ' The loaded tire loads follow, in rows 26–28.
            SubSubHeadingFont(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(27).CreateCell(2)
            oCell.SetCellValue("Front Tire")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(27).CreateCell(11)
            oCell.SetCellValue("=")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(27).CreateCell(12)
            ' The front tire load is one-decimal text from FormatNumber, as on the dump truck
            ' page.
            oCell.SetCellValue(FormatNumber(GlobVar_frm07_05.dFRONTTIRELOAD, 1))
            NormalTextFontC(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(27).CreateCell(16)
            oCell.SetCellValue(GlobVar_frm02.sFORCEUNIT)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(28).CreateCell(2)
            oCell.SetCellValue("Rear Tire")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(28).CreateCell(11)
            oCell.SetCellValue("=")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(28).CreateCell(12)
            ' The rear tire load is formatted the same way.
            oCell.SetCellValue(FormatNumber(GlobVar_frm07_05.dREARTIRELOAD, 1))
            NormalTextFontC(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCell = oSheet.GetOrCreateRow(28).CreateCell(16)
            oCell.SetCellValue(GlobVar_frm02.sFORCEUNIT)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(30).CreateCell(2)
            oCell.SetCellValue("Axle to be Analyzed")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(30).CreateCell(11)
            oCell.SetCellValue(":")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCell = oSheet.GetOrCreateRow(30).CreateCell(12)
            ' The axle name is sSELAXLE, the text counterpart of the iSELAXLE index that chose FL
            ' 1 or FL 2.
            oCell.SetCellValue(GlobVar_frm07_06.sSELAXLE)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(31).CreateCell(2)
            oCell.SetCellValue("Tire Load")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(31).CreateCell(11)
            oCell.SetCellValue("=")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If

            oCell = oSheet.GetOrCreateRow(31).CreateCell(12)
            ' The tire load is written as a number with the force unit.
            oCell.SetCellValue(GlobVar_frm07_06.dTIRELOAD)
            NormalTextFontC(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(31).CreateCell(16)
            oCell.SetCellValue(GlobVar_frm02.sFORCEUNIT)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(32).CreateCell(2)
            oCell.SetCellValue("Tire Pressure")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(32).CreateCell(11)
            oCell.SetCellValue("=")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(32).CreateCell(12)
            ' The tire pressure uses the stress unit string.
            oCell.SetCellValue(GlobVar_frm07_06.dTIREPRESSURE)
            NormalTextFontC(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(32).CreateCell(16)

            oCell.SetCellValue(GlobVar_frm02.sSTRESSUNIT)


            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            ' The row 34 label cell is fetched first and filled only when iFRICTYPE is above 0.
            oCell = oSheet.GetOrCreateRow(34).CreateCell(2)

            ' Same row 34 rules as the dump truck page. Type 1 is rolling and type 2 braking. A
            ' type above 2 writes "=" and dFRIC with a blank label.
            If GlobVar_frm07_06.iFRICTYPE > 0 Then


                If GlobVar_frm07_06.iFRICTYPE = 1 Then
                    oCell.SetCellValue("Rolling Friction")
                ElseIf GlobVar_frm07_06.iFRICTYPE = 2 Then
                    oCell.SetCellValue("Braking Friction")

                End If

                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                oCell = oSheet.GetOrCreateRow(34).CreateCell(11)
                oCell.SetCellValue("=")
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                oCell = oSheet.GetOrCreateRow(34).CreateCell(12)
                ' dFRIC lands in the merged columns 12–15 of row 34.
                oCell.SetCellValue(GlobVar_frm07_06.dFRIC)
                NormalTextFontC(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

            End If


            oCell = oSheet.GetOrCreateRow(37).CreateCell(1)
            ' The load-shape section takes rows 37–41, the same as the dump truck page.
            oCell.SetCellValue("Unifrom Contact Pressure Distribution")
            SubSubHeadingFont(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(38).CreateCell(2)
            oCell.SetCellValue("Geometry of Loaded Area ")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(38).CreateCell(11)
            oCell.SetCellValue(":")
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            oCell = oSheet.GetOrCreateRow(38).CreateCell(12)
            ' The text shape name comes from sLOADSHAPE, and the rows below come from iLOADSHAPE.
            oCell.SetCellValue(GlobVar_frm07_06.sLOADSHAPE)
            NormalTextFontL(wb, oCell)
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELWRITEXLINPUT = 1
                Exit Sub
            End If


            sPicPath4 = ""

            ' This is a separate patriarch for the load-shape picture, as in the dump truck
            ' branch. The anchor and picture are reset, so a shape index outside 0–2 adds nothing.
            patriarch10 = oSheet.CreateDrawingPatriarch()
            anchor10 = Nothing
            picture10 = Nothing


            ' Shape 0 is the circle radius, shape 1 the ellipse length and shape 2 the rectangle
            ' a, b and ratio. The cells and picture anchor are the same as on the dump truck page.
            If GlobVar_frm07_06.iLOADSHAPE = 0 Then

                oCell = oSheet.GetOrCreateRow(39).CreateCell(1)
                oCell.SetCellValue("Radius of Circle ,R")
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                oCell = oSheet.GetOrCreateRow(39).CreateCell(11)
                oCell.SetCellValue("=")
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                NMergeCellsCAlign(oSheet, 39, 12, 39, 14)

                oCell = oSheet.GetOrCreateRow(39).CreateCell(12)

                ' 2 decimals when iUNITS is 0 and 4 otherwise. For example, 12.3456 becomes
                ' "12.35" or "12.3456".
                If GlobVar_frm02.iUNITS = 0 Then

                    oCell.SetCellValue(FormatNumber(GlobVar_frm07_06.dCIRR, 2))

                Else

                    oCell.SetCellValue(FormatNumber(GlobVar_frm07_06.dCIRR, 4))

                End If

                NormalTextFontC(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                oCell = oSheet.GetOrCreateRow(39).CreateCell(15)
                oCell.SetCellValue(GlobVar_frm02.sLENGTHUNIT)
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If



                ' The circle picture is anchored from column 21, row 37, and sized by Resize().
                sPicPath4 = GlobVar_frm01_1.sIMAGESFOLDER & "CIRCLE.jpg"


                anchor10 = New HSSFClientAnchor(0, 0, 0, 255, 21, 37, 31, 41)
                anchor10.AnchorType = 2
                picture10 = patriarch10.CreatePicture(anchor10, LoadImage(sPicPath4, wb))
                picture10.Resize()
                picture10.LineStyle = picture10.LINESTYLE_SOLID


            ElseIf GlobVar_frm07_06.iLOADSHAPE = 1 Then

                oCell = oSheet.GetOrCreateRow(39).CreateCell(1)
                oCell.SetCellValue("Length of Ellipse, L")
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                oCell = oSheet.GetOrCreateRow(39).CreateCell(11)
                oCell.SetCellValue("=")
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                NMergeCellsCAlign(oSheet, 39, 12, 39, 14)

                oCell = oSheet.GetOrCreateRow(39).CreateCell(12)

                ' The ellipse length follows the same decimal rule and is stored as text.
                If GlobVar_frm02.iUNITS = 0 Then

                    oCell.SetCellValue(FormatNumber(GlobVar_frm07_06.dELLL, 2))

                Else

                    oCell.SetCellValue(FormatNumber(GlobVar_frm07_06.dELLL, 4))

                End If

                NormalTextFontC(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                oCell = oSheet.GetOrCreateRow(39).CreateCell(15)
                oCell.SetCellValue(GlobVar_frm02.sLENGTHUNIT)
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                sPicPath4 = GlobVar_frm01_1.sIMAGESFOLDER & "ELLIPSE.jpg"


                anchor10 = New HSSFClientAnchor(0, 0, 0, 255, 21, 37, 31, 41)
                anchor10.AnchorType = 2
                picture10 = patriarch10.CreatePicture(anchor10, LoadImage(sPicPath4, wb))
                picture10.Resize()
                picture10.LineStyle = picture10.LINESTYLE_SOLID


            ElseIf GlobVar_frm07_06.iLOADSHAPE = 2 Then


                ' The rectangle side labels are merged over columns 1–9 and written into column 1.
                NMergeCellsRAlign(oSheet, 39, 1, 39, 9)
                oCell = oSheet.GetOrCreateRow(39).CreateCell(1)
                oCell.SetCellValue("a")
                NormalTextFontR(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                oCell = oSheet.GetOrCreateRow(39).CreateCell(11)
                oCell.SetCellValue("=")
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

                NMergeCellsCAlign(oSheet, 39, 12, 39, 14)

                oCell = oSheet.GetOrCreateRow(39).CreateCell(12)

                If GlobVar_frm02.iUNITS = 0 Then

                    ' Side a gets 2 or 4 decimals depending on iUNITS.
                    oCell.SetCellValue(FormatNumber(GlobVar_frm07_06.dRECTa, 2))

                Else

                    oCell.SetCellValue(FormatNumber(GlobVar_frm07_06.dRECTa, 4))

                End If
                NormalTextFontC(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                oCell = oSheet.GetOrCreateRow(39).CreateCell(15)
                oCell.SetCellValue(GlobVar_frm02.sLENGTHUNIT)
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                NMergeCellsRAlign(oSheet, 40, 1, 40, 9)
                oCell = oSheet.GetOrCreateRow(40).CreateCell(1)
                oCell.SetCellValue("b")
                NormalTextFontR(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                oCell = oSheet.GetOrCreateRow(40).CreateCell(11)
                oCell.SetCellValue("=")
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

                NMergeCellsRAlign(oSheet, 40, 12, 40, 14)

                oCell = oSheet.GetOrCreateRow(40).CreateCell(12)

                If GlobVar_frm02.iUNITS = 0 Then

                    ' Side b follows the same rule in row 40.
                    oCell.SetCellValue(FormatNumber(GlobVar_frm07_06.dRECTb, 2))

                Else

                    oCell.SetCellValue(FormatNumber(GlobVar_frm07_06.dRECTb, 4))

                End If

                NormalTextFontC(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                oCell = oSheet.GetOrCreateRow(40).CreateCell(15)
                oCell.SetCellValue(GlobVar_frm02.sLENGTHUNIT)
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                NMergeCellsCAlign(oSheet, 41, 1, 41, 9)
                oCell = oSheet.GetOrCreateRow(41).CreateCell(1)
                oCell.SetCellValue("Aspect Ratio a/b")

                NormalTextFontC(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                oCell = oSheet.GetOrCreateRow(41).CreateCell(11)
                oCell.SetCellValue("=")
                NormalTextFontL(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If

                NMergeCellsCAlign(oSheet, 41, 12, 41, 14)

                oCell = oSheet.GetOrCreateRow(41).CreateCell(12)

                ' The aspect ratio is written as a raw number with no unit.
                oCell.SetCellValue(GlobVar_frm07_06.dRECTASP)

                NormalTextFontC(wb, oCell)
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELWRITEXLINPUT = 1
                    Exit Sub
                End If


                ' The rectangle picture uses the shared load-shape anchor.
                sPicPath4 = GlobVar_frm01_1.sIMAGESFOLDER & "rectangle.jpg"


                anchor10 = New HSSFClientAnchor(0, 0, 0, 255, 21, 37, 31, 41)
                anchor10.AnchorType = 2
                picture10 = patriarch10.CreatePicture(anchor10, LoadImage(sPicPath4, wb))
                picture10.Resize()
                picture10.LineStyle = picture10.LINESTYLE_SOLID


            End If


            ' Same friction rules as the end dump truck block. Type 0 shows the text "0", and
            ' types 1 and 2 show dFRIC. None of these cells are followed by a cancel check.
            If GlobVar_frm07_06.iFRICTYPE = 0 Then

                oCell = oSheet.GetOrCreateRow(43).CreateCell(1)
                oCell.SetCellValue("Friction")
                SubSubHeadingFont(wb, oCell)

                oCell = oSheet.GetOrCreateRow(44).CreateCell(2)
                oCell.SetCellValue("Friction Coefficient")
                NormalTextFontL(wb, oCell)

                oCell = oSheet.GetOrCreateRow(44).CreateCell(11)
                oCell.SetCellValue("=")
                NormalTextFontL(wb, oCell)

                NMergeCellsCAlign(oSheet, 44, 12, 44, 14)
                oCell = oSheet.GetOrCreateRow(44).CreateCell(12)
                ' Type 0 writes the text "0" as the friction coefficient.
                oCell.SetCellValue("0")
                NormalTextFontC(wb, oCell)

            ElseIf GlobVar_frm07_06.iFRICTYPE = 1 Then

                oCell = oSheet.GetOrCreateRow(43).CreateCell(1)
                oCell.SetCellValue("Friction")
                SubSubHeadingFont(wb, oCell)

                oCell = oSheet.GetOrCreateRow(44).CreateCell(2)
                oCell.SetCellValue("Rollling Friction Coefficient")
                NormalTextFontL(wb, oCell)

                oCell = oSheet.GetOrCreateRow(44).CreateCell(11)
                oCell.SetCellValue("=")
                NormalTextFontL(wb, oCell)

                NMergeCellsCAlign(oSheet, 44, 12, 44, 14)

                oCell = oSheet.GetOrCreateRow(44).CreateCell(12)
                ' Rolling friction writes dFRIC as a number in the merged columns 12–14.
                oCell.SetCellValue(GlobVar_frm07_06.dFRIC)
                NormalTextFontC(wb, oCell)

            ElseIf GlobVar_frm07_06.iFRICTYPE = 2 Then

                oCell = oSheet.GetOrCreateRow(43).CreateCell(1)
                oCell.SetCellValue("Friction")
                SubSubHeadingFont(wb, oCell)

                oCell = oSheet.GetOrCreateRow(44).CreateCell(2)
                oCell.SetCellValue("Braking Friction Coefficient")
                NormalTextFontL(wb, oCell)

                oCell = oSheet.GetOrCreateRow(44).CreateCell(11)
                oCell.SetCellValue("=")
                NormalTextFontL(wb, oCell)


                NMergeCellsCAlign(oSheet, 44, 12, 44, 14)

                oCell = oSheet.GetOrCreateRow(44).CreateCell(12)
                ' Braking friction writes dFRIC, styled with NormalTextFontL here.
                oCell.SetCellValue(GlobVar_frm07_06.dFRIC)
                NormalTextFontL(wb, oCell)
            End If


        End If

        ' This is reached only when no cancel check has fired. It runs for every vehicle type
        ' index, including values with no page branch, so such a sheet gets the title rows and
        ' this border. The call has no cancel check after it.
        OutLineBorder(oSheet, 0, 0, 46, 32)


    End Sub

End Class
