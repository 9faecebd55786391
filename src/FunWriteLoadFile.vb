Public Class FunWriteLoadFile
    ''' <summary>
    ''' Template-based load from the GlobVar_frm07 tire and axle settings. Before each costly step
    ''' it checks the cancel flag again; the value 1000 sets iCANCELLOADMAT to 1 and returns before
    ''' anything is written or copied.
    ''' </summary>
    Public Shared Sub GeneratePreUserLoad_LoadFile()
        Dim _dL1 As Double 'mm
        Dim _dL2 As Double 'mm
        Dim _dLoadTire As Double 'kN
        Dim _dTirePressure As Double 'kN
        Dim dABratio As Double = 0.6
        Dim _dFric As Double 'as %
        Dim _iFric As Integer
        Dim _dS1 As Double 'in
        Dim _iNtype As Integer = 1 'Shape type (Circle=1,Ellipse = 2, Rectangle = 3)
        Dim iXdivd As Integer = 0
        Dim iYdivy As Integer = 0
        Dim _iUnit As Integer  '0 = US, 1 = SI

        If (Globvar_frm01.iCANCELBG = 1000) Then
            Globvar_frm01.iCANCELLOADMAT = 1
            Return
        Else


            _dL1 = GlobVar_frm07.dL1
            _dL2 = GlobVar_frm07.dL2
            _dS1 = GlobVar_frm07.dS1


            _dLoadTire = GlobVar_frm07.dTIRELOAD
            _dTirePressure = GlobVar_frm07.dTIREPRESSURE
            dABratio = GlobVar_frm07.dRECTASP
            _iFric = GlobVar_frm07.iFRICTION
            _dFric = GlobVar_frm07.dFRICTION
            ' Division counts go to CreatePreUSerLoad as 0, which makes it derive its own counts
            ' from the load extent through NoofFourierAreaDiv.
            iXdivd = 0
            iYdivy = 0
            ' The writer uses this code (0 US, 1 SI) to choose the unit codes and unit words in
            ' the file header.
            _iUnit = GlobVar_frm02.iUNITS
            Dim writefilePath4 As String = ""
            Dim FinalloadUserloadFile As String = ""

            Dim _setloadfun As New FunWriteLoadFile
            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELLOADMAT = 1
                Exit Sub
            Else
                ' The comparison is exact and case-sensitive. A name that matches none of the
                ' three keeps the declared default of 1, so it is written as a circle.
                If GlobVar_frm07.sSELUSERPRELOADGEO = "Circle" Then
                    _iNtype = 1
                ElseIf GlobVar_frm07.sSELUSERPRELOADGEO = "Ellipse" Then
                    _iNtype = 2
                ElseIf GlobVar_frm07.sSELUSERPRELOADGEO = "Rectangle" Then
                    _iNtype = 3
                End If

                ' Refreshes the shared unit labels and the iTFUNIT/iTLUNIT codes that other
                ' writers put in their headers. CreatePreUSerLoad derives its own codes from
                ' _iUnit, so for this path the block only updates the globals. A unit code other
                ' than 0 or 1 leaves them as they were.
                If (GlobVar_frm02.iUNITS = 1) Then
                    GlobVar_frm02.sSTRESSUNIT = "kPa"
                    GlobVar_frm02.sFORCEUNIT = "kN"
                    GlobVar_frm02.sLENGTHUNIT = "m"
                    GlobVar_frm02.sLENGTHUNITMM = "mm"
                    GlobVar_frm02.sSPEEDUNIT = "km/h"
                    GlobVar_frm02.sTEMPUNIT = "°C"
                    GlobVar_frm02.sSYSUNITS = "SI Units"
                    GlobVar_frm02.iTFUNIT = 1
                    GlobVar_frm02.iTLUNIT = 1
                    GlobVar_frm02.iTVLUNIT = 6
                    GlobVar_frm02.iTVTUNIT = 1
                ElseIf (GlobVar_frm02.iUNITS = 0) Then
                    GlobVar_frm02.iTFUNIT = 5
                    GlobVar_frm02.iTLUNIT = 5
                    GlobVar_frm02.iTVLUNIT = 7
                    GlobVar_frm02.iTVTUNIT = 1
                    GlobVar_frm02.sSYSUNITS = "US Customary Units"
                    GlobVar_frm02.sSTRESSUNIT = "psi"
                    GlobVar_frm02.sFORCEUNIT = "lb"
                    GlobVar_frm02.sLENGTHUNIT = "in"
                    GlobVar_frm02.sLENGTHUNITMM = "in"
                    GlobVar_frm02.sSPEEDUNIT = "mph"
                    GlobVar_frm02.sTEMPUNIT = "°F"
                End If

                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELLOADMAT = 1
                    Exit Sub
                Else

                    ' The stored coefficient is positive; its sign carries the friction kind.
                    ' Example: dFRICTION 0.3 gives 0 with no friction, -0.3 for rolling and 0.3
                    ' for braking. Any other type code gives 0.
                    If GlobVar_frm07.iFRICTION = 0 Then 'No Friction
                        _dFric = 0
                    ElseIf GlobVar_frm07.iFRICTION = 1 Then 'Rolling Friction
                        _dFric = -1 * GlobVar_frm07.dFRICTION
                    ElseIf GlobVar_frm07.iFRICTION = 2 Then 'Braking Friction
                        _dFric = GlobVar_frm07.dFRICTION
                    Else
                        _dFric = 0
                    End If
                End If

                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELLOADMAT = 1
                    Exit Sub
                Else
                    ' The same run-file path is built in each generator. The writer creates it and
                    ' the copy step below reads it.
                    writefilePath4 = GlobVar_frm01_1.sPRORUNINPUTFOLDER & "\" & GlobVar_frm01_1.sPRONAME & "_Userload.3DUL"

                    ' IsFileInUse reports by string. When it returns "File in use", ClosetxtFile
                    ' is asked to close that document before the writer reopens the same path.
                    Dim CheckFileExist4 As String = FileInUse.IsFileInUse(writefilePath4)

                    If CheckFileExist4 = "File in use" Then
                        FunrunProcess.ClosetxtFile(writefilePath4, GlobVar_frm01_1.sPRONAME & "_Userload.3DUL")
                    End If

                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELLOADMAT = 1
                        Exit Sub
                    Else
                        ' The raw iFRICTION code goes in only as the friction label in the header.
                        ' The signed _dFric is what scales the lateral column of each point.
                        _setloadfun.CreatePreUSerLoad(_dL1, _dL2, _dS1, _iNtype, _dLoadTire, _dTirePressure, dABratio, _iFric, _dFric, iXdivd, iYdivy, _iUnit, writefilePath4)

                        FinalloadUserloadFile = GlobVar_frm01_1.sPROJECTFOLDER & "\Userload.3DUL"

                        ' File.Copy without an overwrite flag throws when the target exists, so
                        ' the old published copy is deleted first.
                        If System.IO.File.Exists(FinalloadUserloadFile) = True Then
                            System.IO.File.Delete(FinalloadUserloadFile)
                        End If

                        ' The copy runs only when the writer left a run file behind, so a failed
                        ' write publishes nothing new.
                        If System.IO.File.Exists(writefilePath4) = True Then
                            System.IO.File.Copy(writefilePath4, FinalloadUserloadFile)
                        End If

                    End If
                End If
            End If


            _dL1 = 0
            _dL2 = 0
            _dS1 = 0
            _iNtype = Nothing
            _dLoadTire = Nothing
            _dTirePressure = Nothing
            dABratio = Nothing
            _iFric = Nothing
            _dFric = Nothing
            iXdivd = Nothing
            iYdivy = Nothing
            _iUnit = Nothing
            writefilePath4 = Nothing
            _setloadfun = Nothing
            FinalloadUserloadFile = Nothing

        End If 'End of Globvar_frm01.iCANCELBG

    End Sub

    ''' <summary>
    ''' Tabulated load from one or two prepared data files named in GlobVar_frm07_1. It sizes the
    ''' grid from the working-sketch dimensions in GlobVar_frm12 before writing, because both
    ''' writers put the GlobVar_frm04 division counts in their system data line.
    ''' </summary>
    Public Shared Sub GenerateUserDataLoad_LoadFile()
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELLOADMAT = 1
            Exit Sub
        Else
            If (GlobVar_frm02.iUNITS = 1) Then
                GlobVar_frm02.sSTRESSUNIT = "kPa"
                GlobVar_frm02.sFORCEUNIT = "kN"
                GlobVar_frm02.sLENGTHUNIT = "m"
                GlobVar_frm02.sLENGTHUNITMM = "mm"
                GlobVar_frm02.sSPEEDUNIT = "km/h"
                GlobVar_frm02.sTEMPUNIT = "°C"
                GlobVar_frm02.sSYSUNITS = "SI Units"
                GlobVar_frm02.iTFUNIT = 1
                GlobVar_frm02.iTLUNIT = 1
                GlobVar_frm02.iTVLUNIT = 6
                GlobVar_frm02.iTVTUNIT = 1
            ElseIf (GlobVar_frm02.iUNITS = 0) Then
                GlobVar_frm02.iTFUNIT = 5
                GlobVar_frm02.iTLUNIT = 5
                GlobVar_frm02.iTVLUNIT = 7
                GlobVar_frm02.iTVTUNIT = 1
                GlobVar_frm02.sSYSUNITS = "US Customary Units"
                GlobVar_frm02.sSTRESSUNIT = "psi"
                GlobVar_frm02.sFORCEUNIT = "lb"
                GlobVar_frm02.sLENGTHUNIT = "in"
                GlobVar_frm02.sLENGTHUNITMM = "in"
                GlobVar_frm02.sSPEEDUNIT = "mph"
                GlobVar_frm02.sTEMPUNIT = "°F"
            End If

            ' singlewritefile and interwritefile are instance methods and this method is Shared,
            ' so a throwaway instance is needed to reach them.
            Dim FunWriteLoad As New FunWriteLoadFile


            Dim Loadfilename1 As String = GlobVar_frm07_1.sINTERFILENAMEPATH1
            Dim Loadfilename2 As String = GlobVar_frm07_1.sINTERFILENAMEPATH2
            Dim interfilename As String = GlobVar_frm07_1.sINTER_FILENAME1
            Dim interfilename2 As String = GlobVar_frm07_1.sINTER_FILENAME2
            ' The writer's output path. It is the same run-file path that the copy step below
            ' reads.
            Dim interfilePath As String = GlobVar_frm01_1.sPRORUNINPUTFOLDER & "\" & GlobVar_frm01_1.sPRONAME & "_Userload.3DUL"
            Dim LF1 As Double = 0
            Dim LF2 As Double = 0

            Dim iUnits As Integer = GlobVar_frm02.iUNITS

            Dim _iDivX As Integer = 0
            Dim _iDivY As Integer = 0
            Dim _dLoadAreaLength As Double = 0
            Dim _dLoadAreaWidth As Double = 0
            Dim _iNOAREADIV As Integer = 0

            Dim FinalloadUserloadFile As String = ""
            Dim LoadingfilePath4 As String = ""

            Dim _dDX As Double
            Dim _dDY As Double

            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELLOADMAT = 1
                Exit Sub
            Else
                ' Grid spacing per unit system. Only _dDX sizes the grid here. A unit code other
                ' than 0 or 1 leaves it at 0, and the division in NoofFourierAreaDiv then has a
                ' zero divisor.
                If iUnits = 0 Then 'US
                    _dDX = 0.1968503937
                    _dDY = 0.3349456693
                ElseIf iUnits = 1 Then 'SI
                    _dDX = 0.005
                    _dDY = 0.0085
                End If

                ' Both counts are still 0 here, so this block always runs. The length adds the
                ' sketch offsets and axle spacings. Example in SI: XC 0.2, XE 0.2, L1 1.2 and L2 0
                ' give 1.6. Then 3.2 × 1.6 / 0.005 − 1 = 1023, which becomes 1025 divisions.
                If _iDivX <= 0 Or _iDivY <= 0 Then
                    _dLoadAreaLength = GlobVar_frm12.dimageXC + GlobVar_frm12.dimageXE + (GlobVar_frm12.dimageL1) + GlobVar_frm12.dimageL2 'Working sketch x dimension
                    ' The sketch width is stored for other users of GlobVar_frm04, but the Y count
                    ' below reuses the X count, so the grid always has as many rows as columns.
                    GlobVar_frm04.dLOADAREAWIDTH = GlobVar_frm12.dimageYC + GlobVar_frm12.dimageYE + GlobVar_frm12.dimageS1 'Working sketch y dimension
                    GlobVar_frm04.dLOADAREALENGTH = _dLoadAreaLength
                    _iNOAREADIV = NoofFourierAreaDiv(_dLoadAreaLength, _dDX)
                    _dLoadAreaWidth = _iNOAREADIV * _dDX
                    _iDivX = _iNOAREADIV
                    _iDivY = _iNOAREADIV
                    ' These globals must be set before the writer runs, because its system data
                    ' line prints them instead of its own counts.
                    GlobVar_frm04.iLOADNOOFDIVX = _iDivX
                    GlobVar_frm04.iLOADNOOFDIVY = _iDivY
                End If

                'Writing Loadfile 
                If GlobVar_frm07_1.iLOADTYPE = 0 Then ' Single load
                    ' iLOADTYPE 0 scales one data file, with UL1, UL2 and US1 as axle and track
                    ' offsets. A type other than 0 or 1 writes nothing, but the copy step still
                    ' publishes whatever run file already exists.
                    FunWriteLoad.singlewritefile(Loadfilename1, interfilePath, GlobVar_frm07_1.dFRD, GlobVar_frm07_1.dFRC, GlobVar_frm07_1.dFBC, GlobVar_frm02.iTLUNIT, GlobVar_frm02.iTFUNIT, GlobVar_frm07_2.dUL1, GlobVar_frm07_2.dUL2, GlobVar_frm07_2.dUS1, GlobVar_frm02.iUNITS)
                ElseIf GlobVar_frm07_1.iLOADTYPE = 1 Then 'interpolate load
                    ' The blend weights come from where the requested tire load sits between the
                    ' two bracketing loads. Example: minimum 30, maximum 50 and load 45 give LF1 =
                    ' 0.25 and LF2 = 0.75. Both are also kept in GlobVar_frm07_2.
                    LF1 = (GlobVar_frm07_1.dTIREINTERMAXLOAD - GlobVar_frm07_1.dTIREINTERLOAD) / (GlobVar_frm07_1.dTIREINTERMAXLOAD - GlobVar_frm07_1.dTIREINTERMINLOAD)
                    LF2 = (GlobVar_frm07_1.dTIREINTERLOAD - GlobVar_frm07_1.dTIREINTERMINLOAD) / (GlobVar_frm07_1.dTIREINTERMAXLOAD - GlobVar_frm07_1.dTIREINTERMINLOAD)
                    GlobVar_frm07_2.dLF1 = LF1
                    GlobVar_frm07_2.dLF2 = LF2
                    ' The two short file names appear only in the header text. Loadfilename1 and
                    ' Loadfilename2 are the paths that are actually read.
                    FunWriteLoad.interwritefile(Loadfilename1, Loadfilename2, interfilePath, interfilename, interfilename2, LF1, LF2, GlobVar_frm07_1.dFRD, GlobVar_frm07_1.dFRC, GlobVar_frm07_1.dFBC, GlobVar_frm02.iTLUNIT, GlobVar_frm02.iTFUNIT, GlobVar_frm07_2.dUL1, GlobVar_frm07_2.dUL2, GlobVar_frm07_2.dUS1, GlobVar_frm02.iUNITS, GlobVar_frm07_1.sTIRELOAD)
                End If

                ' The same path the writer just wrote. It is rebuilt here as the copy source.
                LoadingfilePath4 = GlobVar_frm01_1.sPRORUNINPUTFOLDER & "\" & GlobVar_frm01_1.sPRONAME & "_Userload.3DUL"
                FinalloadUserloadFile = GlobVar_frm01_1.sPROJECTFOLDER & "\Userload.3DUL"

                If System.IO.File.Exists(FinalloadUserloadFile) = True Then
                    System.IO.File.Delete(FinalloadUserloadFile)
                End If

                If System.IO.File.Exists(LoadingfilePath4) = True Then
                    System.IO.File.Copy(LoadingfilePath4, FinalloadUserloadFile)
                End If
            End If

        End If



    End Sub

    ''' <summary>
    ''' Truck load in two modes chosen by GlobVar_frm07_4.iSELLOADTYPE. Mode 0 builds a
    ''' shape-template load from the tire settings. Mode 1 scales or blends tabulated axle data. Any
    ''' other mode value runs only the unit refresh.
    ''' </summary>
    Public Shared Sub GenerateTruckLoad_LoadFile()
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELLOADMAT = 1
            Exit Sub
        Else
            If (GlobVar_frm02.iUNITS = 1) Then
                GlobVar_frm02.sSTRESSUNIT = "kPa"
                GlobVar_frm02.sFORCEUNIT = "kN"
                GlobVar_frm02.sLENGTHUNIT = "m"
                GlobVar_frm02.sLENGTHUNITMM = "mm"
                GlobVar_frm02.sSPEEDUNIT = "km/h"
                GlobVar_frm02.sTEMPUNIT = "°C"
                GlobVar_frm02.sSYSUNITS = "SI Units"
                GlobVar_frm02.iTFUNIT = 1
                GlobVar_frm02.iTLUNIT = 1
                GlobVar_frm02.iTVLUNIT = 6
                GlobVar_frm02.iTVTUNIT = 1
            ElseIf (GlobVar_frm02.iUNITS = 0) Then
                GlobVar_frm02.iTFUNIT = 5
                GlobVar_frm02.iTLUNIT = 5
                GlobVar_frm02.iTVLUNIT = 7
                GlobVar_frm02.iTVTUNIT = 1
                GlobVar_frm02.sSYSUNITS = "US Customary Units"
                GlobVar_frm02.sSTRESSUNIT = "psi"
                GlobVar_frm02.sFORCEUNIT = "lb"
                GlobVar_frm02.sLENGTHUNIT = "in"
                GlobVar_frm02.sLENGTHUNITMM = "in"
                GlobVar_frm02.sSPEEDUNIT = "mph"
                GlobVar_frm02.sTEMPUNIT = "°F"
            End If
            ' Mode 0 follows the same route as GeneratePreUserLoad_LoadFile, but reads the axle
            ' geometry from the sketch dimensions in GlobVar_frm12 and the tire data from
            ' GlobVar_frm07_4.
            If GlobVar_frm07_4.iSELLOADTYPE = 0 Then  'Load=0(Pre User Defined Load), 1( TenBuilt Truck Load) 

                'Tire Load Parameters
                Dim _dL1 As Double 'mm
                Dim _dL2 As Double 'mm
                Dim _dLoadTire As Double 'kN
                Dim _dTirePressure As Double 'kN
                Dim dABratio As Double = 0.6
                Dim _dFric As Double 'as %
                Dim _iFric As Integer
                Dim _iRollFricType As Integer
                Dim _iFricType As Integer
                Dim _dS1 As Double 'in
                Dim _iNtype As Integer = 1 'Shape type (Circle=1,Ellipse = 2, Rectangle = 3)
                Dim iXdivd As Integer = 0
                Dim iYdivy As Integer = 0
                Dim _iUnit As Integer '0 = US, 1 = SI

                _dL1 = GlobVar_frm12.dimageL1
                _dL2 = GlobVar_frm12.dimageL2
                _dS1 = GlobVar_frm12.dimageS1

                _dLoadTire = GlobVar_frm07_4.dTIRELOAD
                _dTirePressure = GlobVar_frm07_4.dTIREPRESSURE
                dABratio = GlobVar_frm07_4.dRECTASPRATIO
                _iFric = GlobVar_frm07_4.iFRCORFBC
                _iRollFricType = GlobVar_frm07_4.iROLLFRICTYPE
                ' _dFric starts at the raw coefficient. The braking block below overwrites it for
                ' every case it recognizes.
                _dFric = GlobVar_frm07_4.dFC
                _iFricType = 0

                iXdivd = 0
                iYdivy = 0
                _iUnit = GlobVar_frm02.iUNITS

                Dim writefilePath4 As String = ""
                Dim _setloadfun As New FunWriteLoadFile
                Dim FinalloadUserloadFile As String = ""

                If GlobVar_frm07_4.sSELLOADGEO = "Circle" Then
                    _iNtype = 1
                ElseIf GlobVar_frm07_4.sSELLOADGEO = "Ellipse" Then
                    _iNtype = 2
                ElseIf GlobVar_frm07_4.sSELLOADGEO = "Rectangle" Then
                    _iNtype = 3
                End If

                ' Unlike the first generator, these cancel branches do not return. They skip
                ' writing and fall through to the end of the method.
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELLOADMAT = 1
                Else
                    ' No braking with roll type 0 gives friction 0 and type 0. Roll type 2 gives
                    ' −dFC and type 1, and braking gives +dFC and type 2. Roll type 1 matches
                    ' neither inner branch, so _dFric keeps the raw dFC and _iFricType stays 0. A
                    ' braking code other than 0 or 1 gives 0 and 0.
                    If GlobVar_frm07_3.iBRAKINGCONDTION = 0 Then 'No Braking
                        If GlobVar_frm07_4.iROLLFRICTYPE = 0 Then 'No rolling friction for no braking & start-off condition
                            _dFric = 0
                            _iFricType = 0
                        ElseIf GlobVar_frm07_4.iROLLFRICTYPE = 2 Then 'Rolling friction for (No braking & start-off) conditions
                            _dFric = -1 * GlobVar_frm07_4.dFC
                            _iFricType = 1
                        End If
                    ElseIf GlobVar_frm07_3.iBRAKINGCONDTION = 1 Then 'Braking 
                        _dFric = GlobVar_frm07_4.dFC
                        _iFricType = 2
                    Else
                        _dFric = 0
                        _iFricType = 0
                    End If

                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELLOADMAT = 1
                    Else

                        writefilePath4 = GlobVar_frm01_1.sPRORUNINPUTFOLDER & "\" & GlobVar_frm01_1.sPRONAME & "_Userload.3DUL"

                        Dim CheckFileExist4 As String = FileInUse.IsFileInUse(writefilePath4)

                        If CheckFileExist4 = "File in use" Then
                            FunrunProcess.ClosetxtFile(writefilePath4, GlobVar_frm01_1.sPRONAME & "_Userload.3DUL")
                        End If

                        If Globvar_frm01.iCANCELBG = 1000 Then
                            Globvar_frm01.iCANCELLOADMAT = 1
                        Else

                            ' Here the derived _iFricType, not the raw iFRCORFBC code, picks the
                            ' friction label in the header.
                            _setloadfun.CreatePreUSerLoad(_dL1, _dL2, _dS1, _iNtype, _dLoadTire, _dTirePressure, dABratio, _iFricType, _dFric, iXdivd, iYdivy, _iUnit, writefilePath4)

                            ' Rebuilds the same run-file path as the copy source.
                            writefilePath4 = GlobVar_frm01_1.sPRORUNINPUTFOLDER & "\" & GlobVar_frm01_1.sPRONAME & "_Userload.3DUL"
                            FinalloadUserloadFile = GlobVar_frm01_1.sPROJECTFOLDER & "\Userload.3DUL"

                            If System.IO.File.Exists(FinalloadUserloadFile) = True Then
                                System.IO.File.Delete(FinalloadUserloadFile)
                            End If

                            If System.IO.File.Exists(writefilePath4) = True Then
                                System.IO.File.Copy(writefilePath4, FinalloadUserloadFile)
                            End If
                        End If
                    End If
                End If

                _dL1 = 0
                _dL2 = 0
                _dS1 = 0
                _iNtype = Nothing
                _dLoadTire = Nothing
                _dTirePressure = Nothing
                dABratio = Nothing
                _iFric = Nothing
                _dFric = Nothing
                iXdivd = Nothing
                iYdivy = Nothing
                _iUnit = Nothing
                writefilePath4 = Nothing
                _setloadfun = Nothing
                FinalloadUserloadFile = Nothing
            ElseIf GlobVar_frm07_4.iSELLOADTYPE = 1 Then  'Load=0(Pre User Defined Load), 1( TenBuilt Truck Load) 

                ' Mode 1: tabulated axle data. When a second data path is given, two files are
                ' blended by tire load.
                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELLOADMAT = 1
                    Exit Sub
                Else 'Ten-Built Truck Load

                    ' Needed because the tabulated writers are instance methods.
                    Dim FunWriteLoad As New FunWriteLoadFile

                    'Tire Load Parameters
                    Dim Loadfilename1 As String = GlobVar_frm07_4.sINTERFILENAMEPATH1
                    Dim Loadfilename2 As String = GlobVar_frm07_4.sINTERFILENAMEPATH2
                    Dim interfilename As String = GlobVar_frm07_4.sINTERFILENAME1
                    Dim interfilename2 As String = GlobVar_frm07_4.sINTERFILENAME2
                    Dim interfilePath As String = GlobVar_frm01_1.sPRORUNINPUTFOLDER & "\" & GlobVar_frm01_1.sPRONAME & "_Userload.3DUL"
                    Dim LF1 As Double = 0
                    Dim LF2 As Double = 0

                    Dim iUnits As Integer = GlobVar_frm02.iUNITS

                    Dim iDivX As Integer = 0
                    Dim iDivY As Integer = 0
                    Dim dLoadAreaLength As Double = 0
                    Dim dLoadAreaWidth As Double = 0
                    Dim dNOAREADIV As Integer = 0

                    Dim FinalloadUserloadFile As String = ""
                    Dim LoadingfilePath4 As String = ""

                    Dim dDX As Double
                    Dim dDY As Double
                    Dim BK_LoadX1 As Double = 0
                    Dim BK_LoadY1 As Double = 0
                    Dim BK_LoadS1 As Double = 0

                    ' The axle selection fixes the offsets that repeat the footprint. Code 0
                    ' places a single copy. Code 1 uses dDL1 and dDS1, and code 2 uses dTL1 and
                    ' dTS1. The Y offset stays 0, so the writer never runs its third axle pass.
                    If GlobVar_frm07_4.iSELAXLE = 0 Then ' only tandem load
                        BK_LoadX1 = 0
                        BK_LoadY1 = 0
                        BK_LoadS1 = 0
                    ElseIf GlobVar_frm07_4.iSELAXLE = 1 Then ' only single load
                        BK_LoadX1 = GlobVar_frm07_3.dDL1
                        BK_LoadY1 = 0
                        BK_LoadS1 = GlobVar_frm07_3.dDS1
                    ElseIf GlobVar_frm07_4.iSELAXLE = 2 Then ' only tridem load
                        BK_LoadX1 = (GlobVar_frm07_3.dTL1)
                        BK_LoadY1 = 0
                        BK_LoadS1 = GlobVar_frm07_3.dTS1
                    End If

                    ' These three values reach the writer as FRD, FRC and FBC (Dummy1, Dummy,
                    ' Dummy2). Its longitudinal force is column 3 × FRD plus vertical column × FRC
                    ' × FBC.
                    Dim Dummy As Double = 0
                    Dim Dummy1 As Double = 0
                    Dim Dummy2 As Double = 0

                    ' Tracing the longitudinal term: roll type 0 gives 0. Roll type 1 takes column
                    ' 3 unchanged. Roll type 2 gives −dFC × vertical. Braking gives 1 × dFC ×
                    ' vertical. A braking code other than 0 or 1 leaves all three at 0, so there
                    ' is no longitudinal force.
                    If GlobVar_frm07_3.iBRAKINGCONDTION = 0 Then 'No Braking
                        If GlobVar_frm07_4.iROLLFRICTYPE = 0 Then
                            Dummy = 0
                            Dummy1 = 0
                            Dummy2 = 0
                        ElseIf GlobVar_frm07_4.iROLLFRICTYPE = 1 Then
                            Dummy = 0
                            Dummy1 = 1
                            Dummy2 = 0
                        ElseIf GlobVar_frm07_4.iROLLFRICTYPE = 2 Then
                            Dummy = -1 * GlobVar_frm07_4.dFC
                            Dummy1 = 0
                            Dummy2 = 1
                        End If
                    ElseIf GlobVar_frm07_3.iBRAKINGCONDTION = 1 Then 'Braking
                        Dummy = 1
                        Dummy1 = 0
                        Dummy2 = 1 * GlobVar_frm07_4.dFC
                    End If

                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELLOADMAT = 1
                        Exit Sub
                    Else
                        ' Shape the tandem load and write it to file 

                        If Globvar_frm01.iCANCELBG = 1000 Then
                            Globvar_frm01.iCANCELLOADMAT = 1
                            Exit Sub
                        Else
                            ' Same spacing choice as the data-load generator. Only dDX feeds the
                            ' division count.
                            If iUnits = 0 Then 'US
                                dDX = 0.1968503937
                                dDY = 0.3349456693
                            ElseIf iUnits = 1 Then ' SI
                                dDX = 0.005
                                dDY = 0.0085
                            End If

                            ' Always runs because both counts start at 0. This matches the sizing
                            ' in GenerateUserDataLoad_LoadFile.
                            If iDivX <= 0 Or iDivY <= 0 Then
                                dLoadAreaLength = GlobVar_frm12.dimageXC + GlobVar_frm12.dimageXE + (GlobVar_frm12.dimageL1) + GlobVar_frm12.dimageL2 'Working sketch x dimension
                                GlobVar_frm04.dLOADAREAWIDTH = GlobVar_frm12.dimageYC + GlobVar_frm12.dimageYE + GlobVar_frm12.dimageS1 'Working sketch y dimension
                                GlobVar_frm04.dLOADAREALENGTH = dLoadAreaLength
                                dNOAREADIV = NoofFourierAreaDiv(dLoadAreaLength, dDX)
                                dLoadAreaWidth = dNOAREADIV * dDX
                                iDivX = dNOAREADIV
                                iDivY = dNOAREADIV
                                GlobVar_frm04.iLOADNOOFDIVX = iDivX
                                GlobVar_frm04.iLOADNOOFDIVY = iDivY
                            End If

                            'Writing Loadfile 
                            If Loadfilename2 = "" Then
                                ' An empty second path selects the single-file writer. The axle
                                ' offsets take the place of L1, L2 and S1, and the writer turns
                                ' them into grid-column and row shifts.
                                FunWriteLoad.singlewritefile(Loadfilename1, interfilePath, Dummy1, Dummy, Dummy2, GlobVar_frm02.iTLUNIT, GlobVar_frm02.iTFUNIT, BK_LoadX1, BK_LoadY1, BK_LoadS1, GlobVar_frm02.iUNITS)
                            Else
                                ' LF1 and LF2 always add up to 1 and weight the two data files
                                ' linearly. Example: minimum 20, maximum 40 and tire load 25 give
                                ' LF1 = 0.75 and LF2 = 0.25. An equal minimum and maximum divide
                                ' by zero, which for Double gives NaN or Infinity rather than an
                                ' exception.
                                LF1 = (GlobVar_frm07_4.dTIREINTERMAXLOAD - GlobVar_frm07_4.dTIRELOAD) / (GlobVar_frm07_4.dTIREINTERMAXLOAD - GlobVar_frm07_4.dTIREINTERMINLOAD)
                                LF2 = (GlobVar_frm07_4.dTIRELOAD - GlobVar_frm07_4.dTIREINTERMINLOAD) / (GlobVar_frm07_4.dTIREINTERMAXLOAD - GlobVar_frm07_4.dTIREINTERMINLOAD)
                                ' The weights are kept in GlobVar_frm07_4 for later readers of
                                ' these globals.
                                GlobVar_frm07_4.dLF1 = LF1
                                GlobVar_frm07_4.dLF2 = LF2
                                ' The tire load is turned into text only for the header line of
                                ' the blended file.
                                FunWriteLoad.interwritefile(Loadfilename1, Loadfilename2, interfilePath, interfilename, interfilename2, LF1, LF2, Dummy1, Dummy, Dummy2, GlobVar_frm02.iTLUNIT, GlobVar_frm02.iTFUNIT, BK_LoadX1, BK_LoadY1, BK_LoadS1, GlobVar_frm02.iUNITS, CStr(GlobVar_frm07_4.dTIRELOAD))
                            End If

                            ' Publishes the run file as in the other generators: delete the old
                            ' copy, then copy only if the run file exists.
                            LoadingfilePath4 = GlobVar_frm01_1.sPRORUNINPUTFOLDER & "\" & GlobVar_frm01_1.sPRONAME & "_Userload.3DUL"
                            FinalloadUserloadFile = GlobVar_frm01_1.sPROJECTFOLDER & "\Userload.3DUL"

                            If System.IO.File.Exists(FinalloadUserloadFile) = True Then
                                System.IO.File.Delete(FinalloadUserloadFile)
                            End If

                            If System.IO.File.Exists(LoadingfilePath4) = True Then
                                System.IO.File.Copy(LoadingfilePath4, FinalloadUserloadFile)
                            End If
                        End If
                    End If
                End If

            End If 'End of GlobVar_frm07_4.iSELLOADTYPE
        End If

    End Sub

    ''' <summary>
    ''' Template load from the GlobVar_frm07_06 settings, with axle geometry from the sketch
    ''' dimensions in GlobVar_frm12. It follows the same cancel, write, delete and copy sequence as
    ''' GeneratePreUserLoad_LoadFile.
    ''' </summary>
    Public Shared Sub GenerateOffTruckLoad_LoadFile()
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELLOADMAT = 1
            Exit Sub
        Else
            If (GlobVar_frm02.iUNITS = 1) Then
                GlobVar_frm02.sSTRESSUNIT = "kPa"
                GlobVar_frm02.sFORCEUNIT = "kN"
                GlobVar_frm02.sLENGTHUNIT = "m"
                GlobVar_frm02.sLENGTHUNITMM = "mm"
                GlobVar_frm02.sSPEEDUNIT = "km/h"
                GlobVar_frm02.sTEMPUNIT = "°C"
                GlobVar_frm02.sSYSUNITS = "SI Units"
                GlobVar_frm02.iTFUNIT = 1
                GlobVar_frm02.iTLUNIT = 1
                GlobVar_frm02.iTVLUNIT = 6
                GlobVar_frm02.iTVTUNIT = 1
            ElseIf (GlobVar_frm02.iUNITS = 0) Then
                GlobVar_frm02.iTFUNIT = 5
                GlobVar_frm02.iTLUNIT = 5
                GlobVar_frm02.iTVLUNIT = 7
                GlobVar_frm02.iTVTUNIT = 1
                GlobVar_frm02.sSYSUNITS = "US Customary Units"
                GlobVar_frm02.sSTRESSUNIT = "psi"
                GlobVar_frm02.sFORCEUNIT = "lb"
                GlobVar_frm02.sLENGTHUNIT = "in"
                GlobVar_frm02.sLENGTHUNITMM = "in"
                GlobVar_frm02.sSPEEDUNIT = "mph"
                GlobVar_frm02.sTEMPUNIT = "°F"
            End If

            'Tire Load Parameters
            Dim _dL1 As Double 'mm
            Dim _dL2 As Double 'mm
            Dim _dLoadTire As Double 'kN
            Dim _dTirePressure As Double 'kN
            Dim dABratio As Double = 0.6
            Dim _dFric As Double 'as %
            Dim _iFric As Integer
            Dim _dS1 As Double 'in
            Dim _iNtype As Integer = 1 'Shape type (Circle=1,Ellipse = 2, Rectangle = 3)
            Dim iXdivd As Integer = 0
            Dim iYdivy As Integer = 0
            Dim _iUnit As Integer '0 = US, 1 = SI

            _dL1 = GlobVar_frm12.dimageL1
            _dL2 = GlobVar_frm12.dimageL2
            _dS1 = GlobVar_frm12.dimageS1

            _dLoadTire = GlobVar_frm07_06.dTIRELOAD
            _dTirePressure = GlobVar_frm07_06.dTIREPRESSURE
            dABratio = GlobVar_frm07_06.dRECTASP
            _iFric = GlobVar_frm07_06.iFRICTYPE
            _dFric = GlobVar_frm07_06.dFRIC

            iXdivd = 0
            iYdivy = 0
            _iUnit = GlobVar_frm02.iUNITS

            ' Declared without an instance. One is created only on the branch that actually
            ' writes.
            Dim _setloadfun As FunWriteLoadFile

            Dim writefilePath4 As String = ""
            Dim FinalloadUserloadFile As String = ""

            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELLOADMAT = 1
            Else
                If GlobVar_frm07_06.sLOADSHAPE = "Circle" Then
                    _iNtype = 1
                ElseIf GlobVar_frm07_06.sLOADSHAPE = "Ellipse" Then
                    _iNtype = 2
                ElseIf GlobVar_frm07_06.sLOADSHAPE = "Rectangle" Then
                    _iNtype = 3
                End If

                If Globvar_frm01.iCANCELBG = 1000 Then
                    Globvar_frm01.iCANCELLOADMAT = 1
                Else
                    ' Same sign rule as the first generator, keyed on iFRICTYPE. The same code is
                    ' also passed as the label type.
                    If GlobVar_frm07_06.iFRICTYPE = 0 Then 'No Friction
                        _dFric = 0
                    ElseIf GlobVar_frm07_06.iFRICTYPE = 1 Then 'Rolling Friction
                        _dFric = -1 * GlobVar_frm07_06.dFRIC
                    ElseIf GlobVar_frm07_06.iFRICTYPE = 2 Then 'Braking Friction
                        _dFric = GlobVar_frm07_06.dFRIC
                    Else
                        _dFric = 0
                    End If

                    writefilePath4 = GlobVar_frm01_1.sPRORUNINPUTFOLDER & "\" & GlobVar_frm01_1.sPRONAME & "_Userload.3DUL"

                    Dim CheckFileExist4 As String = FileInUse.IsFileInUse(writefilePath4)

                    If CheckFileExist4 = "File in use" Then
                        FunrunProcess.ClosetxtFile(writefilePath4, GlobVar_frm01_1.sPRONAME & "_Userload.3DUL")
                    End If

                    If Globvar_frm01.iCANCELBG = 1000 Then
                        Globvar_frm01.iCANCELLOADMAT = 1
                    Else
                        _setloadfun = New FunWriteLoadFile
                        _setloadfun.CreatePreUSerLoad(_dL1, _dL2, _dS1, _iNtype, _dLoadTire, _dTirePressure, dABratio, _iFric, _dFric, iXdivd, iYdivy, _iUnit, writefilePath4)

                        writefilePath4 = GlobVar_frm01_1.sPRORUNINPUTFOLDER & "\" & GlobVar_frm01_1.sPRONAME & "_Userload.3DUL"
                        FinalloadUserloadFile = GlobVar_frm01_1.sPROJECTFOLDER & "\Userload.3DUL"

                        If System.IO.File.Exists(FinalloadUserloadFile) = True Then
                            System.IO.File.Delete(FinalloadUserloadFile)
                        End If

                        If System.IO.File.Exists(writefilePath4) = True Then
                            System.IO.File.Copy(writefilePath4, FinalloadUserloadFile)
                        End If
                    End If
                End If
            End If

            _dL1 = 0
            _dL2 = 0
            _dS1 = 0
            _iNtype = Nothing
            _dLoadTire = Nothing
            _dTirePressure = Nothing
            dABratio = Nothing
            _iFric = Nothing
            _dFric = Nothing
            iXdivd = Nothing
            iYdivy = Nothing
            _iUnit = Nothing
            writefilePath4 = Nothing
            _setloadfun = Nothing
            FinalloadUserloadFile = Nothing

        End If
    End Sub
    ''' <summary>
    ''' Writes the user's own point list from GlobVar_frm06 straight into the run file, without any
    ''' template scaling, and then publishes it.
    ''' </summary>
    Public Shared Sub GenerateUserLoad_LoadFile()
        If Globvar_frm01.iCANCELBG = 1000 Then
            Globvar_frm01.iCANCELLOADMAT = 1
            Exit Sub
        Else
            If GlobVar_frm02.iUNITS = 1 Then
                GlobVar_frm02.sSTRESSUNIT = "kPa"
                GlobVar_frm02.sFORCEUNIT = "kN"
                GlobVar_frm02.sLENGTHUNIT = "m"
                GlobVar_frm02.sLENGTHUNITMM = "mm"
                GlobVar_frm02.sSPEEDUNIT = "km/h"
                GlobVar_frm02.sTEMPUNIT = "°C"
                GlobVar_frm02.sSYSUNITS = "SI Units"
                GlobVar_frm02.iTFUNIT = 1
                GlobVar_frm02.iTLUNIT = 1
                GlobVar_frm02.iTVLUNIT = 6
                GlobVar_frm02.iTVTUNIT = 1
            ElseIf GlobVar_frm02.iUNITS = 0 Then
                GlobVar_frm02.iTFUNIT = 5
                GlobVar_frm02.iTLUNIT = 5
                GlobVar_frm02.iTVLUNIT = 7
                GlobVar_frm02.iTVTUNIT = 1
                GlobVar_frm02.sSYSUNITS = "US Customary Units"
                GlobVar_frm02.sSTRESSUNIT = "psi"
                GlobVar_frm02.sFORCEUNIT = "lb"
                GlobVar_frm02.sLENGTHUNIT = "in"
                GlobVar_frm02.sLENGTHUNITMM = "in"
                GlobVar_frm02.sSPEEDUNIT = "mph"
                GlobVar_frm02.sTEMPUNIT = "°F"
            End If


            Dim line As String = ""
            Dim _iDivX As Integer = 0
            Dim _iDivY As Integer = 0
            Dim _dLoadAreaLength As Double = 0
            Dim _dLoadAreaWidth As Double = 0
            Dim _iNOAREADIV As Integer = 0
            ' The spacings come from the user point data rather than from the unit system. They
            ' size the grid and are echoed in the system data line.
            Dim _dDX As Double = GlobVar_frm06.dDX 'dXdistance
            Dim _dDY As Double = GlobVar_frm06.dDY 'dYdistance
            ' The writer is created before the cancel check. A cancelled run therefore still
            ' truncates the run file, and the empty file is copied to the project folder
            ' afterwards.
            Dim writer_Loadfile As New System.IO.StreamWriter(GlobVar_frm01_1.sPRORUNINPUTFOLDER & "\" & GlobVar_frm01_1.sPRONAME & "_Userload.3DUL")
            Dim LoadingfilePath As String = ""
            Dim FinalloadanyShapeFile As String = ""

            If Globvar_frm01.iCANCELBG = 1000 Then
                Globvar_frm01.iCANCELLOADMAT = 1
            Else
                ' Both counts are 0 here, so the grid is always sized from the user points.
                If _iDivX <= 0 Or _iDivY <= 0 Then
                    ' Point indices appear to be 1-based, so the span is the largest index minus
                    ' 1, times the spacing. Example: largest X 41 with spacing 0.005 gives 0.2.
                    ' That gives 127 through NoofFourierAreaDiv, so 513 divisions.
                    _dLoadAreaLength = (MaxXorY(GlobVar_frm06.iPOINTX) - 1) * _dDX
                    GlobVar_frm04.dLOADAREAWIDTH = (MaxXorY(GlobVar_frm06.iPOINTY) - 1) * _dDY
                    GlobVar_frm04.dLOADAREALENGTH = _dLoadAreaLength
                    _iNOAREADIV = NoofFourierAreaDiv(_dLoadAreaLength, _dDX)
                    _dLoadAreaWidth = _iNOAREADIV * _dDX
                    _iDivX = _iNOAREADIV
                    _iDivY = _iNOAREADIV
                    GlobVar_frm04.iLOADNOOFDIVX = _iDivX
                    GlobVar_frm04.iLOADNOOFDIVY = _iDivY
                End If

                ' Stores the same counts again. The system data line below reads these globals.
                GlobVar_frm04.iLOADNOOFDIVX = _iDivX
                GlobVar_frm04.iLOADNOOFDIVY = _iDivY
                ' Half the sum of the grid span and the load length. Example: 513 × 0.005 = 2.565
                ' and a length of 0.2 give (2.565 + 0.2) × 0.5 = 1.3825.
                GlobVar_frm04.dLOADINGAREACENTER = (_dLoadAreaWidth + GlobVar_frm04.dLOADAREALENGTH) * 0.5
                ' The same center is handed to GlobVar_frm13 for its own use.
                GlobVar_frm13.dRESDYX = GlobVar_frm04.dLOADINGAREACENTER

                ' Write User define Load Shape Point Block
                writer_Loadfile.WriteLine("!" & GlobVar_frm01_1.sPRONAME & "-userload")
                writer_Loadfile.WriteLine("!Unit Systems Data Line")
                ' Force and length unit codes, separated by commas. They rely on the unit block
                ' above having refreshed iTFUNIT and iTLUNIT.
                writer_Loadfile.WriteLine(GlobVar_frm02.iTFUNIT & "," & GlobVar_frm02.iTLUNIT)
                writer_Loadfile.WriteLine()
                writer_Loadfile.WriteLine("!System Data Line")
                ' The system data line holds the X and Y division counts followed by the two
                ' spacings.
                line = GlobVar_frm04.iLOADNOOFDIVX & "," & GlobVar_frm04.iLOADNOOFDIVY & "," & GlobVar_frm06.dDX & "," & GlobVar_frm06.dDY
                writer_Loadfile.WriteLine(line)
                writer_Loadfile.WriteLine()

                writer_Loadfile.WriteLine("!Loaded Points Data Block")
                ' Write Load Point block
                For ii = 0 To GlobVar_frm06.iNOOFLOADPOINTS - 1
                    ' Each line is X index, Y index, then the SZZ, SXZ and SYZ values.
                    ' iNOOFLOADPOINTS must not exceed the length of any of the five arrays.
                    line = GlobVar_frm06.iPOINTX(ii) & "," & GlobVar_frm06.iPOINTY(ii) & "," & GlobVar_frm06.dSZZ(ii) & "," & GlobVar_frm06.dSXZ(ii) & "," & GlobVar_frm06.dSYZ(ii)
                    writer_Loadfile.WriteLine(line)
                Next
                writer_Loadfile.WriteLine()
            End If 'End of Globvar_frm01.iCANCELBG

            ' The writer is closed before the copy, so the copied file holds everything written.
            writer_Loadfile.Close()

            LoadingfilePath = GlobVar_frm01_1.sPRORUNINPUTFOLDER & "\" & GlobVar_frm01_1.sPRONAME & "_Userload.3DUL"
            FinalloadanyShapeFile = GlobVar_frm01_1.sPROJECTFOLDER & "\Userload.3DUL"

            ' The old published copy is deleted because File.Copy will not overwrite.
            If System.IO.File.Exists(FinalloadanyShapeFile) = True Then
                System.IO.File.Delete(FinalloadanyShapeFile)
            End If

            If System.IO.File.Exists(LoadingfilePath) = True Then
                System.IO.File.Copy(LoadingfilePath, FinalloadanyShapeFile)
            End If

        End If
    End Sub

#Region "INPUT_OUTPUT FUNCTION"

    ''' <summary>
    ''' Returns the largest element. Example: {3, 7, 5} gives 7. An empty array fails on the first
    ''' element read.
    ''' </summary>
    Private Shared Function MaxXorY(ByVal Point() As Integer) As Integer
        Dim iMax As Integer = Point(0)
        For i As Integer = 0 To Point.GetUpperBound(0)
            If iMax < Point(i) Then
                iMax = Point(i)
            End If
        Next
        Return iMax
    End Function
    ''' <summary>
    ''' Turns a length and spacing into a grid size of 513, 1025 or 2049. Every integer estimate
    ''' falls into one of the three bands.
    ''' </summary>
    Friend Shared Function NoofFourierAreaDiv(ByVal _LoadAreaLength As Double, ByVal _Dx As Double) As Integer
        Dim NOAREADIV As Integer = 1
        NoofFourierAreaDiv = 1
        ' Storing into an Integer rounds to the nearest whole number, with ties going to even.
        ' Example: length 1.6 and spacing 0.005 give 1023. A zero spacing makes the quotient
        ' infinite or NaN, and the conversion then overflows.
        NOAREADIV = 3.2 * _LoadAreaLength / _Dx - 1
        ' An estimate of 512 or less gives 513, up to 1024 gives 1025, and above that gives 2049.
        ' Example: lengths 0.5, 1.6 and 3 at spacing 0.005 give 319, 1023 and 1919, so 513, 1025
        ' and 2049.
        If NOAREADIV <= 512 Then
            NoofFourierAreaDiv = 513
        ElseIf NOAREADIV <= 1024 And NOAREADIV >= 513 Then
            NoofFourierAreaDiv = 1025
        ElseIf NOAREADIV >= 1025 Then
            NoofFourierAreaDiv = 2049
        End If
        Return NoofFourierAreaDiv
    End Function

    ''' <summary>
    ''' Function to Creating of Pre User Defined Loads.
    ''' </summary>
    ''' <param name="_dL1">Inter Axle Spacing (L1) [mm].</param>
    ''' <param name="_dL2">Inter Axle Spacing (L2) [mm].</param>
    ''' <param name="_dS1">Inter Axle Track Width (S1) [mm].</param>
    ''' <param name="_iNType">Loading Shape For User-Defined Loads.</param>
    ''' <param name="_dLoad">Load User-Defined Axle Load [kN].</param>
    ''' <param name="_dPressure">Tire Contact Pressure [kPa].</param>
    ''' <param name="_dABratio">Axle Base Ratio.</param>
    ''' <param name="_iFrcitype">Friction.</param>
    ''' <param name="_dFric">Friction Coefficient.</param>
    ''' <param name="_iDivX">No of Divisons in X-Axis.</param>
    ''' <param name="_iDivy">No of Divisons in y-Axis.</param>
    ''' <param name="_iUnit">Units [1] SI, [0] Imperial.</param>
    ''' <param name="_sLoadFilePath">File Name With File Path.</param>
    ''' <remarks></remarks>
    Private Sub CreatePreUSerLoad(ByVal _dL1 As Double, ByVal _dL2 As Double, ByVal _dS1 As Double, ByVal _iNType As Integer, _
                                  ByVal _dLoad As Double, ByVal _dPressure As Double, ByVal _dABratio As Double, ByVal _iFrcitype As Integer, _
                                  ByVal _dFric As Double, ByVal _iDivX As Integer, ByVal _iDivy As Integer, ByVal _iUnit As Integer, _
                                  ByVal _sLoadFilePath As String)
        ' Scales a normalized template from s3DMOVEFOLDERANYSHAPE by tire pressure and writes one
        ' copy per axle. A second copy is shifted by the track width when S1 is positive. Grid
        ' spacing comes from the contact size, and the axle and track offsets come from dividing
        ' the spacings into L1, L2 and S1.
        Dim shapename As String = ""  'Shape name
        Dim EmptyCol As Integer = 0
        Dim EmptyRow As Integer = 0
        Dim _dXDir As Double = 0           'X length of tire loaded area
        Dim _dYDir As Double = 0           'Y length of tire loaded area
        Dim _dArea As Double = 0           'Area of tire loaded area
        Dim _damL As Double = 0            'length of minor axis
        Dim _dbmL As Double = 0                     'length of major axis
        Dim _dXLengthSTA As Double = 0          'x point spacing
        Dim _dYLengthSTA As Double = 0          'y point spacing
        Dim PI As Double = 3.141592653589793
        Dim LoadX As Double = 0                 'user defined x load (R1)
        Dim LoadY As Double = 0                 'user defined y load (R2)
        Dim LoadZ As Double = 0                 'user defined z load (R3)
        Dim dxcorddis As Double = 0
        Dim dycorddis As Double = 0
        Dim iL1divcheck As Integer = 1
        Dim iR1Axleno As Integer = 0
        Dim iCoDiv As Integer = 0
        Dim iL2divcheck As Integer = 1
        Dim iXdivload As Integer = 0
        Dim iSColumn As Integer = 0
        Dim iTotalNoOfDivice As Integer = 0
        Dim _dNewDx As Double
        ' Replaced per shape with a grid of coefficients indexed by (column − 1, row − 1). Cells
        ' not listed in the template stay 0 and are never written.
        Dim txtTextLine(,) As Double = New Double(0, 0) {}

        ''''' Create File to Write
        Dim writer_Loadfile As New System.IO.StreamWriter(_sLoadFilePath)
        Dim FriTextFile As String = ""
        Dim FriTextfile1 As String = ""
        Dim LoadUnitWord As String = ""
        Dim pressureunitWord As String = ""
        Dim DimensionUnitWord As String = ""
        Dim iColCheck As Integer = 0
        ' These unit codes stay 1 and 1 when the unit code is neither 0 nor 1, and the unit words
        ' then stay empty.
        Dim TLTW As Integer = 1
        Dim TWTW As Integer = 1


        ' US gives codes 5 and 5 with lb, psi and in. SI gives 1 and 1 with kN, kPa and m. The
        ' words appear only in the comment header.
        If _iUnit = 0 Then
            TLTW = 5
            TWTW = 5 '"Length Unit"
            LoadUnitWord = "lb" '"Force Unit"
            pressureunitWord = "psi" '"Pressure Unit"
            DimensionUnitWord = "in" '"Dimension Unit"

        ElseIf _iUnit = 1 Then
            TLTW = 1
            TWTW = 1  ' "Length Unit"
            LoadUnitWord = "kN" '"Force Unit"
            pressureunitWord = "kPa" '"Pressure Unit"
            DimensionUnitWord = "m" '"Dimension Unit"
        End If

        If _dL1 > 0 And _dL2 > 0 Then ' No of Axle
            iL1divcheck = 3
        ElseIf _dL1 > 0 And _dL2 = 0 Then
            iL1divcheck = 2
        ElseIf _dL1 = 0 And _dL2 = 0 Then
            iL1divcheck = 1
        End If

        If _dS1 > 0 Then ' Track Width
            iL2divcheck = 2
        ElseIf _dS1 = 0 Then
            iL1divcheck = 1
        End If

        ' Only a header label. A type other than 0, 1 or 2 leaves it empty and has no effect on
        ' any number.
        If _iFrcitype = 0 Then ' Friction Type =  no friction
            FriTextfile1 = "No Friction"
        ElseIf _iFrcitype = 1 Then ' Friction Type =  Rolling Friction
            FriTextfile1 = "Rolling Friction"
        ElseIf _iFrcitype = 2 Then ' Friction Type =  Braking Friction
            FriTextfile1 = "Braking Friction"
        End If

        ' Circle: the radius spans 9 spacings, so the 19 by 19 template covers the full diameter.
        If _iNType = 1 Then
            '   Circular doted load
            shapename = "Circle"
            ' Contact area is load over pressure. Example: 40 kN at 700 kPa gives 0.05714, so
            ' radius sqrt(0.05714 / π) = 0.1349 and spacing 0.01499.
            _dArea = _dLoad / _dPressure
            _damL = Math.Sqrt(_dArea / PI)
            _dXLengthSTA = _damL / 9
            _dYLengthSTA = _dXLengthSTA
            ' Offsets are rounded to whole columns. With spacing 0.01499, an L1 of 1.2 gives
            ' 80.08, which becomes 80, and an S1 of 0.3 gives 20.
            iR1Axleno = _dL1 / _dXLengthSTA
            iCoDiv = _dL2 / _dXLengthSTA
            iSColumn = _dS1 / _dYLengthSTA
            txtTextLine = New Double(18, 18) {}
            EmptyCol = 19
            EmptyRow = 19


            ' Each template line is read as column, row and coefficient. If the template is
            ' missing, the grid stays all zero and no load points are written.
            If System.IO.File.Exists(GlobVar_frm01_1.s3DMOVEFOLDERANYSHAPE & "Circle_00A.dat") = True Then
                Dim readtextLine As System.IO.StreamReader = New System.IO.StreamReader(GlobVar_frm01_1.s3DMOVEFOLDERANYSHAPE & "Circle_00A.dat")
                Dim readtxt As String = ""
                Do While readtextLine.Peek <> -1
                    readtxt = readtextLine.ReadLine()
                    ReadLoadFile(txtTextLine, readtxt)
                Loop
                readtextLine.Close()
            End If

            ' The loaded extent is two radii plus the spacings. Only the X extent feeds the
            ' division count. Example: 0.2697 + 1.2 = 1.4697, which gives 313 and so 513
            ' divisions.
            dycorddis = _damL + _damL + _dS1 'Set to new loading condition      
            dxcorddis = _damL + _damL + _dL1 + _dL2 'Set to new loading condition 

        ElseIf _iNType = 2 Then
            'Elliptical doted load

            shapename = "Ellipse"
            _dArea = _dLoad / _dPressure
            _dbmL = Math.Sqrt(_dArea / 0.5227)
            ' The template is 23 columns by 14 rows, with 22 spacings across _dbmL.
            _dXLengthSTA = _dbmL / 22
            _dYLengthSTA = _dXLengthSTA
            iR1Axleno = _dL1 / _dXLengthSTA
            iCoDiv = _dL2 / _dXLengthSTA
            iSColumn = _dS1 / _dYLengthSTA

            txtTextLine = New Double(22, 13) {}
            EmptyCol = 23
            EmptyRow = 14

            If System.IO.File.Exists(GlobVar_frm01_1.s3DMOVEFOLDERANYSHAPE & "Ellipse_00A.dat") = True Then
                Dim readtextLine As New System.IO.StreamReader(GlobVar_frm01_1.s3DMOVEFOLDERANYSHAPE & "Ellipse_00A.dat")
                Dim readtxt As String = ""
                Do While readtextLine.Peek <> -1
                    readtxt = readtextLine.ReadLine()
                    ReadLoadFile(txtTextLine, readtxt)
                Loop
                readtextLine.Close()
            End If


            ' The Y extent uses 0.6 of _dbmL plus the track width. Only the X extent (_dbmL + L1 +
            ' L2) sizes the grid.
            dycorddis = (_dbmL * 0.6) + _dS1 'Set to new loading condition    
            dxcorddis = _dbmL + _dL1 + _dL2

        ElseIf _iNType = 3 Then
            'Rectangular doted load
            shapename = "Rectangle"
            _dArea = _dLoad / _dPressure
            ' Splits the area so that X × Y equals the area and X / Y equals the ratio. Example:
            ' area 0.06 and ratio 0.6 give X = sqrt(0.036) = 0.1897 and Y = sqrt(0.1) = 0.3162.
            _dXDir = Math.Sqrt(_dArea * _dABratio)
            _dYDir = Math.Sqrt(_dArea / _dABratio)
            ' Both sides span 18 spacings of the 19 by 19 template, so X and Y spacings differ
            ' whenever the ratio is not 1.
            _dXLengthSTA = _dXDir / 18
            _dYLengthSTA = _dYDir / 18
            iR1Axleno = _dL1 / _dXLengthSTA
            iCoDiv = _dL2 / _dXLengthSTA
            iSColumn = _dS1 / _dYLengthSTA


            txtTextLine = New Double(18, 18) {}
            EmptyCol = 19
            EmptyRow = 19

            If System.IO.File.Exists(GlobVar_frm01_1.s3DMOVEFOLDERANYSHAPE & "Rectangle_00A.dat") = True Then
                Dim readtextLine As New System.IO.StreamReader(GlobVar_frm01_1.s3DMOVEFOLDERANYSHAPE & "Rectangle_00A.dat")
                Dim readtxt As String = ""
                Do While readtextLine.Peek <> -1
                    readtxt = readtextLine.ReadLine()
                    ReadLoadFile(txtTextLine, readtxt)
                Loop
                readtextLine.Close()
            End If

            dycorddis = (_dYDir) + _dS1
            dxcorddis = (_dXDir) + _dL1 + _dL2
        End If

        ' Callers pass zero counts, so the grid is always sized here from the X extent and X
        ' spacing. Both the parameters and the GlobVar_frm04 globals are updated.
        If _iDivX <= 0 Or _iDivy <= 0 Then
            iTotalNoOfDivice = NoofFourierAreaDiv(dxcorddis, _dXLengthSTA)
            _dNewDx = iTotalNoOfDivice * _dXLengthSTA
            _iDivX = iTotalNoOfDivice
            _iDivy = iTotalNoOfDivice
            GlobVar_frm04.iLOADNOOFDIVX = _iDivX
            GlobVar_frm04.iLOADNOOFDIVY = _iDivy
        End If

        ' The comment lines starting with "!" echo the input values and labels ahead of the data
        ' blocks.
        writer_Loadfile.WriteLine(" ")
        writer_Loadfile.WriteLine("!This file is created for ")
        writer_Loadfile.WriteLine("!uniform loading by 3D-Move Analysis Ver 1.1")
        writer_Loadfile.WriteLine("! Load = " & _dLoad & " " & LoadUnitWord & ",   Pressure = " & _dPressure & " " & pressureunitWord)
        writer_Loadfile.WriteLine("! Friction - " & FriTextfile1)
        writer_Loadfile.WriteLine("! Friction = " & _dFric)
        writer_Loadfile.WriteLine("! Axle Configuration")
        writer_Loadfile.WriteLine("! L1 = " & _dL1 & " " & DimensionUnitWord & ",  L2 = " & _dL2 & " " & DimensionUnitWord & ",  S1 = " & _dS1 & " " & DimensionUnitWord)
        writer_Loadfile.WriteLine("! Load Shape - " & shapename)
        writer_Loadfile.WriteLine()
        writer_Loadfile.WriteLine()
        writer_Loadfile.WriteLine("! Unit Systems Data Line")
        ' Unit codes are tab-separated here, while GenerateUserLoad_LoadFile uses a comma.
        writer_Loadfile.WriteLine(TLTW & vbTab & TWTW)
        writer_Loadfile.WriteLine()
        writer_Loadfile.WriteLine("! Systems Data Line")
        ' The system data line holds the division counts and the X and Y spacings of this shape,
        ' separated by tabs.
        writer_Loadfile.WriteLine(CStr(_iDivX).Replace(",", "") & vbTab & CStr(_iDivy).Replace(",", "") & vbTab & _dXLengthSTA & vbTab & _dYLengthSTA)
        writer_Loadfile.WriteLine()
        writer_Loadfile.WriteLine("! Load Points Data Block")

        ' Pass 1 places the first axle at column offset 0. Pass 2 shifts by iR1Axleno, and pass 3
        ' by iR1Axleno + iCoDiv. Example: 80 and 80 put the third axle at column ix + 160.
        For icheck1 = 1 To 3
            If icheck1 = 1 Then
                iXdivload = 0
                iColCheck = 0
            ElseIf icheck1 = 2 Then
                If _dL1 = 0 Then
                    ' A zero L1 skips only the second axle. The third pass still runs if L2 is
                    ' nonzero.
                    Continue For
                Else
                    iXdivload = 1
                    iColCheck = 0
                End If
            ElseIf icheck1 = 3 Then
                If _dL2 = 0 Then
                    Continue For
                Else
                    iXdivload = 1
                    iColCheck = 1
                End If
            End If

            For ix = 1 To EmptyCol
                For iy = 1 To EmptyRow
                    ' The template value is a fraction of the contact pressure. Example: 700 kPa ×
                    ' 0.5 = 350. The lateral value is that times the signed friction, and the
                    ' third value is always 0.
                    LoadX = _dPressure * txtTextLine(ix - 1, iy - 1)
                    LoadY = LoadX * _dFric
                    LoadZ = 0
                    ' A template cell with a nonzero coefficient yields a positive LoadX for a
                    ' positive pressure, so zero cells are skipped and negative friction does not
                    ' suppress a row.
                    If LoadX > 0 Or LoadY > 0 Then
                        ' FormatNumber can insert digit grouping from regional settings, so commas
                        ' are stripped to keep each field a single token.
                        writer_Loadfile.WriteLine(ix + (iR1Axleno * iXdivload) + (iCoDiv * iColCheck) & vbTab & iy & vbTab & FormatNumber(LoadX, 4).Replace(",", "") & vbTab & FormatNumber(LoadY, 4).Replace(",", "") & vbTab & FormatNumber(LoadZ, 4).Replace(",", ""))
                    End If
                Next
            Next

            ' A positive track width repeats the same axle footprint shifted by iSColumn rows.
            If _dS1 > 0 Then
                'Set to new loading condition
                For iyy = 1 To EmptyCol
                    For ixy = 1 To EmptyRow
                        LoadX = _dPressure * txtTextLine(iyy - 1, ixy - 1)
                        LoadY = LoadX * _dFric
                        LoadZ = 0
                        If LoadX > 0 Or LoadY > 0 Then
                            writer_Loadfile.WriteLine(iyy + (iR1Axleno * iXdivload) + (iCoDiv * iColCheck) & vbTab & ixy + iSColumn & vbTab & FormatNumber(LoadX, 4).Replace(",", "") & vbTab & FormatNumber(LoadY, 4).Replace(",", "") & vbTab & FormatNumber(LoadZ, 4).Replace(",", ""))
                        End If
                    Next
                Next
            End If
        Next
        ' Closing flushes the data so the caller's existence check and copy see the full file.
        writer_Loadfile.Close()
    End Sub

    ''' <summary>
    ''' Funtion to Get Load Coefficient value from Given Text File.
    ''' </summary>
    ''' <param name="_dprefactor">Array Values().</param>
    ''' <param name="_readtxt">String Values of the Text File (Numbers).</param>
    ''' <remarks></remarks>
    Private Sub ReadLoadFile(ByVal _dprefactor(,) As Double, ByVal _readtxt As String)
        ' Parses one template line into 1-based column, row and coefficient, and stores the
        ' coefficient at the zero-based cell. Each line must carry three numbers that fit the
        ' grid, or the index goes out of range.
        Dim textNumber(2) As String
        textNumber = SplitLoadFileTxt(_readtxt, 3)
        ' The strings are converted implicitly, so a coefficient token such as "0.25" becomes the
        ' Double 0.25.
        _dprefactor(CInt(textNumber(0)) - 1, CInt(textNumber(1)) - 1) = textNumber(2)
    End Sub

    ''' <summary>
    ''' Function to Extract Numbers from the given txt Line.
    ''' </summary>
    ''' <param name="txt">Text Line.</param>
    ''' <param name="_inoofvalues">No of Values in the Text Line.</param>
    Private Function SplitLoadFileTxt(ByVal txt As String, ByVal _inoofvalues As Integer) As String()
        ' Collects the numeric tokens of a line in order, up to _inoofvalues. Slots not filled
        ' stay Nothing, and more numeric tokens than slots overflow the array.
        Dim Arraytxt(_inoofvalues - 1) As String
        Dim arrayValue As String()
        Dim i As Integer = 0
        ' Tabs are tried first. Only a line with no tab is split on spaces, so a tab-separated
        ' line keeps its spaces inside tokens.
        arrayValue = txt.Split(vbTab)
        If arrayValue.GetUpperBound(0) <= 0 Then
            arrayValue = txt.Split(" ")
        End If
        ' A line that gives a single token is treated as empty and returns all Nothing.
        If arrayValue.GetUpperBound(0) > 0 Then
            For ix = 0 To arrayValue.GetUpperBound(0)
                If IsNumeric(arrayValue(ix)) Then
                    Arraytxt(i) = arrayValue(ix)
                    i = i + 1
                End If
            Next
        End If
        Return Arraytxt
    End Function

    Private Function singlewritefile(ByVal file_name1 As String, ByVal finalfilename As String, ByVal FRD As Double, ByVal FRC As Double, _
                                     ByVal FBC As Double, ByVal LTUC As Integer, ByVal FTUC As Integer, ByVal L1 As Double, ByVal L2 As Double, ByVal S1 As Double, ByVal iUnits As Integer) As Boolean
        ' to write loaddata file
        Dim MyAllText(,) As String
        ' Holds the grid size as {columns, rows}, as read by divcheck.
        Dim speakMax(1) As Integer
        Dim writer As System.IO.StreamWriter
        Dim dDx As Integer
        Dim dDy As Integer
        Dim dDs1 As Integer
        Dim splitdata() As Double
        Dim Fx As Double
        Dim Fy As Double
        Dim Fz As Double
        Dim Hearline(12) As String
        ReDim splitdata(4)
        Dim sNewText As String = ""
        Dim dconUnits As Double = 0
        Dim dStartCx As Double = 0
        Dim dStartCy As Double = 0
        Dim ix = 0
        Dim iy = 0
        Dim ixstart = 0
        Dim iystart = 0

        speakMax = divcheck(file_name1)
        ' Only a placeholder. readfile returns the grid that replaces it.
        ReDim MyAllText(speakMax(0) - 1, speakMax(1) - 1)

        'Read Load-Point data from file
        MyAllText = readfile(file_name1, speakMax(0), speakMax(1), speakMax(0), speakMax(1))

        'Read the header lines from file
        Hearline = readfiletitle(file_name1) 'Header Line

        ' Offsets become whole grid steps. Example in SI: L1 1.2 / 0.005 = 240 columns and S1 0.3
        ' / 0.0085 = 35.3, which becomes 35 rows.
        If (iUnits = 0) Then
            dDx = L1 / 0.1968503937 'x-Section Count (L1)
            dDy = L2 / 0.1968503937 'x-Section Count (L2)
            dDs1 = S1 / 0.3349456693 'y-Section Count (S1)
            dconUnits = 145.037738 'pressure unit conversion

        ElseIf (iUnits = 1) Then
            dDx = L1 / 0.005 'x-Section Count (L1)
            dDy = L2 / 0.005 'x-Section Count (L2)
            dDs1 = S1 / 0.0085 'y-Section Count (S1)
            dconUnits = 1000
        End If

        ' False overwrites any earlier run file rather than appending to it.
        writer = New System.IO.StreamWriter(finalfilename, False)
        ' The centroid comments come from the sketch values in GlobVar_frm12. They are not
        ' computed from the data.
        dStartCx = GlobVar_frm12.dimageXC
        dStartCy = GlobVar_frm12.dimageYC
    
        ' Only the first two title lines of the source file are carried over. The unit codes and
        ' spacings are fixed text for each unit system.
        If iUnits = 1 Then
            writer.WriteLine(Hearline(0))
            writer.WriteLine(Hearline(1))
            writer.WriteLine("! Cx (m)     " & dStartCx)
            writer.WriteLine("! Cy (m)     " & dStartCy)
            writer.WriteLine("! Loaded area (sq.m)     ")
            writer.WriteLine("!- UNITS SYSTEM DATA LINE")
            writer.WriteLine("1     1")
            writer.WriteLine()
            writer.WriteLine("!- SYSTEM DATA LINE")

            ' The division counts are the GlobVar_frm04 globals the caller stored, not the grid
            ' size of the data file.
            writer.WriteLine(GlobVar_frm04.iLOADNOOFDIVX & vbTab & GlobVar_frm04.iLOADNOOFDIVY & vbTab & "0.005" & vbTab & "0.0085")
            writer.WriteLine()
            writer.WriteLine("!- LOADED POINTS DATA BLOCK")
        ElseIf iUnits = 0 Then

            writer.WriteLine(Hearline(0))
            writer.WriteLine(Hearline(1))
            writer.WriteLine("! Cx (in)     " & dStartCx)
            writer.WriteLine("! Cy (in)     " & dStartCy)
            writer.WriteLine("! Loaded area (sq.in)     ")
            writer.WriteLine("!- UNITS SYSTEM DATA LINE")
            writer.WriteLine("5     5")
            writer.WriteLine()
            writer.WriteLine("!- SYSTEM DATA LINE")

            writer.WriteLine(GlobVar_frm04.iLOADNOOFDIVX & vbTab & GlobVar_frm04.iLOADNOOFDIVY & vbTab & "0.19685" & vbTab & vbTab & "0.33465")
            writer.WriteLine()
            writer.WriteLine("!- LOADED POINTS DATA BLOCK")
        End If

        ' Passes mirror the template writer. Unlike there, a zero L1 ends the loop, so the third
        ' axle is dropped even when L2 is nonzero.
        For icheck = 1 To 3
            If (icheck = 1) Then
                ixstart = 0
                iystart = 0
            ElseIf (icheck = 2) Then
                If (dDx = 0) Then Exit For
                ixstart = 1
                iystart = 0
            ElseIf (icheck = 3) Then
                If (dDy = 0) Then Exit For
                ixstart = 1
                iystart = 1
            End If

            ' Indices run from 1 to size − 2, so the outer ring of the source grid is never
            ' written.
            For ix = 1 To speakMax(0) - 2
                For iy = 1 To speakMax(1) - 2
                    ' An empty cell counts as a zero point and is still written. readfile
                    ' pre-fills missing cells with a zero line rather than "".
                    If MyAllText(ix, iy) = "" Then
                        splitdata(0) = FormatNumber(0, 0)
                        splitdata(1) = FormatNumber(0, 0)
                        splitdata(2) = FormatNumber(0, 4)
                        splitdata(3) = FormatNumber(0, 4)
                        splitdata(4) = FormatNumber(0, 4)
                    Else

                        Dim RawData As String = ""
                        Dim SplitMyText() As String
                        ReDim splitdata(4)

                        ' Tries spaces, then tabs, commas and semicolons, keeping the first
                        ' separator that splits the cell. Non-empty tokens fill splitdata in
                        ' order, and a sixth token overflows it.
                        RawData = MyAllText(ix, iy).Replace(" ", "m")
                        SplitMyText = RawData.Split("m"c)
                        If SplitMyText.GetUpperBound(0) = 0 Then
                            RawData = MyAllText(ix, iy).Replace(vbTab, "l")
                            SplitMyText = RawData.Split("l"c)
                        End If

                        If SplitMyText.GetUpperBound(0) = 0 Then
                            RawData = MyAllText(ix, iy).Replace(",", "k")
                            SplitMyText = RawData.Split("k"c)
                        End If

                        If SplitMyText.GetUpperBound(0) = 0 Then
                            RawData = MyAllText(ix, iy).Replace(";", "n")
                            SplitMyText = RawData.Split("n"c)
                        End If
                        Dim iindex As Integer = 0

                        For ixnumber = 0 To SplitMyText.GetUpperBound(0)
                            If SplitMyText(ixnumber) <> "" Then
                                splitdata(iindex) = SplitMyText(ixnumber)
                                iindex = iindex + 1
                            End If
                        Next
                    End If

                    ' Columns 2, 3 and 4 are vertical, longitudinal and lateral values scaled by
                    ' dconUnits. Example: vertical 0.5, FRD 0, FRC 1, FBC 0.4 and factor 1000 give
                    ' Fz 500 and Fx 200.
                    Fz = splitdata(2) * dconUnits
                    Fx = (splitdata(3) * FRD * dconUnits) + (splitdata(2) * FRC * FBC * dconUnits)
                    Fy = splitdata(4) * dconUnits
                    ' The output column is the source index plus the axle shift, for example ix +
                    ' 240 on pass 2. The order written is Fz, Fx, Fy.
                    sNewText = (ix + (dDx * ixstart) + (dDy * iystart)) & vbTab & iy & vbTab & FormatNumber(Fz, 3).Replace(",", "") & vbTab & vbTab & FormatNumber(Fx, 3).Replace(",", "") & vbTab & vbTab & FormatNumber(Fy, 3).Replace(",", "")
                    writer.WriteLine(sNewText)
                Next
            Next

            ' The track copy keeps the axle's column shift and adds dDs1 to the row index.
            If (dDs1 > 0) Then
                For ix = 1 To speakMax(0) - 2
                    For iy = 1 To speakMax(1) - 2
                        If (MyAllText(ix, iy) = "") Then
                            splitdata(0) = FormatNumber(0, 4)
                            splitdata(1) = FormatNumber(0, 4)
                            splitdata(2) = FormatNumber(0, 4)
                            splitdata(3) = FormatNumber(0, 4)
                            splitdata(4) = FormatNumber(0, 4)
                        Else
                            Dim RawData As String = ""
                            Dim SplitMyText() As String
                            ReDim splitdata(4)
                            RawData = MyAllText(ix, iy).Replace(" ", "m")
                            SplitMyText = RawData.Split("m"c)
                            If SplitMyText.GetUpperBound(0) = 0 Then
                                RawData = MyAllText(ix, iy).Replace(vbTab, "l")
                                SplitMyText = RawData.Split("l"c)
                            End If

                            If SplitMyText.GetUpperBound(0) = 0 Then
                                RawData = MyAllText(ix, iy).Replace(",", "k")
                                SplitMyText = RawData.Split("k"c)
                            End If

                            If SplitMyText.GetUpperBound(0) = 0 Then
                                RawData = MyAllText(ix, iy).Replace(";", "n")
                                SplitMyText = RawData.Split("n"c)
                            End If
                            Dim iindex As Integer = 0

                            For ixnumber = 0 To SplitMyText.GetUpperBound(0)
                                If SplitMyText(ixnumber) <> "" Then
                                    splitdata(iindex) = SplitMyText(ixnumber)
                                    iindex = iindex + 1
                                End If
                            Next
                        End If

                        Fz = splitdata(2) * dconUnits
                        Fx = (splitdata(3) * FRD * dconUnits) + (splitdata(2) * FRC * FBC * dconUnits)
                        Fy = splitdata(4) * dconUnits
                        sNewText = (ix + (dDx * ixstart) + (dDy * iystart)) & vbTab & (iy + dDs1) & vbTab & FormatNumber(Fz, 3).Replace(",", "") & vbTab & vbTab & FormatNumber(Fx, 3).Replace(",", "") & vbTab & vbTab & FormatNumber(Fy, 3).Replace(",", "")
                        writer.WriteLine(sNewText)
                    Next
                Next
            End If
        Next

        writer.Close()


        ' Always True. Failures surface as exceptions rather than as a False result.
        Return True


    End Function

    ''' <summary>
    ''' Blends two tabulated load files cell by cell with weights LF1 and LF2 into the file at
    ''' interfile. Both grids are padded to the larger size of the two. Centroids for the header
    ''' come from the mask of loaded cells, and only cells with some nonzero force are written, once
    ''' per axle pass plus the track copy.
    ''' </summary>
    Private Function interwritefile(ByVal file_namepath1 As String, ByVal file_namepath2 As String, ByVal interfile As String, _
                                    ByVal file_name1 As String, ByVal file_name2 As String, ByVal LF1 As Double, ByVal LF2 As Double, _
                                    ByVal FRD As Double, ByVal FRC As Double, ByVal FBC As Double, ByVal FTUC As Integer, ByVal LTUC As Integer, _
                                    ByVal L1 As Double, ByVal L2 As Double, ByVal S1 As Double, ByVal iUnits As Integer, ByVal INTERLOAD As String) As Boolean
        ' The output path is the third argument. file_name1 and file_name2 serve only as header
        ' text.
        Dim finalfilename As String = interfile
        Dim MyAllText(,) As String
        Dim MyAllText1(,) As String
        Dim speakMax(1) As Integer
        Dim speakMax1(1) As Integer
        Dim writer As System.IO.StreamWriter
        Dim dDx As Integer
        Dim dDy As Integer
        Dim dDs1 As Integer
        Dim dDxY As Integer
        Dim splitdata(4) As Double
        Dim splitdata1(4) As Double
        Dim dNounits As Double = 0
        Dim ixstart As Integer = 0
        Dim iystart As Integer = 0
        Dim loadpt As Double
        Dim DATASpotD1(,) As Double
        Dim DATASpotD2(,) As Double
        Dim fFrXY(,) As Double
        Dim fFrZZ(,) As Double
        Dim fFrYY(,) As Double
        Dim ipointX(,) As Integer
        Dim ipointY(,) As Integer
        Dim dDivYTf As Integer
        Dim header10 As String
        ReDim splitdata(4)
        ReDim splitdata1(4)

        ' Opened before any reading, so the run file is truncated even if reading the data fails
        ' later.
        writer = New System.IO.StreamWriter(finalfilename, False)

        If (iUnits = 0) Then
            dDx = L1 / 0.19685
            dDy = L2 / 0.19685
            dDs1 = S1 / 0.33495
            dNounits = 145.037738
        ElseIf (iUnits = 1) Then
            dDx = L1 / 0.005
            dDy = L2 / 0.005
            dDs1 = S1 / 0.0085
            dNounits = 1000
        End If

        'Check the Divison count of both brands to Pick the Higher for Looping
        speakMax = divcheck(file_namepath1)
        speakMax1 = divcheck(file_namepath2)

        ' Both grids are allocated at the larger size in each direction, so the blend loop can
        ' index the same cell in either. Example: 41 by 21 and 45 by 21 give 45 by 21.
        If (speakMax(0) <> speakMax1(0)) Then
            dDxY = Math.Max(speakMax(0), speakMax1(0))
        Else
            dDxY = speakMax(0)
        End If

        If (speakMax(1) <> speakMax1(1)) Then
            dDivYTf = Math.Max(speakMax(1), speakMax1(1))
        Else
            dDivYTf = speakMax(1)
        End If


        ' Placeholders. readfile returns grids of this size with the missing cells pre-filled.
        ReDim MyAllText(dDxY - 1, dDivYTf - 1)
        ReDim MyAllText1(dDxY - 1, dDivYTf - 1)

        'Read Load-Point data from file
        MyAllText = readfile(file_namepath1, speakMax(0), speakMax(1), dDxY, dDivYTf)
        ' Cells beyond a file's own size keep readfile's default zero line, so they add nothing to
        ' the blend.
        MyAllText1 = readfile(file_namepath2, speakMax1(0), speakMax1(1), dDxY, dDivYTf)


        ReDim DATASpotD1(dDxY - 1, dDivYTf - 1)
        ReDim DATASpotD2(dDxY - 1, dDivYTf - 1)
        ReDim fFrZZ(dDxY - 1, dDivYTf - 1)
        ReDim fFrXY(dDxY - 1, dDivYTf - 1)
        ReDim fFrYY(dDxY - 1, dDivYTf - 1)
        ReDim ipointX(dDxY - 1, dDivYTf - 1)
        ReDim ipointY(dDxY - 1, dDivYTf - 1)

        For ix = 0 To dDxY - 1
            For iy = 0 To dDivYTf - 1
                If (MyAllText(ix, iy) = "") Then
                    splitdata(0) = FormatNumber(0, 4)
                    splitdata(1) = FormatNumber(0, 4)
                    splitdata(2) = FormatNumber(0, 4)
                    splitdata(3) = FormatNumber(0, 4)
                    splitdata(4) = FormatNumber(0, 4)
                Else
                    ' Takes the first five numbers of the cell line. Columns 2 to 4 are the
                    ' vertical, longitudinal and lateral values used below.
                    splitdata = SplitNumbers(MyAllText(ix, iy), 5)
                End If

                If (MyAllText1(ix, iy) = "") Then
                    splitdata1(0) = FormatNumber(0, 4)
                    splitdata1(1) = FormatNumber(0, 4)
                    splitdata1(2) = FormatNumber(0, 4)
                    splitdata1(3) = FormatNumber(0, 4)
                    splitdata1(4) = FormatNumber(0, 4)
                Else
                    splitdata1 = SplitNumbers(MyAllText1(ix, iy), 5)
                End If

                ' These hold the 1-based column and row number of every cell. TransferXY later
                ' zeroes those with no load, leaving position masks for the centroid step.
                DATASpotD1(ix, iy) = (ix + 1)
                DATASpotD2(ix, iy) = (iy + 1)
                ' A weighted sum scaled by dNounits. Example: LF1 0.75, LF2 0.25, values 0.4 and
                ' 0.8, factor 1000 give (0.3 + 0.2) × 1000 = 500.
                fFrZZ(ix, iy) = splitdata(2) * LF1 * dNounits + splitdata1(2) * LF2 * dNounits
                ' The longitudinal term blends column 3 times FRD, plus the blended vertical value
                ' times FRC × FBC, the same rule as singlewritefile.
                fFrXY(ix, iy) = splitdata(3) * LF1 * FRD * dNounits + splitdata1(3) * LF2 * FRD * dNounits + splitdata(2) * LF1 * FRC * FBC * dNounits + splitdata1(2) * LF2 * FRC * FBC * dNounits
                fFrYY(ix, iy) = splitdata(4) * LF1 * dNounits + splitdata1(4) * LF2 * dNounits

            Next

        Next

        ' The masks keep a cell's column or row number only where at least one force is nonzero.
        ipointX = TransferXY(DATASpotD1, fFrZZ, fFrXY, fFrYY)
        ipointY = TransferXY(DATASpotD2, fFrZZ, fFrXY, fFrYY)

        Dim areap() As Double

        ' Element 0 of each result is the centroid coordinate in grid steps, and element 1 is the
        ' loaded area in cells.
        areap = CxArea(ipointX, dDxY, dDivYTf) 'Finding Cx coordinate and area
        Dim areaq() As Double = CyArea(ipointY, dDxY, dDivYTf) 'Finding Cy coordinate and area

        writer.WriteLine("! This file created from " & file_name1 & ".xlsx" & "  and  " & file_name2 & ".xlsx for  " & INTERLOAD)
        writer.WriteLine("! No of Div " & dDxY & "," & dDivYTf)

        ' The header prints these grid-step results under the unit captions.
        If (iUnits = 0) Then
            writer.WriteLine("!Cx (in)       " & areap(0))
            writer.WriteLine("!Cy (in)       " & areaq(0))
            writer.WriteLine("!Loaded Area (Sq.in)       " & areap(0))
        ElseIf (iUnits = 1) Then
            writer.WriteLine("!Cx (mm)       " & areap(0))
            writer.WriteLine("!Cy (mm)       " & areaq(0))
            writer.WriteLine("!Loaded Area (Sq.mm)       " & areap(1))
        End If
        writer.WriteLine()
        writer.WriteLine("!- UNITS SYSTEM DATA LINE")
        ' The unit line is written as LTUC followed by FTUC.
        header10 = LTUC & vbTab & FTUC
        writer.WriteLine(header10)
        writer.WriteLine()
        writer.WriteLine("!- SYSTEM DATA LINE")
        If (iUnits = 0) Then ' US
            ' Division counts come from the GlobVar_frm04 globals, followed by fixed spacing text
            ' for the unit system.
            header10 = GlobVar_frm04.iLOADNOOFDIVX & vbTab & vbTab & GlobVar_frm04.iLOADNOOFDIVY & vbTab & vbTab & "0.19685" & vbTab & vbTab & "0.33465"
            writer.WriteLine(header10)
        ElseIf (iUnits = 1) Then 'SI
            header10 = GlobVar_frm04.iLOADNOOFDIVX & vbTab & vbTab & GlobVar_frm04.iLOADNOOFDIVY & vbTab & vbTab & "0.005" & vbTab & vbTab & "0.0085"
            writer.WriteLine(header10)
        End If
        writer.WriteLine()
        writer.WriteLine("!- LOADED POINTS DATA BLOCK")

        ' Same pass rule as singlewritefile: a zero L1 ends the loop before the third axle.
        For icheck = 1 To 3
            If (icheck = 1) Then
                ixstart = 0
                iystart = 0
            ElseIf (icheck = 2) Then
                If (dDx = 0) Then
                    Exit For
                Else
                    ixstart = 1
                    iystart = 0
                End If
            ElseIf (icheck = 3) Then
                If (dDy = 0) Then
                    Exit For
                Else
                    ixstart = 1
                    iystart = 1
                End If
            End If

            For ix = 0 To dDxY - 1
                For iy = 0 To dDivYTf - 1
                    ' A cell is skipped only when all three forces are zero. Any nonzero vertical,
                    ' longitudinal or lateral value writes it.
                    If (fFrZZ(ix, iy) <> 0 OrElse fFrXY(ix, iy) <> 0) Then
                        loadpt = 1
                    ElseIf (fFrYY(ix, iy) = 0) Then
                        loadpt = 0
                    Else
                        loadpt = 1
                    End If

                    If (loadpt <> 0) Then
                        ' Output indices are 1-based (ix + 1, iy + 1) plus the axle shift.
                        ' singlewritefile uses the raw interior index instead.
                        header10 = (ix + 1 + (dDx * ixstart) + (dDy * iystart)) & vbTab & vbTab & (iy + 1) & vbTab & vbTab & FormatNumber(fFrZZ(ix, iy), 4).Replace(",", "") & vbTab & vbTab & FormatNumber(fFrXY(ix, iy), 4).Replace(",", "") & vbTab & vbTab & FormatNumber(fFrYY(ix, iy), 4).Replace(",", "")
                        writer.WriteLine(header10)
                    End If

                Next
            Next

            ' A positive track shift adds dDs1 to the row number for the second wheel path.
            If (dDs1 > 0) Then

                For ix = 0 To dDxY - 1
                    For iy = 0 To dDivYTf - 1
                        If (fFrZZ(ix, iy) <> 0 OrElse fFrXY(ix, iy) <> 0) Then
                            loadpt = 1
                        ElseIf (fFrYY(ix, iy) = 0) Then
                            loadpt = 0
                        Else
                            loadpt = 1
                        End If

                        If (loadpt <> 0) Then
                            header10 = (ix + 1 + (dDx * ixstart) + (dDy * iystart)) & vbTab & (iy + 1 + dDs1) & vbTab & vbTab & FormatNumber(fFrZZ(ix, iy), 4).Replace(",", "") & vbTab & vbTab & FormatNumber(fFrXY(ix, iy), 4).Replace(",", "") & vbTab & vbTab & FormatNumber(fFrYY(ix, iy), 4).Replace(",", "")
                            writer.WriteLine(header10)
                        End If

                    Next
                Next

            End If
        Next

        writer.Close()

        Return True

    End Function

    ''' <summary>
    ''' Runs the same blend without unit scaling and writes no file. From the loaded-cell masks it
    ''' sets the sketch centroid and edge distances in GlobVar_frm12 and the load width and length
    ''' in GlobVar_frm13.
    ''' </summary>
    Public Function InterReadVar(ByVal file_namepath1 As String, ByVal file_namepath2 As String, ByVal LF1 As Double, ByVal LF2 As Double, _
                        ByVal FRD As Double, ByVal FRC As Double, ByVal FBC As Double, ByVal FTUC As Integer, ByVal LTUC As Integer, _
                        ByVal L1 As Double, ByVal L2 As Double, ByVal S1 As Double, ByVal iUnits As Integer) As Boolean
        Dim MyAllText(,) As String
        Dim MyAllText1(,) As String
        Dim speakMax(1) As Integer
        Dim speakMax1(1) As Integer
        Dim dDxY As Integer
        Dim splitdata(4) As Double
        Dim splitdata1(4) As Double
        Dim DATASpotD1(,) As Double
        Dim DATASpotD2(,) As Double
        Dim fFrXY(,) As Double
        Dim fFrZZ(,) As Double
        Dim fFrYY(,) As Double
        Dim ipointX(,) As Integer
        Dim ipointY(,) As Integer
        Dim dDivYTf As Integer
        Dim Xaxilcost As Double
        Dim YaxisCost As Double
        ReDim splitdata(4)
        ReDim splitdata1(4)
        'Check the Divison count of both brands to Pick the Higher for Looping
        speakMax = divcheck(file_namepath1)
        speakMax1 = divcheck(file_namepath2)

        If (speakMax(0) <> speakMax1(0)) Then
            dDxY = Math.Max(speakMax(0), speakMax1(0))
        Else
            dDxY = speakMax(0)
        End If

        If (speakMax(1) <> speakMax1(1)) Then
            dDivYTf = Math.Max(speakMax(1), speakMax1(1))
        Else
            dDivYTf = speakMax(1)
        End If


        ReDim MyAllText(dDxY - 1, dDivYTf - 1)
        ReDim MyAllText1(dDxY - 1, dDivYTf - 1)

        'Read Load-Point data from file
        MyAllText = readfile(file_namepath1, speakMax(0), speakMax(1), dDxY, dDivYTf)
        MyAllText1 = readfile(file_namepath2, speakMax1(0), speakMax1(1), dDxY, dDivYTf)


        ReDim DATASpotD1(dDxY - 1, dDivYTf - 1)
        ReDim DATASpotD2(dDxY - 1, dDivYTf - 1)
        ReDim fFrZZ(dDxY - 1, dDivYTf - 1)
        ReDim fFrXY(dDxY - 1, dDivYTf - 1)
        ReDim fFrYY(dDxY - 1, dDivYTf - 1)
        ReDim ipointX(dDxY - 1, dDivYTf - 1)
        ReDim ipointY(dDxY - 1, dDivYTf - 1)


        For ix = 0 To dDxY - 1
            For iy = 0 To dDivYTf - 1
                If (MyAllText(ix, iy) = "") Then
                    splitdata(0) = FormatNumber(0, 4)
                    splitdata(1) = FormatNumber(0, 4)
                    splitdata(2) = FormatNumber(0, 4)
                    splitdata(3) = FormatNumber(0, 4)
                    splitdata(4) = FormatNumber(0, 4)
                Else
                    splitdata = SplitNumbers(MyAllText(ix, iy), 5)
                End If

                If (MyAllText1(ix, iy) = "") Then
                    splitdata1(0) = FormatNumber(0, 4)
                    splitdata1(1) = FormatNumber(0, 4)
                    splitdata1(2) = FormatNumber(0, 4)
                    splitdata1(3) = FormatNumber(0, 4)
                    splitdata1(4) = FormatNumber(0, 4)
                Else
                    splitdata1 = SplitNumbers(MyAllText1(ix, iy), 5)
                End If

                DATASpotD1(ix, iy) = (ix + 1)
                DATASpotD2(ix, iy) = (iy + 1)
                ' There is no unit factor here, so the values are the raw weighted table values.
                ' Only their zero or nonzero pattern matters for the masks.
                fFrZZ(ix, iy) = splitdata(2) * LF1 + splitdata1(2) * LF2
                fFrXY(ix, iy) = splitdata(3) * LF1 * FRD + splitdata1(3) * LF2 * FRD + splitdata(2) * LF1 * FRC * FBC + splitdata1(2) * LF2 * FRC * FBC
                fFrYY(ix, iy) = splitdata(4) * LF1 + splitdata1(4) * LF2

            Next
        Next

        ipointX = TransferXY(DATASpotD1, fFrZZ, fFrXY, fFrYY)
        ipointY = TransferXY(DATASpotD2, fFrZZ, fFrXY, fFrYY)

        Dim areap() As Double

        areap = CxArea(ipointX, dDxY, dDivYTf) 'Finding Cx coordinate and area based on LF multiplication 
        Dim areaq() As Double = CyArea(ipointY, dDxY, dDivYTf) 'Finding Cy coordinate and area based on LF multiplication
        ' The extents depend only on the grid size: the width is the row count minus 3 and the
        ' length the column count minus 3.
        Xaxilcost = LoadWidth(ipointX, dDxY, dDivYTf)
        YaxisCost = LoadLength(ipointY, dDxY, dDivYTf)
        ' Extents in grid steps are scaled by 8.5 or 5 and divided by 25.4.
        GlobVar_frm13.iwidth = Xaxilcost * 8.5 / 25.4
        GlobVar_frm13.ilength = YaxisCost * 5 / 25.4

        ' Example in SI: a centroid of 40 steps gives 40 × 5 / 1000 = 0.2. The far-edge distance
        ' is the extent scaled the same way minus the centroid.
        If (iUnits = 0) Then
            GlobVar_frm12.dimageXC = areap(0) * 5 / 25.4
            GlobVar_frm12.dimageYC = areaq(0) * 8.5 / 25.4
            GlobVar_frm12.dimageXE = YaxisCost * 5 / 25.4 - GlobVar_frm12.dimageXC
            GlobVar_frm12.dimageYE = Xaxilcost * 8.5 / 25.4 - GlobVar_frm12.dimageYC
        Else
            GlobVar_frm12.dimageXC = areap(0) * 5 / 1000
            GlobVar_frm12.dimageYC = areaq(0) * 8.5 / 1000
            GlobVar_frm12.dimageXE = YaxisCost * 5 / 1000 - GlobVar_frm12.dimageXC
            GlobVar_frm12.dimageYE = Xaxilcost * 8.5 / 1000 - GlobVar_frm12.dimageYC
        End If

        Return True

    End Function

    ''' <summary>
    ''' Returns an mmax by nmax grid of raw cell lines. The file's m by n cells fill it row by row
    ''' after the 13 header lines, and every other cell keeps a five-number zero line.
    ''' </summary>
    Private Function readfile(ByVal file_name As String, ByVal m As Integer, ByVal n As Integer, ByVal mmax As Integer, ByVal nmax As Integer) As String(,)

        Dim myString As String
        Dim i As Integer
        Dim r As Integer

        Dim c As Integer
        Dim line(mmax - 1, nmax - 1) As String
        myString = ""
        r = 0
        c = 0
        i = 0
        For ix = 0 To mmax - 1
            For iy = 0 To nmax - 1
                ' The default has five tokens, so number parsers downstream read a padded cell as
                ' all zeros instead of failing.
                line(ix, iy) = "0    0    0.00   0.00   0.00"
            Next
        Next


        If System.IO.File.Exists(file_name) = True Then
            Dim objReader As System.IO.StreamReader
            objReader = New System.IO.StreamReader(file_name)
            Do While objReader.Peek <> -1
                myString = objReader.ReadLine()
                i = i + 1
                ' The counter includes blank lines, so exactly the first 13 physical lines are
                ' skipped whatever they contain.
                If i > 13 Then
                    If myString <> String.Empty Then
                        line(r, c) = myString
                        c = c + 1
                        If c = n Then
                            r = r + 1
                            c = 0
                            ' Reading stops once m rows are filled. Further lines are ignored, and
                            ' a short file leaves the defaults in place.
                            If r = m Then
                                Exit Do
                            End If
                        End If
                    End If
                End If
            Loop
            objReader.Close()
        End If

        Return line

    End Function

    ''' <summary>
    ''' Returns up to the first 13 lines of the file, indices 0 to 12. Missing lines, or a missing
    ''' file, leave Nothing entries.
    ''' </summary>
    Private Function readfiletitle(ByVal file_name As String) As String()
        Dim i As Integer
        Dim textTitle(12) As String 'Loading title
        i = 0

        If System.IO.File.Exists(file_name) = True Then
            Dim objReader As System.IO.StreamReader
            objReader = New System.IO.StreamReader(file_name)
            Do While objReader.Peek <> -1
                textTitle(i) = objReader.ReadLine()
                i = i + 1
                ' The index has already advanced, so the loop stops after storing index 12.
                If i > 12 Then
                    Exit Do
                End If
            Loop
            objReader.Close()
        End If

        Return textTitle

    End Function

    Private Function divcheck(ByVal file_name As String) As Integer()
        Dim myString As String
        Dim i As Integer
        Dim text(1) As Integer
        Dim arrayValue(1) As String

        myString = ""
        i = 0

        If System.IO.File.Exists(file_name) = True Then
            Dim objReader As System.IO.StreamReader
            objReader = New System.IO.StreamReader(file_name)
            Do While objReader.Peek <> -1
                i = i + 1
                myString = objReader.ReadLine()
                If i = 2 Then
                    myString = myString.Replace(" ", String.Empty)
                    myString = myString.Replace("!NoofDiv", String.Empty)
                    arrayValue = myString.Split(","c)
                    text(0) = arrayValue(0)
                    text(1) = arrayValue(1)
                    Exit Do
                End If
            Loop
            objReader.Close()
        End If

        divcheck = text

    End Function

    ''' <summary>
    ''' Returns the first non-empty line after a line equal to "!- Div ", with tabs widened to three
    ''' spaces. If the marker never appears, it returns the last line read, or "" for a missing or
    ''' empty file.
    ''' </summary>
    Private Function divxycheck(ByVal file_name As String) As String
        Dim myString As String = ""

        If System.IO.File.Exists(file_name) = True Then
            Dim objReader As System.IO.StreamReader
            objReader = New System.IO.StreamReader(file_name)
            Do While objReader.Peek <> -1
                myString = objReader.ReadLine()

                If myString = "!- Div " Then
                    myString = objReader.ReadLine().Replace(vbTab, "   ")
                    Do While myString = ""
                        myString = objReader.ReadLine().Replace(vbTab, "   ")
                    Loop
                    Exit Do
                End If
            Loop
            objReader.Close()
        End If
        Return myString

    End Function

    ''' <summary>
    ''' Strips the listed symbols and all ASCII letters, then keeps only letters, digits and spaces.
    ''' Decimal points and minus signs go too, so "12.5 kN" becomes "125 ".
    ''' </summary>
    Private Function charremove(ByVal textt As String) As String
        Dim invalidChars() As Char = "`~!@#$%^&*()_=|}{:<>?/,\'".ToCharArray() 'Special characters
        Dim invalidChars1() As Char = "ABCDEFGHIJKLMNOPQRSATUVWXYZabcdefghijklmnopqrstuvwxyz".ToCharArray() 'All letters

        Dim text As String = textt

        For Each ch As Char In invalidChars
            text = text.Replace(ch, "")
        Next

        For Each ch As Char In invalidChars1
            text = text.Replace(ch, "")
        Next

        'Removing special characters
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In text
            ' Non-ASCII letters pass the first step and are kept here, because this test accepts
            ' any letter.
            If Char.IsLetterOrDigit(c) OrElse c = " "c Then
                sb.Append(c)
            End If
        Next

        text = sb.ToString()
        text = text.Replace(vbTab, "    ")

        Return text

    End Function
    ''' <summary>
    ''' Finds noofnum space-separated integers by their start and end positions. Example: "12   7"
    ''' with noofnum 2 gives end 1 for the first value and start 5 for the second, so {12, 7}.
    ''' </summary>
    Private Function numbersplitint(ByVal textn As String, ByVal noofnum As Integer) As Integer()

        Dim iValue1(noofnum - 1) As Integer
        Dim iValues(noofnum - 1) As Integer
        Dim iSpace(noofnum - 1) As Integer
        Dim istart As Integer = noofnum
        Dim count As Integer = 0

        ' count is still 0 here, so the scan runs whenever noofnum is 2 or more. With noofnum 1 it
        ' is skipped and {0} is returned.
        If (count < (noofnum - 1)) Then
            For iy = 0 To textn.Length - 1
                If (count = 0) Then
                    ' Condition for the first value position is first and second position is a space
                    If (IsNumeric(textn.Substring(0, 1)) = True) Then
                        ' A digit at position 0 fixes the first value's start at 0. Its end is the
                        ' first digit followed by a space.
                        iValues(0) = 0
                        If (IsNumeric(textn.Substring(iy, 1)) = True And textn.Substring(iy + 1, 1) = " ") Then
                            iSpace(0) = iy
                            count = count + 1
                        End If

                    Else
                        ' When the line starts with a space, the first start is the position after
                        ' a space that precedes a digit.
                        If (textn.Substring(iy, 1) = " " And IsNumeric(textn.Substring(iy + 1, 1)) = True) Then
                            iValues(count) = iy + 1
                        End If

                        If (IsNumeric(textn.Substring(iy, 1)) = True And textn.Substring(iy + 1, 1) = " ") Then
                            iSpace(count) = iy
                            count = count + 1
                        End If

                    End If

                ElseIf (count > 0) And (count < (istart - 1)) Then
                    'Condition for the middle value positions
                    If (textn.Substring(iy, 1) = " " And IsNumeric(textn.Substring(iy + 1, 1)) = True) Then
                        iValues(count) = iy + 1
                    End If

                    If (IsNumeric(textn.Substring(iy, 1)) = True And textn.Substring(iy + 1, 1) = " ") Then
                        iSpace(count) = iy
                        count = count + 1
                    End If
                ElseIf (count = (istart - 1)) Then
                    ' Condition for the last value positions
                    If (textn.Substring(iy, 1) = " " And IsNumeric(textn.Substring(iy + 1, 1)) = True) Then
                        iValues(count) = iy + 1
                        Exit For
                    End If

                End If
            Next

            ' Values before the last run from start to end inclusive. The last runs from its start
            ' to the end of the line, and spaces inside are removed before conversion.
            For ix = 0 To noofnum - 1
                If (ix < noofnum - 1) Then
                    iValue1(ix) = textn.Substring(iValues(ix), iSpace(ix) - iValues(ix) + 1).Replace(" ", String.Empty)
                ElseIf (ix = noofnum - 1) Then
                    iValue1(noofnum - 1) = textn.Substring(iValues(noofnum - 1), (textn.Length - iValues(noofnum - 1))).Replace(" ", String.Empty)
                End If
            Next

        End If


        Return iValue1

    End Function

    ''' <summary>
    ''' Same position scan as numbersplitint, but the extracted text is converted to Double.
    ''' Example: "0.25 1.5" gives {0.25, 1.5}.
    ''' </summary>
    Private Function numbersplitdbl(ByVal textn As String, ByVal noofnum As Integer) As Double()

        Dim dValue1(noofnum - 1) As Double
        Dim iValues(noofnum - 1) As Integer
        Dim iSpace(noofnum - 1) As Integer
        Dim istart As Integer = noofnum
        Dim count As Integer = 0

        If (count < (noofnum - 1)) Then
            For iy = 0 To textn.Length - 1
                If (count = 0) Then
                    ' Condition for the first value position is first and second position is a space
                    If (IsNumeric(textn.Substring(0, 1)) = True) Then
                        iValues(0) = 0
                        If (IsNumeric(textn.Substring(iy, 1)) = True And textn.Substring(iy + 1, 1) = " ") Then
                            iSpace(0) = iy
                            count = count + 1
                        End If

                    Else
                        If (textn.Substring(iy, 1) = " " And IsNumeric(textn.Substring(iy + 1, 1)) = True) Then
                            iValues(count) = iy + 1
                        End If

                        If (IsNumeric(textn.Substring(iy, 1)) = True And textn.Substring(iy + 1, 1) = " ") Then
                            iSpace(count) = iy
                            count = count + 1
                        End If

                    End If

                ElseIf (count > 0) And (count < (istart - 1)) Then
                    'Condition for the middle value positions
                    If (textn.Substring(iy, 1) = " " And IsNumeric(textn.Substring(iy + 1, 1)) = True) Then
                        iValues(count) = iy + 1
                    End If

                    If (IsNumeric(textn.Substring(iy, 1)) = True And textn.Substring(iy + 1, 1) = " ") Then
                        iSpace(count) = iy
                        count = count + 1
                    End If
                ElseIf (count = (istart - 1)) Then
                    ' Condition for the last value positions
                    If (textn.Substring(iy, 1) = " " And IsNumeric(textn.Substring(iy + 1, 1)) = True) Then
                        iValues(count) = iy + 1
                        Exit For
                    End If

                End If
            Next

            For ix = 0 To noofnum - 1
                If (ix < noofnum - 1) Then
                    dValue1(ix) = textn.Substring(iValues(ix), iSpace(ix) - iValues(ix) + 1).Replace(" ", String.Empty)
                ElseIf (ix = noofnum - 1) Then
                    dValue1(noofnum - 1) = textn.Substring(iValues(noofnum - 1), (textn.Length - iValues(noofnum - 1))).Replace(" ", String.Empty)
                End If
            Next

        End If


        Return dValue1

    End Function


    ''' <summary>
    ''' The returned value depends only on xdim: xdim − 3, for example 510 for 513 columns.
    ''' </summary>
    Private Function LoadLength(ByVal pointsy(,) As Integer, ByVal xdim As Integer, ByVal ydim As Integer) As Integer
        Dim iValue As Integer = 0
        Dim Icolumns As Integer = 0
        Dim iy1 As Integer = 0

        For iy = 0 To xdim - 1
            For ix = iy1 To ydim - 1
                If pointsy(iy, ix) > iValue Then
                    iValue = pointsy(iy, ix)
                    Icolumns = ix
                End If
            Next
            iy1 = Icolumns

        Next
        LoadLength = xdim - 3

        Return LoadLength

    End Function

    ''' <summary>
    ''' Returns ydim − 3, the row count minus 3, for example 510 for 513 rows.
    ''' </summary>
    Private Function LoadWidth(ByVal pointsx(,) As Integer, ByVal xdim As Integer, ByVal ydim As Integer) As Integer

        Dim iValue As Integer = 0
        Dim Icolumns As Integer = 0
        Dim iy1 As Integer = 0

        For iy = 0 To ydim - 1
            For ix = iy1 To xdim - 1
                If pointsx(ix, iy) > iValue Then
                    iValue = pointsx(ix, iy)
                    Icolumns = ix
                End If
            Next
            iy1 = Icolumns
        Next
        LoadWidth = ydim - 3
        Return LoadWidth
    End Function

    ''' <summary>
    ''' Centroid along the first grid axis from a mask of 1-based column numbers. Each 2 by 2 cell
    ''' block contributes area and moment through AreaMomX.
    ''' </summary>
    Private Function CxArea(ByVal points(,) As Integer, ByVal xdim As Integer, ByVal ydim As Integer) As Double()
        'Variable declaration
        Dim dTotalAreaC1 As Double = 0
        Dim dTotalMomentC1 As Double = 0
        Dim CxAreac1() As Double
        ReDim CxAreac1(1)
        Dim Area(3) As Double
        Dim Arrayavg(2) As Double
        Dim i As Integer = 0
        Dim k As Integer = 0
        Dim icolumn As Integer = 0
        Dim Irows As Integer = 0

        For ix = 0 To xdim - 2
            For iy = 0 To ydim - 2
                ' The corners come in the order (ix, iy), (ix+1, iy), (ix, iy+1), (ix+1, iy+1), so
                ' corners 1 and 3 carry the lower column number.
                For ix1 = iy To iy + 1
                    For iy1 = ix To ix + 1
                        Area(i) = points(iy1, ix1)
                        i = i + 1
                    Next
                Next
                ' Checking of 4 Points (Area) for Null Value and adding area and moment to the totals
                If i = 4 Then
                    ' Four corners are always collected per cell, so every block is counted.
                    i = 0
                    Arrayavg = AreaMomX(Area(0), Area(1), Area(2), Area(3))
                    dTotalAreaC1 = dTotalAreaC1 + Arrayavg(0)
                    dTotalMomentC1 = dTotalMomentC1 + Arrayavg(1)
                End If
            Next
        Next
        '  Area sq.in and Moment arm (in) Values 
        CxAreac1(0) = (dTotalMomentC1 / dTotalAreaC1) - 2
        ' Element 0 is the total moment over the total area, minus 2. Example: one full block at
        ' columns 5 and 6 gives 5.5 / 1 − 2 = 3.5. A mask with no loaded block gives 0 / 0, which
        ' is NaN.
        CxAreac1(1) = dTotalAreaC1
        Return CxAreac1

    End Function

    ''' <summary>
    ''' Centroid along the second grid axis from a mask of 1-based row numbers. It uses AreaMomY,
    ''' with the same area rule as CxArea.
    ''' </summary>
    Private Function CyArea(ByVal points(,) As Integer, ByVal xdim As Integer, ByVal ydim As Integer) As Double()
        'Variable declaration
        Dim dTotalAreaC2 As Double = 0
        Dim dTotalMomentC2 As Double = 0
        Dim CyAreac2() As Double
        ReDim CyAreac2(1)
        Dim Area(3) As Double
        Dim Arrayavg(2) As Double
        Dim i As Integer = 0
        Dim k As Integer = 0
        Dim icolumn As Integer = 0
        Dim Irows As Integer = 0

        '********************************************************
        'Finding  Cy  area and moment functions(in. inSq.and in4.) under concentrated load
        '********************************************************

        For iy = 0 To ydim - 2
            For ix = 0 To xdim - 2
                For ix1 = ix To ix + 1
                    ' icolumn equals the outer row index, so the corners are (ix, iy), (ix, iy+1),
                    ' (ix+1, iy), (ix+1, iy+1), and corners 1 and 3 carry the lower row number.
                    For iy1 = icolumn To icolumn + 1
                        Area(i) = points(ix1, iy1)
                        i = i + 1
                    Next
                Next
                ' Checking of 4 Points (Area) for Null Value and adding area and moment to the totals
                If i = 4 Then
                    i = 0
                    Arrayavg = AreaMomY(Area(0), Area(1), Area(2), Area(3))
                    dTotalAreaC2 = dTotalAreaC2 + Arrayavg(0)
                    dTotalMomentC2 = dTotalMomentC2 + Arrayavg(1)
                End If
            Next
            ' Keeps icolumn in step with iy, so the inner corner loop moves along the rows.
            icolumn = icolumn + 1
        Next
        '  Area sq.in and Moment arm (in) Values 
        CyAreac2(0) = (dTotalMomentC2 / dTotalAreaC2) - 2
        CyAreac2(1) = dTotalAreaC2
        Return CyAreac2

    End Function
    ''' <summary>
    ''' Gives area and first moment of one 2 by 2 block from its corner values, where 0 means
    ''' unloaded. Two or more zeros give nothing, one zero gives a half-area triangle, and none
    ''' gives a full block with its arm at the middle.
    ''' </summary>
    Private Function AreaMomX(ByVal point1 As Double, ByVal point2 As Double, ByVal point3 As Double, ByVal point4 As Double) As Double()
        Dim izeros As Integer = 0
        Dim ipoint As Double
        Dim Areaar() As Double
        ReDim Areaar(1)

        ipoint = point1
        ' Checking 4 points values for Null values (Zeropoints) and counting the zeros
        ' 1 - True (Null), 0 - False (values)      

        If point1 = 0 Then
            ' If corner 1 is empty, the lower coordinate is taken from corner 3, which holds the
            ' same value when loaded.
            izeros = izeros + 1
            ipoint = point3
        End If

        If point2 = 0 Then
            izeros = izeros + 1
        End If

        If point3 = 0 Then
            izeros = izeros + 1
            ipoint = point1
        End If

        If point4 = 0 Then
            izeros = izeros + 1
        End If
        'Assigning area and moment values according to the count of zero points
        If (izeros > 1) Then
            ' With two or more empty corners the block adds neither area nor moment.
            Areaar(0) = 0      'Set of four points having area 0
            Areaar(1) = 0      'Set of four points having moment 0
        ElseIf izeros = 1 Then
            ' Example: corners 5, 6, 5, 0 give area 0.5 and moment (5 + 1/3) × 0.5 = 2.667.
            ' Corners 0, 6, 5, 6 take 5 from corner 3 and give (5 + 2/3) × 0.5 = 2.833.
            If (point1 <> 0 And point3 <> 0) Then   'Set of three points having area 0.5 times
                Areaar(0) = 0.5
                Areaar(1) = (ipoint + 0.3333333333333333) * 0.5
            Else
                Areaar(0) = 0.5      'Set of three points having area 0.5 times
                Areaar(1) = (ipoint + 0.6666666666666666) * 0.5
            End If
        ElseIf izeros = 0 Then
            Areaar(0) = 1      'Set of four points having normal area 
            Areaar(1) = (ipoint + 0.5) * 1
        End If

        Return Areaar

    End Function

    ''' <summary>
    ''' Same corner rule as AreaMomX, applied to row numbers for CyArea.
    ''' </summary>
    Private Function AreaMomY(ByVal point1 As Double, ByVal point2 As Double, ByVal point3 As Double, ByVal point4 As Double) As Double()
        Dim izeros As Integer = 0
        Dim ipoint As Double
        Dim Areaar() As Double
        ReDim Areaar(1)

        ipoint = point1
        ' Checking 4 points values for Null values (Zeropoints) and counting the zeros
        ' 1 - True (Null), 0 - False (values)      

        If point1 = 0 Then
            izeros = izeros + 1
            ipoint = point3
        End If

        If point2 = 0 Then
            izeros = izeros + 1
        End If

        If point3 = 0 Then
            izeros = izeros + 1
            ipoint = point1
        End If

        If point4 = 0 Then
            izeros = izeros + 1
        End If
        'Assigning area and moment values according to the count of zero points
        If (izeros > 1) Then
            Areaar(0) = 0      'Set of four points having area 0
            Areaar(1) = 0      'Set of four points having Cy = 0
        ElseIf izeros = 1 Then
            If (point1 <> 0 And point3 <> 0) Then   'Set of three points having area 0.5 times
                Areaar(0) = 0.5
                Areaar(1) = (ipoint + 0.3333333333333333) * 0.5
            Else
                Areaar(0) = 0.5      'Set of three points having area 0.5 times
                Areaar(1) = (ipoint + 0.6666666666666666) * 0.5
            End If
        ElseIf izeros = 0 Then
            Areaar(0) = 1      'Set of four points having normal area 
            Areaar(1) = (ipoint + 0.5) * 1
        End If

        Return Areaar

    End Function

    ''' <summary>
    ''' Builds a mask the shape of x that keeps x's value where any of the three force grids is
    ''' nonzero, and 0 elsewhere.
    ''' </summary>
    Private Function TransferXY(ByVal x(,) As Double, ByVal Szz(,) As Double, ByVal Sxz(,) As Double, ByVal Syz(,) As Double) As Integer(,)

        Dim resultsXY(x.GetUpperBound(0), x.GetUpperBound(1)) As Integer

        For ix = 0 To x.GetUpperBound(0)
            For iy = 0 To x.GetUpperBound(1)

                If (Szz(ix, iy) = 0 And Sxz(ix, iy) = 0 And Syz(ix, iy) = 0) Then
                    resultsXY(ix, iy) = 0
                Else
                    resultsXY(ix, iy) = x(ix, iy)
                End If
            Next
        Next

        Return resultsXY
    End Function

    ''' <summary>
    ''' Returns up to four numbers from a line split on tabs, or on spaces when there is no tab.
    ''' Missing values stay 0, and a fifth numeric token overflows the array.
    ''' </summary>
    Private Function splittxtnum(ByVal txt As String) As Double()


        Dim splitvaluefromtxt() As Double
        Dim iValue As Integer = 0
        Dim Txtsplit() As String
        ReDim splitvaluefromtxt(3)
        Txtsplit = txt.Split(vbTab)
        If Txtsplit.GetUpperBound(0) <= 0 Then
            Txtsplit = txt.Split(" ")
        End If
        If (Txtsplit.GetUpperBound(0) > 0) Then
            For ix = 0 To Txtsplit.GetUpperBound(0)
                If (IsNumeric(Txtsplit(ix))) Then
                    splitvaluefromtxt(iValue) = Txtsplit(ix)
                    iValue = iValue + 1
                End If
            Next

        End If
        Return splitvaluefromtxt

    End Function

    ''' <summary>
    ''' For each grid cell, splits the text with the same separator fallback as SplitNumbers and
    ''' keeps the token at position xyindex. A cell with more than five tokens overflows arrayvalue.
    ''' </summary>
    Private Function Splitxy(ByVal text_line(,) As String, ByVal xyindex As Integer) As Double(,)
        Dim Splitdata(text_line.GetUpperBound(0), text_line.GetUpperBound(1)) As Double
        Dim rawdata As String = ""
        Dim Splitmytext() As String
        Dim arrayvalue(4) As Double
        Dim arrayindex As Integer = 0

        For ix = 0 To text_line.GetUpperBound(0)
            For iy = 0 To text_line.GetUpperBound(1)

                rawdata = text_line(ix, iy).Replace(" ", "m")

                Splitmytext = rawdata.Split("m"c)
                If Splitmytext.GetUpperBound(0) = 0 Then
                    rawdata = text_line(ix, iy).Replace(vbTab, "l")
                    Splitmytext = rawdata.Split("l"c)
                End If

                If Splitmytext.GetUpperBound(0) = 0 Then
                    rawdata = text_line(ix, iy).Replace(",", "k")
                    Splitmytext = rawdata.Split("k"c)
                End If

                If Splitmytext.GetUpperBound(0) = 0 Then
                    rawdata = text_line(ix, iy).Replace(";", "n")
                    Splitmytext = rawdata.Split("n"c)
                End If

                For ixn = 0 To Splitmytext.GetUpperBound(0)
                    If Splitmytext(ixn) <> "" Then
                        arrayvalue(arrayindex) = Splitmytext(ixn)
                        arrayindex = arrayindex + 1
                    End If
                Next

                arrayindex = 0
                Splitdata(ix, iy) = arrayvalue(xyindex)

            Next
        Next

        Return Splitdata

    End Function

    ''' <summary>
    ''' Returns the last numeric token in the string, or 0 when there is none. Example: "x 3 7.5"
    ''' gives 7.5.
    ''' </summary>
    Private Function SplitNumber1(ByVal s_stringtext As String) As Double

        Dim Numlength As Double = 0

        s_stringtext = s_stringtext.Replace(" ", "m")
        Dim Splitmytext() As String = s_stringtext.Split("m"c)
        If Splitmytext.GetUpperBound(0) = 0 Then
            s_stringtext = s_stringtext.Replace(vbTab, "l")
            Splitmytext = s_stringtext.Split("l"c)
        End If

        If Splitmytext.GetUpperBound(0) = 0 Then
            s_stringtext = s_stringtext.Replace(",", "k")
            Splitmytext = s_stringtext.Split("k"c)
        End If

        If Splitmytext.GetUpperBound(0) = 0 Then
            s_stringtext = s_stringtext.Replace(";", "n")
            Splitmytext = s_stringtext.Split("n"c)
        End If

        For ix = 0 To Splitmytext.GetUpperBound(0)
            If (IsNumeric(Splitmytext(ix))) Then
                Numlength = Splitmytext(ix)
            End If
        Next

        Return Numlength

    End Function

    ''' <summary>
    ''' Returns the first noofnumber tokens as Doubles, trying spaces, tabs, commas and then
    ''' semicolons. Example: "12 7 0.5 0.01 0" gives {12, 7, 0.5, 0.01, 0}. A token that is not
    ''' numeric throws, and noofnumber above 5 overflows arrayvalue.
    ''' </summary>
    Private Function SplitNumbers(ByVal text_line As String, ByVal noofnumber As Integer) As Double()

        Dim Splitdata(noofnumber - 1) As Double
        Dim rawdata As String = ""
        Dim Splitmytext() As String
        Dim arrayvalue(4) As Double
        Dim arrayindex As Integer = 0

        rawdata = text_line.Replace(" ", "m")
        Splitmytext = rawdata.Split("m"c)

        If Splitmytext.GetUpperBound(0) = 0 Then
            rawdata = text_line.Replace(vbTab, "l")
            Splitmytext = rawdata.Split("l"c)
        End If

        If Splitmytext.GetUpperBound(0) = 0 Then
            rawdata = text_line.Replace(",", "k")
            Splitmytext = rawdata.Split("k"c)
        End If

        If Splitmytext.GetUpperBound(0) = 0 Then
            rawdata = text_line.Replace(";", "n")
            Splitmytext = rawdata.Split("n"c)
        End If

        For ixn = 0 To Splitmytext.GetUpperBound(0)
            If Splitmytext(ixn) <> "" Then
                arrayvalue(arrayindex) = Splitmytext(ixn)
                arrayindex = arrayindex + 1
            End If
        Next

        arrayindex = 0
        For ix = 0 To noofnumber - 1
            Splitdata(ix) = arrayvalue(ix)
        Next

        Return Splitdata

    End Function

    ''' <summary>
    ''' Maps a load label to a two-digit code for the given unit system. The unit letters and spaces
    ''' are removed first, so "44 kN" becomes "44" and maps to "11". Unlisted values return "".
    ''' </summary>
    Friend Shared Function LoadCharr(ByVal LoadValue As String, ByVal iUnits As Integer) As String
        Dim Loadvar As String = ""

        LoadValue = LoadValue.Replace("k", String.Empty)
        LoadValue = LoadValue.Replace("N", String.Empty)
        LoadValue = LoadValue.Replace("l", String.Empty)
        LoadValue = LoadValue.Replace("b", String.Empty)
        LoadValue = LoadValue.Replace(" ", String.Empty)

        If iUnits = 1 Then 'SI
            ' The string is compared with numeric cases, so it is converted to a number for each
            ' test. Leftover text that is not numeric makes the comparison throw.
            Select Case LoadValue
                Case 4.45
                    Loadvar = "01"
                Case 8
                    Loadvar = "02"
                Case 8.6
                    Loadvar = "03"
                Case 25
                    Loadvar = "04"
                Case 26
                    Loadvar = "05"
                Case 30
                    Loadvar = "06"
                Case 31
                    Loadvar = "07"
                Case 36
                    Loadvar = "08"
                Case 41
                    Loadvar = "09"
                Case 43
                    Loadvar = "10"
                Case 44
                    Loadvar = "11"
                Case 46
                    Loadvar = "12"
                Case 48
                    Loadvar = "13"
                Case 50
                    Loadvar = "14"
                Case 51
                    Loadvar = "15"
                Case 56
                    Loadvar = "16"
                Case 57
                    Loadvar = "17"
                Case 62
                    Loadvar = "18"
                Case 66
                    Loadvar = "19"
                Case 80
                    Loadvar = "20"
                Case 106
                    Loadvar = "21"
                Case 156
                    Loadvar = "22"
            End Select

        ElseIf iUnits = 0 Then              'Imperial

            Select Case LoadValue
                Case 1000
                    Loadvar = "01"
                Case 1798
                    Loadvar = "02"
                Case 1933
                    Loadvar = "03"
                Case 5620
                    Loadvar = "04"
                Case 5845
                    Loadvar = "05"
                Case 6744
                    Loadvar = "06"
                Case 6969
                    Loadvar = "07"
                Case 8093
                    Loadvar = "08"
                Case 9217
                    Loadvar = "09"
                Case 9667
                    Loadvar = "10"
                Case 9892
                    Loadvar = "11"
                Case 10341
                    Loadvar = "12"
                Case 10791
                    Loadvar = "13"
                Case 11240
                    Loadvar = "14"
                Case 11465
                    Loadvar = "15"
                Case 12589
                    Loadvar = "16"
                Case 12814
                    Loadvar = "17"
                Case 13938
                    Loadvar = "18"
                Case 14837
                    Loadvar = "19"
                Case 17985
                    Loadvar = "20"
                Case 23830
                    Loadvar = "21"
                Case 35070
                    Loadvar = "22"
            End Select

        End If

        Return Loadvar

    End Function

    ''' <summary>
    ''' Maps a pressure label to a two-digit code, using the global unit setting instead of a
    ''' parameter. Example: "700 kPa" and "101.5 psi" both reduce to a number that maps to "09".
    ''' </summary>
    Friend Shared Function PressureChar(ByVal PressureValue As String) As String
        Dim Loadvar As String = ""

        PressureValue = PressureValue.Replace("k", String.Empty)
        PressureValue = PressureValue.Replace("P", String.Empty)
        PressureValue = PressureValue.Replace("a", String.Empty)
        PressureValue = PressureValue.Replace("p", String.Empty)
        PressureValue = PressureValue.Replace("s", String.Empty)
        PressureValue = PressureValue.Replace("i", String.Empty)

        PressureValue = PressureValue.Replace(" ", String.Empty)

        ' Unmatched values, or a unit setting other than 0 or 1, return "".
        If GlobVar_frm02.iUNITS = 1 Then
            Select Case PressureValue
                Case 220
                    Loadvar = "01"
                Case 420
                    Loadvar = "02"
                Case 482
                    Loadvar = "03"
                Case 500
                    Loadvar = "04"
                Case 517
                    Loadvar = "05"
                Case 520
                    Loadvar = "06"
                Case 620
                    Loadvar = "07"
                Case 690
                    Loadvar = "08"
                Case 700
                    Loadvar = "09"
                Case 720
                    Loadvar = "10"
                Case 760
                    Loadvar = "11"
                Case 820
                    Loadvar = "12"
                Case 827
                    Loadvar = "13"
                Case 830
                    Loadvar = "14"
                Case 896
                    Loadvar = "15"
                Case 900
                    Loadvar = "16"
                Case 920
                    Loadvar = "17"
                Case 1000
                    Loadvar = "18"
                Case 1040
                    Loadvar = "19"
            End Select
        ElseIf GlobVar_frm02.iUNITS = 0 Then

            Select Case PressureValue
                Case 31.9
                    Loadvar = "01"
                Case 60.9
                    Loadvar = "02"
                Case 69.9
                    Loadvar = "03"
                Case 72.5
                    Loadvar = "04"
                Case 75
                    Loadvar = "05"
                Case 75.4
                    Loadvar = "06"
                Case 89.9
                    Loadvar = "07"
                Case 100.1
                    Loadvar = "08"
                Case 101.5
                    Loadvar = "09"
                Case 104.4
                    Loadvar = "10"
                Case 110.2
                    Loadvar = "11"
                Case 118.9
                    Loadvar = "12"
                Case 119.9
                    Loadvar = "13"
                Case 120.4
                    Loadvar = "14"
                Case 130
                    Loadvar = "15"
                Case 130.5
                    Loadvar = "16"
                Case 133.4
                    Loadvar = "17"
                Case 145
                    Loadvar = "18"
                Case 150.8
                    Loadvar = "19"
            End Select
        End If
        PressureChar = Loadvar

        Return PressureChar

    End Function

    ''' <summary>
    ''' Maps a speed label to a one-digit code after stripping the letters of km/h and mph. Example:
    ''' "32 km/h" and "20 mph" both give "3". Unlisted values return "".
    ''' </summary>
    Friend Shared Function SpeedChar(ByVal SpeedValue As String) As String
        Dim Loadvar As String = ""

        SpeedValue = SpeedValue.Replace("k", String.Empty)
        SpeedValue = SpeedValue.Replace("m", String.Empty)
        SpeedValue = SpeedValue.Replace("/", String.Empty)
        SpeedValue = SpeedValue.Replace("h", String.Empty)
        SpeedValue = SpeedValue.Replace("m", String.Empty)
        SpeedValue = SpeedValue.Replace("p", String.Empty)
        SpeedValue = SpeedValue.Replace("h", String.Empty)
        SpeedValue = SpeedValue.Replace(" ", String.Empty)

        If GlobVar_frm02.iUNITS = 1 Then
            Select Case SpeedValue
                Case 1.1
                    Loadvar = "1"
                Case 3
                    Loadvar = "2"
                Case 32
                    Loadvar = "3"
                Case 48
                    Loadvar = "4"
                Case 64
                    Loadvar = "5"
            End Select
        ElseIf GlobVar_frm02.iUNITS = 0 Then
            Select Case SpeedValue
                Case 0.7
                    Loadvar = "1"
                Case 2
                    Loadvar = "2"
                Case 20
                    Loadvar = "3"
                Case 30
                    Loadvar = "4"
                Case 40
                    Loadvar = "5"
            End Select
        End If
        SpeedChar = Loadvar

        Return SpeedChar

    End Function

    ''' <summary>
    ''' Returns the text up to and including the first colon, with spaces removed. Example: a folder
    ''' beginning "C:" gives "C:". With no colon it returns only the first character.
    ''' </summary>
    Private Function FindDirectory1(ByVal SetFolder As String) As String
        Dim Finddirectory As String
        Dim Assigncharlength As Integer
        Dim lengthdrive As Integer = SetFolder.Length
        Assigncharlength = 0
        For icount As Integer = 0 To lengthdrive - 1
            Finddirectory = SetFolder.Substring(icount, 1)
            If Finddirectory = ":" Then
                Assigncharlength = icount
                Exit For
            End If
        Next
        Finddirectory = SetFolder.Substring(0, Assigncharlength + 1)
        Finddirectory = Finddirectory.Replace(" ", String.Empty)
        Return Finddirectory
    End Function

#End Region

#Region "Pre User Defined Loads Function"
    ''' <summary>
    ''' Reads every line of the file into the array starting at index 1, growing it by one per line.
    ''' Index 0 keeps whatever the caller passed in.
    ''' </summary>
    Private Sub readfile(ByVal _sloadtxtfile As String, ByRef _txtTextLine() As String)
        Dim readvargfile As New System.IO.StreamReader(_sloadtxtfile)
        Dim i As Integer = 0
        Do While readvargfile.Peek <> -1
            i = i + 1
            ' ReDim Preserve keeps the lines already stored while adding one slot.
            ReDim Preserve _txtTextLine(i)
            _txtTextLine(i) = readvargfile.ReadLine()
        Loop
        readvargfile.Close()
    End Sub

    ''' <summary>
    ''' Splits a point line on commas, or on tabs when there is no comma. It takes two positive
    ''' integer indices and then three numbers, and slot 5 reports "True" only when exactly five
    ''' values were counted. Example: "3,4,0.5,0.1,0" is accepted, while "0,4,0.5,0.1,0" skips the 0
    ''' and the decimals and reports "False".
    ''' </summary>
    Private Function ExtractNumbers_LoadFile(ByVal TextString As String) As String()

        Dim Arraytxt(5) As String
        Dim arrayValue As String()
        Dim iINT As Integer

        Dim iresult As Boolean

        arrayValue = TextString.Split(",")
        If (arrayValue.GetUpperBound(0) = 0) Then
            arrayValue = TextString.Split(vbTab)
        End If

        Dim _dresult As Double
        Dim idenotifer As Integer = 0 ' count of values found
        For iy = 0 To arrayValue.GetUpperBound(0)
            If (idenotifer <= 1) Then  ' Condition for Integer value

                ' Until two indices are found, tokens that are not positive integers are skipped
                ' rather than rejected.
                iresult = Integer.TryParse(arrayValue(iy), iINT)
                If (iresult = True) Then
                    If CInt(arrayValue(iy)) > 0 Then
                        Arraytxt(idenotifer) = arrayValue(iy)
                        idenotifer = idenotifer + 1
                    End If
                End If

            ElseIf (idenotifer > 1) Then   ' Condition for Double value

                iresult = Double.TryParse(arrayValue(iy), _dresult)
                If (iresult = True) Then
                    ' A value past the fifth is counted but not kept, so the line is reported wrong.
                    If idenotifer < 5 Then Arraytxt(idenotifer) = arrayValue(iy)
                    idenotifer = idenotifer + 1
                End If

            End If
        Next
        If (idenotifer <> 5) Then
            Arraytxt(5) = "False"
        Else
            Arraytxt(5) = "True"
        End If

        Return Arraytxt

    End Function

    ''' <summary>
    ''' Fills the GlobVar_frm06 point arrays from the lines. It returns the 1-based number of the
    ''' first line that fails parsing, or −1 when all pass.
    ''' </summary>
    Private Function CheckandAssign(ByVal _txtTextline() As String) As Integer

        Dim _txtarrayValue(5) As String
        Dim icheck As Integer = -1
        Dim iFileReadCount As Integer = _txtTextline.GetUpperBound(0) + 1

        ' The global arrays are resized and cleared before parsing, so earlier point data is lost
        ' even when a line fails.
        ReDim GlobVar_frm06.iPOINTX(iFileReadCount - 1)
        ReDim GlobVar_frm06.iPOINTY(iFileReadCount - 1)
        ReDim GlobVar_frm06.dSZZ(iFileReadCount - 1)
        ReDim GlobVar_frm06.dSXZ(iFileReadCount - 1)
        ReDim GlobVar_frm06.dSYZ(iFileReadCount - 1)

        For ij = 0 To iFileReadCount - 1
            _txtarrayValue = ExtractNumbers_LoadFile(_txtTextline(ij))
            If (_txtarrayValue(5) = "True") Then
                GlobVar_frm06.iPOINTX(ij) = _txtarrayValue(0)
                GlobVar_frm06.iPOINTY(ij) = _txtarrayValue(1)
                GlobVar_frm06.dSZZ(ij) = _txtarrayValue(2)
                GlobVar_frm06.dSXZ(ij) = _txtarrayValue(3)
                GlobVar_frm06.dSYZ(ij) = _txtarrayValue(4)

            ElseIf (_txtarrayValue(5) = "False") Then
                ' Stops at the first bad line. Rows before it keep their parsed values and the
                ' rest stay zero.
                icheck = ij + 1
                Exit For
            End If
        Next
        Return icheck

    End Function

#End Region

End Class
