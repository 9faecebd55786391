' Filters and regroups jagged arrays of point coordinates in which row i of Y and row i of Z hold
' the same points, position by position. SplitResPointtoLayerJaggDim and
' NoofZSplitedResPointtoLayerDim scan Z for values within [MinZ, MaxZ]. They return the per-layer
' upper bounds and the last layer index that SplitResPointtoLayerZ and SplitResPointtoLayerY
' expect, so they must run first with the same Z and bounds. YList, NoofYZineachrowListJaggNo and
' ZList group Z values by distinct Y value, while the ReDim helpers size the module-level arrays
' and discard their earlier contents.
Imports System.Math
Module JaggVar
    Friend Y_YList() As Double
    Friend ZZListToY()() As Double
    Friend YY_Y()() As Double
    Friend ZZ_Z()() As Double
    Friend Min_Y As Double
    Friend MAX_Y As Double
    Friend MAX_Z As Double
    Friend Min_Z As Double
    Friend JAGG0_DIM As Integer 'Dim of Layers available
    Friend JAGG1_DIM() As Integer
    ''' <summary>
    ''' ReDim without Preserve gives JAGG1_DIM VAL + 1 zeroed elements and loses any earlier values;
    ''' VAL = 3 yields indices 0 to 3.
    ''' </summary>
    Public Sub JAGGDIM(ByVal VAL As Integer)
        ReDim JAGG1_DIM(VAL)
    End Sub
    ''' <summary>
    ''' Makes YY_Y IndexofY + 1 rows, with row i holding jaggeddim(i) + 1 slots, since both are
    ''' inclusive upper bounds. jaggeddim needs at least IndexofY + 1 entries, or the loop throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public Sub YY_YLIST(ByVal IndexofY As Integer, ByVal jaggeddim() As Integer)
        ReDim YY_Y(IndexofY)
        For i As Integer = 0 To IndexofY
            ReDim YY_Y(i)(jaggeddim(i))
        Next
    End Sub
    ''' <summary>
    ''' Same shaping as YY_YLIST, applied to ZZ_Z; an upper-bound array like the one
    ''' SplitResPointtoLayerJaggDim returns fits directly.
    ''' </summary>
    Public Sub ZZ_ZLIST(ByVal IndexofZ As Integer, ByVal jaggeddim() As Integer)
        ReDim ZZ_Z(IndexofZ)
        For i As Integer = 0 To IndexofZ
            ReDim ZZ_Z(i)(jaggeddim(i))
        Next
    End Sub
    ''' <summary>
    ''' Sizes Y_YList to indices 0 to IndexofY and gives ZZListToY a row of jaggeddim(i) + 1 slots
    ''' per index, the same shape as YList's result paired with NoofYZineachrowListJaggNo's
    ''' per-value upper bounds.
    ''' </summary>
    Public Sub DefJagg(ByVal IndexofY As Integer, ByVal jaggeddim() As Integer)
        ReDim Y_YList(IndexofY)
        ReDim ZZListToY(IndexofY)
        For i As Integer = 0 To IndexofY
            ReDim ZZListToY(i)(jaggeddim(i))
        Next
    End Sub
    ''' <summary>
    ''' Packs each input row that has at least one Z within [MinZ, MaxZ] into the next output row,
    ''' so rows without such values leave no gap. Example: Z = {{1,5,2},{9,9},{3,4}} with range 1 to
    ''' 4 gives {{1,2},{3,4}}. A dimm or jaggdim smaller than the counting functions report throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public Function SplitResPointtoLayerZ(ByVal Z()() As Double, _
                                         ByVal Z0Dim As Integer, _
                                         ByVal dimmm As Integer, _
                                         ByVal jaggdim() As Integer, _
                                         ByVal MinZ As Double, _
                                         ByVal MaxZ As Double) As Double()()
        'This subroutine take points in the valid range for z
        'return teh data to use in create layer with valid nodes
        Dim splitStressPointsZ()() As Double
        Dim Z1Dim As Integer = 0
        Dim Ctr As Integer = 0
        Dim jj As Integer = 0
        Dim i As Integer
        ReDim splitStressPointsZ(dimmm)
        For kk As Integer = 0 To dimmm
            ReDim splitStressPointsZ(kk)(jaggdim(kk))
        Next
        For i = 0 To Z0Dim

            Z1Dim = Z(i).Length - 1
            For j As Integer = 0 To Z1Dim
                If Z(i)(j) <= MaxZ And Z(i)(j) >= MinZ Then
                    ' jj advances only on the first in-range value of an input row, so jj - 1 is
                    ' always the output row being filled and Ctr its next column.
                    If Ctr = 0 Then jj = jj + 1
                    splitStressPointsZ(jj - 1)(Ctr) = Z(i)(j)
                    Ctr = Ctr + 1
                End If
            Next j
            Ctr = 0
        Next i
        Return splitStressPointsZ
    End Function
    ''' <summary>
    ''' Mirrors SplitResPointtoLayerZ but tests Z and copies the Y at the same position, so its
    ''' result lines up element for element with the Z split for the same bounds. Each Z row must be
    ''' at least as long as its Y row, since j runs over Y(i) but indexes Z(i).
    ''' </summary>
    Public Function SplitResPointtoLayerY(ByVal Y()() As Double, _
                                              ByVal Y0Dim As Integer, _
                                              ByVal Z()() As Double, _
                                              ByVal Z0Dim As Integer, _
                                              ByVal jagg0dimm As Integer, _
                                              ByVal jaggdim() As Integer, _
                                              ByVal MinZ As Double, _
                                              ByVal MaxZ As Double) As Double()()
        'This subroutine take points in the valid range for z
        'return teh data to use in create layer with valid nodes
        Dim splitStressPointsY()() As Double
        Dim Y1Dim As Integer = 0
        Dim Ctr As Integer = 0
        Dim jj As Integer = 0
        Dim i As Integer
        ReDim splitStressPointsY(jagg0dimm)
        For kk As Integer = 0 To jagg0dimm
            ReDim splitStressPointsY(kk)(jaggdim(kk))
        Next
        For i = 0 To Y0Dim

            Y1Dim = Y(i).Length - 1
            For j As Integer = 0 To Y1Dim
                If Z(i)(j) <= MaxZ And Z(i)(j) >= MinZ Then
                    If Ctr = 0 Then jj = jj + 1
                    splitStressPointsY(jj - 1)(Ctr) = Y(i)(j)
                    Ctr = Ctr + 1
                End If
            Next j
            Ctr = 0
        Next i
        Return splitStressPointsY
    End Function
    ''' <summary>
    ''' For each input row with at least one Z within [MinZ, MaxZ], stores that row's in-range count
    ''' - 1, in row order. For the SplitResPointtoLayerZ example the rows hold 2, 0 and 2 such
    ''' values, giving {1, 1}. With no in-range value anywhere it returns the initial single element
    ''' {0}.
    ''' </summary>
    Public Function SplitResPointtoLayerJaggDim(ByVal Z()() As Double, _
                                           ByVal Z0Dim As Integer, _
                                           ByVal MinZ As Double, _
                                           ByVal MaxZ As Double) As Integer()
        'This function take points in the valid range for z
        'return the jagged dimension to use in create layer with valid nodes
        Dim L0dim1 As Integer() = New Integer(0) {}
        Dim YearCtr As Integer = 0
        Dim YCtr As Integer = 0
        Dim Ctr As Integer = 0
        For i As Integer = 0 To Z0Dim
            Ctr = Z(i).Length - 1
            For j As Integer = 0 To Ctr
                If Z(i)(j) <= MaxZ And Z(i)(j) >= MinZ Then
                    YCtr += 1
                    ' The first hit in a row opens a new slot; ReDim Preserve grows the result by
                    ' one while keeping earlier bounds.
                    If YCtr = 1 Then
                        YearCtr += 1
                        ReDim Preserve L0dim1(YearCtr - 1)
                    End If
                End If
            Next j
            If YCtr > 0 Then L0dim1(YearCtr - 1) = YCtr - 1
            YCtr = 0
        Next i
        Return L0dim1
    End Function
    ''' <summary>
    ''' For each YList value, counts exact Double matches over Y rows 0 to Y0dim and columns 0 to
    ''' Y1DIM(i), storing count - 1. A value with no match also leaves 0. Example: Y = {{0,1},{1,2}}
    ''' and YList = {0,1,2} give {0,1,0}.
    ''' </summary>
    Public Function NoofYZineachrowListJaggNo(ByVal Y()() As Double, _
                                           ByVal Y0dim As Integer, _
                                           ByVal Y1DIM() As Integer, _
                                           ByVal YList() As Double) As Integer()
        'This function get The number of Number of Data point Y exist for each node (row) when 'XY'  plane is assumed
        'This will be used to find the number of data points exist for the construction of jagged array zz
        Dim LastListNo As Integer = YList.GetUpperBound(0)
        Dim ZCtr As Integer
        Dim NOofY_ZSeries(LastListNo) As Integer
        ZCtr = 0
        For ListNo As Integer = 0 To LastListNo
            For i As Integer = 0 To Y0dim
                For j As Integer = 0 To Y1DIM(i)
                    If YList(ListNo) = CType(Y(i)(j), Double) Then ZCtr += 1
                Next j
            Next i
            If ZCtr > 0 Then NOofY_ZSeries(ListNo) = ZCtr - 1
            ZCtr = 0
        Next ListNo
        Return NOofY_ZSeries
    End Function
    ''' <summary>
    ''' Returns the number of rows with at least one Z within [MinZ, MaxZ], minus one. For the
    ''' SplitResPointtoLayerZ example this is 1, and it is -1 when no row qualifies.
    ''' </summary>
    Public Function NoofZSplitedResPointtoLayerDim(ByVal Z()() As Double, _
                                           ByVal Z0Dim As Integer, _
                                           ByVal MinZ As Double, _
                                           ByVal MaxZ As Double) As Integer
        'This function take points in the valid range for z
        'return the No of Layers to use in create layer with valid nodes
        'This will be used to find the number of data points exist for the construction of jagged array ZZ_Z
        Dim ZCtr As Integer = 0
        Dim YearCtr As Integer = 0
        Dim Ctr As Integer = 0
        For i As Integer = 0 To Z0Dim
            Ctr = Z(i).Length - 1
            For j As Integer = 0 To Ctr
                If Z(i)(j) <= MaxZ And Z(i)(j) >= MinZ Then
                    ZCtr += 1
                    If ZCtr = 1 Then
                        YearCtr += 1
                    End If
                End If
            Next j
            ZCtr = 0
        Next i
        Return YearCtr - 1
    End Function

    ''' <summary>
    ''' A first pass sizes ZZZList(ListNo) to the number of exact matches of YList(ListNo) in Y, and
    ''' a second copies the matching Z values in row-then-column order. With Y = {{0,1},{1,2}}, Z =
    ''' {{5,6},{7,8}} and YList = {0,1,2} the result is {{5},{6,7},{8}}. A YList value with no match
    ''' leaves its row Nothing.
    ''' </summary>
    Public Function ZList(ByVal Y()() As Double, _
                          ByVal Y0dim As Integer, _
                          ByVal Y1DIM() As Integer, _
                          ByVal Z()() As Double, _
                          ByVal YList() As Double) As Double()()
        Dim LastListNo As Integer = YList.GetUpperBound(0)
        Dim ZCtr As Integer
        Dim ZZZList(LastListNo)() As Double
        ZCtr = 0
        For ListNo As Integer = 0 To LastListNo
            For i As Integer = 0 To Y0dim
                For j As Integer = 0 To Y1DIM(i)
                    If YList(ListNo) = CType(Y(i)(j), Double) Then ZCtr += 1
                Next j
            Next i
            If ZCtr > 0 Then ReDim ZZZList(ListNo)(ZCtr - 1)
            ZCtr = 0
        Next ListNo

        For ij As Integer = 0 To LastListNo

            For k As Integer = 0 To Y0dim

                For l As Integer = 0 To Y1DIM(k)
                    If YList(ij) = CType(Y(k)(l), Double) Then
                        ZZZList(ij)(ZCtr) = CType(Z(k)(l), Double)
                        ZCtr += 1
                    End If
                Next l

            Next k
            If ZCtr > 0 Then ZCtr = 0
        Next ij
        Return ZZZList
    End Function
    ''' <summary>
    ''' Returns the distinct values of Y in first-seen order, seeded with Y(0)(0), so Y(0) must not
    ''' be empty. Each element is compared with every value kept so far using exact equality. For Y
    ''' = {{0,1},{1,2}} it returns {0,1,2}.
    ''' </summary>
    Public Function YList(ByVal Y()() As Double, _
                       ByVal Y0Dim As Integer, _
                       ByVal Y1Dim() As Integer) As Double()


        Dim NrLastList As Integer = 0
        Dim TFSet As Integer = 0
        Dim YListt(0) As Double

        YListt(0) = CType(Y(0)(0), Double)

        For n As Integer = 0 To Y0Dim
            For m As Integer = 0 To Y1Dim(n)
                For mc As Integer = 0 To NrLastList
                    If YListt(mc) = CType(Y(n)(m), Double) Then
                        TFSet = 1
                        Exit For
                    End If
                Next mc
                ' TFSet is still 0 only when no kept value matched, so the element is appended; it
                ' is cleared again for the next element.
                If TFSet = 0 Then
                    NrLastList = NrLastList + 1
                    ReDim Preserve YListt(NrLastList)
                    YListt(NrLastList) = CType(Y(n)(m), Double)
                End If
                TFSet = 0
            Next m
        Next n
        Return YListt

    End Function
    ''' <summary>
    ''' Scans rows 0 to Val0Dim and columns 0 to Val1Dim(n), both inclusive, starting from
    ''' Val(0)(0), so Val(0) needs at least one element.
    ''' </summary>
    Public Function MaxNo(ByVal Val()() As Double, _
                       ByVal Val0Dim As Integer, _
                       ByVal Val1Dim() As Integer) As Double
        Dim MAXY As Double = CType(Val(0)(0), Double)
        For n As Integer = 0 To Val0Dim
            For m As Integer = 0 To Val1Dim(n)
                If MAXY < Val(n)(m) Then MAXY = Val(n)(m)
            Next m
        Next n
        Return MAXY
    End Function
    ''' <summary>
    ''' Same scan and seeding as MaxNo, keeping the smallest element instead.
    ''' </summary>
    Public Function MinNo(ByVal Val()() As Double, _
                       ByVal Val0Dim As Integer, _
                       ByVal Val1Dim() As Integer) As Double
        Dim MinY As Double = CType(Val(0)(0), Double)
        For n As Integer = 0 To Val0Dim
            For m As Integer = 0 To Val1Dim(n)
                If MinY > Val(n)(m) Then MinY = Val(n)(m)
            Next m
        Next n
        Return MinY
    End Function
End Module
