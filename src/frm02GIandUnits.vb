''' <summary>
''' Tools > Units: US Customary or SI units for the project. Nothing reaches GlobVar_frm02 until OK.
''' </summary>
Public Class frm02GIandUnits

    Dim i_units As Integer = 0

    Private Sub frm02GIandUnits_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Globvar_frm01.disblef()
        frm01NEW.Enabled = False
        btnOK.Enabled = Globvar_frm01.iANALYSIS <> 1000
        i_units = GlobVar_frm02.iUNITS
        If i_units = 1 Then
            rbSI.Checked = True
        Else
            rbUS.Checked = True
        End If
    End Sub

    Private Sub rbUS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUS.CheckedChanged, rbSI.CheckedChanged
        If rbSI.Checked Then
            i_units = 1
        Else
            i_units = 0
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        GlobVar_frm02.iUNITS = i_units
        If i_units = 1 Then
            GlobVar_frm02.sSTRESSUNIT = "kPa"
            GlobVar_frm02.sFORCEUNIT = "kN"
            GlobVar_frm02.sLENGTHUNIT = "m"
            GlobVar_frm02.sLENGTHUNITMM = "mm"
            GlobVar_frm02.sSPEEDUNIT = "km/h"
            GlobVar_frm02.sTEMPUNIT = "°C"
            GlobVar_frm02.sSYSUNITS = "SI Units"
            GlobVar_frm02.iTFUNIT = 1
            GlobVar_frm02.iTLUNIT = 1
            GlobVar_frm02.iTVLUNIT = 6
            GlobVar_frm02.iTVTUNIT = 1
        Else
            GlobVar_frm02.ReInitializeVar()
        End If
        GlobVar_frm02.iFRM02DONE = 1
        GlobVar_frm02.iFRM02NOOFLOAD = GlobVar_frm02.iFRM02NOOFLOAD + 1
        frm01NEW.dgProInfo(1, 1).Value = GlobVar_frm02.sSYSUNITS
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frm02GIandUnits_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frm01NEW.Enabled = True
        Globvar_frm01.enablef()
    End Sub
End Class
