' Turns seven fixed-layout text result files into four Excel workbooks in three stages, all run
' from WriteAllExcel_DynamicOut. First, seven reader threads each load one file's lines into a
' field. Then the step count is taken from DispFileLineText and every per-point, per-step string
' array is sized. Eight extractor threads parse numeric tokens out of those lines into the arrays,
' and four writer threads, started one after another, lay the values out in 46-row pages of
' existing workbooks through Excel interop. Each worker sets its own AutoResetEvent as its last
' step, and the caller waits on those events before starting the next stage; all threads share the
' instance fields, and Time is filled by four extractors from column 0 of their own files.
Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.Drawing

''' <summary>
''' One instance carries one conversion run. The shared entry method creates it and the setters fill
''' in paths and names. Every worker thread then reads and writes its fields without locks, so
''' access is ordered only by the event stages.
''' </summary>
Public Class FunWriteExcelDynamic

    'Change form file
    Dim LengthUnit As String = ""
    ''' <summary>
    ''' AccUnit, VelUnit, StressUnit and StrainUnit, like LengthUnit above, are only concatenated
    ''' into heading cells by the writers. As initialised they add an empty string, so "Point X" is
    ''' written unchanged and a unit cell gets "(  )".
    ''' </summary>
    Dim AccUnit As String = ""
    Dim VelUnit As String = ""
    Dim StressUnit As String = ""
    Dim StrainUnit As String = ""

    ''' <summary>
    ''' Paths of the seven input text files, one per reader. A path that does not exist leaves that
    ''' reader's line array holding a single Nothing element.
    ''' </summary>
    Dim TextOutAccFilename As String = ""
    Dim TextOutVelFilename As String = ""
    Dim TextOutNStressFilename As String = ""
    Dim TextOutSStressFilename As String = ""
    Dim TextOutNStrainFilename As String = ""
    Dim TextOutSStrainFilename As String = ""
    Dim TextOutDispFilename As String = ""

    ''' <summary>
    ''' Paths of the four workbooks that the writers open with Workbooks.Open and save in place.
    ''' Each must already exist and contain the sheet named in the matching field below, otherwise
    ''' that writer skips its output.
    ''' </summary>
    Dim ExcelOutAccVelFilename As String = ""
    Dim ExcelOutStressFilename As String = ""
    Dim ExcelOutStrainFilename As String = ""
    Dim ExcelOutDispFilename As String = ""

    Dim ExcelDispSheetname As String = ""
    Dim ExcelStressSheetname As String = ""
    Dim ExcelStrainSheetname As String = ""
    Dim ExcelAccVelSheetname As String = ""

    ''' <summary>
    ''' Per-point, per-step values, kept as the text tokens parsed from the files and indexed
    ''' (point, step). ReDefineVar sizes them Noofpoints by Nooftime, each extractor fills three of
    ''' them, and the writers reformat them with ScientificNumber.
    ''' </summary>
    Dim Szz As String(,)
    Dim Sxz As String(,), Syz As String(,), Txy As String(,), Txz As String(,), Tyz As String(,)
    Dim exx As String(,), exz As String(,), eyz As String(,), gxy As String(,), gxz As String(,), gyz As String(,)
    Dim Az As String(,), Ay As String(,), Ax As String(,), Vx As String(,), Vy As String(,), Vz As String(,)
    Dim dx As String(,), dy As String(,), dz As String(,)

    ''' <summary>
    ''' Per-point heading values and the Time column with one entry per step. These one-element
    ''' initial arrays are replaced by ReDefineVar before any extractor writes to them.
    ''' </summary>
    Dim PointNo As String() = New String(0) {}
    Dim LayerNo As String() = New String(0) {}
    Dim Time As String() = New String(0) {}
    Dim x As String() = New String(0) {}
    Dim y As String() = New String(0) {}
    Dim z As String() = New String(0) {}
    ''' <summary>
    ''' Steps per point, counted by GetNoofTime. The extractors and ExtractLayerPointNo also use it
    ''' to find where one point's block of lines ends and the next begins.
    ''' </summary>
    Dim Nooftime As Integer
    ''' <summary>
    ''' Point count supplied by the caller, not derived from the files. It bounds every per-point
    ''' loop and the first dimension of every value array.
    ''' </summary>
    Dim Noofpoints As Integer

    ''' <summary>
    ''' Whole contents of each input file, one string per line. The reader threads assign these and
    ''' the extractors only read them.
    ''' </summary>
    Dim AccFileLineText As String() = New String(0) {}
    Dim VelFileLineText As String() = New String(0) {}
    Dim NStressFileLineText As String() = New String(0) {}
    Dim SStressFileLineText As String() = New String(0) {}
    Dim NStrainFileLineText As String() = New String(0) {}
    Dim SStrainFileLineText As String() = New String(0) {}
    Dim DispFileLineText As String() = New String(0) {}

    ''' <summary>
    ''' Worker threads: t1 to t7 are readers, t11 to t18 are extractors and t111 to t411 are
    ''' writers, each set pointing at one method of the same instance.
    ''' </summary>
    Dim t1, t2, t3, t4, t5, t6, t7, t11, t12, t13, t14, t15, t16, t17, t18, t111, t211, t311, t411 As Thread

    ''' <summary>
    ''' Stage events, one per worker: seven for the readers, eight for the extractors and four for
    ''' the writers. The bounds 6, 7 and 3 are upper indices, and each worker sets only its own
    ''' slot.
    ''' </summary>
    Dim WaitAnyEvents(6) As AutoResetEvent
    Dim WaitAnyEvents1(7) As AutoResetEvent
    Dim WaitAnyEvents2(3) As AutoResetEvent

    ''' <summary>
    ''' Runs the whole conversion synchronously. It blocks until every reader, then every extractor,
    ''' then every writer has signalled, and only after that starts DeleteVar. iNoofPoints drives
    ''' every per-point loop, so it has to agree with the number of point blocks in the files.
    ''' </summary>
    Public Shared Sub WriteAllExcel_DynamicOut(ByVal iNoofPoints As Integer, ByVal Text_Out_AccFileName As String, ByVal Text_Out_VelFileName As String, ByVal Text_Out_NStressFileName As String, ByVal Text_Out_SStressFileName As String, _
                                        ByVal Text_Out_NStrainFileName As String, ByVal Text_Out_SStrainFileName As String, ByVal Text_Out_DispFileName As String, ByVal Excel_out_AccvelFilename As String, _
                                        ByVal Excel_out_StressFilename As String, ByVal Excel_out_StrainFileName As String, ByVal Excel_out_DispFileName As String, ByVal excel_AccVel_sheetname As String, ByVal Excel_Stress_sheetname As String, _
                                        ByVal Excel_Strain_sheetname As String, ByVal Excel_disp_sheetname As String)

        ' A new instance per call keeps all arrays, threads and events private to this run.
        Dim myDynamic As New FunWriteExcelDynamic

        'Set Text files
        myDynamic.SetTextFile(Text_Out_AccFileName, Text_Out_VelFileName, Text_Out_NStressFileName, Text_Out_SStressFileName, Text_Out_NStrainFileName, Text_Out_SStrainFileName, Text_Out_DispFileName)

        'Set Excel File
        myDynamic.SetExcelFile(Excel_out_AccvelFilename, Excel_out_StressFilename, Excel_out_StrainFileName, Excel_out_DispFileName)

        'Set Excel Sheet
        myDynamic.SetExcelSheet(excel_AccVel_sheetname, Excel_Stress_sheetname, Excel_Strain_sheetname, Excel_disp_sheetname)

        'Set noofpoints
        myDynamic.SetNoofPoints(iNoofPoints)

        'create thread 
        myDynamic.t1 = New Thread(AddressOf myDynamic.ReadDynamicAccOutFile)
        myDynamic.t2 = New Thread(AddressOf myDynamic.ReadDynamicVelOutFile)
        myDynamic.t2 = New Thread(AddressOf myDynamic.ReadDynamicVelOutFile)
        myDynamic.t3 = New Thread(AddressOf myDynamic.ReadDynamicNStressOutFile)
        myDynamic.t4 = New Thread(AddressOf myDynamic.ReadDynamicSStressOutFile)
        myDynamic.t5 = New Thread(AddressOf myDynamic.ReadDynamicNStrainOutFile)
        myDynamic.t6 = New Thread(AddressOf myDynamic.ReadDynamicSStrainOutFile)
        myDynamic.t7 = New Thread(AddressOf myDynamic.ReadDynamicDispOutFile)

        ' The extractors index arrays sized from Noofpoints and Nooftime, so they are only created
        ' here and started after GetNoofTime and ReDefineVar.
        myDynamic.t11 = New Thread(AddressOf myDynamic.ExtractLayerPointNo)
        myDynamic.t12 = New Thread(AddressOf myDynamic.ExtractAcc)
        myDynamic.t13 = New Thread(AddressOf myDynamic.ExtractVel)
        myDynamic.t14 = New Thread(AddressOf myDynamic.ExtractNStress)
        myDynamic.t15 = New Thread(AddressOf myDynamic.ExtractSStress)
        myDynamic.t16 = New Thread(AddressOf myDynamic.ExtractNStrain)
        myDynamic.t17 = New Thread(AddressOf myDynamic.ExtractSStrain)
        myDynamic.t18 = New Thread(AddressOf myDynamic.ExtractDisp)

        ' Each writer creates and quits its own Excel instance. The code below starts them one at
        ' a time.
        myDynamic.t111 = New Thread(AddressOf myDynamic.WriteExcel_OutAccVelComp)
        myDynamic.t211 = New Thread(AddressOf myDynamic.WriteExcel_OutStressComp)
        myDynamic.t311 = New Thread(AddressOf myDynamic.WriteExcel_OutStrainComp)
        myDynamic.t411 = New Thread(AddressOf myDynamic.WriteExcel_OutDisp)

        Dim td1 As New Thread(AddressOf myDynamic.DeleteVar)

        'start thread
        myDynamic.WaitAnyEvents(0) = New AutoResetEvent(False)
        ' Every event starts unsignalled and is created before any thread starts, because each
        ' worker calls Set on its slot as its final step.
        myDynamic.WaitAnyEvents(1) = New AutoResetEvent(False)
        myDynamic.WaitAnyEvents(2) = New AutoResetEvent(False)
        myDynamic.WaitAnyEvents(3) = New AutoResetEvent(False)
        myDynamic.WaitAnyEvents(4) = New AutoResetEvent(False)
        myDynamic.WaitAnyEvents(5) = New AutoResetEvent(False)
        myDynamic.WaitAnyEvents(6) = New AutoResetEvent(False)

        ' Slot 0 of WaitAnyEvents1 belongs to ExtractLayerPointNo, and slots 1 to 7 belong to the
        ' value extractors in the order they are started.
        myDynamic.WaitAnyEvents1(0) = New AutoResetEvent(False)
        myDynamic.WaitAnyEvents1(1) = New AutoResetEvent(False)
        myDynamic.WaitAnyEvents1(2) = New AutoResetEvent(False)
        myDynamic.WaitAnyEvents1(3) = New AutoResetEvent(False)
        myDynamic.WaitAnyEvents1(4) = New AutoResetEvent(False)
        myDynamic.WaitAnyEvents1(5) = New AutoResetEvent(False)
        myDynamic.WaitAnyEvents1(6) = New AutoResetEvent(False)
        myDynamic.WaitAnyEvents1(7) = New AutoResetEvent(False)

        ' Slots 0 to 3 of WaitAnyEvents2 belong to the four writers in the order they are started.
        myDynamic.WaitAnyEvents2(0) = New AutoResetEvent(False)
        myDynamic.WaitAnyEvents2(1) = New AutoResetEvent(False)
        myDynamic.WaitAnyEvents2(2) = New AutoResetEvent(False)
        myDynamic.WaitAnyEvents2(3) = New AutoResetEvent(False)


        'Start Read
        myDynamic.t1.Start()
        ' The readers run concurrently. Each one touches only its own path field, its own
        ' line-array field and its own event slot.
        myDynamic.t2.Start()
        myDynamic.t3.Start()
        myDynamic.t4.Start()
        myDynamic.t5.Start()
        myDynamic.t6.Start()
        myDynamic.t7.Start()

        'wait for Read
        myDynamic.WaitAll(myDynamic.WaitAnyEvents)


        If myDynamic.t1.IsAlive = False And myDynamic.t2.IsAlive = False And myDynamic.t3.IsAlive = False And myDynamic.t4.IsAlive = False And myDynamic.t5.IsAlive = False And myDynamic.t6.IsAlive = False And myDynamic.t7.IsAlive = False Then

        End If


        'Get Noofpoints and Nooftime
        myDynamic.GetNoofTime()
        'Redefine Variables Length
        myDynamic.ReDefineVar()


        'Start Extract
        myDynamic.t11.Start()
        ' The extractors start only after GetNoofTime and ReDefineVar have run on this thread,
        ' since they write into the arrays those calls sized. All eight then run concurrently,
        ' reading the line arrays the readers left.
        myDynamic.t12.Start()
        myDynamic.t13.Start()
        myDynamic.t14.Start()
        myDynamic.t15.Start()
        myDynamic.t16.Start()
        myDynamic.t17.Start()
        myDynamic.t18.Start()

        'wait for Extract and join
        myDynamic.WaitAll(myDynamic.WaitAnyEvents1)


        If myDynamic.t11.IsAlive = False And myDynamic.t12.IsAlive = False And myDynamic.t13.IsAlive = False And myDynamic.t14.IsAlive = False And myDynamic.t15.IsAlive = False And myDynamic.t16.IsAlive = False And myDynamic.t17.IsAlive = False And myDynamic.t18.IsAlive = False Then

        End If


        'Start writing
        myDynamic.t111.Start()

        ' Waiting on each writer's event before starting the next means the four workbooks are
        ' written strictly one after another, with one writer's Excel instance alive at a time. A
        ' writer that cannot open its workbook still sets its event, so the chain carries on.
        myDynamic.WaitAnyEvents2(0).WaitOne()

        myDynamic.t211.Start()

        myDynamic.WaitAnyEvents2(1).WaitOne()

        myDynamic.t311.Start()

        myDynamic.WaitAnyEvents2(2).WaitOne()

        myDynamic.t411.Start()

        myDynamic.WaitAnyEvents2(3).WaitOne()

        If myDynamic.t111.IsAlive = False And myDynamic.t211.IsAlive = False And myDynamic.t311.IsAlive = False And myDynamic.t411.IsAlive = False Then

        End If

        ' DeleteVar runs on its own thread after the last writer has signalled. IsAlive is read
        ' straight after Start, so the two locals are cleared here only if DeleteVar has already
        ' finished by then.
        td1.Start()
        If td1.IsAlive = False Then
            myDynamic = Nothing
            td1 = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Drops every field reference, including the arrays, threads and event arrays, so nothing
    ''' stays reachable through this instance. It must not run before all writers have signalled,
    ''' because the writers read these fields. Integer fields set to Nothing become 0.
    ''' </summary>
    Public Sub DeleteVar()
        Szz = Nothing
        Sxz = Nothing
        Syz = Nothing
        Txy = Nothing
        Txz = Nothing
        Tyz = Nothing
        exx = Nothing
        exz = Nothing
        eyz = Nothing
        gxy = Nothing
        gxz = Nothing
        gyz = Nothing
        Ax = Nothing
        Ay = Nothing
        Az = Nothing
        Vx = Nothing
        Vy = Nothing
        Vz = Nothing
        dx = Nothing
        dy = Nothing
        dz = Nothing
        x = Nothing
        y = Nothing
        z = Nothing

        AccFileLineText = Nothing
        VelFileLineText = Nothing
        NStressFileLineText = Nothing
        SStressFileLineText = Nothing
        NStrainFileLineText = Nothing
        SStrainFileLineText = Nothing
        DispFileLineText = Nothing

        PointNo = Nothing
        LayerNo = Nothing
        NStressFileLineText = Nothing
        Time = Nothing
        Noofpoints = Nothing
        Nooftime = Nothing

        LengthUnit = Nothing
        AccUnit = Nothing
        VelUnit = Nothing
        StressUnit = Nothing
        StrainUnit = Nothing

        TextOutAccFilename = Nothing
        TextOutVelFilename = Nothing
        TextOutNStressFilename = Nothing
        TextOutSStressFilename = Nothing
        TextOutNStrainFilename = Nothing
        TextOutSStrainFilename = Nothing
        TextOutDispFilename = Nothing

        ExcelOutAccVelFilename = Nothing
        ExcelOutStressFilename = Nothing
        ExcelOutStrainFilename = Nothing
        ExcelOutDispFilename = Nothing

        ExcelDispSheetname = Nothing
        ExcelStressSheetname = Nothing
        ExcelStrainSheetname = Nothing
        ExcelAccVelSheetname = Nothing


        t1 = Nothing
        t2 = Nothing
        t3 = Nothing
        t4 = Nothing
        t5 = Nothing
        t6 = Nothing
        t7 = Nothing
        t11 = Nothing
        t12 = Nothing
        t13 = Nothing
        t14 = Nothing
        t15 = Nothing
        t16 = Nothing
        t17 = Nothing
        t18 = Nothing
        t111 = Nothing
        t211 = Nothing
        t311 = Nothing
        t411 = Nothing

        WaitAnyEvents = Nothing
        WaitAnyEvents1 = Nothing
        WaitAnyEvents2 = Nothing
    End Sub

    ''' <summary>
    ''' Waits until every handle in the array is signalled. WaitHandle.WaitAll with several handles
    ''' is not supported on an STA thread, so there the handles are waited on one by one. An
    ''' AutoResetEvent stays signalled until a wait consumes it, so the order of these waits does
    ''' not change the outcome.
    ''' </summary>
    Public Sub WaitAll(ByVal waitHandles() As WaitHandle)
        If Thread.CurrentThread.GetApartmentState() = ApartmentState.STA Then
            For Each wait As WaitHandle In waitHandles
                WaitHandle.WaitAny(New WaitHandle() {wait})
            Next
        Else
            WaitHandle.WaitAll(waitHandles)
        End If
    End Sub

    ''' <summary>
    ''' The three setters only copy paths and sheet names into fields. They must run before the
    ''' threads start, since the readers and writers take these values straight from the fields.
    ''' </summary>
    Public Sub SetTextFile(ByVal TextOut_Accfilename As String, ByVal TextOut_Velfilename As String, ByVal TextOut_NStressfilename As String, ByVal TextOut_SStressfilename As String, ByVal TextOut_NStrainfilename As String, ByVal TextOut_SStrainfilename As String, ByVal TextOut_Dispfilename As String)
        TextOutAccFilename = TextOut_Accfilename
        TextOutVelFilename = TextOut_Velfilename
        TextOutNStressFilename = TextOut_NStressfilename
        TextOutSStressFilename = TextOut_SStressfilename
        TextOutNStrainFilename = TextOut_NStrainfilename
        TextOutSStrainFilename = TextOut_SStrainfilename
        TextOutDispFilename = TextOut_Dispfilename

    End Sub

    Public Sub SetExcelFile(ByVal ExcelOut_AccVelfilename As String, ByVal ExcelOut_Stressfilename As String, ByVal ExcelOut_Strainfilename As String, ByVal ExcelOut_Dispfilename As String)
        ExcelOutAccVelFilename = ExcelOut_AccVelfilename
        ExcelOutStressFilename = ExcelOut_Stressfilename
        ExcelOutStrainFilename = ExcelOut_Strainfilename
        ExcelOutDispFilename = ExcelOut_Dispfilename

    End Sub

    Public Sub SetExcelSheet(ByVal AccVel_Sheetname As String, ByVal Stress_Sheetname As String, ByVal Strain_Sheetname As String, ByVal Disp_Sheetname As String)
        ExcelAccVelSheetname = AccVel_Sheetname
        ExcelStressSheetname = Stress_Sheetname
        ExcelStrainSheetname = Strain_Sheetname
        ExcelDispSheetname = Disp_Sheetname

    End Sub

    ''' <summary>
    ''' Noofpoints sizes the first dimension of every value array in ReDefineVar and bounds every
    ''' per-point loop.
    ''' </summary>
    Public Sub SetNoofPoints(ByVal i_NoofPoints As Integer)
        Noofpoints = i_NoofPoints
    End Sub

    ''' <summary>
    ''' Reads the whole file at TextOutAccFilename into AccFileLineText, then signals reader slot 0.
    ''' Lines are gathered in a local array grown by one element per line. Peek returns -1 at end of
    ''' stream, so an empty file ends the loop at once.
    ''' </summary>
    Public Sub ReadDynamicAccOutFile()
        Dim sr As StreamReader
        Dim temp(0) As String
        Dim cnt As Integer = -1

        ' When the file does not exist, temp keeps its single Nothing element. AccFileLineText
        ' then has length 1, and every extractor loop starting at index 35 is skipped.
        If IO.File.Exists(TextOutAccFilename) Then
            sr = New StreamReader(TextOutAccFilename)
            Do While (sr.Peek() <> -1)
                cnt = cnt + 1
                ReDim Preserve temp(cnt)
                temp(cnt) = sr.ReadLine()
            Loop
            sr.Close()
        End If

        ' The array allocated by ReDim is replaced at once by the assignment, so the field ends up
        ' referring to temp's array. Erase then clears only the local variable, not the array the
        ' field now holds.
        ReDim AccFileLineText(temp.GetUpperBound(0))
        AccFileLineText = temp
        cnt = 0
        Erase temp

        ' Set is the last step, so the entry method's wait cannot return before AccFileLineText is
        ' assigned.
        WaitAnyEvents(0).Set()

    End Sub

    ''' <summary>
    ''' Same pattern as ReadDynamicAccOutFile, reading TextOutVelFilename into VelFileLineText and
    ''' signalling reader slot 1.
    ''' </summary>
    Public Sub ReadDynamicVelOutFile()
        Dim sr As StreamReader
        Dim temp(0) As String
        Dim cnt As Integer = -1

        If IO.File.Exists(TextOutVelFilename) Then
            sr = New StreamReader(TextOutVelFilename)
            Do While (sr.Peek() <> -1)
                cnt = cnt + 1
                ReDim Preserve temp(cnt)
                temp(cnt) = sr.ReadLine()
            Loop
            sr.Close()
        End If

        ReDim VelFileLineText(temp.GetUpperBound(0))
        VelFileLineText = temp

        cnt = 0
        Erase temp
        WaitAnyEvents(1).Set()
    End Sub


    ''' <summary>
    ''' Same pattern, reading TextOutNStressFilename into NStressFileLineText and signalling reader
    ''' slot 2.
    ''' </summary>
    Public Sub ReadDynamicNStressOutFile()
        Dim sr As StreamReader
        Dim temp(0) As String
        Dim cnt As Integer = -1

        If IO.File.Exists(TextOutNStressFilename) Then
            sr = New StreamReader(TextOutNStressFilename)
            Do While (sr.Peek() <> -1)
                cnt = cnt + 1
                ReDim Preserve temp(cnt)
                temp(cnt) = sr.ReadLine()
            Loop
            sr.Close()
        End If

        ReDim NStressFileLineText(temp.GetUpperBound(0))
        NStressFileLineText = temp

        cnt = 0
        Erase temp
        WaitAnyEvents(2).Set()


    End Sub

    ''' <summary>
    ''' Same pattern, reading TextOutSStressFilename into SStressFileLineText and signalling reader
    ''' slot 3.
    ''' </summary>
    Public Sub ReadDynamicSStressOutFile()
        Dim sr As StreamReader
        Dim temp(0) As String
        Dim cnt As Integer = -1

        If IO.File.Exists(TextOutSStressFilename) Then
            sr = New StreamReader(TextOutSStressFilename)
            Do While (sr.Peek() <> -1)
                cnt = cnt + 1
                ReDim Preserve temp(cnt)
                temp(cnt) = sr.ReadLine()
            Loop
            sr.Close()
        End If

        ReDim SStressFileLineText(temp.GetUpperBound(0))
        SStressFileLineText = temp

        cnt = 0
        Erase temp
        WaitAnyEvents(3).Set()

    End Sub

    ''' <summary>
    ''' Same pattern, reading TextOutSStrainFilename into SStrainFileLineText and signalling reader
    ''' slot 4.
    ''' </summary>
    Public Sub ReadDynamicSStrainOutFile()
        Dim sr As StreamReader
        Dim temp(0) As String
        Dim cnt As Integer = -1

        If IO.File.Exists(TextOutSStrainFilename) Then
            sr = New StreamReader(TextOutSStrainFilename)
            Do While (sr.Peek() <> -1)
                cnt = cnt + 1
                ReDim Preserve temp(cnt)
                temp(cnt) = sr.ReadLine()
            Loop
            sr.Close()
        End If

        ReDim SStrainFileLineText(temp.GetUpperBound(0))
        SStrainFileLineText = temp

        cnt = 0
        Erase temp
        WaitAnyEvents(4).Set()

    End Sub

    ''' <summary>
    ''' Same pattern, reading TextOutNStrainFilename into NStrainFileLineText and signalling reader
    ''' slot 5.
    ''' </summary>
    Public Sub ReadDynamicNStrainOutFile()
        Dim sr As StreamReader
        Dim temp(0) As String
        Dim cnt As Integer = -1

        If IO.File.Exists(TextOutNStrainFilename) Then
            sr = New StreamReader(TextOutNStrainFilename)
            Do While (sr.Peek() <> -1)
                cnt = cnt + 1
                ReDim Preserve temp(cnt)
                temp(cnt) = sr.ReadLine()
            Loop
            sr.Close()
        End If

        ReDim NStrainFileLineText(temp.GetUpperBound(0))
        NStrainFileLineText = temp

        cnt = 0
        Erase temp
        WaitAnyEvents(5).Set()

    End Sub

    ''' <summary>
    ''' Same pattern, reading TextOutDispFilename into DispFileLineText and signalling reader slot
    ''' 6. These lines also feed GetNoofTime and ExtractLayerPointNo.
    ''' </summary>
    Public Sub ReadDynamicDispOutFile()
        Dim sr As StreamReader
        Dim temp(0) As String
        Dim cnt As Integer = -1

        If IO.File.Exists(TextOutDispFilename) Then
            sr = New StreamReader(TextOutDispFilename)
            Do While (sr.Peek() <> -1)
                cnt = cnt + 1
                ReDim Preserve temp(cnt)
                temp(cnt) = sr.ReadLine()
            Loop
            sr.Close()
        End If

        ReDim DispFileLineText(temp.GetUpperBound(0))
        DispFileLineText = temp

        cnt = 0
        Erase temp
        WaitAnyEvents(6).Set()

    End Sub

    Public Sub GetNoofTime()
        Dim talcnt As Integer = 0
        Dim oldText As String
        Dim UB As Integer = DispFileLineText.Length - 1

        For i As Integer = 35 To UB
            oldText = DispFileLineText(i)
            If oldText <> "" Then
                talcnt = talcnt + 1
            Else
                Exit For
            End If
        Next

        Nooftime = talcnt
        talcnt = 0

    End Sub

    ''' <summary>
    ''' Allocates every value array as Noofpoints by Nooftime and the per-point and Time arrays to
    ''' their lengths, discarding any earlier contents. Example: 10 points and 100 steps give upper
    ''' bounds (9, 99). A count of 0 gives an upper bound of -1, which Visual Basic accepts as an
    ''' empty dimension.
    ''' </summary>
    Public Sub ReDefineVar()

        ReDim Szz(Noofpoints - 1, Nooftime - 1)
        ReDim Sxz(Noofpoints - 1, Nooftime - 1)
        ReDim Syz(Noofpoints - 1, Nooftime - 1)
        ReDim Txy(Noofpoints - 1, Nooftime - 1)
        ReDim Txz(Noofpoints - 1, Nooftime - 1)
        ReDim Tyz(Noofpoints - 1, Nooftime - 1)
        ReDim exx(Noofpoints - 1, Nooftime - 1)
        ReDim exz(Noofpoints - 1, Nooftime - 1)
        ReDim eyz(Noofpoints - 1, Nooftime - 1)
        ReDim gxy(Noofpoints - 1, Nooftime - 1)
        ReDim gxz(Noofpoints - 1, Nooftime - 1)
        ReDim gyz(Noofpoints - 1, Nooftime - 1)
        ReDim Ax(Noofpoints - 1, Nooftime - 1)
        ReDim Ay(Noofpoints - 1, Nooftime - 1)
        ReDim Az(Noofpoints - 1, Nooftime - 1)
        ReDim Vx(Noofpoints - 1, Nooftime - 1)
        ReDim Vy(Noofpoints - 1, Nooftime - 1)
        ReDim Vz(Noofpoints - 1, Nooftime - 1)
        ReDim dz(Noofpoints - 1, Nooftime - 1)
        ReDim dx(Noofpoints - 1, Nooftime - 1)
        ReDim dy(Noofpoints - 1, Nooftime - 1)

        ReDim z(Noofpoints - 1)
        ReDim x(Noofpoints - 1)
        ReDim y(Noofpoints - 1)
        ReDim PointNo(Noofpoints - 1)
        ReDim LayerNo(Noofpoints - 1)
        ReDim Time(Nooftime - 1)

    End Sub

    ''' <summary>
    ''' Walks DispFileLineText one point block at a time. From each block it reads the point number
    ''' on the block's first line, the layer number two lines below and three coordinates four lines
    ''' below. The first block starts at index 23, which is 12 lines before the index 35 where the
    ''' extractors find point 0's first data row.
    ''' </summary>
    Public Sub ExtractLayerPointNo()
        Dim talcnt As Integer
        Dim XYZ As String() = New String(2) {}
        Dim UB As Integer = DispFileLineText.GetUpperBound(0) + 1


        talcnt = -1
        ' Assigning i inside the For body moves the loop counter. Together with the loop's own
        ' step of 1, the next block starts 18 + Nooftime lines later; with Nooftime = 100, blocks
        ' start at 23, 141 and 259.
        For i As Integer = 23 To UB - 1
            ' Once Noofpoints blocks have been read, the remaining iterations do nothing until the
            ' For bound ends the loop.
            If talcnt < (Noofpoints - 1) Then
                talcnt = talcnt + 1
                PointNo(talcnt) = ExtractNumber(DispFileLineText(i))
                LayerNo(talcnt) = ExtractNumber(DispFileLineText(i + 2))
                ' ExtractNumbers always returns three slots here, and any slot it cannot fill
                ' stays Nothing.
                XYZ = ExtractNumbers(DispFileLineText(i + 4), 3)

                ' ReDim Preserve sets x, y and z to talcnt + 1 elements on every pass. After the
                ' loop they hold one entry per block read, while PointNo and LayerNo keep the
                ' length ReDefineVar gave them.
                ReDim Preserve x(talcnt)
                ReDim Preserve y(talcnt)
                ReDim Preserve z(talcnt)

                x(talcnt) = XYZ(0)
                y(talcnt) = XYZ(1)
                z(talcnt) = XYZ(2)

                i = i + 17 + Nooftime
                ' Once the jump passes the last index, the loop ends here instead of at the For
                ' bound.
                If i > UB - 1 Then
                    Exit For
                End If
            End If
        Next
        UB = 0
        talcnt = 0
        Erase XYZ

        ' Signals extractor slot 0 only after all headings and coordinates are stored.
        WaitAnyEvents1(0).Set()

    End Sub

    ''' <summary>
    ''' Parses AccFileLineText into Ax, Ay and Az, with cnt walking the steps and talcnt walking the
    ''' points. Each row yields four numeric tokens; columns 1 to 3 are stored and column 0 is not
    ''' used here.
    ''' </summary>
    Public Sub ExtractAcc()
        Dim talcnt As Integer
        Dim cnt As Integer
        Dim strings As String() = New String(2) {}
        Dim UB As Integer = AccFileLineText.GetUpperBound(0) + 1

        talcnt = 0
        cnt = -1

        ' After a point's last step, i jumps by 18 and the For step adds 1, so point p's first row
        ' is at 35 + p × (Nooftime + 18). Example: Nooftime = 100 puts point 1's rows at 153 to
        ' 252.
        For i As Integer = 35 To UB - 1

            ' Once talcnt passes the last point, the loop exits and any lines after the final
            ' block are ignored.
            If talcnt <= (Noofpoints - 1) Then

                cnt = cnt + 1
                ' A row with fewer than four numeric tokens yields Nothing for the missing slots,
                ' and those are stored as they are.
                strings = ExtractNumbers(AccFileLineText(i), 4)

                Ax(talcnt, cnt) = strings(1)
                Ay(talcnt, cnt) = strings(2)
                Az(talcnt, cnt) = strings(3)

                If cnt = (Nooftime - 1) Then
                    cnt = -1
                    talcnt = talcnt + 1
                    i = i + 18

                End If

            Else
                Exit For
            End If

        Next

        UB = 0
        talcnt = 0
        cnt = 0
        Erase strings

        ' Signals extractor slot 1 after every write to the arrays, so the writers see this file's
        ' data complete.
        WaitAnyEvents1(1).Set()

    End Sub

    ''' <summary>
    ''' Same walk as ExtractAcc over VelFileLineText into Vx, Vy and Vz, signalling extractor slot
    ''' 2. It also stores column 0 of each row in Time.
    ''' </summary>
    Public Sub ExtractVel()
        Dim talcnt As Integer
        Dim cnt As Integer
        Dim strings As String() = New String(2) {}
        Dim UB As Integer = VelFileLineText.GetUpperBound(0) + 1

        talcnt = 0
        cnt = -1

        For i As Integer = 35 To UB - 1

            If talcnt <= (Noofpoints - 1) Then

                cnt = cnt + 1
                strings = ExtractNumbers(VelFileLineText(i), 4)

                ' Time(cnt) is written again for every point, so the value kept comes from the
                ' last point read. ExtractNStress, ExtractSStrain and ExtractDisp write the same
                ' slots from their own files while this thread runs.
                Time(cnt) = strings(0)

                Vx(talcnt, cnt) = strings(1)
                Vy(talcnt, cnt) = strings(2)
                Vz(talcnt, cnt) = strings(3)

                If cnt = (Nooftime - 1) Then
                    cnt = -1
                    talcnt = talcnt + 1
                    i = i + 18

                End If

            Else
                Exit For
            End If

        Next

        UB = 0
        talcnt = 0
        cnt = 0
        Erase strings

        WaitAnyEvents1(2).Set()

    End Sub

    ''' <summary>
    ''' Same walk over NStressFileLineText into Szz, Sxz and Syz, signalling extractor slot 3 and
    ''' also writing Time.
    ''' </summary>
    Public Sub ExtractNStress()
        Dim talcnt As Integer
        Dim cnt As Integer
        Dim strings As String() = New String(2) {}
        Dim UB As Integer = NStressFileLineText.GetUpperBound(0) + 1

        talcnt = 0
        cnt = -1

        For i As Integer = 35 To UB - 1

            If talcnt <= (Noofpoints - 1) Then

                cnt = cnt + 1
                strings = ExtractNumbers(NStressFileLineText(i), 4)

                Time(cnt) = strings(0)

                Szz(talcnt, cnt) = strings(1)
                Sxz(talcnt, cnt) = strings(2)
                Syz(talcnt, cnt) = strings(3)


                If cnt = (Nooftime - 1) Then
                    cnt = -1
                    talcnt = talcnt + 1
                    i = i + 18


                End If

            Else
                Exit For
            End If

        Next

        UB = 0
        talcnt = 0
        cnt = 0
        Erase strings

        WaitAnyEvents1(3).Set()

    End Sub

    ''' <summary>
    ''' Same walk over SStressFileLineText into Txy, Txz and Tyz, signalling extractor slot 4.
    ''' Column 0 is not stored.
    ''' </summary>
    Public Sub ExtractSStress()
        Dim talcnt As Integer
        Dim cnt As Integer
        Dim strings As String() = New String(2) {}
        Dim UB As Integer = SStressFileLineText.GetUpperBound(0) + 1

        talcnt = 0
        cnt = -1

        For i As Integer = 35 To UB - 1

            If talcnt <= (Noofpoints - 1) Then

                cnt = cnt + 1
                strings = ExtractNumbers(SStressFileLineText(i), 4)

                Txy(talcnt, cnt) = strings(1)
                Txz(talcnt, cnt) = strings(2)
                Tyz(talcnt, cnt) = strings(3)


                If cnt = (Nooftime - 1) Then
                    cnt = -1
                    talcnt = talcnt + 1

                    i = i + 18


                End If

            Else
                Exit For
            End If

        Next

        UB = 0
        talcnt = 0
        cnt = 0
        Erase strings

        WaitAnyEvents1(4).Set()

    End Sub

    ''' <summary>
    ''' Same walk over NStrainFileLineText into exx, exz and eyz, signalling extractor slot 5.
    ''' Column 0 is not stored.
    ''' </summary>
    Public Sub ExtractNStrain()
        Dim talcnt As Integer
        Dim cnt As Integer
        Dim strings As String() = New String(2) {}
        Dim UB As Integer = NStrainFileLineText.GetUpperBound(0) + 1

        talcnt = 0
        cnt = -1

        For i As Integer = 35 To UB - 1

            If talcnt <= (Noofpoints - 1) Then

                cnt = cnt + 1
                strings = ExtractNumbers(NStrainFileLineText(i), 4)

                exx(talcnt, cnt) = strings(1)
                exz(talcnt, cnt) = strings(2)
                eyz(talcnt, cnt) = strings(3)

                If cnt = (Nooftime - 1) Then
                    cnt = -1
                    talcnt = talcnt + 1
                    i = i + 18

                End If

            Else
                Exit For
            End If

        Next

        UB = 0
        talcnt = 0
        cnt = 0
        Erase strings

        WaitAnyEvents1(5).Set()

    End Sub

    ''' <summary>
    ''' Same walk over SStrainFileLineText into gxy, gxz and gyz, signalling extractor slot 6 and
    ''' also writing Time.
    ''' </summary>
    Public Sub ExtractSStrain()
        Dim talcnt As Integer
        Dim cnt As Integer
        Dim strings As String() = New String(2) {}
        Dim UB As Integer = SStrainFileLineText.GetUpperBound(0) + 1

        talcnt = 0
        cnt = -1

        For i As Integer = 35 To UB - 1
            If talcnt <= (Noofpoints - 1) Then

                cnt = cnt + 1
                strings = ExtractNumbers(SStrainFileLineText(i), 4)

                Time(cnt) = strings(0)

                gxy(talcnt, cnt) = strings(1)
                gxz(talcnt, cnt) = strings(2)
                gyz(talcnt, cnt) = strings(3)

                If cnt = (Nooftime - 1) Then
                    cnt = -1
                    talcnt = talcnt + 1
                    i = i + 18

                End If

            Else
                Exit For
            End If

        Next

        UB = 0
        talcnt = 0
        cnt = 0
        Erase strings

        WaitAnyEvents1(6).Set()

    End Sub

    ''' <summary>
    ''' Same walk over DispFileLineText into dx, dy and dz, signalling extractor slot 7 and also
    ''' writing Time. ExtractLayerPointNo reads the same lines concurrently, but both only read
    ''' them.
    ''' </summary>
    Public Sub ExtractDisp()
        Dim talcnt As Integer
        Dim cnt As Integer
        Dim strings As String() = New String(2) {}
        Dim UB As Integer = DispFileLineText.GetUpperBound(0) + 1

        talcnt = 0
        cnt = -1

        For i As Integer = 35 To UB - 1
            If talcnt <= (Noofpoints - 1) Then

                cnt = cnt + 1
                strings = ExtractNumbers(DispFileLineText(i), 4)

                Time(cnt) = strings(0)

                dx(talcnt, cnt) = strings(1)
                dy(talcnt, cnt) = strings(2)
                dz(talcnt, cnt) = strings(3)

                If cnt = (Nooftime - 1) Then
                    cnt = -1
                    talcnt = talcnt + 1
                    i = i + 18
                End If

            Else
                Exit For
            End If

        Next

        UB = 0
        talcnt = 0
        cnt = 0
        Erase strings

        WaitAnyEvents1(7).Set()

    End Sub

    ''' <summary>
    ''' Opens the output workbook and its sheet. Where that fails it closes what it opened, quits
    ''' Excel, sets the writer's wait event and returns False.
    ''' </summary>
    Private Function OpenOutputSheet(ByVal xlApp As Microsoft.Office.Interop.Excel.Application, ByVal FileName As String, ByVal SheetName As String, ByVal iEvent As Integer, ByRef xlWorkBook As Workbook, ByRef xlSheet As Worksheet) As Boolean
        Try
            xlWorkBook = xlApp.Workbooks.Open(FileName)
            xlSheet = xlWorkBook.Worksheets(SheetName)
            Return True
        Catch
            ' xlWorkBook is set only when Open succeeded and the sheet lookup then failed, so only
            ' a workbook that was actually opened is closed.
            If xlWorkBook IsNot Nothing Then xlWorkBook.Close(False)
            xlApp.Quit()
            FinalReleaseComObject(xlApp)
            ' The entry method starts the next writer only after this event is set, so the failure
            ' path must set it too or the run would wait forever.
            WaitAnyEvents2(iEvent).Set()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills the sheet named by ExcelAccVelSheetname with one block per point: headings, a unit
    ''' row, then each step's time and six values formatted by ScientificNumber. The layout repeats
    ''' every 46 rows: a page at offset (page - 1) × 46 has headings on rows +3 and +4, column
    ''' headings on +6 and +7, and up to 39 data rows on +8 to +46. A point with more than 39 steps
    ''' runs onto further pages, and each point starts on a fresh page.
    ''' </summary>
    Public Sub WriteExcel_OutAccVelComp()
        ' Buffer for one page of data: 39 rows by 7 columns (time plus six values), reused from
        ' page to page.
        Dim SubSheet1 As String(,) = New String(38, 6) {}
        Dim xlSheet As Worksheet
        Dim xlrange As Range
        Dim i, talcnt As Integer
        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        Dim row_num As Integer
        Dim page As Integer
        Dim rowno As Integer

        talcnt = 0
        rowno = 8
        page = 1
        row_num = 1
        i = 0

        xlApp = New Microsoft.Office.Interop.Excel.Application()
        xlApp.Visible = False
        Dim xlWorkBook As Workbook = Nothing
        ' On False, Excel has already been quit and this writer's event set, so the method just
        ' leaves.
        If Not OpenOutputSheet(xlApp, ExcelOutAccVelFilename, ExcelAccVelSheetname, 0, xlWorkBook, xlSheet) Then Exit Sub
        xlSheet.Activate()

        For point_num As Integer = 0 To Noofpoints - 1

            ' Pauses one second per point, so 20 points add 20 seconds. The other writers pause
            ' two, three and four seconds per point.
            Thread.Sleep(1000)

            'check row number
            i = (page - 1) * 46

            ' i is the page's row offset: page 1 puts these headings on rows 3 and 4, page 3 on
            ' rows 95 and 96.
            xlSheet.Cells(i + 3, 1) = "Point No"
            xlSheet.Cells(i + 3, 2) = "Layer No"
            xlSheet.Cells(i + 3, 3) = "Point X" & LengthUnit
            xlSheet.Cells(i + 3, 4) = "Point Y" & LengthUnit
            xlSheet.Cells(i + 3, 5) = "Point Z" & LengthUnit

            xlSheet.Cells(i + 4, 1) = PointNo(point_num)
            xlSheet.Cells(i + 4, 2) = LayerNo(point_num)
            xlSheet.Cells(i + 4, 3) = x(point_num)
            xlSheet.Cells(i + 4, 4) = y(point_num)
            xlSheet.Cells(i + 4, 5) = z(point_num)

            ' i now holds the first heading row, which the continuation copy below reads back.
            i = i + 3
            xlrange = xlSheet.Range("A" & i).Resize(2, 5)
            xlrange.Select()
            DrawThinBorders(xlrange)


            row_num = 1

            ' Row 7 of page 1 receives the unit labels: AccUnit in columns 2 to 4 and VelUnit in 5
            ' to 7. Row 6 is not written here, so its text comes from the opened workbook.
            If point_num = 0 Then
                xlSheet.Cells(7, 2) = "( " & AccUnit & " )"
                xlSheet.Cells(7, 3) = "( " & AccUnit & " )"
                xlSheet.Cells(7, 4) = "( " & AccUnit & " )"
                xlSheet.Cells(7, 5) = "( " & VelUnit & " )"
                xlSheet.Cells(7, 6) = "( " & VelUnit & " )"
                xlSheet.Cells(7, 7) = "( " & VelUnit & " )"

            ElseIf point_num > 0 Then
                ' Rows 6 and 7 of page 1 are copied to rowno - 2 and rowno - 1, the column-heading
                ' rows of the current page; for example rows 52 and 53 when data starts at 54.
                xlrange = xlSheet.Range("A" & 6).Resize(2, 7)
                xlrange.Select()
                xlrange.Copy()
                xlSheet.Range("A" & (rowno - 2)).Select()
                xlSheet.Paste()

            End If

            ' talcnt counts rows buffered on the current page. With Nooftime = 0 nothing is ever
            ' flushed, so page and rowno stay put and every point's headings land on the same
            ' rows.
            For j = 0 To Nooftime - 1


                SubSheet1(talcnt, 0) = ScientificNumber(4, Time(j))
                SubSheet1(talcnt, 1) = ScientificNumber(4, Ax(point_num, j))
                SubSheet1(talcnt, 2) = ScientificNumber(4, Ay(point_num, j))
                SubSheet1(talcnt, 3) = ScientificNumber(4, Az(point_num, j))
                SubSheet1(talcnt, 4) = ScientificNumber(4, Vx(point_num, j))
                SubSheet1(talcnt, 5) = ScientificNumber(4, Vy(point_num, j))
                SubSheet1(talcnt, 6) = ScientificNumber(4, Vz(point_num, j))

                talcnt = talcnt + 1

                ' The buffer is flushed when it holds 39 rows or when the point's last step has
                ' been buffered. Example: 50 steps write 39 rows at 8 to 46 and then 11 rows at 54
                ' to 64.
                If talcnt = 39 Or j = (Nooftime - 1) Then

                    ' The range is only talcnt rows tall while the whole 39-row buffer is
                    ' assigned. Excel fills the range from the array's top-left corner, so rows
                    ' left over from an earlier page are not written.
                    xlrange = xlSheet.Range("A" & rowno).Resize(talcnt, 7)
                    xlrange.Value = SubSheet1
                    DrawThinBorders(xlrange)

                    ' A continuation page gets copies of the point's own heading rows and rows 6
                    ' and 7 of the first page, placed 5 rows and 2 rows above its data start.
                    If row_num > 1 Then
                        'Copy layer and point no in row 1
                        xlrange = xlSheet.Range("A" & i).Resize(2, 5)
                        xlrange.Select()
                        xlrange.Copy()
                        xlSheet.Range("A" & (rowno - 5)).Select()
                        xlSheet.Paste()

                        xlrange = xlSheet.Range("A" & 6).Resize(2, 7)
                        xlrange.Select()
                        xlrange.Copy()
                        xlSheet.Range("A" & (rowno - 2)).Select()
                        xlSheet.Paste()
                    End If

                    ' After a flush, the next page starts 46 rows later. Because the last step
                    ' always flushes, the next point begins on a fresh page: after the 50-step
                    ' example, page 3 has headings on rows 95 and 96 and data from row 100.
                    talcnt = 0
                    rowno = rowno + 46
                    page = page + 1
                    row_num = row_num + 1
                End If

            Next

        Next

        ' Shutdown order: save, force a collection so the runtime wrappers for Range and cell
        ' objects created above are finalised, release the sheet, close and release the workbook,
        ' then quit and release Excel, so the hidden Excel process can end.
        xlWorkBook.Save()
        GC.Collect()
        GC.WaitForPendingFinalizers()
        FinalReleaseComObject(xlSheet)
        xlWorkBook.Close(False)
        FinalReleaseComObject(xlWorkBook)
        xlApp.Quit()
        FinalReleaseComObject(xlApp)
        xlApp = Nothing

        talcnt = 0
        xlWorkBook = Nothing
        xlSheet = Nothing
        xlrange = Nothing
        page = 0
        i = 0
        rowno = 0
        row_num = 0

        Erase SubSheet1
        ' Setting writer slot 0 is what lets the entry method start the next writer.
        WaitAnyEvents2(0).Set()

    End Sub

    ''' <summary>
    ''' Same page layout as WriteExcel_OutAccVelComp, writing Szz, Sxz, Syz, Txy, Txz and Tyz to the
    ''' sheet named by ExcelStressSheetname and signalling writer slot 1.
    ''' </summary>
    Public Sub WriteExcel_OutStressComp()
        Dim SubSheet1 As String(,) = New String(38, 6) {}
        Dim xlSheet As Worksheet
        Dim xlrange As Range
        Dim i, talcnt As Integer
        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        Dim row_num As Integer
        Dim page As Integer
        Dim rowno As Integer

        talcnt = 0
        rowno = 8
        page = 1
        row_num = 1
        i = 0

        xlApp = New Microsoft.Office.Interop.Excel.Application()
        xlApp.Visible = False
        Dim xlWorkBook As Workbook = Nothing
        If Not OpenOutputSheet(xlApp, ExcelOutStressFilename, ExcelStressSheetname, 1, xlWorkBook, xlSheet) Then Exit Sub
        xlSheet.Activate()

        For point_num As Integer = 0 To Noofpoints - 1

            Thread.Sleep(2000)

            'check row number
            i = (page - 1) * 46

            xlSheet.Cells(i + 3, 1) = "Point No"
            xlSheet.Cells(i + 3, 2) = "Layer No"
            xlSheet.Cells(i + 3, 3) = "Point X" & LengthUnit
            xlSheet.Cells(i + 3, 4) = "Point Y" & LengthUnit
            xlSheet.Cells(i + 3, 5) = "Point Z" & LengthUnit

            xlSheet.Cells(i + 4, 1) = PointNo(point_num)
            xlSheet.Cells(i + 4, 2) = LayerNo(point_num)
            xlSheet.Cells(i + 4, 3) = x(point_num)
            xlSheet.Cells(i + 4, 4) = y(point_num)
            xlSheet.Cells(i + 4, 5) = z(point_num)

            i = i + 3
            xlrange = xlSheet.Range("A" & i).Resize(2, 5)
            xlrange.Select()
            DrawThinBorders(xlrange)

            row_num = 1

            ' All six unit cells in row 7 take StressUnit here, whereas the first writer splits
            ' them between two units.
            If point_num = 0 Then
                xlSheet.Cells(7, 2) = "( " & StressUnit & " )"
                xlSheet.Cells(7, 3) = "( " & StressUnit & " )"
                xlSheet.Cells(7, 4) = "( " & StressUnit & " )"
                xlSheet.Cells(7, 5) = "( " & StressUnit & " )"
                xlSheet.Cells(7, 6) = "( " & StressUnit & " )"
                xlSheet.Cells(7, 7) = "( " & StressUnit & " )"

            ElseIf point_num > 0 Then
                xlrange = xlSheet.Range("A" & 6).Resize(2, 7)
                xlrange.Select()
                xlrange.Copy()
                xlSheet.Range("A" & (rowno - 2)).Select()
                xlSheet.Paste()

            End If

            For j = 0 To Nooftime - 1


                SubSheet1(talcnt, 0) = ScientificNumber(4, Time(j))
                SubSheet1(talcnt, 1) = ScientificNumber(4, Szz(point_num, j))
                SubSheet1(talcnt, 2) = ScientificNumber(4, Sxz(point_num, j))
                SubSheet1(talcnt, 3) = ScientificNumber(4, Syz(point_num, j))
                SubSheet1(talcnt, 4) = ScientificNumber(4, Txy(point_num, j))
                SubSheet1(talcnt, 5) = ScientificNumber(4, Txz(point_num, j))
                SubSheet1(talcnt, 6) = ScientificNumber(4, Tyz(point_num, j))

                talcnt = talcnt + 1

                If talcnt = 39 Or j = (Nooftime - 1) Then

                    xlrange = xlSheet.Range("A" & rowno).Resize(talcnt, 7)
                    xlrange.Value = SubSheet1
                    DrawThinBorders(xlrange)

                    If row_num > 1 Then
                        'Copy layer and point no in row 1
                        xlrange = xlSheet.Range("A" & i).Resize(2, 5)
                        xlrange.Select()
                        xlrange.Copy()
                        xlSheet.Range("A" & (rowno - 5)).Select()
                        xlSheet.Paste()

                        xlrange = xlSheet.Range("A" & 6).Resize(2, 7)
                        xlrange.Select()
                        xlrange.Copy()
                        xlSheet.Range("A" & (rowno - 2)).Select()
                        xlSheet.Paste()
                    End If

                    talcnt = 0
                    rowno = rowno + 46
                    page = page + 1
                    row_num = row_num + 1
                End If

            Next

        Next

        xlWorkBook.Save()
        GC.Collect()
        GC.WaitForPendingFinalizers()
        FinalReleaseComObject(xlSheet)
        xlWorkBook.Close(False)
        FinalReleaseComObject(xlWorkBook)
        xlApp.Quit()
        FinalReleaseComObject(xlApp)
        xlApp = Nothing

        talcnt = 0
        xlWorkBook = Nothing
        xlSheet = Nothing
        xlrange = Nothing
        page = 0
        i = 0
        rowno = 0
        row_num = 0

        Erase SubSheet1
        WaitAnyEvents2(1).Set()

    End Sub

    ''' <summary>
    ''' Same page layout as WriteExcel_OutAccVelComp, writing exx, exz, eyz, gxy, gxz and gyz to the
    ''' sheet named by ExcelStrainSheetname, with StrainUnit in all six unit cells, and signalling
    ''' writer slot 2.
    ''' </summary>
    Public Sub WriteExcel_OutStrainComp()
        Dim SubSheet1 As String(,) = New String(38, 6) {}
        Dim xlSheet As Worksheet
        Dim xlrange As Range
        Dim i, talcnt As Integer
        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        Dim row_num As Integer
        Dim page As Integer
        Dim rowno As Integer

        talcnt = 0
        rowno = 8
        page = 1
        row_num = 1
        i = 0

        xlApp = New Microsoft.Office.Interop.Excel.Application()
        xlApp.Visible = False
        Dim xlWorkBook As Workbook = Nothing
        If Not OpenOutputSheet(xlApp, ExcelOutStrainFilename, ExcelStrainSheetname, 2, xlWorkBook, xlSheet) Then Exit Sub
        xlSheet.Activate()

        For point_num As Integer = 0 To Noofpoints - 1

            Thread.Sleep(3000)

            'check row number
            i = (page - 1) * 46

            xlSheet.Cells(i + 3, 1) = "Point No"
            xlSheet.Cells(i + 3, 2) = "Layer No"
            xlSheet.Cells(i + 3, 3) = "Point X" & LengthUnit
            xlSheet.Cells(i + 3, 4) = "Point Y" & LengthUnit
            xlSheet.Cells(i + 3, 5) = "Point Z" & LengthUnit

            xlSheet.Cells(i + 4, 1) = PointNo(point_num)
            xlSheet.Cells(i + 4, 2) = LayerNo(point_num)
            xlSheet.Cells(i + 4, 3) = x(point_num)
            xlSheet.Cells(i + 4, 4) = y(point_num)
            xlSheet.Cells(i + 4, 5) = z(point_num)

            i = i + 3
            xlrange = xlSheet.Range("A" & i).Resize(2, 5)
            xlrange.Select()
            DrawThinBorders(xlrange)

            row_num = 1

            If point_num = 0 Then
                xlSheet.Cells(7, 2) = "( " & StrainUnit & " )"
                xlSheet.Cells(7, 3) = "( " & StrainUnit & " )"
                xlSheet.Cells(7, 4) = "( " & StrainUnit & " )"
                xlSheet.Cells(7, 5) = "( " & StrainUnit & " )"
                xlSheet.Cells(7, 6) = "( " & StrainUnit & " )"
                xlSheet.Cells(7, 7) = "( " & StrainUnit & " )"

            ElseIf point_num > 0 Then
                xlrange = xlSheet.Range("A" & 6).Resize(2, 7)
                xlrange.Select()
                xlrange.Copy()
                xlSheet.Range("A" & (rowno - 2)).Select()
                xlSheet.Paste()

            End If

            For j = 0 To Nooftime - 1


                SubSheet1(talcnt, 0) = ScientificNumber(4, Time(j))
                SubSheet1(talcnt, 1) = ScientificNumber(4, exx(point_num, j))
                SubSheet1(talcnt, 2) = ScientificNumber(4, exz(point_num, j))
                SubSheet1(talcnt, 3) = ScientificNumber(4, eyz(point_num, j))
                SubSheet1(talcnt, 4) = ScientificNumber(4, gxy(point_num, j))
                SubSheet1(talcnt, 5) = ScientificNumber(4, gxz(point_num, j))
                SubSheet1(talcnt, 6) = ScientificNumber(4, gyz(point_num, j))

                talcnt = talcnt + 1

                If talcnt = 39 Or j = (Nooftime - 1) Then

                    xlrange = xlSheet.Range("A" & rowno).Resize(talcnt, 7)
                    xlrange.Value = SubSheet1
                    DrawThinBorders(xlrange)

                    If row_num > 1 Then
                        'Copy layer and point no in row 1
                        xlrange = xlSheet.Range("A" & i).Resize(2, 5)
                        xlrange.Select()
                        xlrange.Copy()
                        xlSheet.Range("A" & (rowno - 5)).Select()
                        xlSheet.Paste()

                        xlrange = xlSheet.Range("A" & 6).Resize(2, 7)
                        xlrange.Select()
                        xlrange.Copy()
                        xlSheet.Range("A" & (rowno - 2)).Select()
                        xlSheet.Paste()
                    End If

                    talcnt = 0
                    rowno = rowno + 46
                    page = page + 1
                    row_num = row_num + 1
                End If

            Next

        Next

        xlWorkBook.Save()
        GC.Collect()
        GC.WaitForPendingFinalizers()
        FinalReleaseComObject(xlSheet)
        xlWorkBook.Close(False)
        FinalReleaseComObject(xlWorkBook)
        xlApp.Quit()
        FinalReleaseComObject(xlApp)
        xlApp = Nothing

        talcnt = 0
        xlWorkBook = Nothing
        xlSheet = Nothing
        xlrange = Nothing
        page = 0
        i = 0
        rowno = 0
        row_num = 0

        Erase SubSheet1
        WaitAnyEvents2(2).Set()

    End Sub

    ''' <summary>
    ''' Same page layout with four data columns: time, dx, dy and dz. LengthUnit goes in row 7,
    ''' columns 2 to 4, and only the 2-by-4 block at A6 is copied as column headings. The point
    ''' heading copy still spans five columns. It signals writer slot 3, the last event the entry
    ''' method waits on.
    ''' </summary>
    Public Sub WriteExcel_OutDisp()
        Dim SubSheet1 As String(,) = New String(38, 4) {}
        Dim xlSheet As Worksheet
        Dim xlrange As Range
        Dim i, talcnt As Integer
        Dim iadd As Integer
        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        Dim row_num As Integer
        Dim page As Integer
        Dim rowno As Integer

        talcnt = 0
        rowno = 8
        page = 1
        row_num = 1
        i = 0

        xlApp = New Microsoft.Office.Interop.Excel.Application()
        xlApp.Visible = False
        Dim xlWorkBook As Workbook = Nothing
        If Not OpenOutputSheet(xlApp, ExcelOutDispFilename, ExcelDispSheetname, 3, xlWorkBook, xlSheet) Then Exit Sub
        xlSheet.Activate()
        iadd = 0

        For point_num As Integer = 0 To Noofpoints - 1

            ' Four-second pause per point, so with 10 points this writer waits 40 seconds in
            ' total.
            Thread.Sleep(4000)

            'check row number
            i = (page - 1) * 46

            xlSheet.Cells(i + 3, 1) = "Point No"
            xlSheet.Cells(i + 3, 2) = "Layer No"
            xlSheet.Cells(i + 3, 3) = "Point X" & LengthUnit
            xlSheet.Cells(i + 3, 4) = "Point Y" & LengthUnit
            xlSheet.Cells(i + 3, 5) = "Point Z" & LengthUnit

            xlSheet.Cells(i + 4, 1) = PointNo(point_num)
            xlSheet.Cells(i + 4, 2) = LayerNo(point_num)
            xlSheet.Cells(i + 4, 3) = x(point_num)
            xlSheet.Cells(i + 4, 4) = y(point_num)
            xlSheet.Cells(i + 4, 5) = z(point_num)

            i = i + 3
            xlrange = xlSheet.Range("A" & i).Resize(2, 5)
            xlrange.Select()
            DrawThinBorders(xlrange)

            row_num = 1
            iadd = (page - 1) * 46 + 3

            If point_num = 0 Then
                xlSheet.Cells(7, 2) = "( " & LengthUnit & " )"
                xlSheet.Cells(7, 3) = "( " & LengthUnit & " )"
                xlSheet.Cells(7, 4) = "( " & LengthUnit & " )"

            ElseIf point_num > 0 Then
                xlrange = xlSheet.Range("A" & 6).Resize(2, 4)
                xlrange.Select()
                xlrange.Copy()
                xlSheet.Range("A" & (rowno - 2)).Select()
                xlSheet.Paste()

            End If

            For j = 0 To Nooftime - 1


                SubSheet1(talcnt, 0) = ScientificNumber(4, Time(j))
                SubSheet1(talcnt, 1) = ScientificNumber(4, dx(point_num, j))
                SubSheet1(talcnt, 2) = ScientificNumber(4, dy(point_num, j))
                SubSheet1(talcnt, 3) = ScientificNumber(4, dz(point_num, j))

                talcnt = talcnt + 1

                If talcnt = 39 Or j = (Nooftime - 1) Then

                    ' Only four columns are written, so the buffer's fifth column never reaches
                    ' the sheet.
                    xlrange = xlSheet.Range("A" & rowno).Resize(talcnt, 4)
                    xlrange.Value = SubSheet1
                    DrawThinBorders(xlrange)

                    If row_num > 1 Then
                        'Copy layer and point no in row 1
                        xlrange = xlSheet.Range("A" & i).Resize(2, 5)
                        xlrange.Select()
                        xlrange.Copy()
                        xlSheet.Range("A" & (rowno - 5)).Select()
                        xlSheet.Paste()

                        xlrange = xlSheet.Range("A" & 6).Resize(2, 4)
                        xlrange.Select()
                        xlrange.Copy()
                        xlSheet.Range("A" & (rowno - 2)).Select()
                        xlSheet.Paste()
                    End If

                    talcnt = 0
                    rowno = rowno + 46
                    page = page + 1
                    row_num = row_num + 1
                End If

            Next

        Next

        xlWorkBook.Save()
        GC.Collect()
        GC.WaitForPendingFinalizers()
        FinalReleaseComObject(xlSheet)
        xlWorkBook.Close(False)
        FinalReleaseComObject(xlWorkBook)
        xlApp.Quit()
        FinalReleaseComObject(xlApp)
        xlApp = Nothing

        talcnt = 0
        xlWorkBook = Nothing
        xlSheet = Nothing
        xlrange = Nothing
        page = 0
        i = 0
        rowno = 0
        row_num = 0

        Erase SubSheet1
        WaitAnyEvents2(3).Set()

    End Sub

    ''' <summary>
    ''' Returns the first space-separated token that IsNumeric accepts, or "" when none does. Runs
    ''' of spaces give empty tokens, which are skipped. Example: "abc  12  7" gives "12".
    ''' </summary>
    Function ExtractNumber(ByVal TextString As String) As String

        Dim wordArray As String() = TextString.Split(New Char() {" "c})
        Dim EX As String = ""
        Dim tempNo As Integer = 0

        For i = 0 To wordArray.GetUpperBound(0)
            If wordArray(i) <> "" Then
                If IsNumeric(wordArray(i)) = True Then
                    EX = wordArray(i)
                    Exit For
                End If
            End If
        Next

        Return EX

    End Function

    ''' <summary>
    ''' Returns the first Nooftext tokens that IsNumeric accepts, in order. Commas and parentheses
    ''' are first turned into spaces so grouped values split apart. Example: "0.5E-01 (1.2E+00,
    ''' -3.4E-01, 5.6E-02)" with 4 gives those four numbers in that order.
    ''' </summary>
    Function ExtractNumbers(ByVal TextString As String, ByVal Nooftext As Integer) As String()

        TextString = TextString.Replace(",", "  ")
        TextString = TextString.Replace("(", "  ")
        TextString = TextString.Replace(")", "  ")

        Dim wordArray As String() = TextString.Split(New Char() {" "c})
        ' The result always has exactly Nooftext slots whatever the line holds, and slots with no
        ' matching token stay Nothing.
        Dim EX As String() = New String(Nooftext - 1) {}
        Dim tempNo As Integer = 0

        For i = 0 To wordArray.GetUpperBound(0)
            If wordArray(i) <> "" Then
                If IsNumeric(wordArray(i)) = True Then
                    EX(tempNo) = wordArray(i)
                    tempNo = tempNo + 1
                End If
                ' This is checked only after a non-empty token, which is enough because tempNo
                ' changes only there. It stops the scan before a further match could index past
                ' the last slot.
                If tempNo = Nooftext Then
                    Exit For
                End If

            End If
        Next

        Return EX

    End Function

    ''' <summary>
    ''' Gives every outer edge and every inner line of the range a thin continuous black border, so
    ''' each cell of a written block is boxed.
    ''' </summary>
    Sub DrawThinBorders(ByVal xlrange As Microsoft.Office.Interop.Excel.Range)
        With xlrange.Borders(XlBordersIndex.xlEdgeBottom)
            .LineStyle = XlLineStyle.xlContinuous
            .Weight = XlBorderWeight.xlThin
            ' ColorTranslator.ToOle turns the .NET colour into the OLE colour number that the
            ' Excel Color property takes.
            .Color = ColorTranslator.ToOle(Color.Black)
        End With
        With xlrange.Borders(XlBordersIndex.xlEdgeTop)
            .LineStyle = XlLineStyle.xlContinuous
            .Weight = XlBorderWeight.xlThin
            .Color = ColorTranslator.ToOle(Color.Black)
        End With
        With xlrange.Borders(XlBordersIndex.xlEdgeLeft)
            .LineStyle = XlLineStyle.xlContinuous
            .Weight = XlBorderWeight.xlThin
            .Color = ColorTranslator.ToOle(Color.Black)
        End With
        With xlrange.Borders(XlBordersIndex.xlEdgeRight)
            .LineStyle = XlLineStyle.xlContinuous
            .Weight = XlBorderWeight.xlThin
            .Color = ColorTranslator.ToOle(Color.Black)
        End With
        'All between border
        With xlrange.Borders(XlBordersIndex.xlInsideHorizontal)
            .LineStyle = XlLineStyle.xlContinuous
            .Weight = XlBorderWeight.xlThin
            .Color = ColorTranslator.ToOle(Color.Black)
        End With
        With xlrange.Borders(XlBordersIndex.xlInsideVertical)
            .LineStyle = XlLineStyle.xlContinuous
            .Weight = XlBorderWeight.xlThin
            .Color = ColorTranslator.ToOle(Color.Black)

        End With

    End Sub

    ''' <summary>
    ''' Rewrites a token as sign, "0.", four characters and the exponent part. It keeps an optional
    ''' leading sign, drops the one character after it, copies the next four characters and appends
    ''' everything from the last "E" to the end. Example: "-.12345E-03" gives "-0.1234E-03", and
    ''' ".98765E+01" gives "0.9876E+01".
    ''' </summary>
    Function ScientificNumber(ByVal noofdigits As Integer, ByVal Value As String) As String

        Dim num As String = ""
        Dim lenstring As Integer = Value.Length
        Dim sign As String = ""
        Dim deci As String = "."
        Dim digits As String = ""
        Dim power As String = ""
        Dim j As Integer = 0

        ' A Nothing value fails on Value.Length above, and an empty one fails here, because
        ' Substring needs at least one character.
        If Value.Substring(0, 1) = "-" Or Value.Substring(0, 1) = "+" Then
            sign = Value.Substring(0, 1)
            j = 1
        End If

        ' The loop does not stop at a match, so a later "E" replaces an earlier one. The test is
        ' case-sensitive, so a lowercase "e" leaves power empty.
        For i = 0 To lenstring - 1
            If Value.Substring(i, 1) = "E" Then
                power = Value.Substring(i, lenstring - i)
            End If
        Next

        ' The value needs at least j + 5 characters, or Substring throws
        ' ArgumentOutOfRangeException. The four characters are copied without rounding, so
        ' ".12345" keeps "1234".
        digits = Value.Substring(j + 1, 4)
        num = sign & "0" & deci & digits & power


        Return num

    End Function

End Class
