''' <summary>
''' Holds shared folder and file path strings plus one integer, and a helper that swaps the image in
''' a picture box. SetPictureImage joins sIMAGESFOLDER and the file name by plain concatenation, so
''' the folder string must end with a separator. The helper loads and assigns the new bitmap before
''' disposing the old image, so the box is never left on a disposed image. If loading throws, the
''' old image stays in place. Reinitialize clears sPROFOLDER through sPRONAME and the integer, but
''' leaves sESTARFILE and the folder fields after it untouched.
''' </summary>
Public Class GlobVar_frm01_1
    Friend Shared sPROFOLDER As String
    Friend Shared sPRORUNFOLDER As String
    Friend Shared sPRORUNINPUTFOLDER As String
    Friend Shared sPRORUNINPUTSUBFOLDER As String
    Friend Shared sPRORUNOUTPUTFOLDER As String
    Friend Shared sPROFILENAME As String
    Friend Shared sPROOWNFILENAMEPATH As String
    Friend Shared sPRO3DTEXTFILENAME As String
    Friend Shared sPRO3DTEXTFILENAMEPATH As String
    Friend Shared sPRONAME As String
    Friend Shared sESTARFILE As String = ""
    Friend Shared s3DMOVEFOLDER As String
    Friend Shared sTEMPFOLDER As String
    Friend Shared s3DMOVEFOLDERANYSHAPE As String
    Friend Shared sDATALOADFOLDER As String
    Friend Shared sICONFOLDER As String
    Friend Shared sIMAGESFOLDER As String
    Friend Shared sMATFILESFOLDER As String
    Friend Shared sOFFHIGHLOADFOLDER As String
    Friend Shared sFONTSFOLDER As String
    Friend Shared sHELPFOLDER As String
    Friend Shared sPROJECTFOLDER As String
    Friend Shared iFRM01_1DONE As Integer

    ''' <summary>
    ''' Shows the image file from sIMAGESFOLDER in the picture box and disposes the image it replaces.
    ''' </summary>
    Friend Shared Sub SetPictureImage(ByVal pb As System.Windows.Forms.PictureBox, ByVal fileName As String)
        Dim oldImage As System.Drawing.Image = pb.Image
        pb.Image = New System.Drawing.Bitmap(sIMAGESFOLDER & fileName)
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub

    Public Shared Sub Reinitialize()
        sPROFOLDER = Nothing
        sPRORUNFOLDER = Nothing
        sPRORUNINPUTFOLDER = Nothing
        sPRORUNINPUTSUBFOLDER = Nothing
        sPRORUNOUTPUTFOLDER = Nothing
        sPROFILENAME = Nothing
        sPROOWNFILENAMEPATH = Nothing
        sPRO3DTEXTFILENAME = Nothing
        sPRO3DTEXTFILENAMEPATH = Nothing
        sPRONAME = Nothing
        iFRM01_1DONE = Nothing
    End Sub
End Class
