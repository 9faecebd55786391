''' <summary>
''' Computes principal values and octahedral normal and shear values for a 3D stress or strain
''' state, and stores the results in shared fields instead of returning them. PNStress and PNStRAIN
''' build the three invariants of the tensor, solve its characteristic cubic in trigonometric form,
''' and write the three roots to S11, S22 and S33. The octahedral subs write Soct and Toct. Every
''' sub overwrites these shared fields, so a caller must read a result right after the call, before
''' any other call replaces it.
''' </summary>
Public Class FunWriteStress

    ''' <summary>
    ''' Both principal subs write into S11 to S33. When D &lt;= 0, the roots always come out ordered
    ''' S11 &gt;= S33 &gt;= S22, because k lies in [0, π/3] and the three cosine angles fall in
    ''' separate ranges.
    ''' </summary>
    Friend Shared S11 As Double = 0.0
    Friend Shared S22 As Double = 0.0
    Friend Shared S33 As Double = 0.0

    Friend Shared E11 As Double = 0.0
    Friend Shared E22 As Double = 0.0
    Friend Shared E33 As Double = 0.0

    Friend Shared Soct As Double = 0.0
    Friend Shared Toct As Double = 0.0

    Public Shared Sub PNStress(ByVal sxx As Double, ByVal syy As Double, ByVal szz As Double, ByVal txy As Double, ByVal txz As Double, ByVal tyz As Double)
        ' *************************************************************
        ' *       Principal stress calculation by Newton R. method    *
        ' *       From Shames & Dym: Solid Mechanics,McGraw-Hill 1985 *
        ' *************************************************************
        Dim D As Double
        Dim arg As Double
        ' p is the trace, q is the sum of the principal 2x2 minors, and s is the determinant.
        ' These are the coefficients of the characteristic cubic λ³ − pλ² + qλ − s = 0.
        Dim p As Double = sxx + syy + szz
        Dim q As Double = sxx * syy - txy * txy + (syy * szz - tyz * tyz) + (szz * sxx - txz * txz)
        Dim s As Double = sxx * (syy * szz - tyz * tyz) - txy * (txy * szz - tyz * txz) + txz * (txy * tyz - syy * txz)
        ' u and v shift the cubic to depressed form, and D = u³ + v² decides the root type; D <= 0
        ' means three real roots. If u > 0, then D > 0, so the NaN that h gets in that case is
        ' never used.
        Dim u As Double = (3.0 * q - p * p) / 9.0
        Dim v As Double = (-9.0 * p * q + 27.0 * s + 2.0 * p * p * p) / 54.0
        Dim r As Double = System.Math.Pow((v + System.Math.Sqrt((u * u * u + v * v))), 1.0 / 3.0)
        Dim w As Double = System.Math.Pow((v - System.Math.Sqrt((u * u * u + v * v))), 1.0 / 3.0)
        Dim h As Double = System.Math.Sqrt(-1 * u) * 2.0
        D = u * u * u + v * v
        ' When D is positive nothing is assigned, so S11, S22 and S33 keep the values
        ' from the previous call.
        If D <= 0.0 Then
            ' For sxx = 3, syy = 2, szz = 1 and no shear: p = 6, q = 11, s = 6, u = −1/3, v = 0,
            ' so arg = 0 and k = π/6. With h ≈ 1.1547 this gives S11 = 3, S22 = 1 and S33 = 2. If
            ' all six inputs are zero, arg is 0/0, and NaN reaches all three fields.
            arg = v / System.Math.Sqrt(-(u * u * u))
            Dim k As Double = System.Math.Acos(arg) / 3.0
            ' The three roots are spaced 2π/3 and 4π/3 apart on the cosine, which is the standard
            ' trigonometric form for three real roots.
            Dim f As Double = 2.0943951023931953# + k
            Dim i As Double = 4.1887902047863905# + k
            S11 = System.Math.Cos(k) * h + p / 3.0
            S22 = System.Math.Cos(f) * h + p / 3.0
            S33 = System.Math.Cos(i) * h + p / 3.0
            Exit Sub
        End If
    End Sub

    Public Shared Sub SOCTSTRESS(ByVal sxx As Double, ByVal syy As Double, ByVal szz As Double, ByVal txy As Double, ByVal txz As Double, ByVal tyz As Double)
        ' The octahedral normal stress equals the mean normal stress, so the shear arguments do
        ' not affect it.
        Dim Smean As Double = (sxx + syy + szz) / 3.0
        Soct = Smean
    End Sub

    Public Shared Sub TOCTSTRESS(ByVal sxx As Double, ByVal syy As Double, ByVal szz As Double, ByVal txy As Double, ByVal txz As Double, ByVal tyz As Double)
        ' Toct is the square root of (Σ normal differences² + 6Σ shear²)/9. For normals 3, 2, 1
        ' with no shear, T1 = 6/9, so Toct ≈ 0.816.
        Dim T1 As Double = ((sxx - syy) * (sxx - syy) + (syy - szz) * (syy - szz) + (szz - sxx) * (szz - sxx)) / 9.0
        Dim T2 As Double = (txy * txy + txz * txz + tyz * tyz) * 2.0 / 3.0
        Dim tmean As Double = T1 + T2
        Dim tmeanSq As Double = System.Math.Sqrt(tmean)
        Toct = tmeanSq
    End Sub


    Public Shared Sub PNStRAIN(ByVal exx As Double, ByVal eyy As Double, ByVal ezz As Double, ByVal gxy As Double, ByVal gxz As Double, ByVal gyz As Double)
        Dim D As Double
        Dim arg As Double

        Dim p As Double = exx + eyy + ezz
        ' The shear inputs are treated as engineering strains and halved to tensor components,
        ' since 0.25·g² equals (g/2)². After that, the cubic is solved exactly as in PNStress, and
        ' the roots also go into S11 to S33.
        Dim q As Double = exx * eyy - 0.25 * gxy * gxy + (eyy * ezz - 0.25 * gyz * gyz) + (ezz * exx - 0.25 * gxz * gxz)
        Dim s As Double = exx * (eyy * ezz - 0.25 * gyz * gyz) - 0.5 * gxy * (0.5 * gxy * ezz - 0.25 * gyz * gxz) + 0.5 * gxz * (0.25 * gxy * gyz - 0.5 * eyy * gxz)
        Dim u As Double = (3.0 * q - p * p) / 9.0
        Dim v As Double = (-9.0 * p * q + 27.0 * s + 2.0 * p * p * p) / 54.0
        Dim r As Double = System.Math.Pow((v + System.Math.Sqrt((u * u * u + v * v))), 1.0 / 3.0)
        Dim w As Double = System.Math.Pow((v - System.Math.Sqrt((u * u * u + v * v))), 1.0 / 3.0)
        Dim h As Double = System.Math.Sqrt(-1 * u) * 2.0
        D = u * u * u + v * v
        If D <= 0.0 Then
            arg = v / System.Math.Sqrt(-(u * u * u))
            Dim k As Double = System.Math.Acos(arg) / 3.0
            Dim f As Double = 2.0943951023931953# + k
            Dim i As Double = 4.1887902047863905# + k
            S11 = System.Math.Cos(k) * h + p / 3.0
            S22 = System.Math.Cos(f) * h + p / 3.0
            S33 = System.Math.Cos(i) * h + p / 3.0
        End If
    End Sub

    Public Shared Sub SOCTSTRAIN(ByVal exx As Double, ByVal eyy As Double, ByVal ezz As Double)
        ' Mean normal strain. Only the three normal components are passed in.
        Dim Smean As Double = (exx + eyy + ezz) / 3.0
        Soct = Smean
    End Sub

    Public Shared Sub TOCTSTRAIN(ByVal exx As Double, ByVal eyy As Double, ByVal ezz As Double, ByVal gxy As Double, ByVal gxz As Double, ByVal gyz As Double)
        Dim T1 As Double = ((exx - eyy) * (exx - eyy) + (eyy - ezz) * (eyy - ezz) + (ezz - exx) * (ezz - exx)) / 9.0
        ' The factor 0.25 halves each engineering shear before squaring, so T2 matches the
        ' TOCTSTRESS formula applied to tensor shear strains.
        Dim T2 As Double = (gxy * gxy + gxz * gxz + gyz * gyz) * 2.0 * 0.25 / 3.0
        Dim tmean As Double = T1 + T2
        Dim tmeanSq As Double = System.Math.Sqrt(tmean)
        Toct = tmeanSq
    End Sub

End Class
