' Builds ZedGraph charts for an asphalt material form: a viscosity-temperature susceptibility
' chart from DSR data, and dynamic modulus master curves at a reference and an analysis
' temperature. CalcAVTS turns per-test temperature, G and phase-angle arrays into log temperature
' and log-log viscosity points, writes them into arrays the caller supplies, and fits a straight
' line through them with Regression. DrawMasterCurve and DrawMasterCurveAna plot the same 21
' reduced-frequency and modulus pairs from s_rfreq and s_restar on log-log axes, each on its own
' control. DrawMasterCurveAnaTemp replaces only the second curve of the analysis chart with a
' frequency-shifted copy, so it expects DrawMasterCurveAna to have left the reference curve at
' index 0. Shared form state such as iUNITS, the temperature unit strings and the shift
' coefficients chooses units, labels and the shift.
Imports System.Drawing.Drawing2D
Imports ZedGraph
Imports System.Math
Imports Microsoft.Office.Interop
Partial Public Class frm10AspMat
    Inherits System.Windows.Forms.Form

#Region "DSR AVTS Starts Here"

    ''' <summary>
    ''' Styles the pane of whichever control is passed in and empties its curve list, leaving a
    ''' blank chart; no data or curves are added here.
    ''' </summary>
    Public Sub drawAVTSGraphInitial(ByVal zcht As ZedGraph.ZedGraphControl)
        'initialize AVTS control without data
        Dim lstr(1) As String
        Dim myPane As GraphPane = zcht.GraphPane
        Dim mycolor(1) As String
        Dim mystyle(1) As Integer
        Dim slybtyp(1) As SymbolType
        mycolor(0) = "Blue"
        mycolor(1) = "Red"
        slybtyp(0) = SymbolType.Circle
        slybtyp(1) = SymbolType.None


        myPane.Title.Text = "Viscosity-Temperature Susceptibility " & vbCrLf & " Using DSR Test AASHTO T315"
        myPane.Title.FontSpec.FontColor = Color.Black
        myPane.Title.FontSpec.Family = "Times New Roman"
        myPane.Title.FontSpec.Size = 22
        myPane.Title.FontSpec.IsBold = False

        ' Both axes are linear because the values CalcAVTS produces are already logarithms.
        myPane.XAxis.Type = AxisType.Linear
        myPane.XAxis.Title.Text = "log Tr(R)"
        myPane.XAxis.Title.FontSpec.FontColor = Color.Black
        myPane.XAxis.Title.FontSpec.Family = "Times New Roman"
        myPane.XAxis.Title.FontSpec.Size = 22
        myPane.XAxis.Title.FontSpec.IsBold = False

        myPane.XAxis.MajorGrid.IsVisible = True
        myPane.XAxis.MinorGrid.IsVisible = False
        myPane.XAxis.MajorGrid.DashOff = -1
        myPane.XAxis.MinorGrid.DashOff = -1
        myPane.XAxis.MajorGrid.Color = System.Drawing.Color.Black
        myPane.XAxis.Scale.FontSpec.Size = 16
        myPane.XAxis.Scale.FontSpec.Family = "Times New Roman"
        myPane.XAxis.Scale.FontSpec.IsBold = False

        myPane.YAxis.Type = AxisType.Linear
        myPane.YAxis.Title.Text = "log log η(cP)"
        myPane.YAxis.Title.FontSpec.FontColor = Color.Black
        myPane.YAxis.Title.FontSpec.Family = "Times New Roman"
        myPane.YAxis.Title.FontSpec.Size = 22
        myPane.YAxis.Title.FontSpec.IsBold = False

        myPane.YAxis.MajorGrid.IsVisible = True
        myPane.YAxis.MinorGrid.IsVisible = False
        myPane.YAxis.MajorGrid.DashOff = -1
        myPane.YAxis.MinorGrid.DashOff = -1
        myPane.YAxis.MajorGrid.Color = System.Drawing.Color.Black
        myPane.YAxis.Scale.FontSpec.Size = 16
        myPane.YAxis.Scale.FontSpec.Family = "Times New Roman"
        myPane.YAxis.Scale.FontSpec.IsBold = False

        ' A VB For loop reads its upper bound once, so RemoveAt(0) runs once per original curve;
        ' with 3 curves it removes index 0 three times and clears the list.
        If myPane.CurveList.Count > 0 Then
            Dim n As Integer
            For n = 0 To myPane.CurveList.Count - 1
                myPane.CurveList.RemoveAt(0)
            Next
        End If

        lstr(0) = "Data Points"
        lstr(1) = "Trend Line"

        ' Both gradient colours are the same, so the chart area gets a flat fill and the 45 degree
        ' angle has no visible effect.
        myPane.Chart.Fill = New Fill(Color.FromKnownColor(KnownColor.Info), Color.FromKnownColor(KnownColor.Info), 45.0F)

        myPane.Legend.Position = LegendPos.BottomCenter
        myPane.Legend.IsHStack = True
        myPane.Legend.FontSpec.Family = "Times New Roman"
        myPane.Legend.FontSpec.Size = 18
        myPane.Legend.FontSpec.IsBold = False
        myPane.Legend.FontSpec.FontColor = Color.Black
        myPane.Fill = New Fill(Color.Bisque, Color.WhiteSmoke, 45.0F)
        ' AxisChange recomputes the axis ranges from the current curve list; Refresh then repaints
        ' the control.
        zcht.AxisChange()
        zcht.Refresh()
    End Sub

    ''' <summary>
    ''' Temp, G and PA must each have at least as many elements as Temp. lneeta and ltr are filled
    ''' element by element, and the caller sees the values because only the array reference is
    ''' passed by value. The result is the fitted line from Regression: intercept at index 0, slope
    ''' at index 1.
    ''' </summary>
    Public Function CalcAVTS(ByVal Temp() As Double, ByVal G() As Double, ByVal PA() As Double, ByVal lneeta() As Double, ByVal ltr() As Double) As Double()
        'Calculate data for AVTS graph 
        'log Tr(R) - log log η(cP)  straight line of best fit
        Dim zT, eeta As Double
        Dim ln(1) As Double

        For i As Integer = 0 To Temp.GetUpperBound(0)
            ' The phase angle is converted from degrees to radians before taking the sine. At PA =
            ' 90, sin = 1 and zT = 1. At PA = 30, sin = 0.5 and zT = 2^4.8628, about 29.1.
            zT = ((1 / Sin(PA(i) * PI / 180)) ^ 4.8628)
            ' Only iUNITS values 1 and 0 are handled. For any other value, lneeta(i) and ltr(i)
            ' keep whatever the caller's arrays already held, and Regression still uses them.
            If iUNITS = 1 Then
                ' The double logarithm needs eeta above 10. At or below 10 the inner log is 1 or
                ' less, so the outer log gives 0, a negative number, -Infinity or NaN. For
                ' example, eeta = 1e6 gives Log10(6), about 0.778.
                eeta = zT * G(i) * 1000 * 1000 / 10
                lneeta(i) = Log10(Log10(eeta))
                ' The offset is added to form the absolute temperature for the x axis. For
                ' example, Temp = 25 gives 491.67 + 45 = 536.67, whose log10 is about 2.7297.
                ltr(i) = Log10(491.67 + Temp(i) * 1.8)
            ElseIf iUNITS = 0 Then
                ' This branch first multiplies G by the kPa-per-psi factor, treating G as psi. It
                ' adds 459.67 to a Fahrenheit temperature, while the other branch converts Celsius
                ' with 1.8 and 491.67. Both branches therefore put the x value on the Rankine
                ' scale.
                eeta = zT * G(i) * 6.89475728 * 1000 * 1000 / 10
                lneeta(i) = Log10(Log10(eeta))
                ltr(i) = Log10(459.67 + Temp(i))
            End If
        Next
        ' The x values are log temperatures and the y values are log-log viscosities, so ln(1) is
        ' the slope of the susceptibility line.
        ln = Regression(ltr, lneeta)
        Return ln

    End Function

    ''' <summary>
    ''' Ordinary least-squares fit over every element of X. Y must be at least as long as X. If all
    ''' X values are equal or there is one point, the slope denominator is zero. An empty X gives
    ''' 0/0. Both cases produce Infinity or NaN rather than an exception.
    ''' </summary>
    Function Regression(ByVal X() As Double, ByVal Y() As Double) As Double()
        'Calculate Linear Regression Line
        '       For: Y = A* X + B
        'Called By: sub AVTS()
        'Variables used X - data
        '             Y - data
        '             a - slope of best fit line
        '             b - intercept of best fit line
        Dim a As Double
        Dim b As Double
        Dim nPts As Integer
        Dim sumX, sumY As Double
        Dim sumxy As Double
        Dim sumx2 As Double
        Dim B1(1) As Double
        nPts = X.GetUpperBound(0) + 1
        sumX = 0
        sumY = 0
        sumxy = 0
        sumx2 = 0
        For i As Integer = 0 To nPts - 1
            sumX = sumX + X(i)
            sumY = sumY + Y(i)
            sumxy = sumxy + X(i) * Y(i)
            sumx2 = sumx2 + X(i) * X(i)
        Next
        ' Worked example: X = {1,2,3} and Y = {2,4,6} give n = 3, sumX = 6, sumY = 12, sumxy = 28
        ' and sumx2 = 14. Then a = (84-72)/(42-36) = 2, and b = (12 - 2*6)/3 = 0.
        a = (nPts * sumxy - sumX * sumY) / (nPts * sumx2 - sumX * sumX)
        b = (sumY - a * sumX) / nPts
        ' Callers rely on this order: slope at index 1, intercept at index 0.
        B1(1) = a
        B1(0) = b
        Return B1
    End Function

#End Region


#Region "Master Curves and Analytical Master Curves"

    ''' <summary>
    ''' Draws the reference-temperature master curve on zchtMasterCurve. s_rfreq and s_restar must
    ''' each hold at least 21 entries that CDbl can convert, or the loop below throws.
    ''' </summary>
    Public Sub DrawMasterCurve()
        Dim scnv As Double = 1.0#
        Dim sPtsum As PointPairList
        Dim sUnitTemp(0) As Object
        Dim AsptMC(0) As LineItem
        Dim myPane As GraphPane = zchtMasterCurve.GraphPane
        Dim s, t As String

        ' The unit branch picks the temperature suffix t used in the title and the curve label.
        If iUNITS = 0 Then
            t = s_ustemp
            scnv = 1000.0#
        Else
            t = s_sitemp
            scnv = 1000.0#
        End If

        myPane.Title.Text = "Master Curve @ Reference Temperature " & d_vmatdtreftemp & t
        myPane.Title.FontSpec.FontColor = Color.Black
        myPane.Title.FontSpec.Family = "Times New Roman"
        myPane.Title.FontSpec.Size = 22
        myPane.Title.FontSpec.IsBold = False

        myPane.XAxis.Type = AxisType.Log
        myPane.XAxis.Title.Text = "Reduced Frequency (Hz)"
        myPane.XAxis.Title.FontSpec.FontColor = Color.Black
        myPane.XAxis.Title.FontSpec.Family = "Times New Roman"
        myPane.XAxis.Title.FontSpec.Size = 20
        myPane.XAxis.Title.FontSpec.IsBold = False

        myPane.XAxis.MajorGrid.IsVisible = True
        myPane.XAxis.MinorGrid.IsVisible = False
        myPane.XAxis.MajorGrid.Color = System.Drawing.Color.Black
        myPane.XAxis.MinorGrid.Color = Color.Gray
        myPane.XAxis.MajorGrid.DashOff = -1
        myPane.XAxis.MinorGrid.DashOff = -1
        myPane.XAxis.Scale.MajorStep = 1.0#
        myPane.XAxis.Scale.MinorStep = 1.0#
        myPane.XAxis.MinorTic.IsAllTics = False
        myPane.XAxis.Scale.FontSpec.Size = 16
        myPane.XAxis.Scale.FontSpec.Family = "Times New Roman"
        myPane.XAxis.Scale.FontSpec.IsBold = False

        myPane.YAxis.Type = AxisType.Log
        myPane.YAxis.Title.Text = "Dynamic Modulus |E*|, (" & sSTRESSUNIT & ")"
        myPane.YAxis.Title.FontSpec.FontColor = Color.Black
        myPane.YAxis.Title.FontSpec.Family = "Times New Roman"
        myPane.YAxis.Title.FontSpec.Size = 20
        myPane.YAxis.Title.FontSpec.IsBold = False

        myPane.YAxis.MajorGrid.IsVisible = True
        myPane.YAxis.MinorGrid.IsVisible = False
        myPane.YAxis.MajorGrid.Color = System.Drawing.Color.Black
        myPane.YAxis.MinorGrid.Color = Color.Gray
        myPane.YAxis.MajorGrid.DashOff = -1
        myPane.YAxis.MinorGrid.DashOff = -1
        myPane.YAxis.Scale.MajorStep = 1.0#
        myPane.YAxis.Scale.MinorStep = 1.0#
        myPane.YAxis.MinorTic.IsAllTics = False
        myPane.YAxis.Scale.FontSpec.Size = 16
        myPane.YAxis.Scale.FontSpec.Family = "Times New Roman"
        myPane.YAxis.Scale.FontSpec.IsBold = False

        ' Same single-read loop bound as the AVTS chart, so every existing curve is removed before
        ' the new one is added.
        If myPane.CurveList.Count > 0 Then
            Dim m As Integer
            For m = 0 To myPane.CurveList.Count - 1
                myPane.CurveList.RemoveAt(0)
            Next
        End If

        ' The list sits in an Object array, so each use needs CType. The same list instance is
        ' then handed to AddCurve as the curve's points.
        sUnitTemp(0) = New PointPairList()

        ' Exactly indices 0 through 20 are read, one point per reduced frequency.
        For i As Integer = 0 To 20
            CType(sUnitTemp(0), PointPairList).Add(CDbl(s_rfreq(i)), CDbl(s_restar(i)))
        Next

        ' AddCurve appends the curve to the pane and returns its LineItem for styling. IsSmooth
        ' draws a curved line through the star markers instead of straight segments.
        AsptMC(0) = myPane.AddCurve("|E*| @ Reference Temperature " & FormatNumber(d_vmatdtreftemp, 1) & t, CType(sUnitTemp(0), PointPairList), Color.Blue, SymbolType.Star)
        AsptMC(0).Line.Style = DashStyle.Solid
        AsptMC(0).Line.Width = 2.0F
        AsptMC(0).Line.IsSmooth = True
        AsptMC(0).Symbol.Size = 10
        myPane.Chart.Fill = New Fill(Color.FromKnownColor(KnownColor.Info), Color.FromKnownColor(KnownColor.Info), 45.0F)
        ' With only one curve on this chart the legend is hidden; the title and the curve label
        ' both carry the reference temperature.
        myPane.Legend.IsVisible = False
        myPane.Fill = New Fill(Color.OldLace, Color.WhiteSmoke, 45.0F)

        zchtMasterCurve.AxisChange()
        zchtMasterCurve.Refresh()
    End Sub

    ''' <summary>
    ''' Draws the same reference curve on zchtAna after clearing every curve there. This leaves it
    ''' at index 0, where DrawMasterCurveAnaTemp expects to find it untouched.
    ''' </summary>
    Public Sub DrawMasterCurveAna()
        Dim sPtsum As PointPairList
        Dim sUnitTemp(0) As Object
        Dim AsptMC(0) As LineItem
        Dim myPane As GraphPane = zchtAna.GraphPane
        Dim t As String

        If iUNITS = 0 Then
            t = s_ustemp
        Else
            t = s_sitemp
        End If

        myPane.Title.Text = "Master Curves"
        myPane.Title.FontSpec.FontColor = Color.Black
        myPane.Title.FontSpec.Family = "Times New Roman"
        myPane.Title.FontSpec.Size = 22
        myPane.Title.FontSpec.IsBold = False

        myPane.XAxis.Type = AxisType.Log
        myPane.XAxis.Title.Text = "Reduced Frequency (Hz)"
        myPane.XAxis.Title.FontSpec.FontColor = Color.Black
        myPane.XAxis.Title.FontSpec.Family = "Times New Roman"
        myPane.XAxis.Title.FontSpec.Size = 20
        myPane.XAxis.Title.FontSpec.IsBold = False

        myPane.XAxis.MajorGrid.IsVisible = True
        myPane.XAxis.MinorGrid.IsVisible = False
        myPane.XAxis.MajorGrid.Color = System.Drawing.Color.Black
        myPane.XAxis.MinorGrid.Color = Color.Gray
        myPane.XAxis.MajorGrid.DashOff = -1
        myPane.XAxis.MinorGrid.DashOff = -1
        myPane.XAxis.Scale.MajorStep = 1
        myPane.XAxis.Scale.MinorStep = 2
        myPane.XAxis.MinorTic.IsAllTics = False
        myPane.XAxis.Scale.FontSpec.Size = 16
        myPane.XAxis.Scale.FontSpec.Family = "Times New Roman"
        myPane.XAxis.Scale.FontSpec.IsBold = False

        myPane.YAxis.Type = AxisType.Log
        myPane.YAxis.Title.Text = "Dynamic Modulus |E*|, (" & sSTRESSUNIT & ")"
        myPane.YAxis.Title.FontSpec.FontColor = Color.Black
        myPane.YAxis.Title.FontSpec.Family = "Times New Roman"
        myPane.YAxis.Title.FontSpec.Size = 20
        myPane.YAxis.Title.FontSpec.IsBold = False

        myPane.YAxis.MajorGrid.IsVisible = True
        myPane.YAxis.MinorGrid.IsVisible = False
        myPane.YAxis.MajorGrid.Color = System.Drawing.Color.Black
        myPane.YAxis.MinorGrid.Color = Color.Gray
        myPane.YAxis.MajorGrid.DashOff = -1
        myPane.YAxis.MinorGrid.DashOff = -1
        myPane.YAxis.Scale.MajorStep = 1
        myPane.YAxis.Scale.MinorStep = 2
        myPane.YAxis.MinorTic.IsAllTics = False


        myPane.YAxis.Scale.FontSpec.Size = 16
        myPane.YAxis.Scale.FontSpec.Family = "Times New Roman"
        myPane.YAxis.Scale.FontSpec.IsBold = False

        ' Removes all existing curves, including any earlier analysis-temperature curve, so the
        ' reference curve is rebuilt first.
        If myPane.CurveList.Count > 0 Then
            For i As Integer = 0 To myPane.CurveList.Count - 1
                myPane.CurveList.RemoveAt(0)
            Next
        End If

        sUnitTemp(0) = New PointPairList()

        For i As Integer = 0 To 20
            CType(sUnitTemp(0), PointPairList).Add(CDbl(s_rfreq(i)), CDbl(s_restar(i)))
        Next

        AsptMC(0) = myPane.AddCurve("|E*| @ Reference Temperature " & FormatNumber(d_vmatdtreftemp, 1) & t, CType(sUnitTemp(0), PointPairList), Color.Blue, SymbolType.Star)
        AsptMC(0).Line.Style = DashStyle.Solid
        AsptMC(0).Line.Width = 2.0F
        AsptMC(0).Line.IsSmooth = True
        AsptMC(0).Symbol.Size = 10

        myPane.Chart.Fill = New Fill(Color.FromKnownColor(KnownColor.Info), Color.FromKnownColor(KnownColor.Info), 45.0F)
        ' The legend is placed below the chart so the reference and analysis curves added later
        ' can be told apart.
        myPane.Legend.Position = LegendPos.BottomCenter
        myPane.Legend.FontSpec.Family = "Times New Roman"
        myPane.Legend.FontSpec.Size = 18
        myPane.Legend.IsHStack = True
        myPane.Legend.FontSpec.IsBold = False
        myPane.Legend.FontSpec.FontColor = Color.Black
        myPane.Fill = New Fill(Color.Bisque, Color.WhiteSmoke, 45.0F)

        zchtAna.AxisChange()
        zchtAna.Refresh()
    End Sub

    ''' <summary>
    ''' Shifts the reference master curve to the analysis temperature and adds it as a second, red
    ''' curve on zchtAna. It also stores the shifted frequencies in d_anafreq.
    ''' </summary>
    Public Sub DrawMasterCurveAnaTemp()
        Dim scnv As Double = 1.0#
        Dim atemp As Double
        Dim sPtsum As PointPairList
        Dim sUnitTemp(0) As Object
        Dim AsptMC(1) As LineItem
        Dim myPane As GraphPane = zchtAna.GraphPane
        Dim t As String

        If iUNITS = 0 Then
            t = s_ustemp
        Else
            t = s_sitemp
        End If

        ' log10 of the shift factor is a quadratic in the analysis temperature. With hypothetical
        ' coefficients 0, -0.1 and 2: at T = 20 the exponent is 0, so atemp = 1 and the
        ' frequencies are unchanged. At T = 30 the exponent is -1, so atemp = 0.1 and every
        ' frequency is multiplied by 10.
        atemp = 10 ^ (d_aaaa * d_vmatdtanatemp * d_vmatdtanatemp + d_bbbb * d_vmatdtanatemp + d_cccc)


        myPane.Title.Text = "Master Curves"
        myPane.Title.FontSpec.FontColor = Color.Black
        myPane.Title.FontSpec.Family = "Times New Roman"
        myPane.Title.FontSpec.Size = 22
        myPane.Title.FontSpec.IsBold = False

        myPane.XAxis.Type = AxisType.Log
        myPane.XAxis.Title.Text = "Reduced Frequency (Hz)"
        myPane.XAxis.Title.FontSpec.FontColor = Color.Black
        myPane.XAxis.Title.FontSpec.Family = "Times New Roman"
        myPane.XAxis.Title.FontSpec.Size = 20
        myPane.XAxis.Title.FontSpec.IsBold = False

        myPane.XAxis.MajorGrid.IsVisible = True
        myPane.XAxis.MinorGrid.IsVisible = False
        myPane.XAxis.MajorGrid.Color = System.Drawing.Color.Black
        myPane.XAxis.MinorGrid.Color = Color.Gray
        myPane.XAxis.MajorGrid.DashOff = -1
        myPane.XAxis.MinorGrid.DashOff = -1
        myPane.XAxis.Scale.MajorStep = 1
        myPane.XAxis.Scale.MinorStep = 2
        myPane.XAxis.MinorTic.IsAllTics = False
        myPane.XAxis.Scale.FontSpec.Size = 16
        myPane.XAxis.Scale.FontSpec.Family = "Times New Roman"
        myPane.XAxis.Scale.FontSpec.IsBold = False

        myPane.YAxis.Type = AxisType.Log
        myPane.YAxis.Title.Text = "Dynamic Modulus, |E*| (" & sSTRESSUNIT & ")"
        myPane.YAxis.Title.FontSpec.FontColor = Color.Black
        myPane.YAxis.Title.FontSpec.Family = "Times New Roman"
        myPane.YAxis.Title.FontSpec.Size = 20
        myPane.YAxis.Title.FontSpec.IsBold = False

        myPane.YAxis.MajorGrid.IsVisible = True
        myPane.YAxis.MinorGrid.IsVisible = False
        myPane.YAxis.MajorGrid.Color = System.Drawing.Color.Black
        myPane.YAxis.MinorGrid.Color = Color.Gray
        myPane.YAxis.MajorGrid.DashOff = -1
        myPane.YAxis.MinorGrid.DashOff = -1
        myPane.YAxis.Scale.MajorStep = 1
        myPane.YAxis.Scale.MinorStep = 2
        myPane.YAxis.MinorTic.IsAllTics = False
        myPane.YAxis.Scale.FontSpec.Size = 16
        myPane.YAxis.Scale.FontSpec.Family = "Times New Roman"
        myPane.YAxis.Scale.FontSpec.IsBold = False

        'need to remove second curve only so new data can be added
        If myPane.CurveList.Count > 1 Then
            myPane.CurveList.RemoveAt(1)
        End If

        sUnitTemp(0) = New PointPairList()

        For i As Integer = 0 To 20
            ' 10^x is always positive, so atemp is never zero; a very large exponent makes it
            ' Infinity and the shifted frequencies 0. The moduli are copied unchanged, so only the
            ' x positions move.
            d_anafreq(i) = CDbl(s_rfreq(i)) / atemp
            CType(sUnitTemp(0), PointPairList).Add(CDbl(s_rfreq(i)) / atemp, CDbl(s_restar(i)))
        Next

        ' The new curve is styled like the reference curve but in red with square markers, and
        ' labelled with the analysis temperature.
        AsptMC(1) = myPane.AddCurve("|E*| @ Analysis Temperature " & FormatNumber(d_vmatdtanatemp, 1) & t, CType(sUnitTemp(0), PointPairList), Color.Red, SymbolType.Square)
        AsptMC(1).Line.Width = 2.0F
        AsptMC(1).Symbol.Size = 10
        AsptMC(1).Line.IsSmooth = True

        AsptMC(1).Line.Style = DashStyle.Solid
        myPane.Chart.Fill = New Fill(Color.FromKnownColor(KnownColor.Info), Color.FromKnownColor(KnownColor.Info), 45.0F)
        myPane.Legend.Position = LegendPos.BottomCenter
        myPane.Legend.FontSpec.Family = "Times New Roman"
        myPane.Legend.FontSpec.Size = 18
        myPane.Legend.FontSpec.IsBold = False
        myPane.Legend.FontSpec.FontColor = Color.Black
        myPane.Legend.IsHStack = True

        myPane.Fill = New Fill(Color.Bisque, Color.WhiteSmoke, 45.0F)

        ' Recomputing the axes after adding the shifted curve lets the ranges cover both curves.
        zchtAna.AxisChange()
        zchtAna.Refresh()
    End Sub

#End Region

End Class
