' Process-wide chart and response-display settings are kept as Shared fields, so every form reads
' and writes one copy without passing it around. Option Strict Off permits implicit narrowing
' conversions and late binding in this file. Fields with literal initializers start at those
' defaults; the rest start at zero, Nothing or a fixed-size array of default elements. There is no
' reset routine here, so values last until other code overwrites them.
Option Strict Off
Imports SmartMathLibrary
Public Class Genvar
    Friend Shared s_StrainUnit As String = "Micro Strain"
    Friend Shared iBORDER As Integer
    Friend Shared SAVEBMAP As Bitmap
    Friend Shared Layer_Index As Integer = 0
    ''' <summary>
    ''' Upper bound 1 gives two elements, at indices 0 and 1; i_Pointno_MinMaxIndex is sized the
    ''' same way.
    ''' </summary>
    Friend Shared Z_MaX_Min(1) As Double
    Friend Shared iLEFT As Integer = 80
    Friend Shared iRIGHT As Integer = 30
    Friend Shared iTOP As Integer = 30
    Friend Shared iBOTTOM As Integer = 30
    ''' <summary>
    ''' Each string setting below sits beside an integer whose name ends in INDEX. Nothing here
    ''' keeps a pair in step, so code that changes one should update both.
    ''' </summary>
    Friend Shared sBORDERLINESTYLE As String = "Solid"
    Friend Shared iBORDERLINESTYLEINDEX As Integer = 0
    Friend Shared sBORDERLINECOLOR As String = "Black"
    Friend Shared iBORDERLINECOLORINDEX As Integer = 0
    Friend Shared iBORDERLINETHICKNESS As Integer = 0
    Friend Shared iBORDERLINETHICKNESSINDEX As Integer = 0
    Friend Shared sMTITLEFONT As String = "Arial"
    Friend Shared iMTITLEFONTINDEX As Integer = 0
    Friend Shared dMTITLEFONTSIZE As Double = 10
    Friend Shared iMTITLEFONTSIZEINDEX As Integer = 4
    Friend Shared sMTITLEFONTCOLOR As String = "Black"
    Friend Shared iMTITLEFONTCOLORINDEX As Integer = 0
    Friend Shared sMTITLEFONTSTYLE As String = "Regular"
    Friend Shared iMTITLEFONTSTYLEINDEX As Integer = 0
    Friend Shared iFILLOPTION As Integer = 0
    Friend Shared sFILLCOLOR As String = "Black"
    Friend Shared iFILLCOLORINDEX As Integer = 0
    Friend Shared dMTITLEDELTAX As Double = 0.0
    Friend Shared dMTITLEDELTAY As Double = 0.0
    Friend Shared iFRMGENERALLOAD As Integer = 0
    Friend Shared dXFACTOR, dYFACTOR As Double
    Friend Shared iNOOFDIVYNEG As Integer
    Friend Shared NoofLayer As Integer
    ''' <summary>
    ''' LayerThick and LayerName stay Nothing until they are sized; reading an element before that
    ''' throws a NullReferenceException.
    ''' </summary>
    Friend Shared LayerThick As Double()
    Friend Shared LayerName() As String
    Friend Shared dVERTICALGAP As Double
    Friend Shared s_GraphTitle As String
    Friend Shared s_YaxisTitle As String
    Friend Shared sGRAPHLINESTYLE As String = "Solid"
    Friend Shared iGRAPHLINETHICK As Integer = 1
    Friend Shared sGRAPHLINECOLOR As String = "Black"
    Friend Shared iGRAPHLINESTYLEINDEX As Integer = 0
    Friend Shared iGRAPHLINETHICKINDEX As Integer = 0
    Friend Shared IGRAPHLINECOLORINDEX As Integer = 0
    Friend Shared iGRAPHWIDTH, iGRAPHHEIGHT As Integer
    Friend Shared i_SelResponse As Integer = 1
    Friend Shared i_SelPointno As Integer = 1
    Friend Shared i_SelLayerno As Integer = 1
    Friend Shared s_StressUnit As String
    Friend Shared s_DispUnit As String
    ''' <summary>
    ''' The brackets let out serve as a field name. Its single ExtractResponse is created when the
    ''' class's shared fields are first initialized.
    ''' </summary>
    Friend Shared [out] As New ExtractResponse
    Friend Shared resvalueetime(100) As String
    Friend Shared resvaluee(100) As String
    Friend Shared i_Pointno_MinMaxIndex(1) As Integer
    Friend Shared d_SelY As Double
    Friend Shared d_SelZ As Double
    Friend Shared i_SelYIndex As Integer
    Friend Shared i_SelYtoZDim As Integer
    Friend Shared Layer_Image_Index As Integer
    Friend Shared nooftimei As Integer = 0


End Class
