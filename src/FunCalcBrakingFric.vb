' Works out how hard a three-axle truck and trailer must brake to stop from a given speed within a
' given distance, then splits the braking force and vertical load across the steer, drive and
' trailer axles. CalBrakeFriction runs one fresh instance through a fixed chain in which each step
' reads only arrays filled by earlier steps, so the order must be kept. Results are tabulated at
' nine pressure steps, index 0 to 8, with index 8 at full pressure. SetVar copies either the
' zero-pressure or the full-pressure results back into shared module values.
Imports System.Math
Imports System.Data.OleDb

Public Class FunCalcBrakingFric

    Private d_al1 As Double = 0.0
    Private d_al2 As Double = 0.0
    Private d_l1 As Double = 0.0
    Private d_l2 As Double = 0.0
    Private d_d1 As Double = 0.0
    Private d_d2 As Double = 0.0
    Private d_d3 As Double = 0.0
    Private d_h1 As Double = 0.0
    Private d_h2 As Double = 0.0
    Private d_h3 As Double = 0.0
    Private d_theta As Double = 0.0
    Private d_w1 As Double = 0.0
    Private d_w2 As Double = 0.0
    Private d_alpaha_d As Double = 0.0
    Private d_alpaha_t As Double = 0.0
    Private d_bg_s As Double = 0.0
    Private d_bg_d As Double = 0.0
    Private d_bg_t As Double = 0.0
    Private d_pu_s As Double = 0.0
    Private d_pu_d As Double = 0.0
    Private d_pu_t As Double = 0.0
    Private d_sd As Double = 0.0
    Private d_v As Double = 0.0
    Private d_avgdecc As Double = 0.0
    Private d_a_over_g As Double = 0.0
    Private d_t As Double = 0.0
    Private d_Pa(8) As Double
    Private d_Ps(8) As Double
    Private d_Pd(8) As Double
    Private d_Pt(8) As Double
    Private d_Pamax As Double = 0.0
    Private d_Fs(8) As Double
    Private d_Fd(8) As Double
    Private d_Ft(8) As Double
    Private d_a_over_gFW(80) As Double
    Private d_Ws(8) As Double
    Private d_Wd(8) As Double
    Private d_Wt(8) As Double
    Private d_GW(8) As Double
    Private d_r As Double = 0.0
    Private d_ns(8) As Double
    Private d_nd(8) As Double
    Private d_nt(8) As Double
    Private d_nsmax As Double = 0.0
    Private d_ndmax As Double = 0.0
    Private d_ntmax As Double = 0.0
    Private i_Snooftire As Integer = 2
    Private i_Dnooftire As Integer = 8
    Private i_Tnooftire As Integer = 8
    Private d_sint As Double = 0.0
    Private d_cost As Double = 0.0
    Private d_g As Double = 0.0
    Private i_units As Integer = 1
    Private d_conv As Double = 0.0
    ''' <summary>
    ''' Runs a new instance, so no results carry over between calls. Inputs come from the shared
    ''' module values and results go back to them through SetVar.
    ''' </summary>
    Public Shared Sub CalBrakeFriction()
        Dim objFunCalcBrakingFric As New FunCalcBrakingFric
        With objFunCalcBrakingFric
            .ReadVar()
            .CalcMaxPa()
            .CalPressure()
            .CalcBForce()
            .Calc_aovergFW()
            .CalcVerLoadonAxle()
            .CalcGWeight()
            .CalcFn()
            .SetVar()
        End With
    End Sub
    ''' <summary>
    ''' Copies the shared inputs into fields and converts the slope from degrees to radians. The two
    ''' alpha factors are forced to zero, so every term they scale later adds nothing.
    ''' </summary>
    Sub ReadVar()
        d_al1 = dAL1c
        d_al2 = dAL2c
        d_l1 = dDL1c
        d_l2 = dTL1c
        d_d1 = dD1c
        d_d2 = dD2c
        d_d3 = dD3c
        d_h1 = dH1c
        d_h2 = dH2c
        d_h3 = dH3c
        d_theta = dSLOPEc * Math.PI / 180.0
        d_w1 = dW1c
        d_w2 = dW2c
        d_alpaha_d = 0.0
        d_alpaha_t = 0.0
        d_bg_s = dSTEERBGc
        d_bg_d = dDRIVEBGc
        d_bg_t = dTRAILERBGc
        d_pu_s = dSTEERPUSHPRESSUREc
        d_pu_d = dDRIVEPUSHPRESSUREc
        d_pu_t = dTRAILERPUSHPRESSUREc
        d_sd = dSTOPDISTc
        d_v = dSPEEDATBRAKEc
        d_r = dLOADEDRADIUSc
        i_Snooftire = 2
        ' The drive and trailer counts are read per side and doubled here.
        i_Dnooftire = iDRIVENOOFTIRESc * 2
        i_Tnooftire = iTRAILNOOFTIRESc * 2
        ' When the braking condition is 0, the entered brake gains and push-out pressures are
        ' replaced by fixed values chosen by the unit system.
        If iBRAKINGCONDTIONc = 0 Then
            If iUNITS = 0 Then
                d_bg_s = 1332.5
                d_bg_d = 3280.0
                d_bg_t = 2818.8
                d_pu_s = 13.5
                d_pu_d = 5.8
                d_pu_t = 5.5
            Else
                d_bg_s = 0.02183
                d_bg_d = 0.05375
                d_bg_t = 0.04619
                d_pu_s = 93.1
                d_pu_d = 40.0
                d_pu_t = 37.9
            End If
        End If
        d_sint = Math.Sin(d_theta)
        d_cost = Math.Cos(d_theta)
        i_units = iUNITS
    End Sub
    ''' <summary>
    ''' Deceleration ratio a/g comes from v²/(2·distance)/g, using standard gravity for each unit
    ''' system. If i_units is neither 0 nor 1, d_g and d_conv stay 0 and a/g stays 0.
    ''' </summary>
    Sub CalcMaxPa()
        Dim dtemp As Double = 0.0
        If i_units = 0 Then
            d_g = 32.174
            d_conv = 1.4666666666666666
            ' In units 0 the stop distance is divided by 12 before use, so it is taken in inches
            ' while g is in feet.
            d_a_over_g = (d_v * d_v * d_conv * d_conv) / (2 * d_sd / 12) / d_g
        ElseIf i_units = 1 Then
            d_g = 9.80665
            d_conv = 0.2777777777777778
            d_a_over_g = (d_v * d_v * d_conv * d_conv) / (2 * d_sd) / d_g
        End If
        dtemp = (d_a_over_g + Math.Sin(d_theta)) * (d_w1 + d_w2)
        ' Solves for the pressure at which the total brake torque meets the demand (a/g +
        ' sinθ)(W1+W2)·r. Each axle gives tires·gain·share·(P − pushout), with share 0.5 for steer
        ' and 0.25 for drive and trailer. Setting the sum equal to the demand and solving for P
        ' gives this ratio. The shares must match those in CalPressure.
        d_Pamax = ((dtemp * d_r) + (0.5 * i_Snooftire * d_bg_s * d_pu_s) + (0.25 * i_Dnooftire * d_bg_d * d_pu_d) + (0.25 * i_Tnooftire * d_bg_t * d_pu_t)) / (0.5 * i_Snooftire * d_bg_s + 0.25 * i_Dnooftire * d_bg_d + 0.25 * i_Tnooftire * d_bg_t)
    End Sub
    ''' <summary>
    ''' Steps the applied pressure from 0 to d_Pamax in eighths. Each axle gets no pressure below
    ''' its push-out, and above it gets its share of the excess. For example, with Pamax 80 and step
    ''' 4, Pa is 40, and a push-out of 13.5 gives steer 0.5·26.5 = 13.25.
    ''' </summary>
    Sub CalPressure()
        For iCntr As Integer = 0 To 8
            d_Pa(iCntr) = d_Pamax / 8 * iCntr
            If d_Pa(iCntr) < d_pu_s Then
                d_Ps(iCntr) = 0.0
            Else
                d_Ps(iCntr) = 0.5 * (d_Pa(iCntr) - d_pu_s)
            End If
            If d_Pa(iCntr) < d_pu_d Then
                d_Pd(iCntr) = 0.0
            Else
                d_Pd(iCntr) = 0.25 * (d_Pa(iCntr) - d_pu_d)
            End If
            If d_Pa(iCntr) < d_pu_t Then
                d_Pt(iCntr) = 0.0
            Else
                d_Pt(iCntr) = 0.25 * (d_Pa(iCntr) - d_pu_t)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Turns axle pressure into a force at the road by dividing the brake torque,
    ''' tires·gain·pressure, by the loaded radius.
    ''' </summary>
    Sub CalcBForce()
        For iCntr As Integer = 0 To 8
            d_Fs(iCntr) = i_Snooftire * d_bg_s * d_Ps(iCntr) / d_r
            d_Fd(iCntr) = i_Dnooftire * d_bg_d * d_Pd(iCntr) / d_r
            d_Ft(iCntr) = i_Tnooftire * d_bg_t * d_Pt(iCntr) / d_r
        Next
    End Sub
    Sub Calc_aovergFW()
        For iCntr As Integer = 0 To 8
            ' If Pamax is at or above every push-out, step 8 gives back exactly d_a_over_g,
            ' because the forces then sum to the torque demand divided by r.
            d_a_over_gFW(iCntr) = (d_Fs(iCntr) + d_Fd(iCntr) + d_Ft(iCntr)) / (d_w1 + d_w2) - Math.Sin(d_theta)
        Next
    End Sub
    ''' <summary>
    ''' Finds the vertical load on each axle at every step from moment balances over the axle
    ''' spacings, the centre-of-gravity heights and the slope. The deceleration a/g raises the steer
    ''' share and lowers the drive and trailer shares through the height terms.
    ''' </summary>
    Sub CalcVerLoadonAxle()
        Dim dtemp1 As Double = 0.0
        Dim dtemp2 As Double = 0.0
        Dim dtemp3 As Double = 0.0
        For iCntr As Integer = 0 To 8
            dtemp1 = (d_w1 / d_al1) * ((d_a_over_gFW(iCntr) + d_sint) * d_h1 + ((d_al1 - d_d1) * d_cost))
            dtemp2 = (d_w2 / d_al1 / (d_al2 + d_d3)) * ((d_a_over_gFW(iCntr) + d_sint) * (d_h2 * d_d3 + d_h3 * d_al2) + ((d_al2 + d_d3 - d_d2) * d_d3 * d_cost))
            dtemp3 = (-(d_Ft(iCntr) * d_h3 * d_al2)) / d_al1 / (d_al2 + d_d3) - (2 * d_alpaha_t * d_Ft(iCntr) * d_l2 * d_d3 / 2 / d_al1 * (d_al2 + d_d3)) - (2 * d_alpaha_d * d_Fd(iCntr) * d_l1 / 2 / d_al1)
            d_Ws(iCntr) = dtemp1 + dtemp2 + dtemp3
            dtemp1 = (d_w1 / d_al1) * (-(d_a_over_gFW(iCntr) + d_sint) * d_h1 + (d_d1 * d_cost))
            dtemp2 = (-d_w2 / d_al1 / (d_al2 + d_d3)) * ((d_a_over_gFW(iCntr) + d_sint) * (d_h2 * (d_d3 - d_al1) + d_h3 * (d_al1 + d_al2)) + ((d_al2 + d_d3 - d_d2) * (d_d3 - d_al1) * d_cost))
            dtemp3 = ((d_Ft(iCntr) * d_h3 * (d_al1 + d_al2)) / d_al1 / (d_al2 + d_d3)) - (2 * d_alpaha_t * d_Ft(iCntr) * (d_al1 - d_d3) * d_l2 / 2 / d_al1 * (d_al2 + d_d3)) + (2 * d_alpaha_d * d_Fd(iCntr) * d_l1 / 2 / d_al1)
            d_Wd(iCntr) = dtemp1 + dtemp2 + dtemp3
            ' The trailer load depends only on the trailer weight, the coupling geometry and its
            ' own brake force, so it does not use d_al1.
            dtemp1 = (d_w2 * (d_d2 * d_cost + (d_h3 - d_h2) * (d_a_over_gFW(iCntr) + d_sint)) - d_Ft(iCntr) * d_h3) / (d_al2 + d_d3)
            dtemp2 = 0.0
            dtemp3 = (2 * d_alpaha_t * d_Ft(iCntr) * d_l2 / 2 / (d_al2 + d_d3))
            d_Wt(iCntr) = dtemp1 + dtemp2 + dtemp3
        Next
    End Sub
    ''' <summary>
    ''' The sum of the three axle loads can be checked against the total weight at each step.
    ''' </summary>
    Sub CalcGWeight()
        For iCntr As Integer = 0 To 8
            d_GW(iCntr) = d_Ws(iCntr) + d_Wd(iCntr) + d_Wt(iCntr)
        Next
    End Sub
    ''' <summary>
    ''' Friction demand is brake force over vertical load. At step 0 the forces are zero, so n is 0.
    ''' A zero load gives Infinity or NaN, not an exception.
    ''' </summary>
    Sub CalcFn()
        For iCntr As Integer = 0 To 8
            d_ns(iCntr) = d_Fs(iCntr) / d_Ws(iCntr)
            d_nd(iCntr) = d_Fd(iCntr) / d_Wd(iCntr)
            d_nt(iCntr) = d_Ft(iCntr) / d_Wt(iCntr)
        Next
    End Sub
    Sub Maxn()
        d_nsmax = MaxNo(d_ns)
        d_ndmax = MaxNo(d_nd)
        d_ntmax = MaxNo(d_nt)
    End Sub
    ''' <summary>
    ''' An empty array throws on func1(0). Comparisons with NaN are false, so a NaN is skipped
    ''' unless it is the first element.
    ''' </summary>
    Function MaxNo(ByVal func1() As Double) As Double
        ' find the maximum number from func1
        Dim d_max As Double = func1(0)
        Dim iCntr As Integer
        For iCntr = 0 To func1.GetUpperBound(0)
            If d_max < func1(iCntr) Then
                d_max = func1(iCntr)
            End If
        Next
        Return d_max
    End Function
    ''' <summary>
    ''' Condition 0 reports per-tire loads at zero pressure with friction set to zero. Condition 1
    ''' reports per-tire loads at full pressure and the largest friction demand over all steps. Any
    ''' other condition leaves the shared results unchanged.
    ''' </summary>
    Sub SetVar()
        If iBRAKINGCONDTIONc = 0 Then
            dSTEERTIRELOADc = d_Ws(0) / i_Snooftire
            dDRIVETIRELOADc = d_Wd(0) / i_Dnooftire
            dTRAILTIRELOADc = d_Wt(0) / i_Tnooftire
            dSTEERFBCc = 0.0
            dDRIVEFBCc = 0.0
            dTRAILFBCc = 0.0
        ElseIf iBRAKINGCONDTIONc = 1 Then
            dSTEERTIRELOADc = d_Ws(8) / i_Snooftire
            dDRIVETIRELOADc = d_Wd(8) / i_Dnooftire
            dTRAILTIRELOADc = d_Wt(8) / i_Tnooftire
            dSTEERFBCc = MaxNo(d_ns)
            dDRIVEFBCc = MaxNo(d_nd)
            dTRAILFBCc = MaxNo(d_nt)
        End If
    End Sub
End Class
