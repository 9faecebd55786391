''' <summary>
''' Builds plot labels for a time history of the response selected by the shared code i_SelResponse,
''' and works out layer positions from cumulative thicknesses. It also splits response points into
''' per-layer jagged arrays, storing each intermediate result in shared fields for other code to
''' read. ResponsePoint translates between grid coordinates and point numbers in arrays indexed by Z
''' row, then Y column. StaticResponseVar keeps shared per-point string and coordinate arrays that
''' Reinitialize empties, and UMatConstants holds three private 32-element integer arrays.
''' </summary>
Module OtherFunction
  Public Sub GraphTitle()
    ' Codes group as 13 to 15 displacement, 1 to 3 normal stress, 7 to 9 shear stress, 4 to 6
    ' normal strain and 10 to 12 shear strain; any other value leaves s_GraphTitle as it was.
    If i_SelResponse = 13 Then
      s_GraphTitle = "Displacement X Direction Vs Time"
    ElseIf i_SelResponse = 14 Then
      s_GraphTitle = "Displacement in Y Direction Vs Time"
    ElseIf i_SelResponse = 15 Then
      s_GraphTitle = "Displacement in Z Direction Vs Time"

    ElseIf i_SelResponse = 1 Then
      s_GraphTitle = "Normal Stress in X Direction Vs Time"
    ElseIf i_SelResponse = 2 Then
      s_GraphTitle = "Normal Stress in Y Direction Vs Time"
    ElseIf i_SelResponse = 3 Then
      s_GraphTitle = "Normal Stress in Z Direction Vs Time"

    ElseIf i_SelResponse = 7 Then
      s_GraphTitle = "Shear Stress in XY Direction Vs Time"
    ElseIf i_SelResponse = 8 Then
      s_GraphTitle = "Shear Stress in XZ Direction Vs Time"
    ElseIf i_SelResponse = 9 Then
      s_GraphTitle = "Shear Stress in YZ Direction Vs Time"

    ElseIf i_SelResponse = 4 Then
      s_GraphTitle = "Normal Strain in X Direction Vs Time"
    ElseIf i_SelResponse = 5 Then
      s_GraphTitle = "Normal Strain in Y Direction Vs Time"
    ElseIf i_SelResponse = 6 Then
      s_GraphTitle = "Normal Strain in Z Direction Vs Time"

    ElseIf i_SelResponse = 10 Then
      s_GraphTitle = "Shear Strain in XY Direction Vs Time"
    ElseIf i_SelResponse = 11 Then
      s_GraphTitle = "Shear Strain in XZ Direction Vs Time"
    ElseIf i_SelResponse = 12 Then
      s_GraphTitle = "Shear Strain in YZ Direction Vs Time"

    End If
  End Sub


  Public Sub YAxisTitle()
    ' Uses the same code grouping as GraphTitle and appends the matching unit string, so code 2
    ' with s_StressUnit "kPa" gives "Normal Stress Y-Y (kPa )"; an unlisted code leaves
    ' s_YaxisTitle unchanged.
    If i_SelResponse = 13 Then
      s_YaxisTitle = "Disp X (" + s_DispUnit + " )"
    ElseIf i_SelResponse = 14 Then
      s_YaxisTitle = "Disp Y (" + s_DispUnit + " )"
    ElseIf i_SelResponse = 15 Then
      s_YaxisTitle = "Disp Z (" + s_DispUnit + " )"

    ElseIf i_SelResponse = 1 Then
      s_YaxisTitle = "Normal Stress X-X (" + s_StressUnit + " )"
    ElseIf i_SelResponse = 2 Then
      s_YaxisTitle = "Normal Stress Y-Y (" + s_StressUnit + " )"
    ElseIf i_SelResponse = 3 Then
      s_YaxisTitle = "Normal Stress Z-Z (" + s_StressUnit + " )"

    ElseIf i_SelResponse = 7 Then
      s_YaxisTitle = "Shear Stress XY (" + s_StressUnit + " )"
    ElseIf i_SelResponse = 8 Then
      s_YaxisTitle = "Shear Stress XZ (" + s_StressUnit + " )"
    ElseIf i_SelResponse = 9 Then
      s_YaxisTitle = "Shear Stress YZ (" + s_StressUnit + " )"

    ElseIf i_SelResponse = 4 Then
      s_YaxisTitle = "Normal Strain X-X (" + s_StrainUnit + " )"
    ElseIf i_SelResponse = 5 Then
      s_YaxisTitle = "Normal Strain Y-Y (" + s_StrainUnit + " )"
    ElseIf i_SelResponse = 6 Then
      s_YaxisTitle = "Normal Strain Z-Z (" + s_StrainUnit + " )"

    ElseIf i_SelResponse = 10 Then
      s_YaxisTitle = "Shear Strain XY (" + s_StrainUnit + " )"
    ElseIf i_SelResponse = 11 Then
      s_YaxisTitle = "Shear Strain XZ (" + s_StrainUnit + " )"
    ElseIf i_SelResponse = 12 Then
      s_YaxisTitle = "Shear Strain YZ (" + s_StrainUnit + " )"

    End If
  End Sub


  Public Function LayerImageIndex(ByVal LayerNo As Integer, ByVal NoofLayer As Integer) As Integer
    Dim ImageIndex As Integer
    ' Returns 0 for the first layer, 1 for an interior layer and 2 for the last. With a single
    ' layer the first branch wins, so it returns 0. A LayerNo outside 1 to NoofLayer falls through
    ' and returns the default 0.
    If LayerNo = 1 Then
      ImageIndex = 0
    ElseIf LayerNo > 1 And LayerNo < NoofLayer Then
      ImageIndex = 1
    ElseIf LayerNo = NoofLayer Then
      ImageIndex = 2
    End If
    Return ImageIndex
  End Function
  Public Function ZMaxMin(ByVal LayerNo As Integer, ByVal LayerThick() As Double) As Double()
    ' Z(0) is the summed thickness of all layers before LayerNo and Z(1) adds this layer's own
    ' thickness. For example, thicknesses {2, 3, 4} with LayerNo 2 give {2, 5}. The layer count is
    ' the array upper bound plus one; an out-of-range LayerNo returns {0, 0}.
    Dim Z(1) As Double
    If LayerNo = 1 Then
      Z(0) = 0.0#
      Z(1) = LayerThick(0)
    ElseIf LayerNo > 1 And LayerNo < LayerThick.GetUpperBound(0) + 1 Then
      Z(0) = 0.0#
      For i = 0 To LayerNo - 2
        Z(0) = Z(0) + LayerThick(i)
      Next
      Z(1) = 0.0#
      For i = 0 To LayerNo - 1
        Z(1) = Z(1) + LayerThick(i)
      Next
    ElseIf LayerNo = LayerThick.GetUpperBound(0) + 1 Then
      Z(0) = 0.0#
      For i = 0 To LayerNo - 2
        Z(0) = Z(0) + LayerThick(i)
      Next
      Z(1) = 0.0#
      For i = 0 To LayerNo - 1
        Z(1) = Z(1) + LayerThick(i)
      Next
    End If
    Return Z
  End Function
  Public Sub LayerPointsFinalSpliter(ByVal Y()() As Double, ByVal Z()() As Double, ByVal layerminZ As Double, ByVal layermaxZ As Double)
    Dim NoofZSplitedResPointtoLayerJagg0 As Integer
    Dim SplitResPointtoLayerJagg1() As Integer
    Dim Y0DIM As Integer = Y.GetUpperBound(0)
    Dim ZZ_YList() As Double
    Dim ZZ_YListDim1 As Integer
    Dim ListZListNoinEachZList() As Integer
    Dim JaggSplitResPointtoLayerY()() As Double
    Dim JaggSplitResPointtoLayerZ()() As Double
    Dim LayerZList()() As Double
    Dim Z0DIM As Integer = Z.GetUpperBound(0)

       
    ' The number of rows of the split comes first, then the per-row upper bounds; both use the
    ' same Z range, so the two stay consistent.
    NoofZSplitedResPointtoLayerJagg0 = NoofZSplitedResPointtoLayerDim(Z, Z0DIM, layerminZ, layermaxZ)

    ReDim SplitResPointtoLayerJagg1(NoofZSplitedResPointtoLayerJagg0)
    SplitResPointtoLayerJagg1 = SplitResPointtoLayerJaggDim(Z, Z0DIM, layerminZ, layermaxZ)


    ' Records the row count and per-row upper bounds in JAGG0_DIM and JAGG1_DIM for use after this
    ' method returns.
    JAGGDIM(NoofZSplitedResPointtoLayerJagg0)
    JAGG0_DIM = NoofZSplitedResPointtoLayerJagg0
    JAGG1_DIM = SplitResPointtoLayerJagg1

    ReDim JaggSplitResPointtoLayerY(NoofZSplitedResPointtoLayerJagg0)
    ReDim LayerZList(NoofZSplitedResPointtoLayerJagg0)


    ' Each row is sized from the per-row bounds, though the function results assigned below
    ' replace both arrays entirely.
    For m = 0 To NoofZSplitedResPointtoLayerJagg0
      ReDim JaggSplitResPointtoLayerY(m)(SplitResPointtoLayerJagg1(m))
      ReDim LayerZList(m)(SplitResPointtoLayerJagg1(m))
    Next
    YY_YLIST(NoofZSplitedResPointtoLayerJagg0, SplitResPointtoLayerJagg1)
    ZZ_ZLIST(NoofZSplitedResPointtoLayerJagg0, SplitResPointtoLayerJagg1)

    JaggSplitResPointtoLayerY = SplitResPointtoLayerY(Y, Y0DIM, Z, Z0DIM, NoofZSplitedResPointtoLayerJagg0, SplitResPointtoLayerJagg1, layerminZ, layermaxZ)
    LayerZList = SplitResPointtoLayerZ(Z, Z0DIM, NoofZSplitedResPointtoLayerJagg0, SplitResPointtoLayerJagg1, layerminZ, layermaxZ)

    ' Exposes the per-layer Y and Z points through the shared fields YY_Y and ZZ_Z.
    YY_Y = JaggSplitResPointtoLayerY

    ZZ_Z = LayerZList

    ' ZZ_YList is built from the split Y rows, and its upper bound sets the row count of the
    ' second jagged array. That array regroups the Z values per entry of that list, with each row
    ' sized from NoofYZineachrowListJaggNo.
    ReDim ZZ_YList(-1)
    ZZ_YList = YList(JaggSplitResPointtoLayerY, NoofZSplitedResPointtoLayerJagg0, SplitResPointtoLayerJagg1)
    ZZ_YListDim1 = ZZ_YList.GetUpperBound(0)
    ReDim ListZListNoinEachZList(ZZ_YListDim1)
    ListZListNoinEachZList = NoofYZineachrowListJaggNo(JaggSplitResPointtoLayerY, NoofZSplitedResPointtoLayerJagg0, SplitResPointtoLayerJagg1, ZZ_YList)

    ReDim JaggSplitResPointtoLayerZ(ZZ_YListDim1)
    For q = 0 To ZZ_YListDim1
      Dim ZstepNo As Integer = ListZListNoinEachZList(q)
      ReDim JaggSplitResPointtoLayerZ(q)(ZstepNo)
    Next
    JaggSplitResPointtoLayerZ = ZList(JaggSplitResPointtoLayerY, NoofZSplitedResPointtoLayerJagg0, SplitResPointtoLayerJagg1, LayerZList, ZZ_YList)


    ' DefJagg receives the regrouped dimensions before the regrouped Z lists and the Y list are
    ' published in ZZListToY and Y_YList.
    DefJagg(ZZ_YListDim1, ListZListNoinEachZList)
    ZZListToY = JaggSplitResPointtoLayerZ

    Y_YList = ZZ_YList
  End Sub

  Public Function MaxNoYLayerMap(ByVal Val()() As Double, ByVal Val0Dim As Integer, ByVal Val1Dim() As Integer, ByVal MaxDist As Double) As Double
    ' Scans rows 0 to Val0Dim and columns 0 to Val1Dim(i), so Val(0)(0) must exist. A nonzero
    ' MaxDist overrides the result when larger: a data maximum of 4.5 with MaxDist 6 gives 6,
    ' while MaxDist 0 is ignored.
    MaxNoYLayerMap = Val(0)(0)
    For i = 0 To Val0Dim
      For j = 0 To Val1Dim(i)
        If MaxNoYLayerMap < Val(i)(j) Then
          MaxNoYLayerMap = Val(i)(j)
        End If
      Next
    Next
    If MaxDist <> 0.0# And MaxDist > MaxNoYLayerMap Then
      MaxNoYLayerMap = MaxDist
    End If
  End Function

  Public Function MinNoYLayerMap(ByVal Val()() As Double, ByVal Val0Dim As Integer, ByVal Val1Dim() As Integer, ByVal MaxDist As Double) As Double
    ' The result is clamped so it never exceeds zero: a data minimum of 1.2 returns 0 and -3
    ' returns -3. MaxDist is not read.
    MinNoYLayerMap = Val(0)(0)
    For i = 0 To Val0Dim
      For j = 0 To Val1Dim(i)
        If MinNoYLayerMap > Val(i)(j) Then
          MinNoYLayerMap = Val(i)(j)
        End If
      Next
    Next
    If MinNoYLayerMap > 0.0# Then
      MinNoYLayerMap = 0.0#
    End If
  End Function

  Public Sub ResponseFile()
  End Sub
