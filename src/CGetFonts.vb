Imports System.Drawing.Text

Public Class CGetFonts
    Public Shared FntFC As New PrivateFontCollection

    Public Shared Sub addFont()
        ' sFONTSFOLDER is joined directly to the file name, so it must end with a path separator.
        FntFC.AddFontFile(GlobVar_frm01_1.sFONTSFOLDER & "MAIAN.ttf")
        FntFC.AddFontFile(GlobVar_frm01_1.sFONTSFOLDER & "segoeui.ttf")

    End Sub
End Class
