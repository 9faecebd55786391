' Stand-in for the analysis engine Resources\3DMove\3DMOVE.exe, an outside program that cannot be had.
' It reads the path of the .3dtd input from its standard input (as FunrunProcess.Run3DMove sends it),
' reads the layers, the response points, the load case and speed and the load file the input names,
' and computes each point's displacements, strains and stresses as a plain elastic half-space with the
' top layer's modulus and Poisson's ratio: a Boussinesq sum of the vertical point forces of the load
' cells (stress x cell area), strains by central differences of the displacements, stresses by Hooke's
' law. Horizontal surface tractions and the lower layers are not taken into account. Points nearer the
' surface than one load cell width are computed at that depth. A top layer with a material file takes the
' modulus of the row whose frequency is nearest 10 Hz.
' Load case 1 names no load grid: this stand-in then uses one circular load, 100 psi on a 6 in radius
' (US units) or 700 kPa on a 0.15 m radius (SI units), centred at the mean x of the response points
' and y = 0.
' Static analysis writes <project>.out; dynamic analysis moves the load along x at the given speed
' (mph or km/h) across the points in 100 time steps and writes the time histories <project>.APH
' (acceleration), .VPH (velocity), .SPH (normal stress), .TPH (shear stress), .EPH (normal strain),
' .GPH (shear strain) and .UPH (displacement), next to the input, in the layout the program reads.
' It writes nothing to its standard output or error.
Imports System.Globalization
Imports System.IO

