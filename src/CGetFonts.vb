Imports System.Drawing.Text

Public Class CGetFonts
    Public Shared FntFC As New FontFiles

    Public Shared Sub addFont()
        ' sFONTSFOLDER is joined directly to the file name, so it must end with a path separator.
        FntFC.AddFontFile(GlobVar_frm01_1.sFONTSFOLDER & "MAIAN.ttf")
        FntFC.AddFontFile(GlobVar_frm01_1.sFONTSFOLDER & "segoeui.ttf")

    End Sub

    ''' <summary>
    ''' The program's font files as a private font collection whose families can make fonts. Where
    ''' the runtime cannot measure a privately loaded family (libgdiplus under Mono reports
    ''' FontFamilyNotFound), the installed family of the same name is used instead.
    ''' </summary>
    Public Class FontFiles
        Private ReadOnly files As New PrivateFontCollection
        Private usable() As FontFamily

        Public Sub AddFontFile(ByVal filename As String)
            files.AddFontFile(filename)
            usable = Nothing
        End Sub

        Public ReadOnly Property Families() As FontFamily()
            Get
                If usable Is Nothing Then usable = Array.ConvertAll(files.Families, AddressOf Measurable)
                Return usable
            End Get
        End Property

        Private Shared Function Measurable(ByVal family As FontFamily) As FontFamily
            Try
                family.GetLineSpacing(FontStyle.Regular)
                Return family
            Catch ex As ArgumentException
                Return New FontFamily(family.Name)
            End Try
        End Function

        Public Shared Widening Operator CType(ByVal fonts As FontFiles) As PrivateFontCollection
            Return fonts.files
        End Operator
    End Class
End Class
