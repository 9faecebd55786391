' Draws a line chart of X/Y data, given as arrays of numeric strings, into an off-screen bitmap
' that the caller gets back from GetPicture. SetPicture creates the bitmap and its Graphics.
' Setparameter scans the data, and AxisVal and AxisYProp turn the largest and smallest values into
' a count of divisions and a rounded step per axis. Calcfactor then turns those counts, the
' margins and the bitmap size into pixel gaps and data-to-pixel factors, which every Draw method
' reads. All drawing shares the single pen penn, which each Set*Pen call replaces, so each pen
' setter must run just before its matching Draw call. The required order is Setparameter, then
' Calcfactor, then the minor tick setters and the drawing calls.
Imports System
Imports System.Drawing
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Text
Imports System.Math
Imports System.Drawing.Drawing2D

Public Class GraphFunVar

    ''' <summary>
    ''' Image that all Draw methods paint on; GetPicture hands back this same object.
    ''' </summary>
    Dim bmap As Bitmap
    ''' <summary>
    ''' Drawing surface over bmap, created only by SetPicture, so SetPicture must run before any
    ''' Draw or Measure call.
    ''' </summary>
    Dim g As Graphics
    ''' <summary>
    ''' Pixels between the bitmap edges and the plot border; SetMargin falls back to 30 for each one
    ''' that is not numeric.
    ''' </summary>
    Dim LeftMargin As Integer
    Dim RightMargin As Integer
    Dim TopMargin As Integer
    Dim BottomMargin As Integer
    ''' <summary>
    ''' Pixels kept between the outermost Y division and the border: top and bottom when both signs
    ''' occur, otherwise only on the side away from the X axis.
    ''' </summary>
    Dim YAxisMargin As Integer
    ''' <summary>
    ''' Pixels taken off the right side of GraphWidth, so the last major X tick stops this far short
    ''' of the right border.
    ''' </summary>
    Dim XAxisMargin As Integer

    ''' <summary>
    ''' Pixel height of one major Y division, set by Calcfactor.
    ''' </summary>
    Dim VerticalGap As Double
    ''' <summary>
    ''' Pixel width of one major X division, GraphWidth / NoofDivX.
    ''' </summary>
    Dim HorizontalGap As Double

    ''' <summary>
    ''' Major Y divisions above the zero line; NoofDivYNeg counts those below it. The pair selects
    ''' the layout case in Calcfactor and in every Y drawing method.
    ''' </summary>
    Dim NoofDivYPos As Integer
    Dim NoofDivYNeg As Integer
    ''' <summary>
    ''' Major X divisions; X divisions always start at zero on the left border.
    ''' </summary>
    Dim NoofDivX As Integer

    ''' <summary>
    ''' Step of one division as a numeric string with exponent, e.g. "0.04E+02", which converts to 4
    ''' when used in arithmetic.
    ''' </summary>
    Dim XDiv As String
    Dim YDiv As String

    ''' <summary>
    ''' Exponent part of the X step, e.g. "E+02", appended to each X label.
    ''' </summary>
    Dim XDivPower As String
    ''' <summary>
    ''' Mantissa part of the X step, e.g. "0.04", multiplied by the division index for each X label.
    ''' </summary>
    Dim XDivNo As String

    Dim YDivPower As String
    Dim YDivNo As String

    ''' <summary>
    ''' Pixel shift of the main title; SetMainTitleLocation resets it to 0 when a value is not
    ''' numeric.
    ''' </summary>
    Dim DeltaXMovMainT As Integer
    Dim DeltaYMovMainT As Integer

    ''' <summary>
    ''' Pixel shifts of the X and Y axis titles; a non-numeric value leaves the previous shift in
    ''' place.
    ''' </summary>
    Dim DeltaXMovXT As Integer
    Dim DeltaYMovXT As Integer
    Dim DeltaXMovYT As Integer
    Dim DeltaYMovYT As Integer

    ''' <summary>
    ''' Offset from TopMargin to the topmost Y division line: YAxisMargin when there are positive
    ''' divisions, 0 when all data is negative so the X axis sits on the top border.
    ''' </summary>
    Dim DrawMargin As Integer
    Dim AxisMargin As Integer
    ''' <summary>
    ''' Pixels per data unit on each axis, used by DrawGraph, DrawGraphMax and DrawGraphMin to place
    ''' data points.
    ''' </summary>
    Dim XFactor As Double
    Dim YFactor As Double

    ''' <summary>
    ''' Width and height in pixels covered by the divisions, set by Calcfactor.
    ''' </summary>
    Dim GraphWidth As Double
    Dim GraphHeight As Double
    ''' <summary>
    ''' The one pen every line drawing uses; each Set*Pen replaces it, so a Draw method uses
    ''' whichever pen was set last.
    ''' </summary>
    Dim penn As Pen

    ''' <summary>
    ''' Line styles are kept as the names SetDashStyle recognises, colors as names passed to
    ''' Color.FromName.
    ''' </summary>
    Dim XAxisLineThick As Integer
    Dim XAxisLineStyle As String
    Dim XAxisLineColor As String

    Dim YAxisLineThick As Integer
    Dim YAxisLineStyle As String
    Dim YAxisLineColor As String

    Dim BorderLineThick As Integer
    Dim BorderLineStyle As String
    Dim BorderLineColor As String

    ''' <summary>
    ''' 0 puts X ticks inside the plot, 1 outside, 2 centred on the axis; the Sidet1/Sidet2 pair
    ''' below holds the resulting start and end offsets as multiples of the tick size.
    ''' </summary>
    Dim MajorTickXside As Integer
    Dim MajorTickXSize As Integer
    Dim MajorTickXColor As String
    Dim MajorTickXLineThick As Integer
    ''' <summary>
    ''' Multipliers of MajorTickXSize added to the X axis y position for the two tick ends; negative
    ''' values point up.
    ''' </summary>
    Dim MajorTickXSidet1 As Double
    Dim MajorTickXSidet2 As Double

    ''' <summary>
    ''' Minor X tick settings; NoofMinorXTick is the number of parts each major division is cut
    ''' into, giving one tick fewer than that per division.
    ''' </summary>
    Dim MinorTickXside As Integer
    Dim MinorTickXSize As Integer
    Dim NoofMinorXTick As Integer
    Dim MinorTickXColor As String
    Dim MinorTickXLineThick As Integer
    Dim MinorTickXSidet1 As Double
    Dim MinorTickXSidet2 As Double

    ''' <summary>
    ''' Same side codes as for X ticks, but the offsets are horizontal from LeftMargin, with
    ''' positive values pointing right, into the plot.
    ''' </summary>
    Dim MajorTickYside As Integer
    Dim MajorTickYSize As Integer
    Dim MajorTickYColor As String
    Dim MajorTickYLineThick As Integer
    Dim MajorTickYSidet1 As Double
    Dim MajorTickYSidet2 As Double


    ''' <summary>
    ''' Minor Y tick settings, laid out like the minor X ones.
    ''' </summary>
    Dim MinorTickYside As Integer
    Dim MinorTickYSize As Integer
    Dim NoofMinorYTick As Integer
    Dim MinorTickYColor As String
    Dim MinorTickYLineThick As Integer
    Dim MinorTickYSidet1 As Double
    Dim MinorTickYSidet2 As Double

    Dim MajorGridXLineStyle As String
    Dim MajorGridXLineThick As Integer
    Dim MajorGridXLineColor As String

    Dim MinorGridXLineStyle As String
    Dim MinorGridXLineThick As Integer
    Dim MinorGridXLineColor As String

    Dim MajorGridYLineStyle As String
    Dim MajorGridYLineThick As Integer
    Dim MajorGridYLineColor As String

    Dim MinorGridYLineStyle As String
    Dim MinorGridYLineThick As Integer
    Dim MinorGridYLineColor As String

    ''' <summary>
    ''' Pixel spacing of minor X ticks and grid lines, derived from HorizontalGap in SetMinorXTick.
    ''' </summary>
    Dim HorMinorGap As Double
    ''' <summary>
    ''' Pixel spacing of minor Y ticks and grid lines, derived from VerticalGap in SetMinorYTick.
    ''' </summary>
    Dim VerticalMinorGap As Double

    ''' <summary>
    ''' Each font is rebuilt from its name, size, style and color fields whenever its setter runs;
    ''' the color is only used to make the text brush.
    ''' </summary>
    Dim XAxisTitleFont As Font
    Dim XAxisTitleFontname As String
    Dim XAxisTitleFontsize As Integer
    Dim XAxisTitleFontstyle As String
    Dim XAxisTitleFontcolor As String


    Dim XAxisLabelFont As Font
    Dim XAxisLabelFontname As String
    Dim XAxisLabelFontsize As Integer
    Dim XAxisLabelFontstyle As String
    Dim XAxisLabelFontcolor As String


    Dim YAxisTitleFont As Font
    Dim YAxisTitleFontname As String
    Dim YAxisTitleFontsize As Integer
    Dim YAxisTitleFontstyle As String
    Dim YAxisTitleFontcolor As String

    Dim YAxisLabelFont As Font
    Dim YAxisLabelFontname As String
    Dim YAxisLabelFontsize As Integer
    Dim YAxisLabelFontstyle As String
    Dim YAxisLabelFontcolor As String

    Dim MainTitleFont As Font
    Dim MainTitleFontname As String
    Dim MainTitleFontsize As Integer
    Dim MainTitleFontstyle As String
    Dim MainTitleFontcolor As String

    Dim XAxisTitle As String
    Dim YAxisTitle As String
    Dim MainTitle As String

    ''' <summary>
    ''' Bitmap size used for layout; SetPicture copies it from the PictureBox, and setPicturewidth
    ''' can replace it.
    ''' </summary>
    Dim PBLineChartWidth As Integer
    Dim PBLineChartHeight As Integer

    ''' <summary>
    ''' Pixel shifts of the X axis labels; they are added, so positive values move labels right and
    ''' down.
    ''' </summary>
    Dim DeltaXMovXLT As Integer
    Dim DeltaYMovXLT As Integer

    ''' <summary>
    ''' Pixel shifts of the Y axis labels; DrawYLabel subtracts them, so positive values move labels
    ''' left and up.
    ''' </summary>
    Dim DeltaXMovYLT As Integer
    Dim DeltaYMovYLT As Integer


    ''' <summary>
    ''' Style, thickness and color for the data line, kept between SetGraphPen calls.
    ''' </summary>
    Dim GraphLineStyle As String
    Dim GraphLineThick As Integer
    Dim GraphLineColor As String


    ''' <summary>
    ''' Creates a new bitmap the size of the given PictureBox and a Graphics on it, replacing any
    ''' earlier drawing.
    ''' </summary>
    Public Sub SetPicture(ByVal PictureBoxx As PictureBox)

        bmap = New Bitmap(PictureBoxx.Width, PictureBoxx.Height)
        PBLineChartHeight = PictureBoxx.Height
        PBLineChartWidth = PictureBoxx.Width
        g = Graphics.FromImage(bmap)

    End Sub

    ''' <summary>
    ''' Changes only the size used for layout; bmap and g keep the size they were created with.
    ''' </summary>
    Public Sub setPicturewidth(ByVal w As Integer, ByVal h As Integer)

        PBLineChartHeight = h
        PBLineChartWidth = w

    End Sub


    Public Function GetPicture() As Bitmap

        Return bmap


    End Function


    ''' <summary>
    ''' Each margin is parsed on its own; CInt rounds a numeric string such as "2.5" to the nearest
    ''' even integer.
    ''' </summary>
    Public Sub SetMargin(ByVal LM As String, ByVal RM As String, ByVal TM As String, ByVal BM As String)

        If IsNumeric(LM) = False Then
            LeftMargin = 30
        Else
            LeftMargin = CInt(LM)
        End If

        If IsNumeric(RM) = False Then
            RightMargin = 30
        Else
            RightMargin = CInt(RM)
        End If

        If IsNumeric(TM) = False Then
            TopMargin = 30
        Else
            TopMargin = CInt(TM)
        End If

        If IsNumeric(BM) = False Then
            BottomMargin = 30
        Else
            BottomMargin = CInt(BM)
        End If
    End Sub

    ''' <summary>
    ''' A non-numeric value falls back to 5 pixels.
    ''' </summary>
    Public Sub SetAxisMargin(ByVal XM As String, ByVal YM As String)

        If IsNumeric(XM) = False Then
            XAxisMargin = 5
        Else
            XAxisMargin = CInt(XM)
        End If


        If IsNumeric(YM) = False Then
            YAxisMargin = 5
        Else
            YAxisMargin = CInt(YM)
        End If


    End Sub

    Public Sub SetMainTitle(ByVal Title As String)


        MainTitle = Title

    End Sub
    ''' <summary>
    ''' A non-numeric value resets that shift to 0.
    ''' </summary>
    Public Sub SetMainTitleLocation(ByVal DeltaXMov As String, ByVal DeltaYMov As String)

        If IsNumeric(DeltaXMov) = False Then
            DeltaXMovMainT = 0
        Else
            DeltaXMovMainT = CInt(DeltaXMov)

        End If

        If IsNumeric(DeltaYMov) = False Then
            DeltaYMovMainT = 0
        Else
            DeltaYMovMainT = CInt(DeltaYMov)

        End If
    End Sub
    ''' <summary>
    ''' An empty string or non-numeric size keeps the value from the previous call, so the first
    ''' call must give a usable name and a size above zero for the Font to be built.
    ''' </summary>
    Public Sub SetMainTitleFont(ByVal Font As String, ByVal Font_Size As String, ByVal Font_Style As String, ByVal FontColor As String)

        Dim f_style As FontStyle = FontStyle.Regular

        If Font <> "" Then
            MainTitleFontname = Font
        End If

        If IsNumeric(Font_Size) Then
            MainTitleFontsize = CInt(Font_Size)
        End If

        If Font_Style <> "" Then
            MainTitleFontstyle = Font_Style

        End If

        If FontColor <> "" Then
            MainTitleFontcolor = FontColor

        End If

        ' The style is looked up by name; an unknown name comes back as Regular.
        f_style = StringToFontStyle(MainTitleFontstyle)

        MainTitleFont = New Font(MainTitleFontname, MainTitleFontsize, f_style)

    End Sub


    Public Sub SetXAxisTitle(ByVal Title As String)

        XAxisTitle = Title

    End Sub
    ''' <summary>
    ''' A non-numeric value leaves the earlier shift unchanged.
    ''' </summary>
    Public Sub SetXAxisTitleLocation(ByVal DeltaXMov As String, ByVal DeltaYMov As String)

        If IsNumeric(DeltaXMov) = False Then

        Else
            DeltaXMovXT = CInt(DeltaXMov)
        End If

        If IsNumeric(DeltaYMov) = False Then

        Else
            DeltaYMovXT = CInt(DeltaYMov)

        End If

    End Sub
    Public Sub SetXAxisTitleFont(ByVal Font As String, ByVal Font_Size As String, ByVal Font_Style As String, ByVal Font_Color As String)

        Dim f_style As FontStyle = FontStyle.Regular

        If Font <> "" Then
            XAxisTitleFontname = Font
        End If

        If IsNumeric(Font_Size) Then
            XAxisTitleFontsize = CInt(Font_Size)

        End If

        If Font_Style <> "" Then
            XAxisTitleFontstyle = Font_Style

        End If

        If Font_Color <> "" Then

            XAxisTitleFontcolor = Font_Color

        End If

        f_style = StringToFontStyle(XAxisTitleFontstyle)

        XAxisTitleFont = New Font(XAxisTitleFontname, XAxisTitleFontsize, f_style)
    End Sub


    ''' <summary>
    ''' Sets the text drawn by DrawAxisYTitle.
    ''' </summary>
    Public Sub SetYAxisTitle(ByVal Title As String)

        YAxisTitle = Title
    End Sub
    ''' <summary>
    ''' A non-numeric value leaves that shift unchanged; the early return skips only the Y shift.
    ''' </summary>
    Public Sub SetYAxisTitleLocation(ByVal DeltaXMov As String, ByVal DeltaYMov As String)

        If IsNumeric(DeltaXMov) = False Then


        Else
            DeltaXMovYT = CInt(DeltaXMov)
        End If

        If IsNumeric(DeltaYMov) = False Then

            Return
        Else
            DeltaYMovYT = CInt(DeltaYMov)

        End If


    End Sub
    Public Sub SetYAxisTitleFont(ByVal Font As String, ByVal Font_Size As String, ByVal Font_Style As String, ByVal Font_Color As String)


        Dim f_style As FontStyle = FontStyle.Regular

        If Font <> "" Then
            YAxisTitleFontname = Font
        End If

        If IsNumeric(Font_Size) Then
            YAxisTitleFontsize = CInt(Font_Size)
        End If


        If Font_Style <> "" Then
            YAxisTitleFontstyle = Font_Style
        End If


        If Font_Color <> "" Then

            YAxisTitleFontcolor = Font_Color
        End If

        f_style = StringToFontStyle(YAxisTitleFontstyle)

        YAxisTitleFont = New Font(YAxisTitleFontname, YAxisTitleFontsize, f_style)
    End Sub

    ''' <summary>
    ''' A non-numeric value resets that shift to 0.
    ''' </summary>
    Public Sub setXLabelLocation(ByVal DeltaXMov As String, ByVal DeltaYMov As String)

        If IsNumeric(DeltaXMov) = False Then
            DeltaXMovXLT = 0

        Else
            DeltaXMovXLT = CInt(DeltaXMov)
        End If

        If IsNumeric(DeltaYMov) = False Then
            DeltaYMovXLT = 0

        Else
            DeltaYMovXLT = CInt(DeltaYMov)
        End If

    End Sub

    ''' <summary>
    ''' Works like SetMainTitleFont; XAxisLabelFont is also used for the max and min point labels.
    ''' </summary>
    Public Sub setXLabelFont(ByVal Font As String, ByVal Font_Size As String, ByVal Font_Style As String, ByVal Font_Color As String)

        Dim f_style As FontStyle = FontStyle.Regular

        If Font <> "" Then
            XAxisLabelFontname = Font
        End If


        If IsNumeric(Font_Size) Then
            XAxisLabelFontsize = CInt(Font_Size)

        End If


        If Font_Style <> "" Then
            XAxisLabelFontstyle = Font_Style

        End If

        If Font_Color <> "" Then
            XAxisLabelFontcolor = Font_Color

        End If

        f_style = StringToFontStyle(XAxisLabelFontstyle)

        XAxisLabelFont = New Font(XAxisLabelFontname, XAxisLabelFontsize, f_style)
    End Sub

    ''' <summary>
    ''' A non-numeric value leaves that shift unchanged.
    ''' </summary>
    Public Sub setYLabelLocation(ByVal DeltaXMov As String, ByVal DeltaYMov As String)

        If IsNumeric(DeltaXMov) = False Then

        Else
            DeltaXMovYLT = CInt(DeltaXMov)
        End If

        If IsNumeric(DeltaYMov) = False Then

            Return
        Else
            DeltaYMovYLT = CInt(DeltaYMov)

        End If

    End Sub


    ''' <summary>
    ''' Works like SetMainTitleFont for the Y axis labels.
    ''' </summary>
    Public Sub setYLabelFont(ByVal Font As String, ByVal Font_Size As String, ByVal Font_Style As String, ByVal Font_Color As String)


        Dim f_style As FontStyle = FontStyle.Regular


        If Font <> "" Then
            YAxisLabelFontname = Font
        End If


        If IsNumeric(Font_Size) Then
            YAxisLabelFontsize = CInt(Font_Size)
        End If


        If Font_Style <> "" Then
            YAxisLabelFontstyle = Font_Style

        End If

        If Font_Color <> "" Then
            YAxisLabelFontcolor = Font_Color

        End If

        f_style = StringToFontStyle(YAxisLabelFontstyle)

        YAxisLabelFont = New Font(YAxisLabelFontname, YAxisLabelFontsize, f_style)
    End Sub

    ''' <summary>
    ''' Must run before Calcfactor and before SetMajorXTick and SetMinorXTick, which read the
    ''' division counts set here. MaxNo and MinNo strip spaces from the caller's arrays.
    ''' </summary>
    Public Sub Setparameter(ByVal X() As String, ByVal Y() As String)

        Dim MaxNoY As String
        Dim MinNoY As String
        Dim MaxNoX As String
        Dim Yarr(4) As String
        Dim Xarr(4) As String

        MaxNoX = ""
        MaxNoY = ""
        MinNoY = ""
        ' The X axis uses only the largest X, so it always starts at zero; the Y axis uses both
        ' extremes so it can extend below zero.
        MaxNoX = MaxNo(X)
        MaxNoY = MaxNo(Y)
        MinNoY = MinNo(Y)
        ' Yarr holds the positive count, the negative count, the full step, its mantissa and its
        ' exponent, in that order.
        Yarr = AxisYProp(MaxNoY, MinNoY)
        Xarr = AxisVal(MaxNoX)

        ' Xarr(1), the rounded top value, is not needed here; the count times the step already
        ' gives it.
        NoofDivX = CInt(Xarr(0))
        XDiv = Xarr(2)
        XDivNo = Xarr(3)
        XDivPower = Xarr(4)

        NoofDivYPos = CInt(Yarr(0))
        NoofDivYNeg = CInt(Yarr(1))

        YDiv = Yarr(2)
        YDivNo = Yarr(3)
        YDivPower = Yarr(4)

    End Sub

    ''' <summary>
    ''' A side outside 0 to 2 or a size of 0 or less keeps the previous setting, so the offsets
    ''' below are always recomputed from the stored side.
    ''' </summary>
    Public Sub SetMajorXTick(ByVal tick_side As Integer, ByVal tick_size As Integer)

        If tick_side = 0 Or tick_side = 1 Or tick_side = 2 Then
            MajorTickXside = tick_side
        End If

        If tick_size > 0 Then
            MajorTickXSize = tick_size
        End If

        ' Screen y grows downward, so side 0 (offsets 0 to -1) draws upward from the axis, into
        ' the plot when the data is positive.
        If MajorTickXside = 0 Then
            MajorTickXSidet1 = 0
            MajorTickXSidet2 = -1
        ElseIf MajorTickXside = 1 Then
            MajorTickXSidet1 = 0
            MajorTickXSidet2 = 1
        ElseIf MajorTickXside = 2 Then
            MajorTickXSidet1 = -0.5
            MajorTickXSidet2 = 0.5
        End If

        ' When all data is negative the X axis lies on the top border with the plot below it, so
        ' sides 0 and 1 swap to keep side 0 inside the plot.
        If NoofDivYPos = 0 And NoofDivYNeg > 0 Then
            If MajorTickXside = 0 Then
                MajorTickXSidet1 = 0
                MajorTickXSidet2 = 1
            ElseIf MajorTickXside = 1 Then
                MajorTickXSidet1 = 0
                MajorTickXSidet2 = -1
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same rules as SetMajorXTick, but for the Y axis no swap is needed: the plot always lies to
    ''' the right of LeftMargin.
    ''' </summary>
    Public Sub SetMajorYTick(ByVal tick_side As Integer, ByVal tick_size As Integer)

        If tick_side = 0 Or tick_side = 1 Or tick_side = 2 Then
            MajorTickYside = tick_side
        End If

        If tick_size > 0 Then
            MajorTickYSize = tick_size

        End If
        If MajorTickYside = 0 Then
            MajorTickYSidet1 = 0
            MajorTickYSidet2 = 1
        ElseIf MajorTickYside = 1 Then
            MajorTickYSidet1 = 0
            MajorTickYSidet2 = -1
        ElseIf MajorTickYside = 2 Then
            MajorTickYSidet1 = -0.5
            MajorTickYSidet2 = 0.5
        End If

    End Sub

    ''' <summary>
    ''' Must run after Calcfactor, because the minor spacing is derived from HorizontalGap at the
    ''' time of the call.
    ''' </summary>
    Public Sub SetMinorXTick(ByVal tick_side As Integer, ByVal tick_size As Integer, ByVal noofminor_tick As Integer)

        If tick_side = 0 Or tick_side = 1 Or tick_side = 2 Then
            MinorTickXside = tick_side

        End If

        If tick_size > 0 Then
            MinorTickXSize = tick_size

        End If

        If noofminor_tick > 0 Then
            NoofMinorXTick = noofminor_tick

        End If

        ' For example a 87-pixel division cut into 4 parts gives a 21.75-pixel gap, and
        ' DrawTickMinorX then draws 3 ticks at 21.75, 43.5 and 65.25 pixels into each division.
        HorMinorGap = HorizontalGap / noofminor_tick

        If MinorTickXside = 0 Then
            MinorTickXSidet1 = 0
            MinorTickXSidet2 = -1
        ElseIf MinorTickXside = 1 Then
            MinorTickXSidet1 = 0
            MinorTickXSidet2 = 1
        ElseIf MinorTickXside = 2 Then
            MinorTickXSidet1 = -0.5
            MinorTickXSidet2 = 0.5
        End If

        ' Same swap as in SetMajorXTick for all-negative data.
        If NoofDivYPos = 0 And NoofDivYNeg > 0 Then
            If MinorTickXside = 0 Then
                MinorTickXSidet1 = 0
                MinorTickXSidet2 = 1
            ElseIf MinorTickXside = 1 Then
                MinorTickXSidet1 = 0
                MinorTickXSidet2 = -1
            End If
        End If

    End Sub

    ''' <summary>
    ''' Must run after Calcfactor, because the minor spacing is derived from VerticalGap.
    ''' </summary>
    Public Sub SetMinorYTick(ByVal tick_side As Integer, ByVal tick_size As Integer, ByVal noofminor_tick As Integer)

        If tick_side = 0 Or tick_side = 1 Or tick_side = 2 Then
            MinorTickYside = tick_side

        End If

        If tick_size > 0 Then
            MinorTickYSize = tick_size

        End If

        If noofminor_tick > 0 Then
            NoofMinorYTick = noofminor_tick

        End If

        ' For example a 36.67-pixel division cut into 4 parts gives 9.17 pixels between minor Y
        ' ticks.
        VerticalMinorGap = VerticalGap / noofminor_tick

        If MinorTickYside = 0 Then
            MinorTickYSidet1 = 0
            MinorTickYSidet2 = 1
        ElseIf MinorTickYside = 1 Then
            MinorTickYSidet1 = 0
            MinorTickYSidet2 = -1
        ElseIf MinorTickYside = 2 Then
            MinorTickYSidet1 = -0.5
            MinorTickYSidet2 = 0.5
        End If

    End Sub


    ''' <summary>
    ''' Must run after Setparameter. With no positive and no negative divisions no branch matches,
    ''' so the Y values keep whatever they held before.
    ''' </summary>
    Public Sub Calcfactor() 'Calculate Verticalgap,Graphwidth,Graphgeight,DrawMargin,AxisMargin,ScaleoX,ScaleoY


        ' Both signs: the YAxisMargin gap is kept at top and bottom. For a 400-pixel height,
        ' margins of 30, YAxisMargin 5, 6 positive and 3 negative divisions: GraphHeight =
        ' 400-60-10 = 330, VerticalGap = 330/9 = 36.67, and with a step of 4 YFactor = 330/36 =
        ' 9.17 pixels per unit.
        If NoofDivYPos > 0 And NoofDivYNeg > 0 Then
            VerticalGap = (PBLineChartHeight - TopMargin - BottomMargin - YAxisMargin * 2) / (NoofDivYPos + NoofDivYNeg)
            GraphWidth = PBLineChartWidth - LeftMargin - RightMargin - XAxisMargin
            GraphHeight = PBLineChartHeight - TopMargin - BottomMargin - YAxisMargin * 2
            DrawMargin = YAxisMargin
            AxisMargin = YAxisMargin * 2
            XFactor = GraphWidth / (NoofDivX * XDiv)
            YFactor = GraphHeight / ((NoofDivYPos + NoofDivYNeg) * YDiv)

        ElseIf NoofDivYPos > 0 And NoofDivYNeg = 0 Then
            ' Positive only: the gap is kept only at the top, so the X axis lands on the bottom
            ' border.
            VerticalGap = (PBLineChartHeight - TopMargin - BottomMargin - YAxisMargin) / (NoofDivYPos + NoofDivYNeg)
            GraphWidth = PBLineChartWidth - LeftMargin - RightMargin - XAxisMargin
            GraphHeight = PBLineChartHeight - TopMargin - BottomMargin - YAxisMargin
            DrawMargin = YAxisMargin
            AxisMargin = YAxisMargin
            XFactor = GraphWidth / (NoofDivX * XDiv)
            YFactor = GraphHeight / ((NoofDivYPos + NoofDivYNeg) * YDiv)

        ElseIf NoofDivYPos = 0 And NoofDivYNeg > 0 Then
            VerticalGap = (PBLineChartHeight - TopMargin - BottomMargin - YAxisMargin) / (NoofDivYPos + NoofDivYNeg)
            GraphWidth = PBLineChartWidth - LeftMargin - RightMargin - XAxisMargin
            GraphHeight = PBLineChartHeight - TopMargin - BottomMargin - YAxisMargin
            ' Negative only: DrawMargin is 0 so the X axis is drawn on the top border, and the gap
            ' is left at the bottom.
            DrawMargin = 0
            AxisMargin = YAxisMargin
            XFactor = GraphWidth / (NoofDivX * XDiv)
            YFactor = GraphHeight / ((NoofDivYPos + NoofDivYNeg) * YDiv)
        End If


        ' For a width of 500, margins of 30, XAxisMargin 5 and 5 divisions: GraphWidth = 435 and
        ' HorizontalGap = 87.
        HorizontalGap = GraphWidth / NoofDivX

    End Sub


    Public Sub GetParameter(ByVal Set_NoofDivNeg As Integer, ByVal Set_VertGap As Double, ByVal Set_GraphWidth As Integer, ByVal Set_GraphHeight As Integer, ByVal Set_XFactor As Double, ByVal Set_YFactor As Double)


        Set_XFactor = XFactor
        Set_YFactor = YFactor
        Set_NoofDivNeg = NoofDivYNeg
        Set_VertGap = VerticalGap
        Set_GraphWidth = GraphWidth
        Set_GraphHeight = GraphHeight

        ' Copies the scale and layout values into dXFACTOR, dYFACTOR, iNOOFDIVYNEG, dVERTICALGAP,
        ' iGRAPHWIDTH and iGRAPHHEIGHT, so it only gives meaningful values after Calcfactor.
        dXFACTOR = XFactor
        dYFACTOR = YFactor
        iNOOFDIVYNEG = NoofDivYNeg
        dVERTICALGAP = VerticalGap
        iGRAPHWIDTH = GraphWidth
        iGRAPHHEIGHT = GraphHeight

    End Sub

    ''' <summary>
    ''' Thickness above 0 and non-empty strings replace the stored values; the pen is then rebuilt
    ''' from the stored values.
    ''' </summary>
    Public Sub SetXAxisPen(ByVal Line_Thick As Integer, ByVal Line_Color As String, ByVal Line_style As String)

        If Line_Thick > 0 Then

            XAxisLineThick = Line_Thick
        End If

        If Line_Color <> "" Then


            XAxisLineColor = Line_Color
        End If

        If Line_style <> "" Then

            XAxisLineStyle = Line_style
        End If

        penn = New Pen(Color.FromName(XAxisLineColor), XAxisLineThick)

        ' The dash style must be set after the new pen is created, because SetDashStyle changes
        ' the current penn.
        SetDashStyle(XAxisLineStyle)

    End Sub


    ''' <summary>
    ''' Draws the zero line across the whole border width. Its y, TopMargin + DrawMargin +
    ''' VerticalGap * NoofDivYPos, is the position every other method measures Y from: 30 + 5 + 6 *
    ''' 36.67 = 255 in the Calcfactor example.
    ''' </summary>
    Public Sub DrawXAxis()


        Dim PT1 As New Point(LeftMargin, TopMargin + DrawMargin + VerticalGap * NoofDivYPos)
        Dim PT2 As New Point(PBLineChartWidth - RightMargin, TopMargin + DrawMargin + VerticalGap * NoofDivYPos)

        g.DrawLine(penn, PT1, PT2)


    End Sub

    Public Sub SetYAxisPen(ByVal Line_Thick As Integer, ByVal Line_Color As String, ByVal Line_style As String)

        If Line_Thick > 0 Then

            YAxisLineThick = Line_Thick
        End If

        If Line_Color <> "" Then


            YAxisLineColor = Line_Color
        End If

        If Line_style <> "" Then

            YAxisLineStyle = Line_style
        End If

        penn = New Pen(Color.FromName(YAxisLineColor), YAxisLineThick)

        SetDashStyle(YAxisLineStyle)

    End Sub

    ''' <summary>
    ''' The Y axis runs along LeftMargin over the full border height, on top of the left border
    ''' line.
    ''' </summary>
    Public Sub DrawYAxis()


        Dim PT1 As New Point(LeftMargin, TopMargin)
        Dim PT2 As New Point(LeftMargin, PBLineChartHeight - BottomMargin)

        g.DrawLine(penn, PT1, PT2)

    End Sub


    ''' <summary>
    ''' Follows the same keep-or-replace rule as SetXAxisPen.
    ''' </summary>
    Public Sub SetBorderPen(ByVal Line_Thick As Integer, ByVal Line_Color As String, ByVal Line_style As String)


        If Line_Thick > 0 Then

            BorderLineThick = Line_Thick
        End If

        If Line_Color <> "" Then


            BorderLineColor = Line_Color
        End If

        If Line_style <> "" Then

            BorderLineStyle = Line_style
        End If

        penn = New Pen(Color.FromName(BorderLineColor), BorderLineThick)

        SetDashStyle(BorderLineStyle)

    End Sub

    ''' <summary>
    ''' Draws the four border lines: left, right, bottom, top.
    ''' </summary>
    Public Sub DrawBorder()


        Dim PT1 As New Point(LeftMargin, PBLineChartHeight - BottomMargin)
        Dim PT2 As New Point(LeftMargin, TopMargin)
        g.DrawLine(penn, PT1, PT2)
        PT1 = New Point(PBLineChartWidth - RightMargin, PBLineChartHeight - BottomMargin)
        PT2 = New Point(PBLineChartWidth - RightMargin, TopMargin)
        g.DrawLine(penn, PT1, PT2)
        PT1 = New Point(LeftMargin, PBLineChartHeight - BottomMargin)
        PT2 = New Point(PBLineChartWidth - RightMargin, PBLineChartHeight - BottomMargin)
        g.DrawLine(penn, PT1, PT2)
        PT1 = New Point(LeftMargin, TopMargin)
        PT2 = New Point(PBLineChartWidth - RightMargin, TopMargin)
        g.DrawLine(penn, PT1, PT2)

    End Sub

    ''' <summary>
    ''' Builds a new pen without a dash style call, so major X ticks are always solid.
    ''' </summary>
    Public Sub SetMajorXTickPen(ByVal Line_Thick As Integer, ByVal Line_Color As String)


        If Line_Thick > 0 Then

            MajorTickXLineThick = Line_Thick
        End If

        If Line_Color <> "" Then


            MajorTickXColor = Line_Color
        End If

        penn = New Pen(Color.FromName(MajorTickXColor), MajorTickXLineThick)


    End Sub

    ''' <summary>
    ''' Starts at 1, so no tick is drawn at the origin; tick i sits at LeftMargin + i *
    ''' HorizontalGap, rounded to a whole pixel.
    ''' </summary>
    Public Sub DrawTickMajorX()


        Dim PT1 As Point
        Dim PT2 As Point
        For i As Integer = 1 To NoofDivX
            ' Both ends share the axis y; the Sidet multipliers decide whether the tick runs up,
            ' down or across it.
            PT1 = New Point(LeftMargin + CInt(HorizontalGap * (i)), (TopMargin + DrawMargin + (NoofDivYPos) * VerticalGap + MajorTickXSidet1 * MajorTickXSize))
            PT2 = New Point(LeftMargin + CInt(HorizontalGap * (i)), (TopMargin + DrawMargin + (NoofDivYPos) * VerticalGap + MajorTickXSidet2 * MajorTickXSize))
            g.DrawLine(penn, PT1, PT2)
        Next

    End Sub


    ''' <summary>
    ''' Like SetMajorXTickPen, always solid.
    ''' </summary>
    Public Sub SetMinorXTickPen(ByVal Line_Thick As Integer, ByVal Line_Color As String)

        If Line_Thick > 0 Then

            MinorTickXLineThick = Line_Thick
        End If

        If Line_Color <> "" Then


            MinorTickXColor = Line_Color
        End If

        penn = New Pen(Color.FromName(MinorTickXColor), MinorTickXLineThick)

    End Sub

    ''' <summary>
    ''' Minor ticks sit between the major ticks of each division; a NoofMinorXTick of 1 or less
    ''' draws nothing.
    ''' </summary>
    Public Sub DrawTickMinorX()


        Dim PT1 As Point
        Dim PT2 As Point

        For i As Integer = 1 To NoofDivX
            For j As Integer = 1 To NoofMinorXTick - 1
                ' Position is the start of division i plus j minor gaps; points are converted to
                ' whole pixels.
                PT1 = New Point((LeftMargin + HorizontalGap * (i - 1) + HorMinorGap * j), (TopMargin + DrawMargin + (NoofDivYPos) * VerticalGap + MinorTickXSidet1 * MinorTickXSize))
                PT2 = New Point((LeftMargin + HorizontalGap * (i - 1) + HorMinorGap * j), (TopMargin + DrawMargin + (NoofDivYPos) * VerticalGap + MinorTickXSidet2 * MinorTickXSize))
                g.DrawLine(penn, PT1, PT2)
            Next

        Next

    End Sub

    ''' <summary>
    ''' Always solid, like the other tick pens.
    ''' </summary>
    Public Sub SetMajorYTickPen(ByVal Line_Thick As Integer, ByVal Line_Color As String)


        If Line_Thick > 0 Then

            MajorTickYLineThick = Line_Thick
        End If

        If Line_Color <> "" Then


            MajorTickYColor = Line_Color
        End If

        penn = New Pen(Color.FromName(MajorTickYColor), MajorTickYLineThick)

    End Sub

    ''' <summary>
    ''' Ticks step up from the zero line for positive divisions and down for negative ones; the zero
    ''' line itself gets no tick.
    ''' </summary>
    Public Sub DrawTickMajorY()


        Dim PT1 As Point
        Dim PT2 As Point

        If NoofDivYPos > 0 And NoofDivYNeg > 0 Then
            For i As Integer = 1 To NoofDivYPos

                PT1 = New Point((LeftMargin + MajorTickYSidet1 * MajorTickYSize), TopMargin + DrawMargin + (NoofDivYPos) * VerticalGap - i * VerticalGap)
                PT2 = New Point((LeftMargin + MajorTickYSidet2 * MajorTickYSize), TopMargin + DrawMargin + (NoofDivYPos) * VerticalGap - i * VerticalGap)
                g.DrawLine(penn, PT1, PT2)
            Next

            For i As Integer = 1 To NoofDivYNeg

                PT1 = New Point((LeftMargin + MajorTickYSidet1 * MajorTickYSize), TopMargin + DrawMargin + (NoofDivYPos) * VerticalGap + i * VerticalGap)
                PT2 = New Point((LeftMargin + MajorTickYSidet2 * MajorTickYSize), TopMargin + DrawMargin + (NoofDivYPos) * VerticalGap + i * VerticalGap)
                g.DrawLine(penn, PT1, PT2)
            Next

        ElseIf NoofDivYPos > 0 And NoofDivYNeg = 0 Then
            For i As Integer = 1 To NoofDivYPos

                PT1 = New Point((LeftMargin + MajorTickYSidet1 * MajorTickYSize), TopMargin + DrawMargin + (NoofDivYPos) * VerticalGap - i * VerticalGap)
                PT2 = New Point((LeftMargin + MajorTickYSidet2 * MajorTickYSize), TopMargin + DrawMargin + (NoofDivYPos) * VerticalGap - i * VerticalGap)
                g.DrawLine(penn, PT1, PT2)
            Next


        ElseIf NoofDivYPos = 0 And NoofDivYNeg > 0 Then
            For i As Integer = 1 To NoofDivYNeg

                PT1 = New Point((LeftMargin + MajorTickYSidet1 * MajorTickYSize), TopMargin + DrawMargin + (NoofDivYPos) * VerticalGap + i * VerticalGap)
                PT2 = New Point((LeftMargin + MajorTickYSidet2 * MajorTickYSize), TopMargin + DrawMargin + (NoofDivYPos) * VerticalGap + i * VerticalGap)
                g.DrawLine(penn, PT1, PT2)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Always solid, like the other tick pens.
    ''' </summary>
    Public Sub SetMinorYTickPen(ByVal Line_Thick As Integer, ByVal Line_Color As String)


        If Line_Thick > 0 Then

            MinorTickYLineThick = Line_Thick
        End If

        If Line_Color <> "" Then


            MinorTickYColor = Line_Color
        End If

        penn = New Pen(Color.FromName(MinorTickYColor), MinorTickYLineThick)


    End Sub

    ''' <summary>
    ''' Each positive division is walked from its lower edge upward and each negative one from its
    ''' upper edge downward, so minor ticks always start next to the zero line side.
    ''' </summary>
    Public Sub DrawTickMinorY()


        Dim PT1 As Point
        Dim PT2 As Point

        If NoofDivYPos > 0 And NoofDivYNeg > 0 Then
            For i As Integer = 1 To NoofDivYPos
                For j As Integer = 1 To NoofMinorYTick - 1

                    ' (NoofDivYPos - i + 1) * VerticalGap is the lower edge of positive division
                    ' i, measured from the top division line.
                    PT1 = New Point((LeftMargin + MinorTickYSidet1 * MinorTickYSize), (TopMargin + DrawMargin + ((NoofDivYPos - i) + 1) * VerticalGap - j * VerticalMinorGap))
                    PT2 = New Point((LeftMargin + MinorTickYSidet2 * MinorTickYSize), (TopMargin + DrawMargin + ((NoofDivYPos - i) + 1) * VerticalGap - j * VerticalMinorGap))
                    g.DrawLine(penn, PT1, PT2)
                Next

            Next

            For a As Integer = 1 To NoofDivYNeg
                For b As Integer = 1 To NoofMinorYTick - 1

                    ' (NoofDivYPos + a - 1) * VerticalGap is the upper edge of negative division
                    ' a.
                    PT1 = New Point((LeftMargin + MinorTickYSidet1 * MinorTickYSize), (TopMargin + DrawMargin + ((NoofDivYPos + a) - 1) * VerticalGap + b * VerticalMinorGap))
                    PT2 = New Point((LeftMargin + MinorTickYSidet2 * MinorTickYSize), (TopMargin + DrawMargin + ((NoofDivYPos + a) - 1) * VerticalGap + b * VerticalMinorGap))
                    g.DrawLine(penn, PT1, PT2)
                Next

            Next

        ElseIf NoofDivYPos > 0 And NoofDivYNeg = 0 Then
            For i As Integer = 1 To NoofDivYPos
                For j As Integer = 1 To NoofMinorYTick - 1

                    PT1 = New Point((LeftMargin + MinorTickYSidet1 * MinorTickYSize), (TopMargin + DrawMargin + ((NoofDivYPos - i) + 1) * VerticalGap - j * VerticalMinorGap))
                    PT2 = New Point((LeftMargin + MinorTickYSidet2 * MinorTickYSize), (TopMargin + DrawMargin + ((NoofDivYPos - i) + 1) * VerticalGap - j * VerticalMinorGap))
                    g.DrawLine(penn, PT1, PT2)
                Next

            Next

        ElseIf NoofDivYPos = 0 And NoofDivYNeg > 0 Then
            For a As Integer = 1 To NoofDivYNeg
                For b As Integer = 1 To NoofMinorYTick - 1

                    PT1 = New Point((LeftMargin + MinorTickYSidet1 * MinorTickYSize), (TopMargin + DrawMargin + ((NoofDivYPos + a) - 1) * VerticalGap + b * VerticalMinorGap))
                    PT2 = New Point((LeftMargin + MinorTickYSidet2 * MinorTickYSize), (TopMargin + DrawMargin + ((NoofDivYPos + a) - 1) * VerticalGap + b * VerticalMinorGap))
                    g.DrawLine(penn, PT1, PT2)
                Next

            Next
        End If


    End Sub

    ''' <summary>
    ''' Follows the same keep-or-replace rule as SetXAxisPen.
    ''' </summary>
    Public Sub SetMajorGridXTickPen(ByVal Line_Thick As Integer, ByVal Line_Color As String, ByVal Line_Style As String)


        If Line_Thick > 0 Then

            MajorGridXLineThick = Line_Thick
        End If

        If Line_Color <> "" Then


            MajorGridXLineColor = Line_Color
        End If


        If Line_Style <> "" Then

            MajorGridXLineStyle = Line_Style
        End If


        penn = New Pen(Color.FromName(MajorGridXLineColor), MajorGridXLineThick)
        SetDashStyle(MajorGridXLineStyle)

    End Sub


    ''' <summary>
    ''' Vertical lines over the full border height at every major X tick, starting with the first
    ''' division, not the left border.
    ''' </summary>
    Public Sub DrawMajorGridX()


        Dim PT1 As Point
        Dim PT2 As Point
        For i As Integer = 1 To NoofDivX
            PT1 = New Point(LeftMargin + CInt(HorizontalGap * (i)), PBLineChartHeight - BottomMargin)
            PT2 = New Point(LeftMargin + CInt(HorizontalGap * (i)), TopMargin)
            g.DrawLine(penn, PT1, PT2)

        Next

    End Sub

    ''' <summary>
    ''' Follows the same keep-or-replace rule as SetXAxisPen.
    ''' </summary>
    Public Sub SetMinorGridXTickPen(ByVal Line_Thick As Integer, ByVal Line_Color As String, ByVal Line_Style As String)


        If Line_Thick > 0 Then

            MinorGridXLineThick = Line_Thick
        End If

        If Line_Color <> "" Then


            MinorGridXLineColor = Line_Color
        End If


        If Line_Style <> "" Then

            MinorGridXLineStyle = Line_Style
        End If


        penn = New Pen(Color.FromName(MinorGridXLineColor), MinorGridXLineThick)
        SetDashStyle(MinorGridXLineStyle)

    End Sub


    ''' <summary>
    ''' Same positions as DrawTickMinorX, stretched over the full border height.
    ''' </summary>
    Public Sub DrawMinorGridX()


        Dim PT1 As Point
        Dim PT2 As Point


        For i As Integer = 1 To NoofDivX
            For j As Integer = 1 To NoofMinorXTick - 1

                PT1 = New Point((LeftMargin + HorizontalGap * (i - 1) + HorMinorGap * j), PBLineChartHeight - BottomMargin)
                PT2 = New Point((LeftMargin + HorizontalGap * (i - 1) + HorMinorGap * j), TopMargin)
                g.DrawLine(penn, PT1, PT2)

            Next
        Next


    End Sub

    ''' <summary>
    ''' Follows the same keep-or-replace rule as SetXAxisPen.
    ''' </summary>
    Public Sub SetMajorGridYTickPen(ByVal Line_Thick As Integer, ByVal Line_Color As String, ByVal Line_Style As String)

        If Line_Thick > 0 Then

            MajorGridYLineThick = Line_Thick
        End If

        If Line_Color <> "" Then


            MajorGridYLineColor = Line_Color
        End If


        If Line_Style <> "" Then

            MajorGridYLineStyle = Line_Style
        End If


        penn = New Pen(Color.FromName(MajorGridYLineColor), MajorGridYLineThick)
        SetDashStyle(MajorGridYLineStyle)

    End Sub

    ''' <summary>
    ''' Horizontal lines across the border at every major Y division except the zero line, which
    ''' DrawXAxis covers.
    ''' </summary>
    Public Sub DrawMajorGridY()


        Dim PT1 As Point
        Dim PT2 As Point


        If NoofDivYPos > 0 And NoofDivYNeg > 0 Then
            For i As Integer = 1 To NoofDivYPos

                ' i = NoofDivYPos gives the topmost line at TopMargin + DrawMargin.
                PT1 = New Point(LeftMargin, TopMargin + DrawMargin + ((NoofDivYPos) - i) * VerticalGap)
                PT2 = New Point(PBLineChartWidth - RightMargin, TopMargin + DrawMargin + ((NoofDivYPos) - i) * VerticalGap)


                g.DrawLine(penn, PT1, PT2)

            Next

            For j As Integer = 1 To NoofDivYNeg

                ' The line j divisions below the zero line.
                PT1 = New Point(LeftMargin, TopMargin + DrawMargin + (NoofDivYPos + j) * VerticalGap)
                PT2 = New Point(PBLineChartWidth - RightMargin, TopMargin + DrawMargin + (NoofDivYPos + j) * VerticalGap)


                g.DrawLine(penn, PT1, PT2)

            Next

        ElseIf NoofDivYPos > 0 And NoofDivYNeg = 0 Then
            For i As Integer = 1 To NoofDivYPos

                PT1 = New Point(LeftMargin, TopMargin + DrawMargin + ((NoofDivYPos) - i) * VerticalGap)
                PT2 = New Point(PBLineChartWidth - RightMargin, TopMargin + DrawMargin + ((NoofDivYPos) - i) * VerticalGap)


                g.DrawLine(penn, PT1, PT2)

            Next


        ElseIf NoofDivYPos = 0 And NoofDivYNeg > 0 Then

            For j As Integer = 1 To NoofDivYNeg

                PT1 = New Point(LeftMargin, TopMargin + DrawMargin + (NoofDivYPos + j) * VerticalGap)
                PT2 = New Point(PBLineChartWidth - RightMargin, TopMargin + DrawMargin + (NoofDivYPos + j) * VerticalGap)


                g.DrawLine(penn, PT1, PT2)

            Next

        End If

    End Sub

    ''' <summary>
    ''' Follows the same keep-or-replace rule as SetXAxisPen.
    ''' </summary>
    Public Sub SetMinorGridYTickPen(ByVal Line_Thick As Integer, ByVal Line_Color As String, ByVal Line_Style As String)


        If Line_Thick > 0 Then

            MinorGridYLineThick = Line_Thick
        End If

        If Line_Color <> "" Then


            MinorGridYLineColor = Line_Color
        End If


        If Line_Style <> "" Then

            MinorGridYLineStyle = Line_Style
        End If


        penn = New Pen(Color.FromName(MinorGridYLineColor), MinorGridYLineThick)
        SetDashStyle(MinorGridYLineStyle)

    End Sub


    ''' <summary>
    ''' Same positions as DrawTickMinorY, stretched across the full border width.
    ''' </summary>
    Public Sub DrawMinorGridY()


        Dim PT1 As Point
        Dim PT2 As Point

        If NoofDivYPos > 0 And NoofDivYNeg > 0 Then
            For i As Integer = 1 To NoofDivYPos
                For j As Integer = 1 To NoofMinorYTick - 1

                    PT1 = New Point(LeftMargin, TopMargin + DrawMargin + ((NoofDivYPos - i) + 1) * VerticalGap - j * VerticalMinorGap)
                    PT2 = New Point(PBLineChartWidth - RightMargin, TopMargin + DrawMargin + ((NoofDivYPos - i) + 1) * VerticalGap - j * VerticalMinorGap)
                    g.DrawLine(penn, PT1, PT2)
                Next
            Next

            For a As Integer = 1 To NoofDivYNeg
                For b As Integer = 1 To NoofMinorYTick - 1

                    PT1 = New Point(LeftMargin, TopMargin + DrawMargin + ((NoofDivYPos + a) - 1) * VerticalGap + b * VerticalMinorGap)
                    PT2 = New Point(PBLineChartWidth - RightMargin, TopMargin + DrawMargin + ((NoofDivYPos + a) - 1) * VerticalGap + b * VerticalMinorGap)
                    g.DrawLine(penn, PT1, PT2)
                Next

            Next

        ElseIf NoofDivYPos > 0 And NoofDivYNeg = 0 Then

            For i As Integer = 1 To NoofDivYPos
                For j As Integer = 1 To NoofMinorYTick - 1

                    PT1 = New Point(LeftMargin, TopMargin + DrawMargin + ((NoofDivYPos - i) + 1) * VerticalGap - j * VerticalMinorGap)
                    PT2 = New Point(PBLineChartWidth - RightMargin, TopMargin + DrawMargin + ((NoofDivYPos - i) + 1) * VerticalGap - j * VerticalMinorGap)
                    g.DrawLine(penn, PT1, PT2)
                Next
            Next

        ElseIf NoofDivYPos = 0 And NoofDivYNeg > 0 Then

            For a As Integer = 1 To NoofDivYNeg
                For b As Integer = 1 To NoofMinorYTick - 1

                    PT1 = New Point(LeftMargin, TopMargin + DrawMargin + ((NoofDivYPos + a) - 1) * VerticalGap + b * VerticalMinorGap)
                    PT2 = New Point(PBLineChartWidth - RightMargin, TopMargin + DrawMargin + ((NoofDivYPos + a) - 1) * VerticalGap + b * VerticalMinorGap)
                    g.DrawLine(penn, PT1, PT2)
                Next

            Next
        End If

    End Sub

    ''' <summary>
    ''' Labels every major X tick with the step mantissa times the index, plus the exponent string.
    ''' </summary>
    Public Sub DrawXLabel()

        Dim XLabelValue As String
        XLabelValue = ""


        For i As Integer = 1 To NoofDivX
            ' The mantissa string converts to a number for the product, then the exponent is
            ' appended as text: "0.04" at i = 2 with "E+02" gives "0.08E+02".
            XLabelValue = XDivNo * i & XDivPower
            Dim SizeX As SizeF = g.MeasureString(XLabelValue, XAxisLabelFont)
            ' Centred under the tick, 10 pixels below the X axis, then shifted by the X label
            ' offsets.
            Dim PT As New Point(LeftMargin + HorizontalGap * (i) - SizeX.Width * 0.5 + DeltaXMovXLT, TopMargin + DrawMargin + (NoofDivYPos) * VerticalGap + 10 + DeltaYMovXLT)

            g.DrawString(XLabelValue, XAxisLabelFont, New SolidBrush(Color.FromName(XAxisLabelFontcolor)), PT.X, PT.Y)

        Next

    End Sub

    ''' <summary>
    ''' Labels the Y ticks with signed multiples of the step mantissa plus the exponent; the zero
    ''' line gets no label.
    ''' </summary>
    Public Sub DrawYLabel()


        Dim YLabelValue As String
        Dim ValueY As Double
        YLabelValue = ""


        If NoofDivYPos > 0 And NoofDivYNeg > 0 Then
            For i As Integer = 1 To NoofDivYPos

                ValueY = YDivNo * i
                ' "N2" formats with two decimals and the current culture's separators, e.g. 0.08
                ' becomes "0.08" before "E+02" is appended.
                YLabelValue = ValueY.ToString("N2") & YDivPower
                Dim SizeY As SizeF = g.MeasureString(YLabelValue, YAxisLabelFont)
                ' Right-aligned 3 pixels left of LeftMargin and centred vertically on the tick.
                Dim PT As New Point((LeftMargin - 3 - SizeY.Width - DeltaXMovYLT), (TopMargin + DrawMargin + (NoofDivYPos) * VerticalGap - i * VerticalGap - DeltaYMovYLT - SizeY.Height * 0.5))
                g.DrawString(YLabelValue, YAxisLabelFont, New SolidBrush(Color.FromName(YAxisLabelFontcolor)), PT.X, PT.Y)

            Next

            For j As Integer = 1 To NoofDivYNeg

                ' Negative divisions get negative values: -0.04 and -0.08 for a step of "0.04".
                ValueY = YDivNo * (-j)
                YLabelValue = ValueY.ToString("N2") & YDivPower
                Dim SizeY As SizeF = g.MeasureString(YLabelValue, YAxisLabelFont)
                Dim PT As New Point((LeftMargin - 3 - SizeY.Width - DeltaXMovYLT), (TopMargin + DrawMargin + (NoofDivYPos) * VerticalGap + j * VerticalGap) - DeltaYMovYLT - (SizeY.Height * 0.5))
                g.DrawString(YLabelValue, YAxisLabelFont, New SolidBrush(Color.FromName(YAxisLabelFontcolor)), PT.X, PT.Y)

            Next

        ElseIf NoofDivYPos > 0 And NoofDivYNeg = 0 Then
            For i As Integer = 1 To NoofDivYPos

                ValueY = YDivNo * i
                YLabelValue = ValueY.ToString("N2") & YDivPower
                Dim SizeY As SizeF = g.MeasureString(YLabelValue, YAxisLabelFont)
                Dim PT As New Point(LeftMargin - 3 - SizeY.Width - DeltaXMovYLT, TopMargin + DrawMargin + (NoofDivYPos) * VerticalGap - i * VerticalGap - DeltaYMovYLT - (SizeY.Height * 0.5))

                g.DrawString(YLabelValue, YAxisLabelFont, New SolidBrush(Color.FromName(YAxisLabelFontcolor)), PT.X, PT.Y)
            Next


        ElseIf NoofDivYPos = 0 And NoofDivYNeg > 0 Then

            For j As Integer = 1 To NoofDivYNeg

                ValueY = YDivNo * (-j)
                YLabelValue = ValueY.ToString("N2") & YDivPower
                Dim SizeY As SizeF = g.MeasureString(YLabelValue, YAxisLabelFont)
                Dim PT As New Point(LeftMargin - 3 - SizeY.Width - DeltaXMovYLT, TopMargin + DrawMargin + (NoofDivYPos) * VerticalGap + j * VerticalGap - DeltaYMovYLT - (SizeY.Height * 0.5))

                g.DrawString(YLabelValue, YAxisLabelFont, New SolidBrush(Color.FromName(YAxisLabelFontcolor)), PT.X, PT.Y)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Centres the title over the plot width, 3 pixels below the top edge, then applies the main
    ''' title shift.
    ''' </summary>
    Public Sub DrawMainTitle()


        Dim Si As SizeF = g.MeasureString(MainTitle, MainTitleFont)
        Dim PT As New Point(CInt(LeftMargin + (GraphWidth) * 0.5 + (-Si.Width * 0.5)) + DeltaXMovMainT, 3 + DeltaYMovMainT)

        ' The transform moves the origin to the title position so the text rectangle starts at
        ' 0,0; ResetTransform below stops it from affecting later drawing.
        g.TranslateTransform(PT.X, PT.Y)
        g.RotateTransform(0)

        Dim rect As New RectangleF(0, 0, Si.Width, Si.Height)
        g.DrawString(MainTitle, MainTitleFont, New SolidBrush(Color.FromName(MainTitleFontcolor)), rect)

        ' Reset the graphics object to its original state.
        g.ResetTransform()


    End Sub


    ''' <summary>
    ''' Right-aligns the title to the right border, 22 pixels (7 + 10 + 5) below the X axis, then
    ''' applies the X title shift.
    ''' </summary>
    Public Sub DrawAxisXTitle()


        Dim Si As SizeF = g.MeasureString(XAxisTitle, XAxisTitleFont)
        Dim PT As New Point(PBLineChartWidth - LeftMargin - RightMargin + LeftMargin - Si.Width + DeltaXMovXT, TopMargin + DrawMargin + (VerticalGap) * NoofDivYPos + 7 + +DeltaYMovXT + 10 + 5)

        g.TranslateTransform(PT.X, PT.Y)
        g.RotateTransform(0)

        Dim rect As New RectangleF(0, 0, Si.Width, Si.Height)
        g.DrawString(XAxisTitle, XAxisTitleFont, New SolidBrush(Color.FromName(XAxisTitleFontcolor)), rect)

        ' Reset the graphics object to its original state.
        g.ResetTransform()


    End Sub

    ''' <summary>
    ''' Draws the title rotated to read bottom to top, centred on the plot height.
    ''' </summary>
    Public Sub DrawAxisYTitle()


        Dim Si As SizeF = g.MeasureString(YAxisTitle, YAxisTitleFont)
        ' After the rotation the text runs upward from the origin, so starting half the text width
        ' below the middle of the graph height centres it.
        Dim PT As New Point(3 + DeltaXMovYT, TopMargin + GraphHeight * 0.5 + Si.Width * 0.5 + DeltaYMovYT)

        g.TranslateTransform(PT.X, PT.Y)
        ' A 270-degree turn maps the text direction to screen up and its height to screen right,
        ' so the text fills the space from x = 3 toward the axis.
        g.RotateTransform(270)

        Dim rect As New RectangleF(0, 0, Si.Width, Si.Height)
        g.DrawString(YAxisTitle, YAxisTitleFont, New SolidBrush(Color.FromName(YAxisTitleFontcolor)), rect)

        ' Reset the graphics object to its original state.
        g.ResetTransform()


    End Sub


    ''' <summary>
    ''' Follows the same keep-or-replace rule as SetXAxisPen.
    ''' </summary>
    Public Sub SetGraphPen(ByVal Line_Thick As Integer, ByVal Line_Color As String, ByVal Line_Style As String)


        If Line_Thick > 0 Then

            GraphLineThick = Line_Thick
        End If

        If Line_Color <> "" Then


            GraphLineColor = Line_Color
        End If


        If Line_Style <> "" Then

            GraphLineStyle = Line_Style
        End If


        penn = New Pen(Color.FromName(GraphLineColor), GraphLineThick)
        SetDashStyle(GraphLineStyle)

    End Sub

    ''' <summary>
    ''' Joins consecutive points with straight lines. The loop bounds come from Y, so X needs at
    ''' least as many elements; fewer than two points draws nothing.
    ''' </summary>
    Public Sub DrawGraph(ByVal X() As String, ByVal Y() As String)

        Dim PT1 As PointF
        Dim PT2 As PointF


        For i As Integer = 0 To Y.Length - 2
            ' X values start at LeftMargin; Y values are measured up from the zero line, e.g. 23.4
            ' * 9.17 = 214.5 pixels above y = 255 lands at 40.5.
            PT1 = New PointF(CSng(X(i) * XFactor) + LeftMargin, TopMargin + DrawMargin + VerticalGap * (NoofDivYPos) - (Y(i) * YFactor))
            PT2 = New PointF(CSng(X(i + 1) * XFactor) + LeftMargin, TopMargin + DrawMargin + (VerticalGap * NoofDivYPos) - (Y(i + 1)) * YFactor)
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
            g.DrawLine(penn, PT1, PT2)
        Next

    End Sub

    ''' <summary>
    ''' Marks the point with the largest Y with a 4-pixel blue dot and a "( x , y )" label centred
    ''' above it.
    ''' </summary>
    Public Sub DrawGraphMax(ByVal X() As String, ByVal Y() As String)

        Dim IndexXY As Integer
        ' The index comes back as a string and is converted to Integer here.
        IndexXY = MaxXY(X, Y)

        Dim value1 As String
        Dim value2 As String

        value1 = X(IndexXY)
        value2 = Y(IndexXY)

        ' "E3" shows each value with three decimals and an exponent, e.g. 23.4 as "2.340E+001".
        value1 = CDbl(value1).ToString("E3")
        value2 = CDbl(value2).ToString("E3")
        Dim XY As String = "( " & value1 & " , " & value2 & " )"
        Dim size As SizeF = g.MeasureString(XY, XAxisLabelFont)

        ' The label is centred on the point's x and its bottom edge sits on the point's y.
        Dim PT1 As New PointF(CSng((X(IndexXY) * XFactor) - (size.Width * 0.5)) + LeftMargin, TopMargin + DrawMargin + (VerticalGap * NoofDivYPos) - (Y(IndexXY) * YFactor) - (size.Height))

        g.DrawString(XY, XAxisLabelFont, New SolidBrush(Color.FromName(XAxisLabelFontcolor)), PT1.X, PT1.Y)

        Dim PT2 As New PointF(CSng(X(IndexXY) * XFactor) + LeftMargin, TopMargin + DrawMargin + (VerticalGap * NoofDivYPos) - (Y(IndexXY) * YFactor))
        ' The dot is centred by stepping back 2 pixels from the point on each axis.
        g.FillEllipse(Brushes.Blue, PT2.X - 2, PT2.Y - 2, 4, 4)

    End Sub
    ''' <summary>
    ''' Same as DrawGraphMax for the smallest Y, but the label's top edge is one text height below
    ''' the point.
    ''' </summary>
    Public Sub DrawGraphMin(ByVal X() As String, ByVal Y() As String)

        Dim IndexXY As Integer
        IndexXY = MinXY(X, Y)

        Dim value1 As String
        Dim value2 As String


        value1 = X(IndexXY)
        value2 = Y(IndexXY)

        value1 = CDbl(value1).ToString("E3")
        value2 = CDbl(value2).ToString("E3")


        Dim XY As String = "( " & value1 & " , " & value2 & " )"
        Dim size As SizeF = g.MeasureString(XY, XAxisLabelFont)


        Dim PT1 As New PointF(CSng((X(IndexXY) * XFactor) - (size.Width * 0.5)) + LeftMargin, TopMargin + DrawMargin + (VerticalGap * NoofDivYPos) - (Y(IndexXY) * YFactor) + (size.Height))

        g.DrawString(XY, XAxisLabelFont, New SolidBrush(Color.FromName(XAxisLabelFontcolor)), PT1.X, PT1.Y)

        Dim PT2 As New PointF(CSng(X(IndexXY) * XFactor) + LeftMargin, TopMargin + DrawMargin + (VerticalGap * NoofDivYPos) - (Y(IndexXY) * YFactor))
        g.FillEllipse(Brushes.Blue, PT2.X - 2, PT2.Y - 2, 4, 4)

    End Sub


    ''' <summary>
    ''' Changes the current penn, so it only works after a pen has been created; an unknown name
    ''' leaves the new pen's default solid style.
    ''' </summary>
    Public Sub SetDashStyle(ByVal Line_Style As String)


        If Line_Style = "Solid" Then
            penn.DashStyle = Drawing2D.DashStyle.Solid
        ElseIf Line_Style = "Dash" Then
            penn.DashStyle = Drawing2D.DashStyle.Dash
        ElseIf Line_Style = "DashDot" Then
            penn.DashStyle = Drawing2D.DashStyle.DashDot
        ElseIf Line_Style = "DashDotDot" Then
            penn.DashStyle = Drawing2D.DashStyle.DashDotDot
        ElseIf Line_Style = "Dot" Then
            penn.DashStyle = Drawing2D.DashStyle.Dot

        End If


    End Sub

    ''' <summary>
    ''' Maps a style name to one FontStyle; any other text falls through and returns the default
    ''' value, which is Regular.
    ''' </summary>
    Public Function StringToFontStyle(ByVal font_style As String) As FontStyle
        If font_style = "Regular" Then
            Return FontStyle.Regular
        ElseIf font_style = "Bold" Then
            Return FontStyle.Bold
        ElseIf font_style = "Italic" Then
            Return FontStyle.Italic
        ElseIf font_style = "Strikeout" Then
            Return FontStyle.Strikeout
        ElseIf font_style = "Underline" Then
            Return FontStyle.Underline
        End If
    End Function
    ''' <summary>
    ''' Returns the element with the largest value as its original string, so AxisVal can parse its
    ''' exponent. The search starts at 0, so if no element is above 0, "0" is returned and the axis
    ''' gets no positive side. Spaces are removed from the elements of the passed array, and the caller sees this
    ''' because the array itself is shared. Each element is converted to Double for the comparison,
    ''' so a non-numeric element throws.
    ''' </summary>
    Public Function MaxNo(ByVal x() As String) As String
        Dim mxno As Double
        mxno = 0
        MaxNo = "0"
        For i As Integer = 0 To x.Length - 1
            x(i) = x(i).Replace(" ", String.Empty)
            ' The string converts to Double for the comparison, and the string itself is kept so
            ' its exponent format reaches AxisVal.
            If mxno < x(i) Then
                mxno = x(i)
                MaxNo = x(i)
            End If


        Next

    End Function

    ''' <summary>
    ''' Same as MaxNo for the smallest value. If no element is below 0, "0" is returned.
    ''' </summary>
    Public Function MinNo(ByVal x() As String) As String
        Dim mnno As Double
        mnno = 0
        MinNo = "0"
        For i As Integer = 0 To x.Length - 1

            x(i) = x(i).Replace(" ", String.Empty)
            ' Only values strictly below the current minimum count, so a tie keeps the first one
            ' found.
            If mnno > x(i) Then

                mnno = x(i)
                MinNo = x(i)
            End If


        Next


    End Function
    ''' <summary>
    ''' Builds the Y axis description: the side with the larger magnitude picks the step, and the
    ''' other side gets just enough divisions of that step to reach its own extreme.
    ''' </summary>
    Public Function AxisYProp(ByVal MaxNo As String, ByVal MinNo As String) As String()
        Dim Max_Positive_Number As Double
        Dim Max_Negative_Number As Double
        Dim AxisYArrPlus(4) As String
        Dim AxisYArrMinus(4) As String
        Dim NofDivMaxPos As Double
        Dim NofDivMaxNeg As Double
        Dim AxisYArr(4) As String
        ' Magnitudes only, so the negative side is compared by size.
        Max_Positive_Number = Abs(CDbl(MaxNo))
        Max_Negative_Number = Abs(CDbl(MinNo))
        ' Both sides are scaled on their own first; only the winning side's count and step are
        ' kept.
        AxisYArrPlus = AxisVal(MaxNo)
        AxisYArrMinus = AxisVal(MinNo)
        NofDivMaxPos = CDbl(AxisYArrPlus(2))
        NofDivMaxNeg = CDbl(AxisYArrMinus(2))


        ' Ties go to the positive side. Example: max "0.234E+02" and min "-0.95E+01" give 6
        ' positive divisions of step 4; 9.5 > 4, so the negative side gets roundup(9.5 / 4) =
        ' roundup(2.375) = 3 divisions.
        If Max_Positive_Number >= Max_Negative_Number Then
            AxisYArr(0) = AxisYArrPlus(0)
            AxisYArr(2) = AxisYArrPlus(2)
            AxisYArr(3) = AxisYArrPlus(3)
            AxisYArr(4) = AxisYArrPlus(4)

            ' No values below zero means no negative divisions.
            If Max_Negative_Number = 0 Then
                AxisYArr(1) = "0"

            ElseIf Max_Negative_Number <= NofDivMaxPos Then
                ' A negative extreme within one step needs a single division.
                AxisYArr(1) = "1"
            ElseIf Max_Negative_Number > NofDivMaxPos Then
                AxisYArr(1) = CStr(roundup(Max_Negative_Number / NofDivMaxPos))
            End If

        ElseIf Max_Positive_Number < Max_Negative_Number Then

            ' The negative side wins: its count goes to slot 1 and its step is used for both
            ' sides.
            AxisYArr(1) = AxisYArrMinus(0)
            AxisYArr(2) = AxisYArrMinus(2)
            AxisYArr(3) = AxisYArrMinus(3)
            AxisYArr(4) = AxisYArrMinus(4)
            If Max_Positive_Number = 0 Then
                AxisYArr(0) = "0"

            ElseIf Max_Positive_Number <= NofDivMaxNeg Then
                AxisYArr(0) = "1"
            ElseIf Max_Positive_Number > NofDivMaxNeg Then
                AxisYArr(0) = CStr(roundup(Max_Positive_Number / NofDivMaxNeg))

            End If

        End If
        ' Slots 0 and 1 hold the positive and negative counts, slots 2 to 4 the step, its mantissa
        ' and its exponent.
        AxisYProp = AxisYArr

    End Function

    ''' <summary>
    ''' Rounds a positive number up to the next whole number.
    ''' </summary>
    Public Function roundup(ByVal Number As Double) As Integer

        ' If rounding went down, one is added: 2.375 rounds to 2, which is below, so 3; 2.6 rounds
        ' to 3, which is already above, so 3; 3.0 stays 3.
        If Math.Round(Number, 0) - Number < 0 Then
            roundup = Math.Round(Number, 0) + 1
        Else
            roundup = CInt(Math.Round(Number, 0))
        End If

    End Function

    ''' <summary>
    ''' Picks a round top value and division count for one axis from an extreme written as
    ''' "0.dd...E+xx". Returns the count, the top as two digits, the step with exponent, the step
    ''' mantissa and the exponent. Example "0.234E+02": the lead rounds up to 24, giving 6 divisions
    ''' of "0.04E+02".
    ''' </summary>
    Public Function AxisVal(ByVal Maxno As String) As String()

        ' Spaces would shift the character positions the parse below relies on.
        Maxno = Maxno.Replace(" ", String.Empty)
        Dim XYVal(4) As String

        ' Zero yields all "0" entries, which Setparameter turns into zero divisions for that side.
        If Abs(CDbl(Maxno)) > 0 Then

            Dim DivValue As String
            DivValue = ""
            Dim l10s As Integer
            l10s = 0
            Dim RestDigits As Integer
            RestDigits = 0
            Dim dec As Integer
            dec = 0

            Dim pow As Integer
            pow = 0
            Dim pow_index As Integer
            pow_index = 0

            Dim decimal_length As Integer
            decimal_length = 0
            Dim pow_value As String
            pow_value = ""
            Dim l10m As Integer
            l10m = 0

            ' dec ends as the index just past the point and pow_index as the position of E; only
            ' digits after the point are read, so the digit before it is ignored.
            For i As Integer = 0 To Maxno.Length - 1
                If Maxno.Substring(i, 1) = "." Then
                    dec = i + 1

                ElseIf Maxno.Substring(i, 1) = "E" Then
                    pow = i - 1
                    pow_index = i
                End If


            Next
            ' Everything from E on is the exponent text: "E+02" for "0.234E+02"; a leading minus
            ' sign only moves dec, so "-0.95E+01" parses the same way.
            decimal_length = Maxno.Length - pow_index
            pow_value = Maxno.Substring(pow_index, decimal_length)

            ' pow - dec + 1 counts the digits between the point and E; a single digit is read as
            ' tens, so "0.5E+01" gives 50.
            If pow - dec + 1 = 1 Then
                l10s = CInt((Maxno.Substring(dec, 1) & "0"))

            ElseIf pow - dec + 1 = 2 Then
                ' Two digits are taken as they are: "0.95E+01" gives 95.
                l10s = CInt(Maxno.Substring(dec, 2))

            ElseIf pow - dec + 1 >= 3 Then
                ' With three or more digits, any non-zero digit after the first two rounds the
                ' lead up: "0.234" gives 23 + 1 = 24, "0.230" stays 23.
                RestDigits = CInt((Maxno.Substring(dec + 2, pow - dec - 1)))
                If RestDigits > 0 Then
                    l10s = CInt(Maxno.Substring(dec, 2)) + 1
                Else
                    l10s = CInt(Maxno.Substring(dec, 2))
                End If

            End If
            ' A lead of 90 or more moves to the next power of ten and restarts at 10. For example,
            ' "0.95E+03" becomes "E+04" with 5 divisions of "0.02E+04", 1000 in all, and "0.95E-03"
            ' becomes "E-02". The joins rely on + and - binding tighter than &, so the exponent is
            ' stepped before it is concatenated.
            If l10s >= 90 Then
                If CInt(pow_value.Replace("E", String.Empty)) > 0 And CInt(pow_value.Replace("E", String.Empty)) < 10 Then

                    pow_value = "E+0" & CInt(pow_value.Replace("E", String.Empty)) + 1

                ElseIf CInt(pow_value.Replace("E", String.Empty)) > 0 And CInt(pow_value.Replace("E", String.Empty)) > 10 Then
                    pow_value = "E+" & CInt(pow_value.Replace("E", String.Empty)) + 1

                ElseIf CInt(pow_value.Replace("E", String.Empty)) < 0 And CInt(pow_value.Replace("E", String.Empty)) > -10 Then
                    pow_value = "E-0" & CInt(pow_value.Replace("E", String.Empty).Replace("-", String.Empty)) - 1

                ElseIf CInt(pow_value.Replace("E", String.Empty)) < 0 And CInt(pow_value.Replace("E", String.Empty)) < -10 Then
                    pow_value = "E-" & CInt(pow_value.Replace("E", String.Empty).Replace("-", String.Empty)) - 1
                End If

                l10s = 10


            End If

            ' Raises the lead to the nearest listed top and picks a division count so that top /
            ' count is 2, 4, 5, 8 or 10 hundredths of the power: 24 maps to 6 divisions of 4, 50
            ' to 5 divisions of 10.
            If l10s = 10 Then
                l10m = 5
                l10s = 10
            ElseIf l10s = 11 Or l10s = 12 Then
                l10m = 6
                l10s = 12
            ElseIf l10s = 13 Or l10s = 14 Then
                l10m = 7
                l10s = 14
            ElseIf l10s = 15 Or l10s = 16 Then
                l10m = 8
                l10s = 16
            ElseIf l10s = 17 Or l10s = 18 Then
                l10m = 9
                l10s = 18
            ElseIf l10s = 19 Or l10s = 20 Then
                l10m = 5
                l10s = 20
            ElseIf l10s = 21 Or l10s = 22 Or l10s = 23 Or l10s = 24 Then
                l10m = 6
                l10s = 24
            ElseIf l10s = 25 Then
                l10m = 5
                l10s = 25
            ElseIf l10s = 26 Or l10s = 27 Or l10s = 28 Then
                l10m = 7
                l10s = 28
            ElseIf l10s = 29 Or l10s = 30 Then
                l10m = 6
                l10s = 30
            ElseIf l10s = 31 Or l10s = 32 Then
                l10m = 8
                l10s = 32
            ElseIf l10s = 33 Or l10s = 34 Or l10s = 35 Then
                l10m = 7
                l10s = 35
            ElseIf l10s = 36 Or l10s = 37 Or l10s = 38 Or l10s = 39 Or l10s = 40 Then
                l10m = 8
                l10s = 40
            ElseIf l10s = 41 Or l10s = 42 Or l10s = 43 Or l10s = 44 Or l10s = 45 Then
                l10m = 9
                l10s = 45
            ElseIf l10s = 46 Or l10s = 47 Or l10s = 48 Then
                l10m = 6
                l10s = 48
            ElseIf l10s = 49 Or l10s = 50 Then
                l10m = 5
                l10s = 50
            ElseIf l10s = 51 Or l10s = 52 Or l10s = 53 Or l10s = 54 Or l10s = 55 Or l10s = 56 Then
                l10m = 7
                l10s = 56
            ElseIf l10s = 57 Or l10s = 58 Or l10s = 59 Or l10s = 60 Then
                l10m = 6
                l10s = 60
            ElseIf l10s = 61 Or l10s = 62 Or l10s = 63 Or l10s = 64 Then
                l10m = 8
                l10s = 64
            ElseIf l10s = 65 Or l10s = 66 Or l10s = 67 Or l10s = 68 Or l10s = 69 Or l10s = 70 Then
                l10m = 7
                l10s = 70
            ElseIf l10s = 71 Or l10s = 72 Then
                l10m = 9
                l10s = 72
            ElseIf l10s = 73 Or l10s = 74 Or l10s = 75 Or l10s = 76 Or l10s = 77 Or l10s = 78 Or l10s = 79 Or l10s = 80 Then
                l10m = 10
                l10s = 80
            ElseIf l10s = 81 Or l10s = 82 Or l10s = 83 Or l10s = 84 Or l10s = 85 Or l10s = 86 Or l10s = 87 Or l10s = 88 Or l10s = 89 Or l10s = 90 Then
                l10m = 9
                l10s = 90
            End If

            ' The step is written after "0.": a step of 4 becomes "04" and later "0.04"; a step of
            ' exactly 10 becomes "0.10".
            If l10s / l10m < 10 Then
                DivValue = "0" & (l10s / l10m)
            ElseIf l10s / l10m = 10 Then
                DivValue = "10"

            End If

            ' The sign of the extreme does not change the result; the counts and step are positive
            ' in both cases.
            If CDbl(Maxno) > 0 Then
                XYVal(0) = CStr(l10m)
                XYVal(1) = CStr(l10s)
                XYVal(2) = "0." & DivValue & pow_value
                XYVal(3) = "0." & DivValue
                XYVal(4) = pow_value

            ElseIf CDbl(Maxno) < 0 Then
                XYVal(0) = CStr(l10m)
                XYVal(1) = CStr(l10s)
                XYVal(2) = "0." & DivValue & pow_value
                XYVal(3) = "0." & DivValue
                XYVal(4) = pow_value
            End If

        Else
            XYVal(0) = "0"
            XYVal(1) = "0"
            XYVal(2) = "0"
            XYVal(3) = "0"
            XYVal(4) = "0"
        End If
        AxisVal = XYVal

    End Function
    ''' <summary>
    ''' Returns the index of the largest Y as a string. The loop runs over the bounds of X, so Y
    ''' needs at least as many elements as X. The search starts at the first Y.
    ''' </summary>
    Public Function MaxXY(ByVal X() As String, ByVal Y() As String) As String

        Dim SizeX As Integer
        Dim Index As Integer
        MaxXY = ""

        SizeX = X.GetUpperBound(0)
        Dim MaxY As Double
        MaxY = Y(0)
        Index = 0

        For i As Integer = 0 To SizeX
            ' Only a strictly larger Y replaces the current one, so ties keep the earliest index.
            If MaxY < Y(i) Then
                MaxY = Y(i)
                Index = i
            End If

        Next

        MaxXY = CStr(Index)


    End Function

    ''' <summary>
    ''' Same as MaxXY for the smallest Y.
    ''' </summary>
    Public Function MinXY(ByVal X() As String, ByVal Y() As String) As String

        Dim SizeX As Integer
        Dim Index As Integer
        MinXY = ""

        SizeX = X.GetUpperBound(0)
        Dim MinY As Double
        MinY = Y(0)
        Index = 0

        For i As Integer = 0 To SizeX
            ' Only a strictly smaller Y replaces the current one, so ties keep the earliest index.
            If MinY > Y(i) Then
                MinY = Y(i)
                Index = i
            End If

        Next

        MinXY = CStr(Index)


    End Function

End Class
