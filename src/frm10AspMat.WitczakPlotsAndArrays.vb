' Draws log-log master curve charts of dynamic modulus against reduced frequency in ZedGraph
' controls, and provides small array and interpolation helpers for the form. The three drawing
' methods share one styling recipe. Each picks the temperature unit label from iUNITS, sets
' titles, fonts, grids and fills, removes existing curves, then calls AxisChange and Refresh. Only
' DrawMasterCurveWit adds a data curve, while DeleteMasterCurveAnaTemp trims the analysis chart
' back to its first curve. The helpers resize a jagged Double array with zero padding, drop one
' element from a 1-D array, and linearly interpolate a Poisson value at a given frequency.
Imports MultiEditDataGridViewApplication 'this is the dll name - MultiEditDataGridViewApplication.dll
Imports excel = Microsoft.Office.Interop.Excel

Imports CarlosAg.ExcelXmlWriter
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports NPOI.HSSF.UserModel
Imports System.Collections.Generic

Imports SmartMathLibrary.LinearEquationSolution
Imports SmartMathLibrary.MatrixAlgebra
Imports SmartMathLibrary.Differentiation
Imports SmartMathLibrary.Integration
Imports SmartMathLibrary.ListMethods
Imports SmartMathLibrary.InitialValueProblemMethods
Imports SmartMathLibrary.Functions
Imports SmartMathLibrary.RegressionAnalysis
Imports SmartMathLibrary.Statistics
Imports SmartMathLibrary.QuadraticPolynomial
Imports SmartMathLibrary.CubicPolynomial

