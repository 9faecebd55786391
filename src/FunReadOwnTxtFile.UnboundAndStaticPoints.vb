' Loads one saved line of a text input file into the shared GlobVar_frm10 to GlobVar_frm13 state,
' then marks the matching input tree nodes as done. TextSubLine(Lineno) supplies the line's fields
' by position. Count fields earlier in a line size the arrays and decide where the later fields
' sit, so each routine reads its counts before its lists. Comma lists go through ExtractNumbers
' and invariant-culture parsing, while single scalar fields use CInt or CDbl. ReadStaticIndi and
' ReadStaticArray write the same point count and X/Y/Z arrays, so whichever runs last decides
' their contents.
Imports System.Math
Partial Public Class FunReadOwnTxtFile


    ''' <summary>
    ''' Fields 4 to 11 are in fixed positions. MatNo indexes the GlobVar_frm10 type array and UMatNo
    ''' indexes the GlobVar_frm11 arrays, and both are 1-based. Fields 12 and 13 are read only after
    ''' the identifier in field 5 is stored, because the identifier decides what they mean.
    ''' </summary>
    Public Shared Sub ReadUMat(ByVal MatNo As Integer, ByVal UMatNo As Integer, ByVal Lineno As Integer)
        GlobVar_frm10.iTMTYPE(MatNo - 1) = CInt(TextSubLine(Lineno)(4))


        GlobVar_frm11.iMATEIDENTIFIER(UMatNo - 1) = CInt(TextSubLine(Lineno)(5))
        GlobVar_frm11.iFRM11NOOFLOAD(UMatNo - 1) = CInt(TextSubLine(Lineno)(6))
        GlobVar_frm11.iFRM11DONE(UMatNo - 1) = CInt(TextSubLine(Lineno)(7))

        GlobVar_frm11.sUMATSTTYPE(UMatNo - 1) = CStr(TextSubLine(Lineno)(8))
        GlobVar_frm11.iUMATSTTYPE(UMatNo - 1) = CInt(TextSubLine(Lineno)(9))
        ' CDbl follows the current culture, unlike the InvariantCulture parses used for the comma
        ' lists further down.
        GlobVar_frm11.dUMATPOISS(UMatNo - 1) = CDbl(TextSubLine(Lineno)(10))
        GlobVar_frm11.dUMATDAMP(UMatNo - 1) = CDbl(TextSubLine(Lineno)(11))

        ' Identifier 1 puts E in field 12. Identifier 2 puts CBR in 12 and E in 13, and identifier
        ' 3 puts R in 12 and E in 13. Any other value reads neither field and leaves these arrays
        ' as they were.
        Select Case GlobVar_frm11.iMATEIDENTIFIER(UMatNo - 1)
            Case 1
                GlobVar_frm11.dUMATE(UMatNo - 1) = CDbl(TextSubLine(Lineno)(12))
            Case 2
                GlobVar_frm11.dUMATCBR(UMatNo - 1) = CDbl(TextSubLine(Lineno)(12))
                GlobVar_frm11.dUMATE(UMatNo - 1) = CDbl(TextSubLine(Lineno)(13))
            Case 3

                GlobVar_frm11.dUMATR(UMatNo - 1) = CDbl(TextSubLine(Lineno)(12))
                GlobVar_frm11.dUMATE(UMatNo - 1) = CDbl(TextSubLine(Lineno)(13))
        End Select


    End Sub
    ''' <summary>
    ''' Sets image index 1 as the done marker on material node MatNo-1 under Nodes(0).Nodes(3). It
    ''' then counts how many of the first iNLAYERS children carry that marker, and marks the parent
    ''' only when all of them do. The tree must have at least iNLAYERS children there.
    ''' </summary>
    Public Shared Sub ReadUMatC(ByVal MatNo As Integer)

        frm11UBMat.btnOK.Enabled = True

        Dim Count As Integer = 0

        frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(MatNo - 1).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(MatNo - 1).ImageIndex = 1
        For i As Integer = 0 To GlobVar_frm09.iNLAYERS - 1
            If frm01NEW.tvInput.Nodes(0).Nodes(3).Nodes(i).ImageIndex = 1 Then
                Count = Count + 1
            End If
        Next
        ' With iNLAYERS = 3 and only children 0 and 2 marked, Count is 2 and the parent stays
        ' unmarked.
        If Count = GlobVar_frm09.iNLAYERS Then
            frm01NEW.tvInput.Nodes(0).Nodes(3).SelectedImageIndex = 1
            frm01NEW.tvInput.Nodes(0).Nodes(3).ImageIndex = 1
        End If
        ' Clearing the selection stops a node from staying highlighted after the load.
        frm01NEW.tvInput.SelectedNode = Nothing
    End Sub
    ''' <summary>
    ''' Fields 1 to 4 hold two counts and two flags. Fields 5 to 7 are comma lists of iRESSTATICINO
    ''' values, and fields 8 to 10 are lists of iSTATICNOOFPOINTS values. A count of 0 gives ReDim
    ''' an upper bound of -1, which makes an empty array, and the loops that follow then do not run.
    ''' </summary>
    Public Shared Sub ReadStaticIndi(ByVal Lineno As Integer)
        GlobVar_frm12.iRESSTATICINO = CInt(TextSubLine(Lineno)(1))
        GlobVar_frm12.iSTATICNOOFPOINTS = CInt(TextSubLine(Lineno)(2))
        GlobVar_frm12.iFRM12DONE = CInt(TextSubLine(Lineno)(3))
        GlobVar_frm12.iFRM12NOOFLOAD = CInt(TextSubLine(Lineno)(4))
        ' These arrays are resized before any list is parsed, because the loops below write by
        ' index up to count-1.
        ReDim GlobVar_frm12.dRESSTATICIX(GlobVar_frm12.iRESSTATICINO - 1)
        ReDim GlobVar_frm12.dRESSTATICIY(GlobVar_frm12.iRESSTATICINO - 1)
        ReDim GlobVar_frm12.dRESSTATICIZ(GlobVar_frm12.iRESSTATICINO - 1)
        ReDim GlobVar_frm12.dRESSTATICX(GlobVar_frm12.iSTATICNOOFPOINTS - 1)
        ReDim GlobVar_frm12.dRESSTATICY(GlobVar_frm12.iSTATICNOOFPOINTS - 1)
        ReDim GlobVar_frm12.dRESSTATICZ(GlobVar_frm12.iSTATICNOOFPOINTS - 1)
        Dim i As Integer

        Dim iReturn(GlobVar_frm12.iRESSTATICINO - 1) As String

        ' Each list is split on commas into the expected number of entries. For example, with
        ' iRESSTATICINO = 3, field 5 "1.5,2,3" gives dRESSTATICIX = {1.5, 2, 3}.
        iReturn = ExtractNumbers(TextSubLine(Lineno)(5), ",", GlobVar_frm12.iRESSTATICINO)

        For i = 0 To GlobVar_frm12.iRESSTATICINO - 1
            GlobVar_frm12.dRESSTATICIX(i) = Double.Parse(iReturn(i), Globalization.CultureInfo.InvariantCulture)
        Next

        iReturn = ExtractNumbers(TextSubLine(Lineno)(6), ",", GlobVar_frm12.iRESSTATICINO)
        For i = 0 To GlobVar_frm12.iRESSTATICINO - 1
            GlobVar_frm12.dRESSTATICIY(i) = Double.Parse(iReturn(i), Globalization.CultureInfo.InvariantCulture)
        Next

        iReturn = ExtractNumbers(TextSubLine(Lineno)(7), ",", GlobVar_frm12.iRESSTATICINO)
        For i = 0 To GlobVar_frm12.iRESSTATICINO - 1
            GlobVar_frm12.dRESSTATICIZ(i) = Double.Parse(iReturn(i), Globalization.CultureInfo.InvariantCulture)

        Next


        ' The point lists use the second count, so the buffer is resized before fields 8 to 10 are
        ' read.
        ReDim iReturn(GlobVar_frm12.iSTATICNOOFPOINTS - 1)

        iReturn = ExtractNumbers(TextSubLine(Lineno)(8), ",", GlobVar_frm12.iSTATICNOOFPOINTS)

        For i = 0 To GlobVar_frm12.iSTATICNOOFPOINTS - 1
            GlobVar_frm12.dRESSTATICX(i) = Double.Parse(iReturn(i), Globalization.CultureInfo.InvariantCulture)

        Next

        iReturn = ExtractNumbers(TextSubLine(Lineno)(9), ",", GlobVar_frm12.iSTATICNOOFPOINTS)
        For i = 0 To GlobVar_frm12.iSTATICNOOFPOINTS - 1
            GlobVar_frm12.dRESSTATICY(i) = Double.Parse(iReturn(i), Globalization.CultureInfo.InvariantCulture)

        Next

        iReturn = ExtractNumbers(TextSubLine(Lineno)(10), ",", GlobVar_frm12.iSTATICNOOFPOINTS)
        For i = 0 To GlobVar_frm12.iSTATICNOOFPOINTS - 1
            GlobVar_frm12.dRESSTATICZ(i) = Double.Parse(iReturn(i), Globalization.CultureInfo.InvariantCulture)

        Next


    End Sub

    ''' <summary>
    ''' Field 1 is the number of arrays, n, and field 2 is the point count. Fields 3 to n+2 each
    ''' hold one array as eight comma values: name, DYMIN, DYMAX, DZMIN, DZMAX, DM, DN and DXOFF.
    ''' The X, Y and Z point lists come right after, in fields n+3, n+4 and n+5.
    ''' </summary>
    Public Shared Sub ReadStaticArray(ByVal Lineno As Integer)
        GlobVar_frm12.iRESSTATICNOOFARRAY = CInt(TextSubLine(Lineno)(1))
        GlobVar_frm12.iSTATICNOOFPOINTS = CInt(TextSubLine(Lineno)(2))
        ReDim GlobVar_frm12.sRESSTATICARRAYNAME(GlobVar_frm12.iRESSTATICNOOFARRAY - 1)
        ReDim GlobVar_frm12.dRESSTATICDYMIN(GlobVar_frm12.iRESSTATICNOOFARRAY - 1)
        ReDim GlobVar_frm12.dRESSTATICDYMAX(GlobVar_frm12.iRESSTATICNOOFARRAY - 1)
        ReDim GlobVar_frm12.dRESSTATICDZMIN(GlobVar_frm12.iRESSTATICNOOFARRAY - 1)
        ReDim GlobVar_frm12.dRESSTATICDZMAX(GlobVar_frm12.iRESSTATICNOOFARRAY - 1)
        ReDim GlobVar_frm12.iRESSTATICDM(GlobVar_frm12.iRESSTATICNOOFARRAY - 1)
        ReDim GlobVar_frm12.iRESSTATICDN(GlobVar_frm12.iRESSTATICNOOFARRAY - 1)
        ReDim GlobVar_frm12.dRESSTATICDXOFF(GlobVar_frm12.iRESSTATICNOOFARRAY - 1)

        ReDim GlobVar_frm12.dRESSTATICX(GlobVar_frm12.iSTATICNOOFPOINTS - 1)
        ReDim GlobVar_frm12.dRESSTATICY(GlobVar_frm12.iSTATICNOOFPOINTS - 1)
        ReDim GlobVar_frm12.dRESSTATICZ(GlobVar_frm12.iSTATICNOOFPOINTS - 1)

        Dim i As Integer
        Dim iReturn(7) As String

        ' Array i is in field i+3. With n = 2, the arrays are in fields 3 and 4.
        For i = 0 To GlobVar_frm12.iRESSTATICNOOFARRAY - 1
            iReturn = ExtractNumbers(TextSubLine(Lineno)(i + 3), ",", 8)
            GlobVar_frm12.sRESSTATICARRAYNAME(i) = CStr(iReturn(0))
            GlobVar_frm12.dRESSTATICDYMIN(i) = Double.Parse(iReturn(1), Globalization.CultureInfo.InvariantCulture)
            GlobVar_frm12.dRESSTATICDYMAX(i) = Double.Parse(iReturn(2), Globalization.CultureInfo.InvariantCulture)
            GlobVar_frm12.dRESSTATICDZMIN(i) = Double.Parse(iReturn(3), Globalization.CultureInfo.InvariantCulture)
            GlobVar_frm12.dRESSTATICDZMAX(i) = Double.Parse(iReturn(4), Globalization.CultureInfo.InvariantCulture)
            GlobVar_frm12.iRESSTATICDM(i) = CInt(iReturn(5))
            GlobVar_frm12.iRESSTATICDN(i) = CInt(iReturn(6))
            GlobVar_frm12.dRESSTATICDXOFF(i) = Double.Parse(iReturn(7), Globalization.CultureInfo.InvariantCulture)
        Next

        ReDim iReturn(GlobVar_frm12.iSTATICNOOFPOINTS - 1)
        ' The point lists start after the last array field. With n = 2, X is in field 5, Y in 6
        ' and Z in 7.
        iReturn = ExtractNumbers(TextSubLine(Lineno)(GlobVar_frm12.iRESSTATICNOOFARRAY + 3), ",", GlobVar_frm12.iSTATICNOOFPOINTS)
        For i = 0 To GlobVar_frm12.iSTATICNOOFPOINTS - 1
            GlobVar_frm12.dRESSTATICX(i) = Double.Parse(iReturn(i), Globalization.CultureInfo.InvariantCulture)

        Next

        iReturn = ExtractNumbers(TextSubLine(Lineno)(GlobVar_frm12.iRESSTATICNOOFARRAY + 4), ",", GlobVar_frm12.iSTATICNOOFPOINTS)
        For i = 0 To GlobVar_frm12.iSTATICNOOFPOINTS - 1
            GlobVar_frm12.dRESSTATICY(i) = Double.Parse(iReturn(i), Globalization.CultureInfo.InvariantCulture)

        Next

        iReturn = ExtractNumbers(TextSubLine(Lineno)(GlobVar_frm12.iRESSTATICNOOFARRAY + 5), ",", GlobVar_frm12.iSTATICNOOFPOINTS)
        For i = 0 To GlobVar_frm12.iSTATICNOOFPOINTS - 1
            GlobVar_frm12.dRESSTATICZ(i) = Double.Parse(iReturn(i), Globalization.CultureInfo.InvariantCulture)

        Next

    End Sub
    ''' <summary>
    ''' Marks the top-level static node, Nodes(1), as done with image index 1, then clears the tree
    ''' selection.
    ''' </summary>
    Public Shared Sub ReadStaticC()


        frm01NEW.tvInput.Nodes(1).SelectedImageIndex = 1
        frm01NEW.tvInput.Nodes(1).ImageIndex = 1

        frm01NEW.tvInput.SelectedNode = Nothing
    End Sub
    ''' <summary>
    ''' Fields 1 to 5 are scalars, and iRESDYYDIM0 is an upper bound, not a count, so there are
    ''' iRESDYYDIM0+1 groups. Field 8 gives the size of each group. That size shapes four jagged
    ''' arrays, which are filled from four blocks of fields, each block holding one field per group.
    ''' </summary>
    Public Shared Sub ReadDynamicIndi(ByVal Lineno As Integer)


        GlobVar_frm13.iFRM13NOOFLOAD = CInt(TextSubLine(Lineno)(1))
        GlobVar_frm13.iFRM13DONE = CInt(TextSubLine(Lineno)(2))
        GlobVar_frm13.iRESDYINO = CInt(TextSubLine(Lineno)(3))
        GlobVar_frm13.iRESDYTOTALPOINTS = CInt(TextSubLine(Lineno)(4))
        GlobVar_frm13.iRESDYYDIM0 = CInt(TextSubLine(Lineno)(5))

        ' The upper bound is iRESDYYDIM0, so the array holds iRESDYYDIM0+1 group sizes. The same
        ' holds for the jagged arrays below.
        ReDim GlobVar_frm13.iRESDYYDIM1(GlobVar_frm13.iRESDYYDIM0)
        ReDim GlobVar_frm13.dRESDYIY(GlobVar_frm13.iRESDYINO - 1)
        ReDim GlobVar_frm13.dRESDYIZ(GlobVar_frm13.iRESDYINO - 1)

        Dim i, j As Integer
        Dim iReturn(GlobVar_frm13.iRESDYYDIM0) As String
        ' Field 6 is taken as an upper bound, so field 7 must hold that value plus one entries.
        ReDim GlobVar_frm13.iRESDYLAYERNO(CInt(TextSubLine(Lineno)(6)))
        iReturn = ExtractNumbers(TextSubLine(Lineno)(7), ",", GlobVar_frm13.iRESDYLAYERNO.GetUpperBound(0) + 1)
        For i = 0 To GlobVar_frm13.iRESDYLAYERNO.GetUpperBound(0)
            GlobVar_frm13.iRESDYLAYERNO(i) = CInt(iReturn(i))
        Next


        iReturn = ExtractNumbers(TextSubLine(Lineno)(8), ",", GlobVar_frm13.iRESDYYDIM0 + 1)
        For i = 0 To GlobVar_frm13.iRESDYYDIM0
            GlobVar_frm13.iRESDYYDIM1(i) = CInt(iReturn(i))
        Next
        ReDim GlobVar_frm13.dRESDYY(GlobVar_frm13.iRESDYYDIM0)
        For i = 0 To GlobVar_frm13.iRESDYYDIM0
            ' Each group's inner array gets its own length from iRESDYYDIM1. The group sizes must
            ' therefore be read from field 8 before these ReDims run.
            ReDim GlobVar_frm13.dRESDYY(i)(GlobVar_frm13.iRESDYYDIM1(i) - 1)
        Next

        ReDim GlobVar_frm13.dRESDYZ(GlobVar_frm13.iRESDYYDIM0)
        For i = 0 To GlobVar_frm13.iRESDYYDIM0
            ReDim GlobVar_frm13.dRESDYZ(i)(GlobVar_frm13.iRESDYYDIM1(i) - 1)
        Next

        ReDim GlobVar_frm13.iPOINTNO(GlobVar_frm13.iRESDYYDIM0)
        For i = 0 To GlobVar_frm13.iRESDYYDIM0
            ReDim GlobVar_frm13.iPOINTNO(i)(GlobVar_frm13.iRESDYYDIM1(i) - 1)
        Next
        ReDim GlobVar_frm13.iLAYERNO(GlobVar_frm13.iRESDYYDIM0)
        For i = 0 To GlobVar_frm13.iRESDYYDIM0
            ReDim GlobVar_frm13.iLAYERNO(i)(GlobVar_frm13.iRESDYYDIM1(i) - 1)
        Next

        iReturn = ExtractNumbers(TextSubLine(Lineno)(9), ",", GlobVar_frm13.iRESDYINO)

        For i = 0 To GlobVar_frm13.iRESDYINO - 1
            GlobVar_frm13.dRESDYIY(i) = Double.Parse(iReturn(i), Globalization.CultureInfo.InvariantCulture)

        Next

        iReturn = ExtractNumbers(TextSubLine(Lineno)(10), ",", GlobVar_frm13.iRESDYINO)
        For i = 0 To GlobVar_frm13.iRESDYINO - 1
            GlobVar_frm13.dRESDYIZ(i) = Double.Parse(iReturn(i), Globalization.CultureInfo.InvariantCulture)

        Next

        ' Field 11 is a single value, not a list, and CDbl follows the current culture.
        GlobVar_frm13.dRESDYX = CDbl(TextSubLine(Lineno)(11))


        ' The Y lists start at field 12, with one field per group. With D = iRESDYYDIM0 = 1, Y is
        ' in fields 12 and 13, Z in 14 and 15, POINTNO in 16 and 17, and LAYERNO in 18 and 19.
        For i = 0 To GlobVar_frm13.iRESDYYDIM0
            iReturn = ExtractNumbers(TextSubLine(Lineno)(12 + i), ",", GlobVar_frm13.iRESDYYDIM1(i))
            For j = 0 To GlobVar_frm13.iRESDYYDIM1(i) - 1
                GlobVar_frm13.dRESDYY(i)(j) = Double.Parse(iReturn(j), Globalization.CultureInfo.InvariantCulture)

            Next
        Next


        For i = 0 To GlobVar_frm13.iRESDYYDIM0
            ' The Z block starts after the D+1 Y fields, at 13+D.
            iReturn = ExtractNumbers(TextSubLine(Lineno)(13 + GlobVar_frm13.iRESDYYDIM0 + i), ",", GlobVar_frm13.iRESDYYDIM1(i))
            For j = 0 To GlobVar_frm13.iRESDYYDIM1(i) - 1
                GlobVar_frm13.dRESDYZ(i)(j) = Double.Parse(iReturn(j), Globalization.CultureInfo.InvariantCulture)

            Next
        Next


        For i = 0 To GlobVar_frm13.iRESDYYDIM0
            ' The POINTNO block starts at 14+2D, after the Y and Z blocks.
            iReturn = ExtractNumbers(TextSubLine(Lineno)(14 + 2 * GlobVar_frm13.iRESDYYDIM0 + i), ",", GlobVar_frm13.iRESDYYDIM1(i))
            For j = 0 To GlobVar_frm13.iRESDYYDIM1(i) - 1
                GlobVar_frm13.iPOINTNO(i)(j) = CInt(iReturn(j))

            Next
        Next


        For i = 0 To GlobVar_frm13.iRESDYYDIM0
            ' The LAYERNO block starts at 15+3D, after the three earlier blocks.
            iReturn = ExtractNumbers(TextSubLine(Lineno)(15 + 3 * GlobVar_frm13.iRESDYYDIM0 + i), ",", GlobVar_frm13.iRESDYYDIM1(i))
            For j = 0 To GlobVar_frm13.iRESDYYDIM1(i) - 1
                GlobVar_frm13.iLAYERNO(i)(j) = CInt(iReturn(j))

            Next
        Next

        ' The layer list count follows all four blocks, at 16+4D, and the list itself is at 17+4D.
        ' With D = 1, these are fields 20 and 21.
        GlobVar_frm13.iLAYERLISTNO = CInt(TextSubLine(Lineno)(16 + 4 * GlobVar_frm13.iRESDYYDIM0))
        ReDim GlobVar_frm13.iLAYERLIST(GlobVar_frm13.iLAYERLISTNO - 1)

        iReturn = ExtractNumbers(TextSubLine(Lineno)(17 + 4 * GlobVar_frm13.iRESDYYDIM0), ",", GlobVar_frm13.iLAYERLISTNO)
        For j = 0 To GlobVar_frm13.iLAYERLISTNO - 1
            GlobVar_frm13.iLAYERLIST(j) = CInt(iReturn(j))

        Next


    End Sub

End Class
