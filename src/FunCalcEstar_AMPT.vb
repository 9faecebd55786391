' Fits sigmoid master curves of log modulus against log frequency to test data taken at several
' temperatures, for the dynamic modulus and for its storage and loss parts, then tabulates the
' fitted curves at the reference temperature. Callers construct the object with a unit choice,
' load data with SetVarEP or SetVarE, give the mix volumetrics with SetVMA and then call CalcEMax,
' because every fit uses the stored d_LogEMax as the curve's upper limit. Each RunSolver method
' repeatedly minimises a sum of squared log errors through its FunctionToOptimize callback, which
' writes the parameters it last evaluated into shared fields. The CalcRef methods read those
' fields, CalcDamp combines two of their tables, and the getters hand back the internal arrays
' themselves.
Imports SmartMathLibrary

Public Class FunCalcEstar_AMPT
    ''' <summary>
    ''' Test temperatures in kelvin, one per row of d_Estar.
    ''' </summary>
    Private d_Temp() As Double
    Private d_Freq() As Double
    ''' <summary>
    ''' Measured moduli in psi, indexed (temperature, frequency); d_PhaseAngle below uses the same
    ''' layout and holds degrees.
    ''' </summary>
    Private d_Estar(,) As Double
    Private d_PhaseAngle(,) As Double
    Private d_RefTemp As Double
    Private i_DampType As Integer = 0
    Private i_NT As Integer
    Private i_NF As Integer
    Private d_VMA As Double
    Private d_VFA As Double
    Private d_deltaEa As Double
    ''' <summary>
    ''' log10 of the upper-limit modulus from CalcEMax, used as the top asymptote in every fit and
    ''' table.
    ''' </summary>
    Private d_LogEMax As Double
    Private i_Unit As Integer
    ''' <summary>
    ''' Sum of squared log errors from the latest evaluation of FunctionToOptimizeEstar;
    ''' RunSolverEStar tests it after each pass.
    ''' </summary>
    Private f_MinEFunction As Double
    ''' <summary>
    ''' Parameters of the latest evaluation: index 0 is the lower log limit, 1 and 2 are the sigmoid
    ''' offset and slope, 3 is the temperature shift coefficient.
    ''' </summary>
    Private d_EFitPara(3) As Double
    ''' <summary>
    ''' Start point for the next solver pass; it stays all zeros until a pass fails the convergence
    ''' check.
    ''' </summary>
    Private d_MinEFitPara(3) As Double
    Private v_MinEFitPara As New GeneralVector(4)
    ''' <summary>
    ''' Pass counter; while it is zero the objective replaces its input with fixed start values.
    ''' </summary>
    Private i_noofrunE As Integer = 0
    Private f_MinEEFunction As Double
    Private d_EEFitPara(3) As Double
    Private d_MinEEFitPara(3) As Double
    Private v_MinEEFitPara As New GeneralVector(4)
    Private i_noofrunEE As Integer = 0
    Private f_MinVEFunction As Double
    Private d_VEFitPara(3) As Double
    Private d_MinVEFitPara(3) As Double
    Private v_MinVEFitPara As New GeneralVector(4)
    Private i_noofrunVE As Integer = 0
    ''' <summary>
    ''' Number of extra solver passes allowed after the first.
    ''' </summary>
    Private i_NoofItr As Integer = 10
    ''' <summary>
    ''' Tables of 21 entries (indices 0 to 20) filled by the CalcRef methods and CalcDamp.
    ''' </summary>
    Private d_MasRefEstar(20) As Double
    Private d_MasRefFreq(20) As Double
    Private d_MasRefDamp(20) As Double
    Private d_MasRefEEstar(20) As Double
    Private d_MasRefVEstar(20) As Double
    Private s_StressUnit As String = ""
    Private s_TempUnit As String = ""
    Private d_Stressfactor As Double = 0.0
    ''' <summary>
    ''' Unit 1 means kPa and Celsius input, and any other value means psi and Fahrenheit. The stress
    ''' factor converts kPa to psi so all stored moduli are in psi, e.g. 1000 kPa becomes about
    ''' 145.04 psi.
    ''' </summary>
    Sub New(ByVal _iunit As Integer, ByVal _inoofiteration As Integer, ByVal _i_DampType As Integer)
        i_Unit = _iunit
        i_NoofItr = _inoofiteration
        i_DampType = _i_DampType
        If i_Unit = 1 Then
            s_StressUnit = "kPa"
            s_TempUnit = "°C"
            d_Stressfactor = 0.1450377438972831
        Else
            s_StressUnit = "psi"
            s_TempUnit = "°F"
            d_Stressfactor = 1.0
        End If
    End Sub
    'set independent variable
    Public Sub SetVarEP(ByVal _dTemp() As Double, ByVal _dFreq() As Double, ByVal _dEstar()() As Double, ByVal _dPangle()() As Double, ByVal _dRefTemp As Double)
        Dim i As Integer
        Dim j As Integer
        ' Upper bounds, not counts, are kept, so i_NT and i_NF are the last valid indices and
        ' every loop below runs inclusively to them.
        i_NT = _dTemp.GetUpperBound(0)
        i_NF = _dFreq.GetUpperBound(0)
        ReDim d_Temp(i_NT)
        ReDim d_Freq(i_NF)
        ReDim d_Estar(i_NT, i_NF)
        ReDim d_PhaseAngle(i_NT, i_NF)
        ' Convert temperature to kelvin if it is in C, convert to degree kelvin base 
        If i_Unit = 1 Then
            For i = 0 To i_NT
                ' Both branches give kelvin with an offset of 273: 20 °C and 68 °F each become 293
                ' K.
                d_Temp(i) = _dTemp(i) + 273.0
            Next i
            d_RefTemp = _dRefTemp + 273.0
        Else
            'convert temperature from Fahrenheit to Celsius, convert to kelvin
            For i = 0 To i_NT
                d_Temp(i) = (5.0 / 9.0) * (_dTemp(i) - 32.0) + 273.0
            Next i
            d_RefTemp = (5.0 / 9.0) * (_dRefTemp - 32.0) + 273.0
        End If
        ' This replaces the array just allocated with a reference to the caller's array, so both
        ' share the same frequency data.
        d_Freq = _dFreq
        'Convert stress units to psi 
        For i = 0 To _dEstar.GetUpperBound(0)
            ' Rows follow _dEstar's outer bound and columns the first row's length, so _dEstar and
            ' _dPangle must be rectangular and match the temperature and frequency counts, or
            ' indexing fails.
            For j = 0 To _dEstar(0).GetUpperBound(0)
                d_Estar(i, j) = _dEstar(i)(j) * d_Stressfactor
                d_PhaseAngle(i, j) = _dPangle(i)(j)
            Next j
        Next i
    End Sub
    'set independent variable
    Public Sub SetVarE(ByVal _dTemp() As Double, ByVal _dFreq() As Double, ByVal _dEstar()() As Double, ByVal _dRefTemp As Double)
        ' Same conversions as SetVarEP but without phase angles; d_PhaseAngle is left as it was,
        ' so the storage and loss fits need data loaded through SetVarEP.
        Dim i As Integer
        Dim j As Integer
        i_NT = _dTemp.GetUpperBound(0)
        i_NF = _dFreq.GetUpperBound(0)
        ReDim d_Temp(i_NT)
        ReDim d_Freq(i_NF)
        ReDim d_Estar(i_NT, i_NF)
        'convert temperature to kelvin if it is in C, convert to degre kelvin base
        If i_Unit = 1 Then
            For i = 0 To i_NT
                d_Temp(i) = _dTemp(i) + 273.0
            Next i
            d_RefTemp = _dRefTemp + 273.0
        Else
            'convert temperature from Fahrenheit to Celsius, convert to kelvin
            For i = 0 To i_NT
                d_Temp(i) = (5.0 / 9.0) * (_dTemp(i) - 32.0) + 273.0
            Next i
            d_RefTemp = (5.0 / 9.0) * (_dRefTemp - 32.0) + 273.0
        End If
        d_Freq = _dFreq
        'Convert stress units to psi 
        For i = 0 To i_NT
            ' Here the loops are bounded by the temperature and frequency counts, so each row of
            ' _dEstar needs at least i_NF + 1 entries.
            For j = 0 To i_NF
                d_Estar(i, j) = _dEstar(i)(j) * d_Stressfactor
            Next j
        Next i
    End Sub
    'set volumetric of mix
    Public Sub SetVMA(ByVal _dVMA As Double, ByVal _dVFA As Double)
        ' Both are taken as percentages, since CalcEMax divides VMA by 100.
        d_VMA = _dVMA
        d_VFA = _dVFA
    End Sub
    'calculated Emax
    Public Sub CalcEMax()
        ' Blends a parallel estimate (top1 + top2) and a series estimate (1 / (bot1 + bot2))
        ' through the contact factor VFAVMA, then stores log10 of the result. With VMA 15 and VFA
        ' 70, 435000*70/15 = 2,030,000 and the factor is about 0.875, the parallel term about
        ' 3.62e6, and the series part about 1.80e5, so d_LogEMax is about 6.52. A VFA or VMA of
        ' zero leads to division by zero.
        Dim VFAVMA As Double = 0.0
        Dim betaEa As Double = 0.0
        Dim deltaEaSB As Double = 0.0
        Dim top1 As Double = 0.0
        Dim top2 As Double = 0.0
        Dim bot1 As Double = 0.0
        Dim bot2 As Double = 0.0
        VFAVMA = ((20.0 + (435000.0 * (d_VFA) / d_VMA)) ^ 0.58) / (650.0 + ((435000.0 * (d_VFA) / d_VMA) ^ 0.58))
        top1 = 4200000.0 * (1.0 - d_VMA / 100.0)
        top2 = 435000.0 * d_VFA * d_VMA / 10000.0
        bot1 = (1.0 - d_VMA / 100.0) / 4200000.0
        bot2 = d_VMA / d_VFA / 435000.0
        deltaEaSB = (1.0 - VFAVMA) / (bot1 + bot2)
        d_LogEMax = Math.Log10(VFAVMA * (top1 + top2) + deltaEaSB)
    End Sub
    ''' <summary>
    ''' Per point, the shifted log frequency is x = log10(f) + p3/10000/19.14714*(1/T - 1/Tref) and
    ''' the predicted log E* is p0 + (d_LogEMax - p0)/(1 + exp(p1 + p2*x)). The return value is the
    ''' sum over all temperatures and frequencies of the squared differences from log10 of the
    ''' measured value. Each call also copies its parameters into d_EFitPara, which is how results
    ''' reach the rest of the class.
    ''' </summary>
    Private Function FunctionToOptimizeEstar(ByVal _gparam As GeneralVector) As Double
        Dim shiftactor As Double = 0.0
        Dim newfrequency As Double = 0.0
        Dim tempgstar As Double = 0.0
        Dim tempLogEstar As Double = 0.0
        Dim freqfactor As Double = 0.0
        f_MinEFunction = 0.0
        ' While the run counter is zero the incoming parameters are overwritten with zeros, which
        ' makes the curve d_LogEMax/2 everywhere, e.g. 3.26 for a d_LogEMax of 6.52.
        If i_noofrunE = 0 Then
            _gparam(0) = 0.0
            _gparam(1) = 0.0
            _gparam(2) = 0.0
            _gparam(3) = 0.0
        End If
        For i = 0 To i_NT
            For j = 0 To i_NF
                ' Frequencies and moduli must be positive, because Log10 of zero or a negative
                ' gives -Infinity or NaN and spoils the sum.
                newfrequency = Math.Log10(d_Freq(j))
                ' At T = Tref the shift is zero; colder data (larger 1/T) moves to a higher
                ' reduced frequency when p3 is positive.
                freqfactor = _gparam(3) / 10000.0 / 19.14714 * (1 / (d_Temp(i)) - 1 / (d_RefTemp))
                shiftactor = newfrequency + freqfactor
                tempgstar = 1.0 + Math.Exp(_gparam(1) + _gparam(2) * (shiftactor))
                tempLogEstar = _gparam(0) + (d_LogEMax - _gparam(0)) / tempgstar
                f_MinEFunction = f_MinEFunction + (tempLogEstar - Math.Log10(d_Estar(i, j))) * (tempLogEstar - Math.Log10(d_Estar(i, j)))
            Next j
        Next i
        For j As Integer = 0 To 3
            Me.d_EFitPara(j) = _gparam(j)
        Next j
        Return f_MinEFunction
    End Function

    ''' <summary>
    ''' Same model as FunctionToOptimizeEstar except that p3 is not divided by 10000, fitted to the
    ''' storage part E*·cos(phase) with phase in degrees. While the counter is zero the start values
    ''' are 0.5, -1, 0.5 and 1.
    ''' </summary>
    Private Function FunctionToOptimizeEEstar(ByVal _gparam As GeneralVector) As Double
        Dim shiftactor As Double = 0.0
        Dim newfrequency As Double = 0.0
        Dim tempgstar As Double = 0.0
        Dim tempLogEstar As Double = 0.0
        Dim tempLogEEstar As Double = 0.0
        Dim tempEstar As Double = 0.0
        Dim tempEEstar As Double = 0.0
        Dim freqfactor As Double = 0.0
        f_MinEEFunction = 0.0
        If i_noofrunEE = 0 Then
            _gparam(0) = 0.5
            _gparam(1) = -1.0
            _gparam(2) = 0.5
            _gparam(3) = 1.0
        End If
        For i = 0 To i_NT
            For j = 0 To i_NF
                newfrequency = Math.Log10(d_Freq(j))
                freqfactor = _gparam(3) / 19.14714 * (1 / (d_Temp(i)) - 1 / (d_RefTemp))
                shiftactor = newfrequency + freqfactor
                tempgstar = 1.0 + Math.Exp(_gparam(1) + _gparam(2) * (shiftactor))
                tempLogEstar = _gparam(0) + (d_LogEMax - _gparam(0)) / tempgstar
                tempEEstar = d_Estar(i, j) * Math.Cos(d_PhaseAngle(i, j) * Math.PI / 180.0)
                f_MinEEFunction = f_MinEEFunction + (tempLogEstar - Math.Log10(tempEEstar)) * (tempLogEstar - Math.Log10(tempEEstar))
            Next j
        Next i

        For j As Integer = 0 To 3
            Me.d_EEFitPara(j) = _gparam(j)
        Next j
        Return f_MinEEFunction
    End Function

    ''' <summary>
    ''' Mirror of FunctionToOptimizeEEstar, fitted to the loss part E*·sin(phase); a zero phase
    ''' angle gives sin 0, so its log is -Infinity.
    ''' </summary>
    Private Function FunctionToOptimizeVEstar(ByVal _gparam As GeneralVector) As Double
        Dim shiftactor As Double = 0.0
        Dim newfrequency As Double = 0.0
        Dim tempgstar As Double = 0.0
        Dim tempLogEstar As Double = 0.0
        Dim tempLogVEstar As Double = 0.0
        Dim tempEstar As Double = 0.0
        Dim tempVEstar As Double = 0.0
        Dim freqfactor As Double = 0.0
        f_MinVEFunction = 0.0
        If i_noofrunVE = 0 Then
            _gparam(0) = 0.5
            _gparam(1) = -1.0
            _gparam(2) = 0.5
            _gparam(3) = 1.0
        End If
        For i = 0 To i_NT
            For j = 0 To i_NF
                newfrequency = Math.Log10(d_Freq(j))
                freqfactor = _gparam(3) / 19.14714 * (1 / (d_Temp(i)) - 1 / (d_RefTemp))
                shiftactor = newfrequency + freqfactor
                tempgstar = 1.0 + Math.Exp(_gparam(1) + _gparam(2) * (shiftactor))
                tempLogEstar = _gparam(0) + (d_LogEMax - _gparam(0)) / tempgstar
                tempVEstar = d_Estar(i, j) * Math.Sin(d_PhaseAngle(i, j) * Math.PI / 180.0)
                f_MinVEFunction = f_MinVEFunction + (tempLogEstar - Math.Log10(tempVEstar)) * (tempLogEstar - Math.Log10(tempVEstar))
            Next j
        Next i

        For j As Integer = 0 To 3
            Me.d_VEFitPara(j) = _gparam(j)
        Next j
        Return f_MinVEFunction
    End Function
    'Run optimization solver
    Public Sub RunSolverEStar()

        ' Each pass starts the optimizer from d_MinEFitPara, then re-evaluates the returned vector
        ' so that f_MinEFunction and d_EFitPara match it rather than the optimizer's last trial
        ' point.
        i_noofrunE = 0
        While True
            ' Run optimizaiton solver 
            Dim of1 As New Optimization.PrincipalAxisMultidimensionalOptimizer(New HardMultivariateRealFunction(AddressOf Me.FunctionToOptimizeEstar))
            v_MinEFitPara = New GeneralVector(d_MinEFitPara)

            v_MinEFitPara = of1.FindMinimum(0.0001, 0.0001, v_MinEFitPara)
            Me.FunctionToOptimizeEstar(v_MinEFitPara)
            ' Check the convergence
            If f_MinEFunction > 1.0 Then
                ' A sum above 1.0 counts as not converged: the last parameters become the next
                ' start and the counter rises, which also ends the forced start values. With
                ' i_NoofItr = 10 at most 11 passes run, and on either exit d_EFitPara holds the
                ' last pass.
                For j As Integer = 0 To 3
                    d_MinEFitPara(j) = d_EFitPara(j)
                Next j
                'Set this parameter as another start point, run again  
                i_noofrunE = i_noofrunE + 1
                If i_noofrunE > i_NoofItr Then
                    Exit Sub
                End If
            Else
                Exit While
            End If
        End While

    End Sub

    'Run optimization solver
    Public Sub RunSolverEEStar()

        ' Same loop as RunSolverEStar but with tighter tolerances and a convergence limit of
        ' 0.0001 on the sum; RunSolverVEStar below repeats it for the loss fit.
        i_noofrunEE = 0
        While True
            ' Run optimizaiton solver 
            Dim of1 As New Optimization.PrincipalAxisMultidimensionalOptimizer(New HardMultivariateRealFunction(AddressOf Me.FunctionToOptimizeEEstar))
            v_MinEEFitPara = New GeneralVector(d_MinEEFitPara)

            v_MinEEFitPara = of1.FindMinimum(0.00001, 0.000000000000001, v_MinEEFitPara)
            Me.FunctionToOptimizeEEstar(v_MinEEFitPara)
            ' Check the convergence
            If f_MinEEFunction > 0.0001 Then
                For j As Integer = 0 To 3
                    d_MinEEFitPara(j) = d_EEFitPara(j)
                Next j
                'Set this parameter as another start point, run again  
                i_noofrunEE = i_noofrunEE + 1
                If i_noofrunEE > i_NoofItr Then
                    Exit Sub
                End If

            Else
                Exit While
            End If
        End While

    End Sub

    'Run optimization solver
    Public Sub RunSolverVEStar()

        i_noofrunVE = 0
        While True
            ' Run optimizaiton solver 
            Dim of1 As New Optimization.PrincipalAxisMultidimensionalOptimizer(New HardMultivariateRealFunction(AddressOf Me.FunctionToOptimizeVEstar))
            v_MinVEFitPara = New GeneralVector(d_MinVEFitPara)

            v_MinVEFitPara = of1.FindMinimum(0.00001, 0.000000000000001, v_MinVEFitPara)
            Me.FunctionToOptimizeVEstar(v_MinVEFitPara)
            ' Check the convergence
            If f_MinVEFunction > 0.0001 Then
                For j As Integer = 0 To 3
                    d_MinVEFitPara(j) = d_VEFitPara(j)
                Next j
                'Set this parameter as another start point, run again  
                i_noofrunVE = i_noofrunVE + 1
                If i_noofrunVE > i_NoofItr Then
                    Exit Sub
                End If

            Else
                Exit While
            End If
        End While

    End Sub
    Public Sub CalcRefEstar()
        Dim ldtempgstar As Double = 0.0
        Dim ldtempLogEstar As Double = 0.0
        Dim ldnewfreq As Double = 0.0
        ' Tabulates the E* fit at 21 frequencies from 10^-10 to 10^10, one decade apart (index i
        ' gives 10^(i-10)). The shift term is dropped because the table is at the reference
        ' temperature; at i = 10, f = 1, so log E* = p0 + (d_LogEMax - p0)/(1 + exp(p1)).
        For i = 0 To 20
            d_MasRefFreq(i) = 10 ^ (i - 10)
            ldnewfreq = Math.Log10(d_MasRefFreq(i))
            ldtempgstar = 1.0 + Math.Exp(d_EFitPara(1) + d_EFitPara(2) * (ldnewfreq))
            ldtempLogEstar = d_EFitPara(0) + (d_LogEMax - d_EFitPara(0)) / ldtempgstar
            d_MasRefEstar(i) = 10 ^ (ldtempLogEstar)
        Next i
    End Sub
    Public Sub CalcRefEEstar()
        Dim ldtempgstar As Double = 0.0
        Dim ldtempLogEstar As Double = 0.0
        Dim ldnewfreq As Double = 0.0
        ' Same table for the storage fit; the shared frequency array is rewritten with identical
        ' values.
        For i = 0 To 20
            d_MasRefFreq(i) = 10 ^ (i - 10)
            ldnewfreq = Math.Log10(d_MasRefFreq(i))
            ldtempgstar = 1.0 + Math.Exp(d_EEFitPara(1) + d_EEFitPara(2) * (ldnewfreq))
            ldtempLogEstar = d_EEFitPara(0) + (d_LogEMax - d_EEFitPara(0)) / ldtempgstar
            d_MasRefEEstar(i) = 10 ^ (ldtempLogEstar)
        Next i
    End Sub
    Public Sub CalcRefVEstar()
        Dim ldtempgstar As Double = 0.0
        Dim ldtempLogEstar As Double = 0.0
        Dim ldnewfreq As Double = 0.0
        ' Same table for the loss fit, which CalcDamp reads together with the E* table.
        For i = 0 To 20
            d_MasRefFreq(i) = 10 ^ (i - 10)
            ldnewfreq = Math.Log10(d_MasRefFreq(i))
            ldtempgstar = 1.0 + Math.Exp(d_VEFitPara(1) + d_VEFitPara(2) * (ldnewfreq))
            ldtempLogEstar = d_VEFitPara(0) + (d_LogEMax - d_VEFitPara(0)) / ldtempgstar
            d_MasRefVEstar(i) = 10 ^ (ldtempLogEstar)
        Next i
    End Sub
    Public Sub CalcDamp()
        Dim ldstarEstar As Double = 0.0
        ' Needs CalcRefEstar and CalcRefVEstar first. Storage is recovered as sqrt(E*² - loss²)
        ' and damping is loss/(2·storage) in percent, so E* 1000 and loss 600 give storage 800 and
        ' damping 37.5; a loss value above E* makes the root NaN.
        For i = 0 To 20
            ldstarEstar = Math.Sqrt((d_MasRefEstar(i) * d_MasRefEstar(i)) - (d_MasRefVEstar(i) * d_MasRefVEstar(i)))
            d_MasRefDamp(i) = d_MasRefVEstar(i) / 2.0 / ldstarEstar * 100.0
        Next i
    End Sub
    Public Function GetEStartFitPara() As Double()
        ' Returns the array itself, not a copy, so changes made by the caller alter this object's
        ' data; the same holds for the other array getters.
        GetEStartFitPara = d_EFitPara
    End Function
    Public Function GetRefEStar() As Double()
        GetRefEStar = d_MasRefEstar
    End Function
    '------------------------------------------------------------------------------------------
    Public Function GetRefFreq() As Double()
        GetRefFreq = d_MasRefFreq
    End Function
    '------------------------------------------------------------------------------------------
    Public Function GetRefDamp() As Double()
        GetRefDamp = d_MasRefDamp
    End Function
    '------------------------------------------------------------------------------------------
    Public Function GetEMax() As Double
        ' The value is log10 of the modulus in psi, not the modulus.
        GetEMax = d_LogEMax
    End Function
    '------------------------------------------------------------------------------------------
    Public Sub ClearVar()
        ' Assigning Nothing to value-type fields gives their default, so afterwards the unit and
        ' stress factor are 0. The parameter and table arrays are set to Nothing and this class
        ' never re-creates them, so any later fitting or tabulating fails and a new instance is
        ' needed.
        d_Temp = Nothing
        d_Freq = Nothing
        d_Estar = Nothing
        d_PhaseAngle = Nothing
        d_RefTemp = 0.0
        i_DampType = 0
        i_NT = 0
        i_NF = 0
        d_VMA = 0.0
        d_VFA = 0.0
        d_deltaEa = 0.0
        d_LogEMax = 0.0
        i_Unit = Nothing
        f_MinEFunction = 0.0
        d_EFitPara = Nothing
        d_MinEFitPara = Nothing
        v_MinEFitPara = Nothing
        i_noofrunE = 0
        f_MinEEFunction = 0.0
        d_EEFitPara = Nothing
        d_MinEEFitPara = Nothing
        v_MinEEFitPara = Nothing
        i_noofrunEE = 0
        f_MinVEFunction = 0.0
        d_VEFitPara = Nothing
        d_MinVEFitPara = Nothing
        v_MinVEFitPara = Nothing
        i_noofrunVE = 0
        i_NoofItr = 0
        d_MasRefEstar = Nothing
        d_MasRefFreq = Nothing
        d_MasRefDamp = Nothing
        d_MasRefEEstar = Nothing
        d_MasRefVEstar = Nothing
        s_StressUnit = Nothing
        s_TempUnit = Nothing
        d_Stressfactor = Nothing
    End Sub
End Class