End Module

Public Class ResponsePoint
  ''' <summary>
  ''' Every function here reads the grids as one row per Z level. Each row's first Z entry
  ''' identifies that level, and point numbers sit at the same row and column as their coordinates.
  ''' </summary>
  Public Shared Function PointNo(ByVal d_DY()() As Double, ByVal d_DZ()() As Double, ByVal d_Y As Double, ByVal d_Z As Double, ByVal i_Pointno()() As Integer) As Integer
    Dim i_ZPoint, i_YPoint As Integer
    i_ZPoint = 0
    i_YPoint = 0

    ' Matching uses exact Double equality and keeps the first hit; with no match the row stays 0.
    For i = 0 To d_DZ.GetUpperBound(0)
      If d_DZ(i)(0) = d_Z Then
        i_ZPoint = i
        Exit For
      End If
    Next
    ' The column bound comes from the d_DZ row, so d_DY(i_ZPoint) must have at least as many
    ' entries. With no exact Y match, column 0 is used.
    For i = 0 To d_DZ(i_ZPoint).GetUpperBound(0)
      If d_DY(i_ZPoint)(i) = d_Y Then
        i_YPoint = i
        Exit For
      End If
    Next
    Return i_Pointno(i_ZPoint)(i_YPoint)
  End Function

  Public Shared Function PointsY(ByVal d_DY()() As Double, ByVal pointno1 As Integer, ByVal d_Pointno()() As Integer) As Double
    Dim i_ZPoint, i_YPoint As Integer
    i_ZPoint = 0
    i_YPoint = 0
    ' Uses a linear search for the first cell holding pointno1. GoTo leaves both loops at once,
    ' and an unfound number reads position (0, 0).
    For i = 0 To d_Pointno.GetUpperBound(0)
      For j = 0 To d_Pointno(i).GetUpperBound(0)
        If d_Pointno(i)(j) = pointno1 Then
          i_ZPoint = i
          i_YPoint = j
          GoTo PointFound
        End If
      Next
    Next