Module Engine
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private Const NT As Integer = 100

    Private dE, dNu As Double
    Private dCellX(), dCellY(), dCellF() As Double
    Private dZMin As Double

    Function Main() As Integer
        Try
            Run(Console.ReadLine())
            Return 0
        Catch
            Return 1
        End Try
    End Function

    Private Function LocalPath(ByVal s As String) As String
        s = s.Trim()
        If Path.DirectorySeparatorChar = "/"c Then s = s.Replace("\"c, "/"c)
        Return s
    End Function

    Private Function Nums(ByVal s As String) As Double()
        Dim parts() As String
        If s.Contains(vbTab) OrElse s.Trim().Contains(" ") Then
            parts = s.Replace(",", "").Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
        Else
            parts = s.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
        End If
        Return Array.ConvertAll(parts, Function(p) Double.Parse(p.Trim(), NumberStyles.Float, Inv))
    End Function

    Private Function IsNumberLine(ByVal s As String) As Boolean
        Dim d As Double
        Dim first As String = s.Split(New Char() {","c, " "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)(0)
        Return Double.TryParse(first, NumberStyles.Float, Inv, d)
    End Function

    Private Sub Run(ByVal sInput As String)
        Dim sFile As String = LocalPath(sInput)
        Dim lines() As String = File.ReadAllLines(sFile)
        Dim sProject As String = lines(0).Trim()
        Dim sections As New Dictionary(Of String, List(Of String))
        Dim current As List(Of String) = Nothing
        For Each l As String In lines
            If l.StartsWith("!-") Then
                current = New List(Of String)
                sections(l.Substring(2).Trim()) = current
            ElseIf current IsNot Nothing AndAlso l.Trim() <> "" Then
                current.Add(l.Trim())
            End If
        Next

        Dim sys() As Double = Nums(sections("SYSTEM DATA LINE")(0))
        Dim nLayers As Integer = CInt(sys(0))
        Dim iTLUnit As Integer = CInt(Nums(sections("UNITS DATA LINE")(0))(0))
        Dim loadLines As List(Of String) = sections("LOAD CASES INFORMATION")
        Dim loadHead() As Double = Nums(loadLines(0))
        Dim dSpeed As Double = loadHead(1)
        Dim sLoadFile As String = Nothing
        For Each l As String In loadLines
            If Not IsNumberLine(l) Then sLoadFile = LocalPath(l)
        Next

        ' Top layer material: "0,E,nu,damp" or "1,0" followed by its material file.
        Dim mats As List(Of String) = sections("MATERIAL TYPES")
        Dim m0() As Double = Nums(mats(0))
        If m0(0) = 0 Then
            dE = m0(1) : dNu = m0(2)
        Else
            ReadMatFile(LocalPath(mats(1)))
        End If

        Dim thick(nLayers - 1) As Double
        For Each l As String In sections("LAYER INFORMATION")
            Dim v() As Double = Nums(l)
            If v(0) >= 1 AndAlso v(0) <= nLayers Then thick(CInt(v(0)) - 1) = v(1)
        Next
        Dim pts As New List(Of Double())
        For Each l As String In sections("INDIVIDUAL RESPONSE DATA POINTS")
            pts.Add(Nums(l))
        Next
        Dim xMean As Double = 0
        For Each p As Double() In pts
            xMean += p(0) / pts.Count
        Next

        If sLoadFile Is Nothing Then
            CircularLoad(If(iTLUnit = 5, 100.0, 700.0), If(iTLUnit = 5, 6.0, 0.15), xMean)
        Else
            ReadLoadFile(sLoadFile)
        End If

        Dim sOutBase As String = Path.Combine(Path.GetDirectoryName(sFile), sProject)
        If loadLines.Count > 1 AndAlso loadLines(loadLines.Count - 1).Replace(" ", "") = "0.0,0.0" Then
            ' A dynamic input ends its load section with the line 0.0,0.0.
            Dim dV As Double = If(iTLUnit = 5, dSpeed * 17.6, dSpeed / 3.6)
            WriteDynamic(sOutBase, sProject, pts, thick, dV, xMean)
        Else
            WriteStatic(sOutBase & ".out", sProject, pts)
        End If
    End Sub

    Private Sub ReadMatFile(ByVal sMat As String)
        Dim best As Double = Double.MaxValue
        For Each l As String In File.ReadAllLines(sMat)
            If l.Trim() = "" OrElse l.StartsWith("!") Then Continue For
            Dim v() As Double = Nums(l)
            If v.Length < 3 Then Continue For
            If Math.Abs(Math.Log10(Math.Max(v(0), 1.0E-30) / 10)) < best Then
                best = Math.Abs(Math.Log10(Math.Max(v(0), 1.0E-30) / 10))
                dE = v(1) : dNu = v(2)
            End If
        Next
    End Sub

    Private Sub CircularLoad(ByVal dPressure As Double, ByVal dRadius As Double, ByVal xc As Double)
        Dim h As Double = dRadius / 10
        Dim cx As New List(Of Double), cy As New List(Of Double), cf As New List(Of Double)
        For i As Integer = -10 To 9
            For j As Integer = -10 To 9
                Dim x As Double = (i + 0.5) * h, y As Double = (j + 0.5) * h
                If x * x + y * y <= dRadius * dRadius Then
                    cx.Add(xc + x) : cy.Add(y) : cf.Add(dPressure * h * h)
                End If
            Next
        Next
        dCellX = cx.ToArray() : dCellY = cy.ToArray() : dCellF = cf.ToArray()
        dZMin = h
    End Sub

    ''' <summary>Userload.3DUL: "!" comments, a units line, "NDIVX NDIVY DX DY", then "ix iy Szz Sxz Syz" rows.</summary>
    Private Sub ReadLoadFile(ByVal sLoad As String)
        Dim data As New List(Of Double())
        For Each l As String In File.ReadAllLines(sLoad)
            If l.Trim() = "" OrElse l.TrimStart().StartsWith("!") Then Continue For
            data.Add(Nums(l))
        Next
        Dim dx As Double = data(1)(2), dy As Double = data(1)(3)
        Dim n As Integer = data.Count - 2
        ReDim dCellX(n - 1), dCellY(n - 1), dCellF(n - 1)
        For k As Integer = 0 To n - 1
            dCellX(k) = (data(k + 2)(0) - 1) * dx
            dCellY(k) = (data(k + 2)(1) - 1) * dy
            dCellF(k) = data(k + 2)(2) * dx * dy
        Next
        dZMin = Math.Sqrt(dx * dy)
    End Sub

    ''' <summary>Boussinesq displacement (ux, uy, uz; z down) at (x, y, z) from all cells shifted by s along x.</summary>
    Private Function Disp(ByVal x As Double, ByVal y As Double, ByVal z As Double, ByVal s As Double) As Double()
        Dim u(2) As Double
        Dim g As Double = dE / (2 * (1 + dNu))
        For k As Integer = 0 To dCellF.Length - 1
            Dim rx As Double = x - dCellX(k) - s, ry As Double = y - dCellY(k)
            Dim r As Double = Math.Sqrt(rx * rx + ry * ry + z * z)
            Dim c As Double = dCellF(k) / (4 * Math.PI * g)
            u(0) += c * (rx * z / r ^ 3 - (1 - 2 * dNu) * rx / (r * (r + z)))
            u(1) += c * (ry * z / r ^ 3 - (1 - 2 * dNu) * ry / (r * (r + z)))
            u(2) += c * (z * z / r ^ 3 + 2 * (1 - dNu) / r)
        Next
        Return u
    End Function

    ''' <summary>Returns u(3), strains exx eyy ezz gxy gxz gyz and stresses Sxx Syy Szz Txy Txz Tyz (tension positive).</summary>
    Private Function Response(ByVal p() As Double, ByVal s As Double) As Double()()
        Dim z As Double = Math.Max(p(2), dZMin)
        Dim h As Double = dZMin / 10
        Dim du(2)() As Double
        For a As Integer = 0 To 2
            Dim pp() As Double = {p(0), p(1), z}, pm() As Double = {p(0), p(1), z}
            pp(a) += h : pm(a) -= h
            Dim up() As Double = Disp(pp(0), pp(1), pp(2), s), um() As Double = Disp(pm(0), pm(1), pm(2), s)
            du(a) = New Double() {(up(0) - um(0)) / (2 * h), (up(1) - um(1)) / (2 * h), (up(2) - um(2)) / (2 * h)}
        Next
        ' du(a)(i) = d u_i / d x_a, with z and uz both downward.
        Dim exx As Double = du(0)(0), eyy As Double = du(1)(1), ezz As Double = du(2)(2)
        Dim gxy As Double = du(1)(0) + du(0)(1), gxz As Double = du(2)(0) + du(0)(2), gyz As Double = du(2)(1) + du(1)(2)
        Dim g As Double = dE / (2 * (1 + dNu)), lam As Double = dE * dNu / ((1 + dNu) * (1 - 2 * dNu))
        Dim tr As Double = exx + eyy + ezz
        Dim u() As Double = Disp(p(0), p(1), z, s)
        Return New Double()() {u, New Double() {exx, eyy, ezz, gxy, gxz, gyz},
            New Double() {lam * tr + 2 * g * exx, lam * tr + 2 * g * eyy, lam * tr + 2 * g * ezz, g * gxy, g * gxz, g * gyz}}
    End Function

    ''' <summary>The number form the program's readers take: [-].DDDDDE+XX.</summary>
    Function Sci(ByVal v As Double) As String
        If Double.IsNaN(v) OrElse Double.IsInfinity(v) OrElse Math.Abs(v) < 1.0E-90 Then Return " .00000E+00"
        Dim e As Integer = CInt(Math.Floor(Math.Log10(Math.Abs(v)))) + 1
        Dim d As Long = CLng(Math.Round(Math.Abs(v) / 10 ^ e * 100000))
        If d >= 100000 Then d \= 10 : e += 1
        If d < 10000 Then d *= 10 : e -= 1
        Return If(v < 0, "-", " ") & "." & d.ToString("00000") & "E" & If(e < 0, "-", "+") & Math.Abs(e).ToString("00")
    End Function

    Private Function Header(ByVal sProject As String, ByVal sTitle As String) As List(Of String)
        Dim h As New List(Of String) From {"", "  Analysis engine stand-in (elastic half-space)", "", "  Project: " & sProject, "", "  " & sTitle,
            "", "  Modulus of the top layer: " & Sci(dE), "  Poisson's ratio of the top layer: " & Sci(dNu), "  Number of load cells: " & dCellF.Length}
        While h.Count < 23
            h.Add("")
        End While
        Return h
    End Function

    ''' <summary>Lines 0-22 free, then per point: its number; dx dy dz; six strains; six stresses; a blank line.</summary>
    Private Sub WriteStatic(ByVal sOut As String, ByVal sProject As String, ByVal pts As List(Of Double()))
        Dim o As List(Of String) = Header(sProject, "Static response: point number; dx dy dz; exx eyy ezz gxy gxz gyz; Sxx Syy Szz Txy Txz Tyz")
        For k As Integer = 0 To pts.Count - 1
            Dim r()() As Double = Response(pts(k), 0)
            o.Add("  " & (k + 1))
            o.Add(String.Join(" ", Array.ConvertAll(r(0), AddressOf Sci)))
            o.Add(String.Join(" ", Array.ConvertAll(r(1), AddressOf Sci)))
            o.Add(String.Join(" ", Array.ConvertAll(r(2), AddressOf Sci)))
            If k < pts.Count - 1 Then o.Add("")
        Next
        File.WriteAllLines(sOut, o)
    End Sub

    ''' <summary>
    ''' Point k starts at line 23 + k * (NT + 18): its number, its layer at +2, "(y, z)" at +4, NT rows
    ''' "time v1 v2 v3" from +12, then blank lines up to the next point.
    ''' </summary>
    Private Sub WriteDynamic(ByVal sBase As String, ByVal sProject As String, ByVal pts As List(Of Double()), ByVal thick() As Double, ByVal dV As Double, ByVal xMean As Double)
        Dim xc As Double = 0, ftot As Double = 0, xmin As Double = Double.MaxValue, xmax As Double = Double.MinValue, zmax As Double = 0
        For k As Integer = 0 To dCellF.Length - 1
            xc += dCellX(k) * dCellF(k) : ftot += dCellF(k)
            xmin = Math.Min(xmin, dCellX(k)) : xmax = Math.Max(xmax, dCellX(k))
        Next
        If ftot <> 0 Then xc /= ftot
        For Each p As Double() In pts
            zmax = Math.Max(zmax, p(2))
        Next
        If dV <= 0 Then dV = 1
        Dim dist As Double = (xmax - xmin) + 6 * (zmax + dZMin)
        Dim dt As Double = dist / dV / (NT - 1)
        Dim names() As String = {"APH", "VPH", "SPH", "TPH", "EPH", "GPH", "UPH"}
        Dim titles() As String = {"Acceleration", "Velocity", "Normal stress", "Shear stress", "Normal strain", "Shear strain", "Displacement"}
        Dim outs(6) As List(Of String)
        For f As Integer = 0 To 6
            outs(f) = Header(sProject, titles(f) & " time histories, load moving along x at " & Sci(dV) & " per second")
        Next
        For k As Integer = 0 To pts.Count - 1
            Dim hist(NT - 1)()() As Double
            For it As Integer = 0 To NT - 1
                hist(it) = Response(pts(k), (xMean - xc) + dV * dt * (it - (NT - 1) / 2.0))
            Next
            Dim layer As Integer = 1, depth As Double = 0
            For j As Integer = 0 To thick.Length - 2
                depth += thick(j)
                If pts(k)(2) > depth Then layer = j + 2
            Next
            Dim vals(6)(,) As Double
            For f As Integer = 0 To 6
                vals(f) = New Double(NT - 1, 2) {}
            Next
            For it As Integer = 0 To NT - 1
                Dim ia As Integer = Math.Max(it - 1, 0), ib As Integer = Math.Min(it + 1, NT - 1)
                For c As Integer = 0 To 2
                    vals(6)(it, c) = hist(it)(0)(c)
                    vals(1)(it, c) = (hist(ib)(0)(c) - hist(ia)(0)(c)) / ((ib - ia) * dt)
                    vals(2)(it, c) = hist(it)(2)(c) : vals(3)(it, c) = hist(it)(2)(c + 3)
                    vals(4)(it, c) = hist(it)(1)(c) : vals(5)(it, c) = hist(it)(1)(c + 3)
                Next
            Next
            For it As Integer = 0 To NT - 1
                Dim ia As Integer = Math.Max(it - 1, 0), ib As Integer = Math.Min(it + 1, NT - 1)
                For c As Integer = 0 To 2
                    vals(0)(it, c) = (vals(1)(ib, c) - vals(1)(ia, c)) / ((ib - ia) * dt)
                Next
            Next
            For f As Integer = 0 To 6
                Dim o As List(Of String) = outs(f)
                o.Add("  Point " & (k + 1))
                o.Add("")
                o.Add("  Layer " & layer)
                o.Add("")
                o.Add("  (Y, Z) (" & Sci(pts(k)(1)) & "," & Sci(pts(k)(2)) & ")")
                o.Add("")
                o.Add("  X " & Sci(pts(k)(0)))
                o.Add("")
                o.Add("  Time, then the x, y and z components")
                o.Add("")
                o.Add("")
                o.Add("")
                For it As Integer = 0 To NT - 1
                    o.Add(Sci(it * dt) & " " & Sci(vals(f)(it, 0)) & " " & Sci(vals(f)(it, 1)) & " " & Sci(vals(f)(it, 2)))
                Next
                If k < pts.Count - 1 Then
                    For b As Integer = 1 To 6
                        o.Add("")
                    Next
                End If
            Next
        Next
        For f As Integer = 0 To 6
            File.WriteAllLines(sBase & "." & names(f), outs(f))
        Next
    End Sub
End Module
