Imports NPOI

Public Class frm17xlsResponse
    ''' <summary>
    ''' Bare workbook name with no folder or extension, for example Beam_Stress for project Beam; it
    ''' is passed to CloseXLFile next to the full path.
    ''' </summary>
    Dim xlsresfilename As String = ""
    ''' <summary>
    ''' Full path of the last requested workbook, for example output folder Out and project Beam
    ''' give Out\Beam_Stress.xls for the stress button.
    ''' </summary>
    Dim xlsresfilenamepath As String = ""
    Private Sub frm17TxtResponse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BringToFront()
        ' These five settings lock the main form while results are shown; btnCancel_Click reverses
        ' every one of them.
        frm01NEW.Enabled = False
        frm01NEW.tvProject.Enabled = False
        frm01NEW.tvProInfo.Enabled = False
        frm01NEW.tvInput.Enabled = False
        frm01NEW.tvResults.Enabled = False
        SetFonts()
    End Sub
    Sub SetFonts()
        With Me
            ' Families(1) is the second loaded font family; the form base uses 8.25 points and the
            ' group box and buttons use 9 points.
            .Font = New Font(CGetFonts.FntFC.Families(1), 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

            .GroupBox2.Font = New Font(CGetFonts.FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .btnCancel.Font = New Font(CGetFonts.FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .btnDisp.Font = New Font(CGetFonts.FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .btnNStrain.Font = New Font(CGetFonts.FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .btnNStress.Font = New Font(CGetFonts.FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .btnVel.Font = New Font(CGetFonts.FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .Button1.Font = New Font(CGetFonts.FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .Button2.Font = New Font(CGetFonts.FntFC.Families(1), 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        End With
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        frm01NEW.Enabled = True
        frm01NEW.tvProject.Enabled = True
        frm01NEW.tvInput.Enabled = True
        frm01NEW.tvProInfo.Enabled = True
        frm01NEW.tvResults.Enabled = True
        ' With the selection cleared, choosing any input node again, including the previous one,
        ' counts as a new selection.
        frm01NEW.tvInput.SelectedNode = Nothing
        GC.Collect()
        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub btnNStress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNStress.Click
        ' Only analysis type 1 has these spreadsheets; for any other value the click does nothing
        ' and shows no message.
        If GlobVar_frm04_1.iANATYPE = 1 Then
            Dim ErMsg As String = ""
            xlsresfilenamepath = GlobVar_frm01_1.sPRORUNOUTPUTFOLDER & "\" & GlobVar_frm01_1.sPRONAME & "_Stress.xls"
            xlsresfilename = GlobVar_frm01_1.sPRONAME & "_Stress"
            ' CloseXLFile receives both the path and the bare name; only the exact reply "File
            ' does not exist!" stops the open, and any other reply goes on to open the file.
            ErMsg = FunrunProcess.CloseXLFile(xlsresfilenamepath, xlsresfilename)
            If ErMsg = "File does not exist!" Then
                MsgBox("File does not exist!")
                Exit Sub
            Else
                FunrunProcess.OpenExcelFileonly(xlsresfilenamepath)
            End If
        End If

    End Sub

    Private Sub btnNStrain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNStrain.Click
        If GlobVar_frm04_1.iANATYPE = 1 Then
            Dim ErMsg As String = ""
            ' Same flow as the stress button, with the suffix _Strain.
            xlsresfilenamepath = GlobVar_frm01_1.sPRORUNOUTPUTFOLDER & "\" & GlobVar_frm01_1.sPRONAME & "_Strain.xls"
            xlsresfilename = GlobVar_frm01_1.sPRONAME & "_Strain"
            ErMsg = FunrunProcess.CloseXLFile(xlsresfilenamepath, xlsresfilename)
            If ErMsg = "File does not exist!" Then
                MsgBox("File does not exist!")
                Exit Sub
            Else
                FunrunProcess.OpenExcelFileonly(xlsresfilenamepath)
            End If
        End If

    End Sub

    Private Sub btnDisp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisp.Click
        If GlobVar_frm04_1.iANATYPE = 1 Then
            Dim ErMsg As String = ""
            ' Same flow as the stress button, with the suffix _Disp.
            xlsresfilenamepath = GlobVar_frm01_1.sPRORUNOUTPUTFOLDER & "\" & GlobVar_frm01_1.sPRONAME & "_Disp.xls"
            xlsresfilename = GlobVar_frm01_1.sPRONAME & "_Disp"
            ErMsg = FunrunProcess.CloseXLFile(xlsresfilenamepath, xlsresfilename)
            If ErMsg = "File does not exist!" Then
                MsgBox("File does not exist!")
                Exit Sub
            Else
                FunrunProcess.OpenExcelFileonly(xlsresfilenamepath)
            End If
        End If

    End Sub
    Private Sub btnVel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVel.Click
        If GlobVar_frm04_1.iANATYPE = 1 Then
            Dim ErMsg As String = ""
            ' Same flow as the stress button, with the suffix _AccVel.
            xlsresfilenamepath = GlobVar_frm01_1.sPRORUNOUTPUTFOLDER & "\" & GlobVar_frm01_1.sPRONAME & "_AccVel.xls"
            xlsresfilename = GlobVar_frm01_1.sPRONAME & "_AccVel"
            ErMsg = FunrunProcess.CloseXLFile(xlsresfilenamepath, xlsresfilename)
            If ErMsg = "File does not exist!" Then
                MsgBox("File does not exist!")
                Exit Sub
            Else
                FunrunProcess.OpenExcelFileonly(xlsresfilenamepath)
            End If
        End If

    End Sub

End Class