PointFound:
    Return d_DY(i_ZPoint)(i_YPoint)
  End Function
  Public Shared Function PointsZ(ByVal d_DZ()() As Double, ByVal pointno1 As Integer, ByVal d_Pointno()() As Integer) As Double
    Dim i_ZPoint, i_YPoint As Integer
    i_ZPoint = 0
    i_YPoint = 0
    ' Uses the same search as PointsY but returns the Z coordinate, so both functions agree on
    ' which cell a point number refers to.
    For i = 0 To d_Pointno.GetUpperBound(0)
      For j = 0 To d_Pointno(i).GetUpperBound(0)
        If d_Pointno(i)(j) = pointno1 Then
          i_ZPoint = i
          i_YPoint = j
          GoTo PointFound
        End If
      Next
    Next
PointFound:
    Return d_DZ(i_ZPoint)(i_YPoint)
  End Function

  Public Shared Function ZMaxMinIndex(ByVal d_ZMaxMin() As Double, ByVal d_DZ()() As Double) As Integer()
    Dim i_ZMaxMinIndex(1) As Integer
    ' There is no early exit, so the last matching row wins, and an unmatched bound keeps index 0.
    ' Rows starting at Z 0, 2, 5 with d_ZMaxMin {2, 5} give {1, 2}.
    For i = 0 To d_DZ.GetUpperBound(0)
      If d_DZ(i)(0) = d_ZMaxMin(0) Then
        i_ZMaxMinIndex(0) = i
      End If
      If d_DZ(i)(0) = d_ZMaxMin(1) Then
        i_ZMaxMinIndex(1) = i
      End If
    Next

    Return i_ZMaxMinIndex
  End Function


