' Loads seven response text files for one project and cuts fixed-layout blocks of per-point
' time-history lines out of them. The results are kept as number text in the shared
' DynamicResponseVar arrays. ReadResponse_Dynamic drives a fixed sequence: build the file names,
' read each file into a line array, count time steps from the displacement file and size the
' arrays. It then takes point number, layer number and coordinates from the point headers, copies
' three values per time step per point from each file, hands the arrays to DynamicResponseVar and
' clears the instance. All steps share the instance fields, so each relies on the ones before it.
' Every file is read with one layout: point blocks of 18 + T lines, where T is the time-step
' count, with the first header at index 23 and the first data line at index 35.
Option Strict On
Imports System.IO

Public Class FunReadDynamicResponse

    ''' <summary>
    ''' Runs the whole load for one project on a fresh instance, so nothing carries over between
    ''' calls. iNoofPoints fixes how many point blocks are taken, whatever the files hold. The order
    ''' matters: GetNoofTime needs the displacement lines, ReDefineVar needs both counts, the
    ''' Extract steps need the sized arrays, and DeleteVar must follow SetRespnseVar.
    ''' </summary>
    Public Shared Sub ReadResponse_Dynamic(ByVal iNoofPoints As Integer, ByVal OutputPath As String, ByVal Projectname As String)
        Dim ReadText As New FunReadDynamicResponse
        ReadText.SetTextFile(OutputPath, Projectname)
        ReadText.SetNoofPoints(iNoofPoints)
        ' A missing file is not an error: its reader leaves a one-entry line array, which the
        ' later loops starting at index 23 or 35 simply never enter.
        ReadText.ReadDynamicAccOutFile()
        ReadText.ReadDynamicVelOutFile()
        ReadText.ReadDynamicNStressOutFile()
        ReadText.ReadDynamicSStressOutFile()
        ReadText.ReadDynamicNStrainOutFile()
        ReadText.ReadDynamicSStrainOutFile()
        ReadText.ReadDynamicDispOutFile()
        ' The time-step count comes from the displacement file alone and is then used for every
        ' file.
        ReadText.GetNoofTime()
        ReadText.ReDefineVar()
        ' Runs even with zero time steps, since the point headers do not depend on the data lines.
        ReadText.ExtractLayerPointNo()
        ' ExtractVel, ExtractNStress, ExtractSStrain and ExtractDisp all write s_Time at the same
        ' indexes. The values from ExtractDisp, which runs last, are the ones handed on.
        ' With no time steps the result arrays have no columns, so there is nothing to extract.
        If ReadText.i_Nooftime > 0 Then
            ReadText.ExtractAcc()
            ReadText.ExtractVel()
            ReadText.ExtractNStress()
            ReadText.ExtractSStress()
            ReadText.ExtractNStrain()
            ReadText.ExtractSStrain()
            ReadText.ExtractDisp()
        End If
        ReadText.SetRespnseVar()
        ReadText.DeleteVar()

    End Sub

    ''' <summary>
    ''' Drops every array and file name this instance holds and zeroes both counts. It must come
    ''' after SetRespnseVar, which has already handed the same array objects to DynamicResponseVar.
    ''' Any Extract or SetRespnseVar call after this would need the read, count and sizing steps
    ''' again.
    ''' </summary>
    Public Sub DeleteVar()
        s_Szz = Nothing
        s_Sxx = Nothing
        s_Syy = Nothing
        s_Txy = Nothing
        s_Txz = Nothing
        s_Tyz = Nothing
        s_exx = Nothing
        s_eyy = Nothing
        s_ezz = Nothing
        s_gxy = Nothing
        s_gxz = Nothing
        s_gyz = Nothing
        s_Ax = Nothing
        s_Ay = Nothing
        s_Az = Nothing
        s_Vx = Nothing
        s_Vy = Nothing
        s_Vz = Nothing
        s_dx = Nothing
        s_dy = Nothing
        s_dz = Nothing
        s_x = Nothing
        s_y = Nothing
        s_z = Nothing
        s_PointNo = Nothing
        s_LayerNo = Nothing
        s_Time = Nothing

        i_Noofpoints = 0
        i_Nooftime = 0
        AccFileLineText = Nothing
        VelFileLineText = Nothing
        NStressFileLineText = Nothing
        SStressFileLineText = Nothing
        NStrainFileLineText = Nothing
        SStrainFileLineText = Nothing
        DispFileLineText = Nothing
        NStressFileLineText = Nothing
        TextOutAccFilename = Nothing
        TextOutVelFilename = Nothing
        TextOutNStressFilename = Nothing
        TextOutSStressFilename = Nothing
        TextOutNStrainFilename = Nothing
        TextOutSStrainFilename = Nothing
        TextOutDispFilename = Nothing


    End Sub
    ''' <summary>
    ''' Publishes the results into DynamicResponseVar. The ReDim statements size its fields first,
    ''' but the assignments below then make each field refer to this instance's own array. The final
    ''' sizes are therefore those made by ReDefineVar and ExtractLayerPointNo, and DeleteVar can
    ''' later clear this instance's fields without emptying DynamicResponseVar.
    ''' </summary>
    Public Sub SetRespnseVar()

        ReDim DynamicResponseVar.sAx(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim DynamicResponseVar.sAy(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim DynamicResponseVar.sAz(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim DynamicResponseVar.sVx(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim DynamicResponseVar.sVy(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim DynamicResponseVar.sVz(i_Noofpoints - 1, i_Nooftime - 1)
        ' Declaration of elements of matrix stress
        ReDim DynamicResponseVar.sSxx(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim DynamicResponseVar.sSyy(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim DynamicResponseVar.sSzz(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim DynamicResponseVar.sTxy(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim DynamicResponseVar.sTxz(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim DynamicResponseVar.sTyz(i_Noofpoints - 1, i_Nooftime - 1)
        ' Declaration of elements of matrix strain
        ReDim DynamicResponseVar.sexx(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim DynamicResponseVar.seyy(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim DynamicResponseVar.sezz(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim DynamicResponseVar.sgxy(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim DynamicResponseVar.sgxz(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim DynamicResponseVar.sgyz(i_Noofpoints - 1, i_Nooftime - 1)
        ' Declaration of elements of matrix Displacement 
        ReDim DynamicResponseVar.sDx(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim DynamicResponseVar.sDy(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim DynamicResponseVar.sDz(i_Noofpoints - 1, i_Nooftime - 1)
        ' Declaration of elements of matrix points 
        ReDim DynamicResponseVar.sX(i_Noofpoints - 1)
        ReDim DynamicResponseVar.sY(i_Noofpoints - 1)
        ReDim DynamicResponseVar.sZ(i_Noofpoints - 1)
        ' Noof points 
        DynamicResponseVar.iNoofPoints = i_Noofpoints
        ' No of times   
        DynamicResponseVar.iNoofTime = i_Nooftime
        ' Declaration of layer no and point no 
        ReDim DynamicResponseVar.sLayerNo(i_Noofpoints - 1)
        ReDim DynamicResponseVar.sPointNo(i_Noofpoints - 1)
        ReDim DynamicResponseVar.sTime(i_Noofpoints - 1)

        'Set value

        DynamicResponseVar.sAx = s_Ax
        DynamicResponseVar.sAy = s_Ay
        DynamicResponseVar.sAz = s_Az
        DynamicResponseVar.sVx = s_Vx
        DynamicResponseVar.sVy = s_Vy
        DynamicResponseVar.sVz = s_Vz
        'stress
        DynamicResponseVar.sSxx = s_Sxx
        DynamicResponseVar.sSyy = s_Syy
        DynamicResponseVar.sSzz = s_Szz
        DynamicResponseVar.sTxy = s_Txy
        DynamicResponseVar.sTxz = s_Txz
        DynamicResponseVar.sTyz = s_Tyz
        'strain
        DynamicResponseVar.sexx = s_exx
        DynamicResponseVar.seyy = s_eyy
        DynamicResponseVar.sezz = s_ezz
        DynamicResponseVar.sgxy = s_gxy
        DynamicResponseVar.sgxz = s_gxz
        DynamicResponseVar.sgyz = s_gyz
        ' Displacement 
        DynamicResponseVar.sDx = s_dx
        DynamicResponseVar.sDy = s_dy
        DynamicResponseVar.sDz = s_dz
        'x,y,z co-ordinate 
        DynamicResponseVar.sX = s_x
        DynamicResponseVar.sY = s_y
        DynamicResponseVar.sZ = s_z
        'Layer and point no
        DynamicResponseVar.iNoofPoints = i_Noofpoints
        DynamicResponseVar.iNoofTime = i_Nooftime
        DynamicResponseVar.sLayerNo = s_LayerNo
        DynamicResponseVar.sPointNo = s_PointNo
        DynamicResponseVar.sTime = s_Time
    End Sub


    ''' <summary>
    ''' These stay empty until SetTextFile runs; File.Exists returns False for an empty name, so
    ''' each reader would then fall back to the one-entry array.
    ''' </summary>
    Private TextOutAccFilename As String = ""
    Private TextOutVelFilename As String = ""
    Private TextOutNStressFilename As String = ""
    Private TextOutSStressFilename As String = ""
    Private TextOutNStrainFilename As String = ""
    Private TextOutSStrainFilename As String = ""
    Private TextOutDispFilename As String = ""

    ''' <summary>
    ''' Joins folder, a backslash, the project name and a fixed suffix. For example, OutputPath
    ''' "Out" and Projectname "Run" give "Out\Run_Acc.txt". Nothing here checks the folder or a
    ''' trailing separator.
    ''' </summary>
    Public Sub SetTextFile(ByVal OutputPath As String, ByVal Projectname As String)
        TextOutAccFilename = OutputPath & "\" & Projectname & "_Acc.txt"
        TextOutVelFilename = OutputPath & "\" & Projectname & "_Vel.txt"
        TextOutNStressFilename = OutputPath & "\" & Projectname & "_NStress.txt"
        TextOutSStressFilename = OutputPath & "\" & Projectname & "_SStress.txt"
        TextOutNStrainFilename = OutputPath & "\" & Projectname & "_NStrain.txt"
        TextOutSStrainFilename = OutputPath & "\" & Projectname & "_SStrain.txt"
        TextOutDispFilename = OutputPath & "\" & Projectname & "_Disp.txt"
    End Sub

    ' Declaration of elements of matrix stress
    Private s_Sxx(,) As String
    ''' <summary>
    ''' These and every other two-dimensional array below are indexed (point, time step), start as
    ''' Nothing and get their size only in ReDefineVar. They hold the number text as read, not
    ''' parsed values.
    ''' </summary>
    Private s_Syy(,) As String
    Private s_Szz(,) As String
    Private s_Txy(,) As String
    Private s_Txz(,) As String
    Private s_Tyz(,) As String
    ' Declaration of elements of matrix strain
    Private s_exx(,) As String
    Private s_eyy(,) As String
    Private s_ezz(,) As String
    Private s_gxy(,) As String
    Private s_gxz(,) As String
    Private s_gyz(,) As String
    Private s_Az(,) As String
    Private s_Ay(,) As String
    Private s_Ax(,) As String
    Private s_Vx(,) As String
    Private s_Vy(,) As String
    Private s_Vz(,) As String
    ' Declaration of elements of matrix Displacement 
    Private s_dx(,) As String
    Private s_dy(,) As String
    Private s_dz(,) As String
    ' Declaration of elements of matrix points 
    Private s_PointNo() As String = New String(0) {}
    Private s_LayerNo() As String = New String(0) {}
    Private s_Time() As String = New String(0) {}
    Private s_x() As String = New String(0) {}
    Private s_y() As String = New String(0) {}
    Private s_z() As String = New String(0) {}
    ' Noof points 
    Private i_Noofpoints As Integer
    ' No of times   
    Private i_Nooftime As Integer
    ''' <summary>
    ''' These hold the whole contents of each file, one entry per line, indexed from zero. The fixed
    ''' offsets 23 and 35 used by the extract methods are indexes into these arrays.
    ''' </summary>
    Private AccFileLineText() As String = New String(0) {}
    Private VelFileLineText() As String = New String(0) {}
    Private NStressFileLineText() As String = New String(0) {}
    Private SStressFileLineText() As String = New String(0) {}
    Private NStrainFileLineText() As String = New String(0) {}
    Private SStrainFileLineText() As String = New String(0) {}
    Private DispFileLineText() As String = New String(0) {}

    ''' <summary>
    ''' Must run before ReDefineVar. The point count comes from the caller, never from the files:
    ''' blocks past it are ignored, and points without a block keep Nothing entries.
    ''' </summary>
    Public Sub SetNoofPoints(ByVal NoofPoints As Integer)
        i_Noofpoints = NoofPoints
    End Sub
    ''' <summary>
    ''' Loads the _Acc file into AccFileLineText, one entry per line, growing the array by one for
    ''' each line read. If the file is missing or empty, the array stays as the single Nothing entry
    ''' it started with, so its upper bound is 0 either way.
    ''' </summary>
    Public Sub ReadDynamicAccOutFile()
        'Read respose text file

        Dim Alltext As String() = New String(0) {}
        Dim NoofLine As Integer = -1
        Dim objReader As StreamReader

        If System.IO.File.Exists(TextOutAccFilename) Then
            objReader = New StreamReader(TextOutAccFilename)
            ' Peek returns -1 only at end of stream, so a last line without a newline is still
            ' read.
            Do While objReader.Peek() <> -1
                NoofLine = NoofLine + 1
                ReDim Preserve Alltext(NoofLine)
                Alltext(NoofLine) = objReader.ReadLine()
            Loop
            objReader.Close()
        End If
        ' The field ends up referring to Alltext itself; the size given by this ReDim is replaced
        ' by the assignment that follows.
        ReDim AccFileLineText(Alltext.GetUpperBound(0))
        AccFileLineText = Alltext
        NoofLine = 0

        'Need to delete Alltext text 
        Alltext = Nothing
    End Sub

    ''' <summary>
    ''' Same steps as ReadDynamicAccOutFile, for the _Vel file.
    ''' </summary>
    Public Sub ReadDynamicVelOutFile()
        'Read respose text file

        Dim Alltext As String() = New String(0) {}
        Dim NoofLine As Integer = -1
        Dim objReader As StreamReader

        If System.IO.File.Exists(TextOutVelFilename) Then
            objReader = New StreamReader(TextOutVelFilename)
            Do While objReader.Peek() <> -1
                NoofLine = NoofLine + 1
                ReDim Preserve Alltext(NoofLine)
                Alltext(NoofLine) = objReader.ReadLine()
            Loop
            objReader.Close()
        End If
        ReDim VelFileLineText(Alltext.GetUpperBound(0))
        VelFileLineText = Alltext
        NoofLine = 0

        'Need to delete Alltext text 
        Alltext = Nothing
    End Sub
    ''' <summary>
    ''' Same steps as ReadDynamicAccOutFile, for the _NStress file.
    ''' </summary>
    Public Sub ReadDynamicNStressOutFile()
        'Read respose text file

        Dim Alltext As String() = New String(0) {}
        Dim NoofLine As Integer = -1
        Dim objReader As StreamReader

        If System.IO.File.Exists(TextOutNStressFilename) Then
            objReader = New StreamReader(TextOutNStressFilename)
            Do While objReader.Peek() <> -1
                NoofLine = NoofLine + 1
                ReDim Preserve Alltext(NoofLine)
                Alltext(NoofLine) = objReader.ReadLine()
            Loop
            objReader.Close()
        End If
        ReDim NStressFileLineText(Alltext.GetUpperBound(0))
        NStressFileLineText = Alltext
        NoofLine = 0

        'Need to delete Alltext text 
        Alltext = Nothing
    End Sub
    ''' <summary>
    ''' Same steps as ReadDynamicAccOutFile, for the _SStress file.
    ''' </summary>
    Public Sub ReadDynamicSStressOutFile()
        'Read respose text file

        Dim Alltext As String() = New String(0) {}
        Dim NoofLine As Integer = -1
        Dim objReader As StreamReader

        If System.IO.File.Exists(TextOutSStressFilename) Then
            objReader = New StreamReader(TextOutSStressFilename)
            Do While objReader.Peek() <> -1
                NoofLine = NoofLine + 1
                ReDim Preserve Alltext(NoofLine)
                Alltext(NoofLine) = objReader.ReadLine()
            Loop
            objReader.Close()
        End If
        ReDim SStressFileLineText(Alltext.GetUpperBound(0))
        SStressFileLineText = Alltext
        NoofLine = 0

        'Need to delete Alltext text 
        Alltext = Nothing
    End Sub
    ''' <summary>
    ''' Same steps as ReadDynamicAccOutFile, for the _SStrain file.
    ''' </summary>
    Public Sub ReadDynamicSStrainOutFile()
        'Read respose text file

        Dim Alltext As String() = New String(0) {}
        Dim NoofLine As Integer = -1
        Dim objReader As StreamReader

        If System.IO.File.Exists(TextOutSStrainFilename) Then
            objReader = New StreamReader(TextOutSStrainFilename)
            Do While objReader.Peek() <> -1
                NoofLine = NoofLine + 1
                ReDim Preserve Alltext(NoofLine)
                Alltext(NoofLine) = objReader.ReadLine()
            Loop
            objReader.Close()
        End If
        ReDim SStrainFileLineText(Alltext.GetUpperBound(0))
        SStrainFileLineText = Alltext
        NoofLine = 0

        'Need to delete Alltext text 
        Alltext = Nothing
    End Sub
    ''' <summary>
    ''' Same steps as ReadDynamicAccOutFile, for the _NStrain file.
    ''' </summary>
    Public Sub ReadDynamicNStrainOutFile()
        'Read respose text file

        Dim Alltext As String() = New String(0) {}
        Dim NoofLine As Integer = -1
        Dim objReader As StreamReader

        If System.IO.File.Exists(TextOutNStrainFilename) Then
            objReader = New StreamReader(TextOutNStrainFilename)
            Do While objReader.Peek() <> -1
                NoofLine = NoofLine + 1
                ReDim Preserve Alltext(NoofLine)
                Alltext(NoofLine) = objReader.ReadLine()
            Loop
            objReader.Close()
        End If
        ReDim NStrainFileLineText(Alltext.GetUpperBound(0))
        NStrainFileLineText = Alltext
        NoofLine = 0

        'Need to delete Alltext text 
        Alltext = Nothing
    End Sub
    ''' <summary>
    ''' Same steps for the _Disp file. Its lines also drive GetNoofTime and ExtractLayerPointNo, so
    ''' if it is missing the time-step count is 0 and no point headers are read.
    ''' </summary>
    Public Sub ReadDynamicDispOutFile()
        'Read respose text file

        Dim Alltext As String() = New String(0) {}
        Dim NoofLine As Integer = -1
        Dim objReader As StreamReader

        If System.IO.File.Exists(TextOutDispFilename) Then
            objReader = New StreamReader(TextOutDispFilename)
            Do While objReader.Peek() <> -1
                NoofLine = NoofLine + 1
                ReDim Preserve Alltext(NoofLine)
                Alltext(NoofLine) = objReader.ReadLine()
            Loop
            objReader.Close()
        End If
        ReDim DispFileLineText(Alltext.GetUpperBound(0))
        DispFileLineText = Alltext
        NoofLine = 0

        'Need to delete Alltext text 
        Alltext = Nothing
    End Sub

    ''' <summary>
    ''' Counts time steps as the run of non-empty lines starting at index 35 of the displacement
    ''' file, stopping at the first empty one. That run is the data of the first point. Example:
    ''' indexes 35 to 134 filled and 135 blank give 100. A Nothing entry compares equal to "" in
    ''' Visual Basic, so a missing file, or one of at most 35 lines, gives 0.
    ''' </summary>
    Public Sub GetNoofTime()
        Dim NoofTime As Integer = 0
        For jl As Integer = 35 To DispFileLineText.Length - 1

            If DispFileLineText(jl) <> "" Then
                NoofTime = NoofTime + 1
            Else
                Exit For
            End If
        Next
        i_Nooftime = NoofTime
        NoofTime = 0
    End Sub

    ''' <summary>
    ''' Allocates every result array for the current counts and discards any earlier contents; it
    ''' must follow SetNoofPoints and GetNoofTime. An upper bound of -1 from a zero count gives an
    ''' empty dimension rather than an error.
    ''' </summary>
    Public Sub ReDefineVar()
        ' Declaration of elements of matrix stress
        ReDim s_Szz(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_Syy(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_Sxx(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_Txy(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_Txz(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_Tyz(i_Noofpoints - 1, i_Nooftime - 1)
        ' Declaration of elements of matrix strain
        ReDim s_exx(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_eyy(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_ezz(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_gxy(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_gxz(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_gyz(i_Noofpoints - 1, i_Nooftime - 1)
        ' Declaration of elements of matrix Acceleration 
        ReDim s_Ax(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_Ay(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_Az(i_Noofpoints - 1, i_Nooftime - 1)
        ' Declaration of elements of matrix Velocity 
        ReDim s_Vx(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_Vy(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_Vz(i_Noofpoints - 1, i_Nooftime - 1)
        ' Declaration of elements of matrix Displacement 
        ReDim s_dz(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_dx(i_Noofpoints - 1, i_Nooftime - 1)
        ReDim s_dy(i_Noofpoints - 1, i_Nooftime - 1)
        ' Declaration of elements of matrix points 
        ReDim s_z(i_Noofpoints - 1)
        ReDim s_x(i_Noofpoints - 1)
        ReDim s_y(i_Noofpoints - 1)
        ' Declaration of layer no and point no 
        ReDim s_PointNo(i_Noofpoints - 1)
        ReDim s_LayerNo(i_Noofpoints - 1)
        ReDim s_Time(i_Nooftime - 1)

    End Sub
    ''' <summary>
    ''' Reads the header of each point block in the displacement file. The first block starts at
    ''' index 23. The point number is on that line, the layer number two lines below, and the
    ''' coordinates four lines below, parsed as two numbers stored in s_y and s_z.
    ''' </summary>
    Public Sub ExtractLayerPointNo()
        Dim i As Integer, j As Integer, Nooflines As Integer
        Dim TempString As String() = New String(1) {}

        Nooflines = DispFileLineText.GetUpperBound(0) + 1
        i = -1
        For j = 23 To Nooflines - 1
            ' Once i_Noofpoints headers are read, the remaining iterations do nothing. The lines
            ' at j + 2 and j + 4 must exist; a file cut off inside a header throws
            ' IndexOutOfRangeException.
            If i < i_Noofpoints - 1 Then
                i = i + 1
                s_PointNo(i) = ExtractNumber(DispFileLineText(j))
                s_LayerNo(i) = ExtractNumber(DispFileLineText(j + 2))
                TempString = ExtractNumbers(DispFileLineText(j + 4), 2)
                ' ReDim Preserve resizes to exactly i + 1 entries. After the loop, these three
                ' arrays hold one entry per header actually read, which can be fewer than the
                ' point count.
                ReDim Preserve s_x(i)
                ReDim Preserve s_y(i)
                ReDim Preserve s_z(i)
                s_y(i) = TempString(0)
                s_z(i) = TempString(1)
                ' A jump of 17 + T, plus the loop's own step of 1, lands on the next block 18 + T
                ' lines on. With T = 100 the second header is at index 141, whose data starts at
                ' 153, matching the stride the Extract methods use.
                j = j + 17 + i_Nooftime
                ' Stops as soon as the next block would start past the last line.
                If j > Nooflines - 1 Then
                    Exit Sub
                End If
            End If
        Next
        Nooflines = 0
        i = 0

        TempString = Nothing

    End Sub

    ''' <summary>
    ''' Walks the point blocks of the _Acc file. From index 35, each line is one time step of the
    ''' current point, parsed into four numbers. The last three go into s_Ax, s_Ay and s_Az; the
    ''' first is not kept here. After T lines the point advances and 18 lines are skipped. Example
    ''' with T = 2: indexes 35 and 36 fill point 0, then the jump lands on 55 and 56 for point 1.
    ''' </summary>
    Public Sub ExtractAcc()
        Dim NoofTime As Integer
        Dim TempString As String() = New String(2) {}
        Dim Pointno As Integer
        Dim Nooflines As Integer

        Nooflines = AccFileLineText.GetUpperBound(0) + 1
        Pointno = 0
        NoofTime = -1

        For j1 As Integer = 35 To Nooflines - 1


            ' Stops once every requested point is filled; if the file ends first, the remaining
            ' points keep Nothing.
            If Pointno <= i_Noofpoints - 1 Then
                NoofTime = NoofTime + 1
                ' Numbers missing from a line come back as Nothing and are stored as is.
                TempString = ExtractNumbers(AccFileLineText(j1), 4)
                s_Ax(Pointno, NoofTime) = TempString(1)
                s_Ay(Pointno, NoofTime) = TempString(2)
                s_Az(Pointno, NoofTime) = TempString(3)
                ' The reset to -1 makes the next data line time step 0 of the next point.
                If NoofTime = i_Nooftime - 1 Then
                    NoofTime = -1
                    Pointno = Pointno + 1
                    j1 = j1 + 18
                End If
            Else
                Exit Sub
            End If
        Next
        Nooflines = 0
        Pointno = 0
        NoofTime = 0
        TempString = Nothing

    End Sub
    ''' <summary>
    ''' Same walk as ExtractAcc for the _Vel file, into s_Vx, s_Vy and s_Vz. It also writes the
    ''' first number of each line to s_Time at that time step, and each point block overwrites the
    ''' same s_Time entries.
    ''' </summary>
    Public Sub ExtractVel()
        Dim NoofTime As Integer
        Dim TempString As String() = New String(2) {}
        Dim Pointno As Integer
        Dim Nooflines As Integer

        Nooflines = VelFileLineText.GetUpperBound(0) + 1
        Pointno = 0
        NoofTime = -1

        For j1 As Integer = 35 To Nooflines - 1


            If Pointno <= i_Noofpoints - 1 Then
                NoofTime = NoofTime + 1
                TempString = ExtractNumbers(VelFileLineText(j1), 4)
                s_Time(NoofTime) = TempString(0)
                s_Vx(Pointno, NoofTime) = TempString(1)
                s_Vy(Pointno, NoofTime) = TempString(2)
                s_Vz(Pointno, NoofTime) = TempString(3)
                If NoofTime = i_Nooftime - 1 Then
                    NoofTime = -1
                    Pointno = Pointno + 1
                    j1 = j1 + 18
                End If
            Else
                Exit Sub
            End If
        Next
        Nooflines = 0
        Pointno = 0
        NoofTime = 0
        TempString = Nothing

    End Sub
    ''' <summary>
    ''' Same walk as ExtractAcc for the _NStress file, into s_Sxx, s_Syy and s_Szz, overwriting
    ''' s_Time as ExtractVel does.
    ''' </summary>
    Public Sub ExtractNStress()
        Dim NoofTime As Integer
        Dim TempString As String() = New String(2) {}
        Dim Pointno As Integer
        Dim Nooflines As Integer

        Nooflines = NStressFileLineText.GetUpperBound(0) + 1
        Pointno = 0
        NoofTime = -1

        For j1 As Integer = 35 To Nooflines - 1


            If Pointno <= i_Noofpoints - 1 Then
                NoofTime = NoofTime + 1
                TempString = ExtractNumbers(NStressFileLineText(j1), 4)
                s_Time(NoofTime) = TempString(0)
                s_Sxx(Pointno, NoofTime) = TempString(1)
                s_Syy(Pointno, NoofTime) = TempString(2)
                s_Szz(Pointno, NoofTime) = TempString(3)
                If NoofTime = i_Nooftime - 1 Then
                    NoofTime = -1
                    Pointno = Pointno + 1
                    j1 = j1 + 18
                End If
            Else
                Exit Sub
            End If
        Next
        Nooflines = 0
        Pointno = 0
        NoofTime = 0
        TempString = Nothing

    End Sub
    ''' <summary>
    ''' Same walk as ExtractAcc for the _SStress file, into s_Txy, s_Txz and s_Tyz; s_Time is left
    ''' untouched.
    ''' </summary>
    Public Sub ExtractSStress()
        Dim NoofTime As Integer
        Dim TempString As String() = New String(2) {}
        Dim Pointno As Integer
        Dim Nooflines As Integer

        Nooflines = SStressFileLineText.GetUpperBound(0) + 1
        Pointno = 0
        NoofTime = -1

        For j1 As Integer = 35 To Nooflines - 1


            If Pointno <= i_Noofpoints - 1 Then
                NoofTime = NoofTime + 1
                TempString = ExtractNumbers(SStressFileLineText(j1), 4)
                s_Txy(Pointno, NoofTime) = TempString(1)
                s_Txz(Pointno, NoofTime) = TempString(2)
                s_Tyz(Pointno, NoofTime) = TempString(3)
                If NoofTime = i_Nooftime - 1 Then
                    NoofTime = -1
                    Pointno = Pointno + 1
                    j1 = j1 + 18
                End If
            Else
                Exit Sub
            End If
        Next
        Nooflines = 0
        Pointno = 0
        NoofTime = 0
        TempString = Nothing

    End Sub
    ''' <summary>
    ''' Same walk as ExtractAcc for the _NStrain file, into s_exx, s_eyy and s_ezz; s_Time is left
    ''' untouched.
    ''' </summary>
    Public Sub ExtractNStrain()
        Dim NoofTime As Integer
        Dim TempString As String() = New String(2) {}
        Dim Pointno As Integer
        Dim Nooflines As Integer

        Nooflines = NStrainFileLineText.GetUpperBound(0) + 1
        Pointno = 0
        NoofTime = -1

        For j1 As Integer = 35 To Nooflines - 1


            If Pointno <= i_Noofpoints - 1 Then
                NoofTime = NoofTime + 1
                TempString = ExtractNumbers(NStrainFileLineText(j1), 4)
                s_exx(Pointno, NoofTime) = TempString(1)
                s_eyy(Pointno, NoofTime) = TempString(2)
                s_ezz(Pointno, NoofTime) = TempString(3)
                If NoofTime = i_Nooftime - 1 Then
                    NoofTime = -1
                    Pointno = Pointno + 1
                    j1 = j1 + 18
                End If
            Else
                Exit Sub
            End If
        Next
        Nooflines = 0
        Pointno = 0
        NoofTime = 0
        TempString = Nothing

    End Sub
    ''' <summary>
    ''' Same walk as ExtractAcc for the _SStrain file, into s_gxy, s_gxz and s_gyz, overwriting
    ''' s_Time.
    ''' </summary>
    Public Sub ExtractSStrain()
        Dim NoofTime As Integer
        Dim TempString As String() = New String(2) {}
        Dim Pointno As Integer
        Dim Nooflines As Integer

        Nooflines = SStrainFileLineText.GetUpperBound(0) + 1
        Pointno = 0
        NoofTime = -1

        For j1 As Integer = 35 To Nooflines - 1


            If Pointno <= i_Noofpoints - 1 Then
                NoofTime = NoofTime + 1
                TempString = ExtractNumbers(SStrainFileLineText(j1), 4)
                s_Time(NoofTime) = TempString(0)
                s_gxy(Pointno, NoofTime) = TempString(1)
                s_gxz(Pointno, NoofTime) = TempString(2)
                s_gyz(Pointno, NoofTime) = TempString(3)
                If NoofTime = i_Nooftime - 1 Then
                    NoofTime = -1
                    Pointno = Pointno + 1
                    j1 = j1 + 18
                End If
            Else
                Exit Sub
            End If
        Next
        Nooflines = 0
        Pointno = 0
        NoofTime = 0
        TempString = Nothing

    End Sub

    ''' <summary>
    ''' Same walk as ExtractAcc for the _Disp file, into s_dx, s_dy and s_dz, overwriting s_Time
    ''' once more.
    ''' </summary>
    Public Sub ExtractDisp()
        Dim NoofTime As Integer
        Dim TempString As String() = New String(2) {}
        Dim Pointno As Integer
        Dim Nooflines As Integer

        Nooflines = DispFileLineText.GetUpperBound(0) + 1
        Pointno = 0
        NoofTime = -1

        For j1 As Integer = 35 To Nooflines - 1


            If Pointno <= i_Noofpoints - 1 Then
                NoofTime = NoofTime + 1
                TempString = ExtractNumbers(DispFileLineText(j1), 4)
                s_Time(NoofTime) = TempString(0)
                s_dx(Pointno, NoofTime) = TempString(1)
                s_dy(Pointno, NoofTime) = TempString(2)
                s_dz(Pointno, NoofTime) = TempString(3)
                If NoofTime = i_Nooftime - 1 Then
                    NoofTime = -1
                    Pointno = Pointno + 1
                    j1 = j1 + 18
                End If
            Else
                Exit Sub
            End If
        Next
        Nooflines = 0
        Pointno = 0
        NoofTime = 0
        TempString = Nothing
    End Sub

    ''' <summary>
    ''' Returns the first token that IsNumeric accepts, or "" when none does. It splits on single
    ''' spaces, so runs of spaces give empty tokens, which are skipped. Tabs do not split tokens.
    ''' Example: "No   12  of 40" gives "12".
    ''' </summary>
    Public Function ExtractNumber(ByVal TextString As String) As String
        Dim TempString As String() = TextString.Split(New Char() {" "c})

        Dim Var As String = ""
        Dim InText As Integer = 0
        For InText = 0 To TempString.GetUpperBound(0)

            If TempString(InText) <> "" Then
                If IsNumeric(TempString(InText)) Then
                    Var = TempString(InText)
                    Exit For
                Else
                End If
            Else
            End If
        Next
        Return Var
    End Function

    ''' <summary>
    ''' Returns an array of exactly Nooftext entries holding the first Nooftext numeric tokens in
    ''' order. Commas and parentheses are first turned into spaces so grouped values split apart.
    ''' Slots not reached stay Nothing, and Nooftext must be at least 1. Example: "t 0.5 (1.2, 3) x
    ''' 4" with Nooftext 4 gives 0.5, 1.2, 3, 4.
    ''' </summary>
    Public Function ExtractNumbers(ByVal TextString As String, ByVal Nooftext As Integer) As String()
        TextString = TextString.Replace(",", "  ")
        TextString = TextString.Replace("(", "  ")
        TextString = TextString.Replace(")", "  ")
        Dim TempString As String() = TextString.Split(New Char() {" "c})
        Dim TempLongText(Nooftext - 1) As String
        Dim counter As Integer = 0
        For InText = 0 To TempString.GetUpperBound(0)

            If TempString(InText) <> "" Then
                If IsNumeric(TempString(InText)) Then
                    TempLongText(counter) = TempString(InText)
                    counter = counter + 1

                End If

                ' Checked after every non-empty token, so scanning stops as soon as the array is
                ' full.
                If counter = Nooftext Then
                    Exit For
                End If
            Else

            End If
        Next
        Return TempLongText
    End Function
    '1562.5	(km/s2) -2.2534e-016	-7.6501e-017	2.3282e-016

    Public Function ScientificNumber(ByVal noofdigits As Integer, ByVal Value As String) As String
        ' Builds the result from the sign, "0." and four characters of Value starting at index 1,
        ' or at index 2 when Value begins with + or -. The exponent text follows them. Value must
        ' be long enough for that Substring or ArgumentOutOfRangeException is thrown; an empty
        ' Value already fails at the first Substring.
        Dim M As String = ""
        Dim decimalLocation, i As Integer
        Dim DecimalSign As String
        Dim FirstNumber, SecondNumber, ExpoNumber As String
        Dim SignM, TempString As String
        Dim StringLength As Integer
        TempString = ""
        StringLength = Value.Length
        SignM = ""
        DecimalSign = "."
        SecondNumber = ""
        FirstNumber = ""
        ExpoNumber = ""
        i = 0
        If Value.Substring(0, 1) = "-" Or Value.Substring(0, 1) = "+" Then
            SignM = Value.Substring(0, 1)
            i = 1
        End If

        ' Only an uppercase E counts. Each E found replaces the previous match, so the exponent is
        ' the text from the last E to the end, E included; with no E it stays empty.
        For decimalLocation = 0 To StringLength - 1

            If Value.Substring(decimalLocation, 1) = "E" Then
                ExpoNumber = Value.Substring(decimalLocation, StringLength - decimalLocation)
            Else

            End If
        Next
        SecondNumber = Value.Substring(i + 1, 4)
        M = SignM + "0" & DecimalSign & SecondNumber & ExpoNumber
        Return M
    End Function

End Class