Partial Public Class frm10AspMat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Callback signature that carries a single message string, for progress updates passed through
    ''' a delegate.
    ''' </summary>
    Public Delegate Sub UpdateProgressCallback(ByVal [message] As String)

    ''' <summary>
    ''' Prepares an empty, styled master curve chart on whichever ZedGraph control is passed in,
    ''' titled with the reference temperature d_vmatdtreftemp to one decimal place. It plots no
    ''' data, so the caller adds curves afterwards.
    ''' </summary>
    Public Sub DrawMasterCurveInitial(ByVal zchtcurve As ZedGraph.ZedGraphControl)

        Dim s_tempunit As String
        ' iUNITS equal to 0 selects the s_ustemp label, and any other value selects s_sitemp, so
        ' the title suffix follows the current unit system.
        If iUNITS = 0 Then
            s_tempunit = s_ustemp
        Else
            s_tempunit = s_sitemp
        End If
        Dim mypane As ZedGraph.GraphPane ' Create instance of GraphPane 
        mypane = zchtcurve.GraphPane ' Get reference to GraphPane

        mypane.Title.Text = "Master Curve @ Reference Temperature " & FormatNumber(d_vmatdtreftemp, 1) & s_tempunit
        mypane.Title.FontSpec.FontColor = Color.Black
        mypane.Title.FontSpec.Family = "Times New Roman"
        mypane.Title.FontSpec.Size = 22
        mypane.Title.FontSpec.IsBold = False

        ' X axis
        mypane.XAxis.Type = ZedGraph.AxisType.Log
        mypane.XAxis.Title.Text = "Reduced Frequency (Hz)"
        mypane.XAxis.Title.FontSpec.FontColor = Color.Black
        mypane.XAxis.Title.FontSpec.Family = "Times New Roman"
        mypane.XAxis.Title.FontSpec.Size = 22
        mypane.XAxis.Title.FontSpec.IsBold = False
        mypane.XAxis.MajorGrid.IsVisible = True
        mypane.XAxis.MinorGrid.IsVisible = False
        mypane.XAxis.MajorGrid.Color = Color.Black
        mypane.XAxis.MinorGrid.Color = Color.Gray

        mypane.XAxis.MajorGrid.DashOff = -1
        mypane.XAxis.MinorGrid.DashOff = -1
        ' On these log axes a step of 1 places major gridlines one power of ten apart, so the grid
        ' marks each decade of frequency.
        mypane.XAxis.Scale.MajorStep = 1
        mypane.XAxis.Scale.MinorStep = 1
        mypane.XAxis.MinorTic.IsAllTics = False

        mypane.XAxis.Scale.FontSpec.Size = 16
        mypane.XAxis.Scale.FontSpec.Family = "Times New Roman"
        mypane.XAxis.Scale.FontSpec.IsBold = False

        '------- Y axis 
        mypane.YAxis.Type = ZedGraph.AxisType.Log
        mypane.YAxis.Title.Text = "Dynamic Modulus |E*|, (" & sSTRESSUNIT & ")" ' | |E*|, (psi) |

        mypane.YAxis.Title.FontSpec.FontColor = Color.Black
        mypane.YAxis.Title.FontSpec.Family = "Times New Roman"
        mypane.YAxis.Title.FontSpec.Size = 20
        mypane.YAxis.Title.FontSpec.IsBold = False
        mypane.YAxis.MajorGrid.IsVisible = True
        mypane.YAxis.MinorGrid.IsVisible = False
        mypane.YAxis.MajorGrid.Color = Color.Black
        mypane.YAxis.MinorGrid.Color = Color.Gray
        mypane.YAxis.MajorGrid.DashOff = -1
        mypane.YAxis.MinorGrid.DashOff = -1
        mypane.YAxis.Scale.MajorStep = 1
        mypane.YAxis.Scale.MinorStep = 1
        mypane.YAxis.MinorTic.IsAllTics = False

        mypane.YAxis.Scale.FontSpec.Size = 16
        mypane.YAxis.Scale.FontSpec.Family = "Times New Roman"
        mypane.YAxis.Scale.FontSpec.IsBold = False

        'clean curves
        If mypane.CurveList.Count > 0 Then
            Dim i As Integer
            ' The loop bound is read once at loop entry and the item at index 0 is removed each
            ' time, so every curve present at entry is deleted without indexing past the shrinking
            ' list.
            For i = 0 To mypane.CurveList.Count - 1
                mypane.CurveList.RemoveAt(0)
            Next
        End If

        ' Fill the axis background with a color gradient
        mypane.Chart.Fill = New ZedGraph.Fill(Color.FromKnownColor(KnownColor.Info), Color.FromKnownColor(KnownColor.Info), 45.0F)

        ' orient legend vertically if False, horizontally if True
        mypane.Legend.Position = ZedGraph.LegendPos.BottomCenter ' put legend at bottom of chart
        mypane.Legend.IsHStack = True
        mypane.Legend.FontSpec.Family = "Times New Roman"
        mypane.Legend.FontSpec.Size = 18
        mypane.Legend.FontSpec.IsBold = False
        mypane.Legend.FontSpec.FontColor = Color.Black

        ' Fill the pane background with a color gradient
        mypane.Fill = New ZedGraph.Fill(Color.Bisque, Color.WhiteSmoke, 45.0F)

        ' AxisChange recalculates the scale ranges from the current curves and must come before
        ' Refresh, or the repaint would use stale axis limits.
        zchtcurve.AxisChange()
        zchtcurve.Refresh()
    End Sub
    ''' <summary>
    ''' Plots one smoothed blue curve of d_westar against d_wfreq on the form's zchtMasterCurvewit
    ''' chart. The legend names it with the analysis temperature d_vmatwmanatemp, and any earlier
    ''' curves are cleared first.
    ''' </summary>
    Public Sub DrawMasterCurveWit(ByVal d_wfreq() As Double, ByVal d_westar() As Double)
        Dim s_tempunit As String
        If iUNITS = 0 Then
            s_tempunit = s_ustemp
        Else
            s_tempunit = s_sitemp
        End If
        Dim mypane As ZedGraph.GraphPane ' Create instance of GraphPane 
        mypane = zchtMasterCurvewit.GraphPane ' Get reference to GraphPane

        mypane.Title.Text = "Master Curves"
        mypane.Title.FontSpec.FontColor = Color.Black
        mypane.Title.FontSpec.Family = "Times New Roman"
        mypane.Title.FontSpec.Size = 22
        mypane.Title.FontSpec.IsBold = False

        ' X axis
        mypane.XAxis.Type = ZedGraph.AxisType.Log
        mypane.XAxis.Title.Text = "Reduced Frequency (Hz)"
        mypane.XAxis.Title.FontSpec.FontColor = Color.Black
        mypane.XAxis.Title.FontSpec.Family = "Times New Roman"
        mypane.XAxis.Title.FontSpec.Size = 22
        mypane.XAxis.Title.FontSpec.IsBold = False
        mypane.XAxis.MajorGrid.IsVisible = True
        mypane.XAxis.MinorGrid.IsVisible = False
        mypane.XAxis.MajorGrid.Color = Color.Black
        mypane.XAxis.MinorGrid.Color = Color.Gray

        mypane.XAxis.MajorGrid.DashOff = -1
        mypane.XAxis.MinorGrid.DashOff = -1
        mypane.XAxis.Scale.MajorStep = 1
        mypane.XAxis.Scale.MinorStep = 1
        mypane.XAxis.MinorTic.IsAllTics = False

        mypane.XAxis.Scale.FontSpec.Size = 16
        mypane.XAxis.Scale.FontSpec.Family = "Times New Roman"
        mypane.XAxis.Scale.FontSpec.IsBold = False

        '------- Y axis 
        mypane.YAxis.Type = ZedGraph.AxisType.Log
        mypane.YAxis.Title.Text = "Dynamic Modulus, |E*| (" & sSTRESSUNIT & ")"

        mypane.YAxis.Title.FontSpec.FontColor = Color.Black
        mypane.YAxis.Title.FontSpec.Family = "Times New Roman"
        mypane.YAxis.Title.FontSpec.Size = 20
        mypane.YAxis.Title.FontSpec.IsBold = False
        mypane.YAxis.MajorGrid.IsVisible = True
        mypane.YAxis.MinorGrid.IsVisible = False
        mypane.YAxis.MajorGrid.Color = Color.Black
        mypane.YAxis.MinorGrid.Color = Color.Gray
        mypane.YAxis.MajorGrid.DashOff = -1
        mypane.YAxis.MinorGrid.DashOff = -1
        mypane.YAxis.Scale.MajorStep = 1
        mypane.YAxis.Scale.MinorStep = 1
        mypane.YAxis.MinorTic.IsAllTics = False

        mypane.YAxis.Scale.FontSpec.Size = 16
        mypane.YAxis.Scale.FontSpec.Family = "Times New Roman"
        mypane.YAxis.Scale.FontSpec.IsBold = False

        'clean curves
        If mypane.CurveList.Count > 0 Then
            Dim i As Integer
            For i = 0 To mypane.CurveList.Count - 1
                mypane.CurveList.RemoveAt(0)
            Next
        End If

        Dim k As Integer
        ' These are single-slot arrays holding one point list and one curve, so the code indexes
        ' slot 0 throughout.
        Dim list(0) As Object ' Array of pointPairList
        Dim mycurve(0) As ZedGraph.LineItem ' Array of curves

        ' Add a curve
        list(0) = New ZedGraph.PointPairList ' Create array of pointPairList
        ' Exactly indices 0 through 20 are read, so both input arrays must hold at least 21
        ' values, and values beyond index 20 are ignored.
        For k = 0 To 20
            CType(list(0), ZedGraph.PointPairList).Add(d_wfreq(k), d_westar(k))
        Next
        ' Add a blue line with star symbols, populated with data from pointPairList array
        mycurve(0) = mypane.AddCurve("|E*| @ Analysis Temperature " & FormatNumber(d_vmatwmanatemp, 1) & s_tempunit, CType(list(0), ZedGraph.PointPairList), Color.Blue, ZedGraph.SymbolType.Star)
        ' A solid line of width 2 with 10-point star symbols makes the measured points stand out
        ' over the smoothed line.
        mycurve(0).Line.Style = Drawing2D.DashStyle.Solid
        mycurve(0).Line.Width = 2
        mycurve(0).Line.IsSmooth = True 'spline fit smoothes the data
        mycurve(0).Symbol.Size = 10


        ' Fill the axis background with a color gradient
        mypane.Chart.Fill = New ZedGraph.Fill(Color.FromKnownColor(KnownColor.Info), Color.FromKnownColor(KnownColor.Info), 45.0F)

        ' orient legend vertically if False, horizontally if True
        mypane.Legend.Position = ZedGraph.LegendPos.BottomCenter ' put legend at bottom of chart
        mypane.Legend.IsHStack = True
        mypane.Legend.FontSpec.Family = "Times New Roman"
        mypane.Legend.FontSpec.Size = 18
        mypane.Legend.FontSpec.IsBold = False
        mypane.Legend.FontSpec.FontColor = Color.Black

        ' Fill the pane background with a color gradient
        mypane.Fill = New ZedGraph.Fill(Color.Bisque, Color.WhiteSmoke, 45.0F)

        zchtMasterCurvewit.AxisChange()
        zchtMasterCurvewit.Refresh()
    End Sub
    ''' <summary>
    ''' Same styling as DrawMasterCurveWit on zchtMasterCurvewit, but it leaves the chart empty,
    ''' which puts the pane into a blank state before data is plotted.
    ''' </summary>
    Public Sub DrawMasterCurveWitInitial()

        Dim s_tempunit As String
        If iUNITS = 0 Then
            s_tempunit = s_ustemp
        Else
            s_tempunit = s_sitemp
        End If
        Dim mypane As ZedGraph.GraphPane ' Create instance of GraphPane 
        mypane = zchtMasterCurvewit.GraphPane ' Get reference to GraphPane

        mypane.Title.Text = "Master Curves"
        mypane.Title.FontSpec.FontColor = Color.Black
        mypane.Title.FontSpec.Family = "Times New Roman"
        mypane.Title.FontSpec.Size = 22
        mypane.Title.FontSpec.IsBold = False

        ' X axis
        mypane.XAxis.Type = ZedGraph.AxisType.Log
        mypane.XAxis.Title.Text = "Reduced Frequency (Hz)"
        mypane.XAxis.Title.FontSpec.FontColor = Color.Black
        mypane.XAxis.Title.FontSpec.Family = "Times New Roman"
        mypane.XAxis.Title.FontSpec.Size = 22
        mypane.XAxis.Title.FontSpec.IsBold = False
        mypane.XAxis.MajorGrid.IsVisible = True
        mypane.XAxis.MinorGrid.IsVisible = False
        mypane.XAxis.MajorGrid.Color = Color.Black
        mypane.XAxis.MinorGrid.Color = Color.Gray

        mypane.XAxis.MajorGrid.DashOff = -1
        mypane.XAxis.MinorGrid.DashOff = -1
        mypane.XAxis.Scale.MajorStep = 1
        mypane.XAxis.Scale.MinorStep = 1
        mypane.XAxis.MinorTic.IsAllTics = False

        mypane.XAxis.Scale.FontSpec.Size = 16
        mypane.XAxis.Scale.FontSpec.Family = "Times New Roman"
        mypane.XAxis.Scale.FontSpec.IsBold = False

        '------- Y axis 
        mypane.YAxis.Type = ZedGraph.AxisType.Log
        mypane.YAxis.Title.Text = "Dynamic Modulus, |E*| (" & sSTRESSUNIT & ")" ' | |E*|, (psi) |

        mypane.YAxis.Title.FontSpec.FontColor = Color.Black
        mypane.YAxis.Title.FontSpec.Family = "Times New Roman"
        mypane.YAxis.Title.FontSpec.Size = 20
        mypane.YAxis.Title.FontSpec.IsBold = False
        mypane.YAxis.MajorGrid.IsVisible = True
        mypane.YAxis.MinorGrid.IsVisible = False
        mypane.YAxis.MajorGrid.Color = Color.Black
        mypane.YAxis.MinorGrid.Color = Color.Gray
        mypane.YAxis.MajorGrid.DashOff = -1
        mypane.YAxis.MinorGrid.DashOff = -1
        mypane.YAxis.Scale.MajorStep = 1
        mypane.YAxis.Scale.MinorStep = 1
        mypane.YAxis.MinorTic.IsAllTics = False

        mypane.YAxis.Scale.FontSpec.Size = 16
        mypane.YAxis.Scale.FontSpec.Family = "Times New Roman"
        mypane.YAxis.Scale.FontSpec.IsBold = False

        'clean curves
        If mypane.CurveList.Count > 0 Then
            Dim i As Integer
            For i = 0 To mypane.CurveList.Count - 1
                mypane.CurveList.RemoveAt(0)
            Next
        End If

        ' Fill the axis background with a color gradient
        mypane.Chart.Fill = New ZedGraph.Fill(Color.FromKnownColor(KnownColor.Info), Color.FromKnownColor(KnownColor.Info), 45.0F)

        ' orient legend vertically if False, horizontally if True
        mypane.Legend.Position = ZedGraph.LegendPos.BottomCenter ' put legend at bottom of chart
        mypane.Legend.IsHStack = True
        mypane.Legend.FontSpec.Family = "Times New Roman"
        mypane.Legend.FontSpec.Size = 18
        mypane.Legend.FontSpec.IsBold = False
        mypane.Legend.FontSpec.FontColor = Color.Black

        ' Fill the pane background with a color gradient
        mypane.Fill = New ZedGraph.Fill(Color.Bisque, Color.WhiteSmoke, 45.0F)

        zchtMasterCurvewit.AxisChange()
        zchtMasterCurvewit.Refresh()
    End Sub
    ''' <summary>
    ''' Removes the curve at index 1 from zchtAna and keeps curve 0. One call removes only one
    ''' curve, so with three curves present a call leaves two, and the former index 2 moves to index
    ''' 1.
    ''' </summary>
    Public Sub DeleteMasterCurveAnaTemp()
        Dim s_tempunit As String
        If iUNITS = 0 Then
            s_tempunit = s_ustemp
        Else
            s_tempunit = s_sitemp
        End If
        Dim mypane As ZedGraph.GraphPane
        mypane = zchtAna.GraphPane

        'clean curves
        If mypane.CurveList.Count > 1 Then 'keep initial exp data only
            ' The guard of more than one curve means a chart holding only its first curve, or
            ' none, is left unchanged.
            mypane.CurveList.RemoveAt(1) ' delete 1st created curve
        End If

        zchtAna.AxisChange()
        zchtAna.Refresh()
    End Sub
    ''' <summary>
    ''' Replaces the caller's jagged array, because a is ByRef, with a new one of dim0+1 rows of
    ''' dim1+1 columns each. Values inside the old bounds are copied, cells outside them are set to
    ''' 0, and cells beyond the new bounds are dropped. Both dims are upper bounds, not lengths.
    ''' </summary>
    Public Sub redim2ddoublearray(ByRef a As Double()(), ByVal dim0 As Integer, ByVal dim1 As Integer) 'dim1 array length = column numbers ie y-data, dim0 array length = row numbers ie x-data


        Dim tempArray As Double()() = New Double(a.GetUpperBound(0))() {} 'temporary array to hold data input
        Dim redimArray As Double()() = New Double(dim0)() {} ' array for redim with elements=dim

        Dim i As Integer, j As Integer
        For i = 0 To a.GetUpperBound(0)
            tempArray(i) = New Double(a(i).GetUpperBound(0)) {}
        Next i

        tempArray = a 'set temp array to original array

        ' Every row of the result is allocated at the full new width, even when the source rows
        ' have different lengths.
        For i = 0 To dim0
            redimArray(i) = New Double(dim1) {}
        Next i

        ' For example, a 2-row by 3-column array with dim0 = 2 and dim1 = 1 gives 3 rows by 2
        ' columns. The first two rows keep their first two values, the third column is lost, and
        ' the new third row is all zeros.
        For i = 0 To dim0
            For j = 0 To dim1
                ' Rows and columns are bounds-checked separately, so a ragged source row that is
                ' shorter than dim1 is padded only past its own end.
                If i <= tempArray.GetUpperBound(0) Then 'row boundary
                    If j <= tempArray(i).GetUpperBound(0) Then 'column boundary
                        redimArray(i)(j) = tempArray(i)(j)
                    Else
                        redimArray(i)(j) = 0 'pad array with additional elements as zeros
                    End If
                Else
                    If j <= dim1 Then 'column boundary
                        redimArray(i)(j) = 0 'pad array with additional elements as zeros
                    Else
                        redimArray(i)(j) = 0 'pad array with additional elements as zeros
                    End If
                End If
            Next j
        Next i

        a = New Double(dim0)() {}
        For i = 0 To dim0
            a(i) = New Double(dim1) {}
        Next i
        ' After this assignment the caller's variable refers to the newly built array.
        a = redimArray

        tempArray = Nothing
        redimArray = Nothing
    End Sub
    ''' <summary>
    ''' Returns a copy of array1 one element shorter, with the element at indexx removed and later
    ''' elements shifted down by one. For example, {5, 6, 7, 8} with indexx 1 gives {5, 7, 8}.
    ''' ParamArray lets the caller pass an array or a list of values, and the caller must use the
    ''' return value.
    ''' </summary>
    Public Function DArrayremove(ByVal indexx As Integer, ByVal ParamArray array1 As Double()) As Double()
        'remove ith element from array1, return dim=n-1 array, 07/2011

        '*************************************dynamic redim 1d double array*************************************************

        Dim برداشت_(array1.GetUpperBound(0) - 1) As Double 'بر----array temp
        Dim i As Integer
        ' The copy runs to the old upper bound minus one and reads i + 1 from indexx onward, so it
        ' never reads past the source array. If indexx is beyond the last index, only the final
        ' element is dropped.
        For i = 0 To array1.GetUpperBound(0) - 1
            If i < indexx Then
                برداشت_(i) = array1(i)
            ElseIf i >= indexx Then
                برداشت_(i) = array1(i + 1)
            End If
        Next i

        ReDim array1(array1.GetUpperBound(0) - 1)
        array1 = برداشت_

        ' Returns the new shorter array, not the caller's original one.
        Return array1
    End Function
    ''' <summary>
    ''' Integer version of DArrayremove with the same shifting rule. For example, {1, 2, 3} with
    ''' indexx 0 gives {2, 3}.
    ''' </summary>
    Public Function IArrayremove(ByVal indexx As Integer, ByVal ParamArray array1 As Integer()) As Integer()
        'remove ith element from array1, return dim=n-1 array, 07/2011

        '*************************************dynamic redim 1d integer array*************************************************

        Dim برداشت_(array1.GetUpperBound(0) - 1) As Integer 'بر----array temp
        Dim i As Integer
        ' Elements below indexx are copied in place, and elements from indexx onward take the
        ' value one slot to their right.
        For i = 0 To array1.GetUpperBound(0) - 1
            If i < indexx Then
                برداشت_(i) = array1(i)
            ElseIf i >= indexx Then
                برداشت_(i) = array1(i + 1)
            End If
        Next i

        ReDim array1(array1.GetUpperBound(0) - 1)
        array1 = برداشت_

        Return array1
    End Function
    ''' <summary>
    ''' Linearly interpolates a Poisson value at interfreq from paired arrays, where freq is
    ''' expected in ascending order. Frequencies below the first entry return poiss(0), and
    ''' frequencies at or above the last entry return the last poiss value.
    ''' </summary>
    Public Function InterFreqPoiss(ByVal freq() As Double, ByVal poiss() As Double, ByVal interfreq As Double) As Double

        Dim i As Integer
        Dim interpoiss As Double = 0
        If interfreq < freq(0) Then
            interpoiss = poiss(0)
        ElseIf interfreq >= freq(freq.GetUpperBound(0)) Then
            ' Clamping at both ends means no extrapolation happens, so results outside the table
            ' range stay flat.
            interpoiss = poiss(poiss.GetUpperBound(0))
        Else
            ' The scan looks for the interval that holds interfreq. For example, freq {1, 10} with
            ' poiss {0.3, 0.4} at interfreq 4 gives 0.3 + (0.1 / 9) * 3, about 0.3333.
            For i = 0 To freq.GetUpperBound(0)
                If i <= freq.GetUpperBound(0) - 1 Then
                    If interfreq > freq(i) And interfreq < freq(i + 1) Then
                        ' Slope between neighbouring points times the distance from the lower
                        ' frequency, added to the lower Poisson value.
                        interpoiss = poiss(i) + (poiss(i + 1) - poiss(i)) / (freq(i + 1) - freq(i)) * (interfreq - freq(i))
                        Exit For
                    ElseIf interfreq = freq(i) Then
                        interpoiss = poiss(i)
                        Exit For
                    ElseIf freq(i) = 2000 Then
                        ' come out of loop without going outside subscript range
                        Exit For
                    End If
                End If
            Next i
        End If

        ' If the loop ends without matching any branch, the initial value of 0 is returned.
        Return interpoiss
    End Function

    ''' <summary>
    ''' Wired through Handles to the user material grid's CellContentClick event. The body is empty,
    ''' so clicks on cell content trigger no action here.
    ''' </summary>
    Private Sub dgVMatUser_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVMatUser.CellContentClick

    End Sub
End Class