End Class

Public Class StaticResponseVar

  ''' <summary>
  ''' Each string array is one per-point column of response values, paired with the x, y and z
  ''' coordinate arrays.
  ''' </summary>
  Friend Shared sSxx(0), sSyy(0), sSzz(0), sTxy(0), sTxz(0), sTyz(0), sexx(0), seyy(0), sezz(0), sgxy(0), sgxz(0), sgyz(0), sdx(0), sdy(0), sdz(0), sPointNo(0), sP1(0), sP2(0), sP3(0) As String
  Friend Shared x(0), y(0), z(0) As Double
  Friend Shared Noofpoints As Integer = 0

  ''' <summary>
  ''' ReDim without Preserve discards all stored values, leaving every array with the single element
  ''' 0 and the point count at zero.
  ''' </summary>
  Public Shared Sub Reinitialize()
    ReDim sSxx(0)
    ReDim sSyy(0)
    ReDim sSzz(0)
    ReDim sTxy(0)
    ReDim sTxz(0)
    ReDim sTyz(0)
    ReDim sexx(0)
    ReDim seyy(0)
    ReDim sezz(0)
    ReDim sgxy(0)
    ReDim sgxz(0)
    ReDim sgyz(0)
    ReDim sdx(0)
    ReDim sdy(0)
    ReDim sdz(0)
    ReDim sPointNo(0)
    ReDim sP1(0)
    ReDim sP2(0)
    ReDim sP3(0)
    ReDim x(0)
    ReDim y(0)
    ReDim z(0)
    Noofpoints = 0

  End Sub
End Class

Public Class UMatConstants
  ''' <summary>
  ''' Each array has indices 0 to 31.
  ''' </summary>
  Private iMrUpperLimit(31), iMrLowerLimit(31) As Integer
  Private iMrTypical(31) As Integer

End Class
