''' <summary>
''' Fits five-parameter sigmoidal master curves to measured modulus values taken at several
''' temperatures and frequencies, shifting each temperature by the gap between its log viscosity and
''' the reference temperature's. The constructor fixes the units; SetVarE or SetVarEP loads the test
''' grid, turning SI temperatures into °F and scaling moduli; one of the SetAVTS methods supplies A
''' and VTS. CalcViscosity must run before any solver, because all three objectives read its log
''' viscosities. RunSolverEStar, RunSolverEEStar and RunSolverVEStar fit the modulus, its cosine
''' part and its sine part. CalcRefEstar fills the frequency grid that CalcRefEEstar and
''' CalcRefVEstar reuse, and CalcDamp needs CalcRefEstar and CalcRefVEstar first.
''' </summary>
Public Class FunCalcEstar
    '-----------------------------------------------------------------
    'INPUT PARAMETER TO PROGRAM
    Dim dTemp() As Double               'INPUT : ARRAY CONTAINS ALL TEMPS.
    ''' <summary>
    ''' Every entry must be positive, because each objective takes log10(1/f); a zero frequency
    ''' makes the whole sum infinite.
    ''' </summary>
    Dim dFreq() As Double   'INPUT : ARRAY CONTAINS ALL FREQ.
    ''' <summary>
    ''' Indexed (temperature, frequency) and already multiplied by dstreefactor, so the fits work on
    ''' the scaled values rather than the caller's.
    ''' </summary>
    Dim dEstar(,) As Double
    Dim dPhaseAngle(,) As Double
    ''' <summary>
    ''' Held in °F whatever the input unit, so it can be compared with dTemp in CalcViscosity.
    ''' </summary>
    Dim dRefTemp As Double
    ''' <summary>
    ''' Filled only as a side effect of FunctionToOptimizeVEstar and FunctionToOptimizeEEstar, one
    ''' value per test point.
    ''' </summary>
    Dim dESin(,) As Double
    Dim dECos(,) As Double
    Dim iDampType As Integer = 0
    ''' <summary>
    ''' Set from GetUpperBound, so each holds the highest index, one less than the count; every loop
    ''' runs 0 To iNT or 0 To iNF inclusive.
    ''' </summary>
    Dim iNT, iNF As Integer             'NO. OF TEMPERATURES AND FREQS.
    Dim dLogViscosityt() As Double      'LOG VISCOSITY AT EACH TEMP.
    Dim dLogViscosityr As Double        'LOG VISCOSITY AT REFERENCE TEMP
    ''' <summary>
    ''' Every SetAVTS setter except SetAVTS2 with a temperature overwrites these two, so whichever
    ''' was called last decides what CalcViscosity uses.
    ''' </summary>
    Dim dA As Double
    Dim dVTS As Double
    Dim dAVTS1Temp() As Double
    Dim dAVTS1G() As Double
    Dim dAVTS1Pangle() As Double
    ''' <summary>
    ''' Slot 0 to 6 is written by SetAVTS2SP, AV, KV, SV, P, BV and SG in that order.
    ''' </summary>
    Dim dAVTS2Temp(6), dAVTS2BP(6) As Double
    Dim dAVTS3HTemp, dAVTS3LTemp As Double
    Dim sAVTS4ACGrade, sAVTS5PenGrade As String
    Dim iUnit As Integer
    ''' <summary>
    ''' Sum of squared log residuals from the most recent evaluation of FunctionToOptimizeEstar, not
    ''' necessarily the best one seen.
    ''' </summary>
    Dim fMinEFunction As Double
    Dim dEFitPara(4) As Double
    ''' <summary>
    ''' Starting point for the next optimizer pass; all zeros at first, and kept between calls, so
    ''' running RunSolverEStar again starts from the previous fit.
    ''' </summary>
    Dim dMinEFitPara(4) As Double
    Dim vMinEFitPara As New SmartMathLibrary.GeneralVector(5)
    Dim fMinEEFunction As Double
    Dim dEEFitPara(4) As Double
    Dim dMinEEFitPara(4) As Double
    Dim vMinEEFitPara As New SmartMathLibrary.GeneralVector(5)
    Dim fMinVEFunction As Double
    Dim dVEFitPara(4) As Double
    Dim dMinVEFitPara(4) As Double
    Dim vMinVEFitPara As New SmartMathLibrary.GeneralVector(5)
    ''' <summary>
    ''' Replaced in the constructor; it caps restarts, not inner optimizer steps.
    ''' </summary>
    Dim iNoofItr As Integer = 10
    ''' <summary>
    ''' 21 entries, indices 0 to 20, one per decade of frequency.
    ''' </summary>
    Dim dMasRefEstar(20), dMasRefFreq(20), dMasRefDamp(20) As Double
    Dim dRefShiftFactors(2) As Double
    Dim dMasRefEEstar(20), dMasRefVEstar(20) As Double
    Dim sStressUnit As String = ""
    Dim sTempUnit As String = ""
    ''' <summary>
    ''' Multiplies every input modulus; 1.0 leaves US input unchanged.
    ''' </summary>
    Dim dstreefactor As Double = 0.0
    Dim i_pageno As Integer = 1
    ''' <summary>
    ''' i_unit = 1 selects SI, and any other value selects US; the unit must be fixed here because
    ''' SetVarE and SetVarEP read iUnit to decide on conversion.
    ''' </summary>
    Public Sub New(ByVal i_unit As Integer, ByVal i_noofiteration As Integer, ByVal i_Damptype As Integer)
        iUnit = i_unit
        iNoofItr = i_noofiteration
        iDampType = i_Damptype
        If iUnit = 1 Then  'if SI unit
            sStressUnit = "kPa"
            sTempUnit = "°C"
            dstreefactor = 0.14503773801
        Else
            sStressUnit = "psi"
            sTempUnit = "°F"
            dstreefactor = 1.0
        End If
    End Sub
    ''' <summary>
    ''' Loads temperatures, frequencies, moduli and phase angles in degrees, and resizes every
    ''' per-point array to match, discarding earlier results. d_EStar and d_Pangle are jagged, one
    ''' row per temperature and one column per frequency.
    ''' </summary>
    Public Sub SetVarEP(ByVal d_temp() As Double, _
                       ByVal d_freq() As Double, _
                       ByVal d_EStar()() As Double, _
                       ByVal d_Pangle()() As Double, _
                       ByVal d_RefTemp As Double)
        Dim i, j As Integer         'index variable
        ' These bounds size every array, so d_EStar must have exactly as many rows and columns as
        ' there are temperatures and frequencies, or the copy below goes out of range.
        iNT = d_temp.GetUpperBound(0)
        iNF = d_freq.GetUpperBound(0)
        ReDim dTemp(iNT)
        ReDim dFreq(iNF)
        ReDim dEstar(iNT, iNF)
        ReDim dPhaseAngle(iNT, iNF)
        ReDim dESin(iNT, iNF)
        ReDim dECos(iNT, iNF)
        ReDim dLogViscosityt(iNT)
        If iUnit = 1 Then   'if unit is SI
            For i = 0 To iNT
                dTemp(i) = d_temp(i) * 1.8 + 32
            Next
            dRefTemp = d_RefTemp * 1.8 + 32
        Else
            ' Arrays are reference types, so dTemp now shares the caller's array; later changes by
            ' the caller show up here.
            dTemp = d_temp
            dRefTemp = d_RefTemp
        End If
        dFreq = d_freq
        ' The bounds come from d_EStar itself, using row 0's length for all rows, so every row
        ' must have the same length.
        For i = 0 To d_EStar.GetUpperBound(0)
            For j = 0 To d_EStar(0).GetUpperBound(0)
                dEstar(i, j) = d_EStar(i)(j) * dstreefactor
                dPhaseAngle(i, j) = d_Pangle(i)(j)
            Next
        Next
    End Sub
    ''' <summary>
    ''' Same as SetVarEP, but dPhaseAngle is only resized, leaving every phase angle at zero.
    ''' </summary>
    Public Sub SetVarE(ByVal d_temp() As Double, _
                       ByVal d_freq() As Double, _
                       ByVal d_EStar()() As Double, _
                       ByVal d_RefTemp As Double)
        Dim i, j As Integer         'index variable
        iNT = d_temp.GetUpperBound(0)
        iNF = d_freq.GetUpperBound(0)
        ReDim dTemp(iNT)
        ReDim dFreq(iNF)
        ReDim dEstar(iNT, iNF)
        ReDim dPhaseAngle(iNT, iNF)
        ReDim dESin(iNT, iNF)
        ReDim dECos(iNT, iNF)
        ReDim dLogViscosityt(iNT)
        If iUnit = 1 Then   'if unit is SI
            For i = 0 To iNT
                dTemp(i) = d_temp(i) * 1.8 + 32
            Next
            dRefTemp = d_RefTemp * 1.8 + 32
        Else
            dTemp = d_temp
            dRefTemp = d_RefTemp
        End If
        dFreq = d_freq
        For i = 0 To d_EStar.GetUpperBound(0)
            For j = 0 To d_EStar(0).GetUpperBound(0)
                dEstar(i, j) = d_EStar(i)(j) * dstreefactor
            Next
        Next
    End Sub
    ''' <summary>
    ''' Stores a per-temperature series with its A and VTS; only dA and dVTS are read by the
    ''' calculations in this class.
    ''' </summary>
    Public Sub SetAVTS1(ByVal d_temp() As Double, _
                        ByVal d_G() As Double, _
                        ByVal d_PAngle() As Double, _
                        ByVal d_a As Double, _
                        ByVal d_vts As Double)
        ReDim dAVTS1Temp(d_temp.GetUpperBound(0))
        ReDim dAVTS1G(d_temp.GetUpperBound(0))
        ReDim dAVTS1Pangle(d_temp.GetUpperBound(0))
        dAVTS1Temp = d_temp
        dAVTS1G = d_G
        dAVTS1Pangle = d_PAngle
        dA = d_a
        dVTS = d_vts
    End Sub
    ''' <summary>
    ''' Each SetAVTS2 method fills one fixed slot of dAVTS2Temp and dAVTS2BP, so calling them in any
    ''' order gives the same arrays.
    ''' </summary>
    Public Sub SetAVTS2SP(ByVal d_temp As Double, _
                          ByVal d_bp As Double)
        dAVTS2Temp(0) = d_temp
        dAVTS2BP(0) = d_bp
    End Sub
    Public Sub SetAVTS2AV(ByVal d_temp As Double, _
                          ByVal d_bp As Double)
        dAVTS2Temp(1) = d_temp
        dAVTS2BP(1) = d_bp
    End Sub
    Public Sub SetAVTS2KV(ByVal d_temp As Double, _
                          ByVal d_bp As Double)
        dAVTS2Temp(2) = d_temp
        dAVTS2BP(2) = d_bp
    End Sub
    Public Sub SetAVTS2SV(ByVal d_temp As Double, _
                          ByVal d_bp As Double)
        dAVTS2Temp(3) = d_temp
        dAVTS2BP(3) = d_bp
    End Sub
    Public Sub SetAVTS2P(ByVal d_temp As Double, _
                          ByVal d_bp As Double)
        dAVTS2Temp(4) = d_temp
        dAVTS2BP(4) = d_bp
    End Sub
    Public Sub SetAVTS2BV(ByVal d_temp As Double, _
                          ByVal d_bp As Double)
        dAVTS2Temp(5) = d_temp
        dAVTS2BP(5) = d_bp
    End Sub
    Public Sub SetAVTS2SG(ByVal d_temp As Double, _
                          ByVal d_bp As Double)
        dAVTS2Temp(6) = d_temp
        dAVTS2BP(6) = d_bp
    End Sub
    Public Sub SetAVTS2avts(ByVal d_a As Double, _
                          ByVal d_vts As Double)
        dA = d_a
        dVTS = d_vts
    End Sub
    Public Sub SetAVTS3(ByVal d_Htemp As Double, _
                        ByVal d_Ltemp As Double, _
                        ByVal d_a As Double, _
                        ByVal d_vts As Double)
        dAVTS3HTemp = d_Htemp
        dAVTS3LTemp = d_Ltemp
        dA = d_a
        dVTS = d_vts
    End Sub
    Public Sub SetAVTS4(ByVal s_BG As String, _
                        ByVal d_a As Double, _
                        ByVal d_vts As Double)
        sAVTS4ACGrade = s_BG
        dA = d_a
        dVTS = d_vts
    End Sub
    Public Sub SetAVTS5(ByVal s_BG As String, _
                        ByVal d_a As Double, _
                        ByVal d_vts As Double)
        sAVTS5PenGrade = s_BG
        dA = d_a
        dVTS = d_vts
    End Sub
    ''' <summary>
    ''' Turns each temperature into a log viscosity with log10(log10 viscosity) = A + VTS·log10(T +
    ''' 459.67), and does the same for the reference temperature. Needs dTemp from SetVarE or
    ''' SetVarEP and dA and dVTS from a SetAVTS method.
    ''' </summary>
    Public Sub CalcViscosity()
        Dim i As Integer
        Dim dLog10t() As Double = New Double(iNT) {}      'log of temps
        Dim dLog10visit() As Double = New Double(iNT) {}  'log of log viscosity
        Dim dLogLogVisR As Double = 0
        Dim dLog10R As Double = 0
        If iUnit = 1 Then    'if unit is SI
            For i = 0 To iNT   'loop for calculating viscosity for all temps
                ' Adding 459.67 turns °F into Rankine. Example: 70°F gives log10(529.67) = 2.7240.
                ' With A = 10.98 and VTS = -3.68 this gives 0.956, so the log viscosity is
                ' 10^0.956 = 9.03.
                dLog10t(i) = Math.Log10(459.67 + dTemp(i))
                dLog10visit(i) = dA + dVTS * dLog10t(i)
                dLogViscosityt(i) = Math.Pow(10.0, dLog10visit(i))
            Next
            ' Computed directly from dRefTemp, so the reference temperature need not be one of the
            ' test temperatures.
            dLog10R = Math.Log10(459.67 + dRefTemp)
            dLogLogVisR = dA + dVTS * dLog10R
            dLogViscosityr = Math.Pow(10.0, dLogLogVisR)
        Else 'if unit is US
            For i = 0 To iNT   'loop for calculating viscosity for all temps
                dLog10t(i) = Math.Log10(459.67 + dTemp(i))
                dLog10visit(i) = dA + dVTS * dLog10t(i)
                dLogViscosityt(i) = Math.Pow(10.0, dLog10visit(i))
                If dRefTemp = dTemp(i) Then
                    dLogViscosityr = dLogViscosityt(i)
                End If
            Next
            dLog10R = Math.Log10(459.67 + dRefTemp)
            dLogLogVisR = dA + dVTS * dLog10R
            ' Both branches end with dLogViscosityr taken from dRefTemp by this formula.
            dLogViscosityr = Math.Pow(10.0, dLogLogVisR)
        End If
    End Sub
    ''' <summary>
    ''' Model: log value = p0 + p1 / (1 + exp(p2 + p3·xO)), where xO = log10(1/f) + p4·S. The
    ''' function returns the squared log error summed over every temperature and frequency, and is
    ''' called repeatedly by the optimizer.
    ''' </summary>
    Private Function FunctionToOptimizeEstar(ByVal param As SmartMathLibrary.GeneralVector) As Double
        Dim i, j As Integer
        Dim dErrorfactor As Double = 0
        Dim dLogEstar As Double = 0
        Dim x, S As Double
        Dim xO As Double = 0.0
        fMinEFunction = 0.0
        For i = 0 To iNT
            For j = 0 To iNF
                x = Math.Log10(1 / dFreq(j))
                ' S is zero at the reference temperature; a temperature whose log viscosity is 0.5
                ' higher gives S = -0.5, and with p4 = 2 moves xO down by 1, the same as a tenfold
                ' rise in frequency.
                S = -dLogViscosityt(i) + dLogViscosityr
                xO = x + param(4) * S
                ' Example: p = (1, 3, -1, -0.5, p4) and f = 10 Hz at the reference gives xO = -1,
                ' exp(-0.5) = 0.607, and a model value of 1 + 3/1.607 = 2.867.
                dErrorfactor = 1 + (Math.Exp(param(2) + param(3) * xO))
                dLogEstar = param(0) + (param(1) / dErrorfactor)
                ' Measured values are divided by 1000 before the log, so the fitted curve and
                ' CalcRefEstar's output are in thousand-fold units of the scaled input. Every
                ' measured value must be positive.
                fMinEFunction = fMinEFunction + (dLogEstar - Math.Log10(dEstar(i, j) / 1000)) * (dLogEstar - Math.Log10(dEstar(i, j) / 1000))
            Next
        Next
        ' The solver reads these after evaluating FindMinimum's result, so they hold the fitted point.
        For i = 0 To 4
            dEFitPara(i) = param(i)
        Next
        Return fMinEFunction
    End Function
    Private Function FunctionToOptimizeEEstar(ByVal param As SmartMathLibrary.GeneralVector) As Double
        Dim i, j As Integer
        Dim dErrorfactor As Double = 0
        Dim dLogEstar As Double = 0
        Dim x, S As Double
        Dim xO As Double = 0.0
        fMinEEFunction = 0.0
        For i = 0 To iNT
            For j = 0 To iNF
                x = Math.Log10(1 / dFreq(j))
                S = -dLogViscosityt(i) + dLogViscosityr
                xO = x + param(4) * S
                dErrorfactor = 1 + (Math.Exp(param(2) + param(3) * xO))
                dLogEstar = param(0) + (param(1) / dErrorfactor)
                ' Phase angles are in degrees; a phase of 90 makes the cosine zero and its log
                ' minus infinity.
                dECos(i, j) = dEstar(i, j) * Math.Cos(dPhaseAngle(i, j) * Math.PI / 180.0) / 1000
                fMinEEFunction = fMinEEFunction + (dLogEstar - Math.Log10(dECos(i, j))) * (dLogEstar - Math.Log10(dECos(i, j)))
            Next
        Next
        For i = 0 To 4
            dEEFitPara(i) = param(i)
        Next
        Return fMinEEFunction
    End Function
    Private Function FunctionToOptimizeVEstar(ByVal param As SmartMathLibrary.GeneralVector) As Double
        Dim i, j As Integer
        Dim dErrorfactor As Double = 0
        Dim dLogEstar As Double = 0
        Dim x, S As Double
        Dim xO As Double = 0.0
        fMinVEFunction = 0.0
        For i = 0 To iNT
            For j = 0 To iNF
                x = Math.Log10(1 / dFreq(j))
                S = -dLogViscosityt(i) + dLogViscosityr
                xO = x + param(4) * S
                dErrorfactor = 1 + (Math.Exp(param(2) + param(3) * xO))
                dLogEstar = param(0) + (param(1) / dErrorfactor)
                ' A phase of 0, which is what SetVarE leaves, makes the sine zero and the log
                ' minus infinity.
                dESin(i, j) = dEstar(i, j) * Math.Sin(dPhaseAngle(i, j) * Math.PI / 180.0) / 1000
                fMinVEFunction = fMinVEFunction + (dLogEstar - Math.Log10(dESin(i, j))) * (dLogEstar - Math.Log10(dESin(i, j)))
            Next
        Next
        For i = 0 To 4
            dVEFitPara(i) = param(i)
        Next
        Return fMinVEFunction
    End Function
    ''' <summary>
    ''' Restarts the optimizer from its own last answer until the squared error drops to 1e-4 or the
    ''' restart cap is passed. Needs CalcViscosity first.
    ''' </summary>
    Public Sub RunSolverEStar()
        Dim iItrCount As Integer = 0
        Do
            Dim minim As New SmartMathLibrary.Optimization.PrincipalAxisMultidimensionalOptimizer( _
                            New SmartMathLibrary.HardMultivariateRealFunction(AddressOf FunctionToOptimizeEstar))
            ' The first pass starts from all zeros, where p1 = 0 makes the model flat at p0.
            vMinEFitPara = New SmartMathLibrary.GeneralVector(dMinEFitPara)
            vMinEFitPara = minim.FindMinimum(0.00001, 0.000000000000001, vMinEFitPara)
            ' Re-evaluating at the returned point makes fMinEFunction and dEFitPara describe that
            ' point and not the optimizer's last trial.
            FunctionToOptimizeEstar(vMinEFitPara)
            If fMinEFunction <= 0.0001 Then Exit Do
            For i As Integer = 0 To 4
                dMinEFitPara(i) = dEFitPara(i)
            Next
            iItrCount = iItrCount + 1
            ' The count is tested after incrementing, so iNoofItr = 10 allows at most 11 passes
            ' and iNoofItr = 0 allows one.
            If iItrCount > iNoofItr Then
                Exit Do
            End If
        Loop
    End Sub
    ''' <summary>
    ''' Same restart loop as RunSolverEStar, fitting the cosine part; it needs phase angles from
    ''' SetVarEP.
    ''' </summary>
    Public Sub RunSolverEEStar()
        Dim iItrCount As Integer = 0
        Do
            Dim minim As New SmartMathLibrary.Optimization.PrincipalAxisMultidimensionalOptimizer( _
                            New SmartMathLibrary.HardMultivariateRealFunction(AddressOf FunctionToOptimizeEEstar))
            vMinEEFitPara = New SmartMathLibrary.GeneralVector(dMinEEFitPara)
            vMinEEFitPara = minim.FindMinimum(0.00001, 0.000000000000001, vMinEEFitPara)
            FunctionToOptimizeEEstar(vMinEEFitPara)
            If fMinEEFunction <= 0.0001 Then Exit Do
            For i As Integer = 0 To 4
                dMinEEFitPara(i) = dEEFitPara(i)
            Next
            iItrCount = iItrCount + 1
            If iItrCount > iNoofItr Then
                Exit Do
            End If
        Loop
    End Sub
    Public Sub RunSolverVEStar()
        Dim iItrCount As Integer = 0
        Do
            Dim minim As New SmartMathLibrary.Optimization.PrincipalAxisMultidimensionalOptimizer( _
                            New SmartMathLibrary.HardMultivariateRealFunction(AddressOf FunctionToOptimizeVEstar))
            vMinVEFitPara = New SmartMathLibrary.GeneralVector(dMinVEFitPara)
            vMinVEFitPara = minim.FindMinimum(0.00001, 0.000000000000001, vMinVEFitPara)
            FunctionToOptimizeVEstar(vMinVEFitPara)
            If fMinVEFunction <= 0.0001 Then Exit Do
            For i As Integer = 0 To 4
                dMinVEFitPara(i) = dVEFitPara(i)
            Next
            iItrCount = iItrCount + 1
            If iItrCount > iNoofItr Then
                Exit Do
            End If
        Loop
    End Sub
    ''' <summary>
    ''' Evaluates the fitted curve at the reference temperature, where S = 0 so p4 has no effect, on
    ''' a grid of 21 frequencies from 1e-10 to 1e10. Run after RunSolverEStar.
    ''' </summary>
    Public Sub CalcRefEstar()
        Dim dErrorfactor As Double = 0
        Dim dLogEstar As Double = 0
        Dim x As Double = 0
        For i As Integer = 0 To 20
            ' i = 0 gives 1e-10 Hz and x = log10(1e10) = 10; i = 10 gives 1 Hz and x = 0.
            dMasRefFreq(i) = 10 ^ (i - 10)
            x = Math.Log10(1 / dMasRefFreq(i))
            dErrorfactor = 1 + (Math.Exp(dEFitPara(2) + dEFitPara(3) * x))
            dLogEstar = dEFitPara(0) + (dEFitPara(1) / dErrorfactor)
            dMasRefEstar(i) = Math.Pow(10.0, dLogEstar)
        Next
    End Sub
    ''' <summary>
    ''' Reuses dMasRefFreq, so CalcRefEstar must run first; until then every frequency is zero and
    ''' 1/0 makes x infinite.
    ''' </summary>
    Public Sub CalcRefEEstar()
        Dim dErrorfactor As Double = 0
        Dim dLogEstar As Double = 0
        Dim x As Double = 0
        For i As Integer = 0 To 20
            x = Math.Log10(1 / dMasRefFreq(i))
            dErrorfactor = 1 + (Math.Exp(dEEFitPara(2) + dEEFitPara(3) * x))
            dLogEstar = dEEFitPara(0) + (dEEFitPara(1) / dErrorfactor)
            dMasRefEEstar(i) = Math.Pow(10.0, dLogEstar)
        Next
    End Sub
    Public Sub CalcRefVEstar()
        Dim dErrorfactor As Double = 0
        Dim dLogEstar As Double = 0
        Dim x As Double = 0
        For i As Integer = 0 To 20
            x = Math.Log10(1 / dMasRefFreq(i))
            dErrorfactor = 1 + (Math.Exp(dVEFitPara(2) + dVEFitPara(3) * x))
            dLogEstar = dVEFitPara(0) + (dVEFitPara(1) / dErrorfactor)
            dMasRefVEstar(i) = Math.Pow(10.0, dLogEstar)
        Next
    End Sub
    ''' <summary>
    ''' Treats sqrt(|E|² − sine part²) as the cosine part and reports sine/(2·cosine) as a
    ''' percentage. Example: 1000 and 600 give sqrt(640000) = 800, so damping = 600/2/800·100 =
    ''' 37.5. The sine curve must stay below the modulus curve, or the root is NaN or zero.
    ''' </summary>
    Public Sub CalcDamp()
        Dim dEtaInterGra As Double = 0
        For i As Integer = 0 To 20
            dEtaInterGra = Math.Sqrt(dMasRefEstar(i) * dMasRefEstar(i) - dMasRefVEstar(i) * dMasRefVEstar(i))
            dMasRefDamp(i) = dMasRefVEstar(i) / 2.0 / dEtaInterGra * 100.0
        Next
    End Sub
    ''' <summary>
    ''' Least-squares fit of a quadratic in °F temperature to each temperature's log shift factor
    ''' from the modulus fit, by solving the normal equations (XᵀX)a = Xᵀy. Needs CalcViscosity and
    ''' RunSolverEStar first, and at least three distinct temperatures to avoid a singular system.
    ''' </summary>
    Public Sub CalcShiftFactor()
        Dim dShiftFactor As New SmartMathLibrary.GeneralVector(iNT + 1)
        Dim dXiYi(iNT, 2) As Double
        Dim dXi As SmartMathLibrary.Matrix
        Dim dXiTran As New SmartMathLibrary.Matrix(2, iNT)
        Dim dXiTxiMat As New SmartMathLibrary.Matrix(2, 2)
        Dim MatSolShiftFactors As SmartMathLibrary.GeneralVector = New SmartMathLibrary.GeneralVector(iNT + 1)
        For k As Integer = 0 To 2 Step 1
            For i As Integer = 0 To iNT Step 1
                If k = 0 Then
                    dXiYi(i, k) = 1.0
                    ' The shift is p4·(log viscosity − reference log viscosity), the negative of
                    ' p4·S in the objectives. It only needs filling once, so it is set on the k =
                    ' 0 pass.
                    dShiftFactor(i) = (dLogViscosityt(i) - dLogViscosityr) * dEFitPara(4)
                ElseIf k = 1 Then
                    dXiYi(i, k) = dTemp(i)
                ElseIf k = 2 Then
                    dXiYi(i, k) = dTemp(i) * dTemp(i)
                End If
            Next
        Next
        dXi = New SmartMathLibrary.Matrix(dXiYi)
        dXiTran = dXi.Transpose
        ' Columns are 1, T and T², so XᵀX is 3 by 3 and Xᵀy has three entries, in that order.
        dXiTxiMat = dXiTran * dXi
        MatSolShiftFactors = dXiTran * dShiftFactor
        Dim dXiTXiYi As New SmartMathLibrary.Matrix(3, 4)
        For k1 As Integer = 0 To 2 Step 1
            For k2 As Integer = 0 To 3 Step 1
                If k2 <= 2 Then
                    dXiTXiYi.MatrixData(k1, k2) = dXiTxiMat.MatrixData(k1, k2)
                ElseIf k2 = 3 Then
                    dXiTXiYi.MatrixData(k1, k2) = MatSolShiftFactors(k1)
                End If
            Next
        Next
        ' The three columns of XᵀX plus Xᵀy as a fourth form the augmented matrix; the
        ' coefficients come back as constant, linear and quadratic terms.
        dRefShiftFactors = dXiTXiYi.SolveLinearSystem()
    End Sub
    ''' <summary>
    ''' Returns the array itself, which every evaluation of FunctionToOptimizeEstar overwrites;
    ''' after RunSolverEStar it holds the final re-evaluated point.
    ''' </summary>
    Public Function GetEStartFitPara() As Double()
        Return dEFitPara
    End Function
    ''' <summary>
    ''' Returns the live array, so a later CalcRefEstar changes what the caller holds.
    ''' </summary>
    Public Function GetRefEStar() As Double()
        Return dMasRefEstar
    End Function
    Public Function GetRefFreq() As Double()
        Return dMasRefFreq
    End Function
    Public Function GetRefDamp() As Double()
        Return dMasRefDamp
    End Function
    Public Function GetEShiftFactors() As Double()
        Return dRefShiftFactors
    End Function
End Class
