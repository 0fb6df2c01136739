' Stand-in for CalKh.exe, the outside wave-processing program that the program starts in its working
' folder (output-wave spectrum, seismic-coefficient filter, SMAC-B2 correction); the mode is line 2 of
' jsn_dat.jsn, line 1 is the time step, the parameter lines follow.
'   -1      fu_spc.csv: count, then "f,A,A" (Fourier amplitude |DFT|*dt of wave_ans, k = 1..N/2)
'   99      SMAC_OUT: "t,a" for each sample of wave_in passed through this stand-in's instrument filter,
'           a damped single-degree-of-freedom accelerometer, natural frequency 10 Hz, damping 0.7
'   filter  (0, 1, 2, 3, 4, 6, 7, 9, 11, 13, 14) kekks.csv "t,af", flt.csv "f,gain", fu_spc.csv
'           "f,A,Af" and sek_kh.dat, with the formulas the seismic-coefficient report prints per
'           structure type: plateau b = the type's formula in H, Tb, Tu (and the pile term), held
'           within the type's bounds; the filter gain is b/sqrt(1+(f/1Hz)^4) (this stand-in's own
'           zero-phase shape), af the filtered wave, max_gal its peak, s = sqrt(sum(af^2)*dt/0.01),
'           p = c1*ln(s/max_gal)+c2 (at most 1), ac = p*max_gal, aas = the last parameter, ac2 =
'           aas*ac and the type's kh formula. Type 0 (breakwater): this stand-in's gamma-shaped gain
'           c14*f^a*exp(-f/b)/d_max with a = c07+c09*Dres, b = c12*Dres+c10, d_max = (a*b)^a*exp(-a),
'           and kh = filtered peak / 980.
' Exit 1 when an input file is missing, 2 when it is malformed.
Imports System.Numerics
Imports System.Text

Module CalKh

    Private Const Jsn As String = "jsn_dat.jsn"

    Function Main() As Integer
        Return StandIn.Run("CalKh", AddressOf Work)
    End Function

    Private Sub Work()
        Dim lines() As String = StandIn.ReadLines(Jsn, StandIn.Utf8())
        If lines.Length < 2 Then Throw StandIn.Malformed(Jsn, "no time step and mode")
        Dim dt As Double = StandIn.ToNumber(lines(0), Jsn)
        If Not (dt > 0) Then Throw StandIn.Malformed(Jsn, "time step not above 0")
        Dim mode As Integer = CInt(StandIn.Numbers(lines(1), Jsn)(0))
        Dim p As New List(Of Double)
        For i As Integer = 2 To lines.Length - 1
            If lines(i).Trim() <> "" Then p.Add(StandIn.ToNumber(lines(i), Jsn))
        Next
        Dim hdt As Double
        Select Case mode
            Case -1
                Dim a() As Double = StandIn.ReadWave("wave_ans", StandIn.Utf8(), hdt)
                WriteSpectrum(a, a, dt)
            Case 99
                Dim a() As Double = StandIn.ReadWave("wave_in", StandIn.ShiftJis(), hdt)
                Smac(a, dt)
            Case 0, 1, 2, 3, 4, 6, 7, 9, 11, 13, 14
                Dim a() As Double = StandIn.ReadWave("wave_ans", StandIn.Utf8(), hdt)
                If mode = 0 Then
                    Breakwater(a, dt, p)
                Else
                    Coefficient(mode, a, dt, p)
                End If
            Case Else
                Throw StandIn.Malformed(Jsn, "mode " & mode)
        End Select
    End Sub

    Private Sub Need(ByVal p As List(Of Double), ByVal n As Integer, ByVal mode As Integer)
        If p.Count < n Then Throw StandIn.Malformed(Jsn, "mode " & mode & " needs " & n & " parameters")
    End Sub

    ' The wave through a zero-phase gain (gain(f) for f in Hz), zero-padded to twice its length.
    Private Function Filter(ByVal a() As Double, ByVal dt As Double, ByVal gain As Func(Of Double, Double)) As Double()
        Dim size As Integer = 2
        Do While size < 2 * a.Length
            size *= 2
        Loop
        Dim s() As Complex = Fourier.Transform(a, size)
        For k As Integer = 0 To s.Length - 1
            s(k) *= gain(k / (size * dt))
        Next
        Return Fourier.InverseReal(s, size, a.Length)
    End Function

    ' fu_spc.csv: amplitudes |DFT|*dt of the wave and of the filtered wave at f = k/(N*dt), k = 1..N/2.
    Private Sub WriteSpectrum(ByVal a() As Double, ByVal af() As Double, ByVal dt As Double)
        Dim n As Integer = a.Length
        Dim s1() As Complex = Fourier.Transform(a, n)
        Dim s2() As Complex = Fourier.Transform(af, n)
        Dim sb As New StringBuilder()
        sb.Append((n \ 2).ToString()).Append(vbCrLf)
        For k As Integer = 1 To n \ 2
            sb.Append((k / (n * dt)).ToString("R", StandIn.Inv)).Append(","c)
            sb.Append(Math.Max(s1(k).Magnitude * dt, 0.000001).ToString("R", StandIn.Inv)).Append(","c)
            sb.Append(Math.Max(s2(k).Magnitude * dt, 0.000001).ToString("R", StandIn.Inv)).Append(vbCrLf)
        Next
        IO.File.WriteAllText("fu_spc.csv", sb.ToString(), StandIn.ShiftJis())
    End Sub

    Private Sub WriteFiltered(ByVal af() As Double, ByVal dt As Double, ByVal gain As Func(Of Double, Double))
        Dim sb As New StringBuilder()
        For i As Integer = 0 To af.Length - 1
            sb.Append(((i + 1) * dt).ToString("0.000", StandIn.Inv)).Append(","c).Append(af(i).ToString("0.000000", StandIn.Inv)).Append(vbCrLf)
        Next
        IO.File.WriteAllText("kekks.csv", sb.ToString(), StandIn.ShiftJis())
        sb.Length = 0
        For i As Integer = 0 To 199
            Dim hz As Double = 0.1 * Math.Pow(200.0, i / 199.0)
            sb.Append(hz.ToString("0.0000", StandIn.Inv)).Append(","c).Append(gain(hz).ToString("0.000000", StandIn.Inv)).Append(vbCrLf)
        Next
        IO.File.WriteAllText("flt.csv", sb.ToString(), StandIn.ShiftJis())
    End Sub

    Private Sub WriteLines(ByVal file As String, ByVal ParamArray values As String())
        IO.File.WriteAllText(file, String.Join(vbCrLf, values) & vbCrLf, StandIn.ShiftJis())
    End Sub

    Private Function N(ByVal v As Double) As String
        Return v.ToString("0.00000000", StandIn.Inv)
    End Function

    ' Filter types with the plateau formula, bounds, duration constants and kh formula of the report.
    Private Sub Coefficient(ByVal mode As Integer, ByVal a() As Double, ByVal dt As Double, ByVal p As List(Of Double))
        Need(p, 5, mode)
        Dim h As Double = p(0), tb As Double = p(1), tu As Double = p(2), d As Double = p(3), aas As Double = p(4)
        If Not (d > 0) Then Throw StandIn.Malformed(Jsn, "D not above 0")
        Dim x, lo, hi, c1, c2 As Double
        lo = Double.NegativeInfinity : hi = Double.PositiveInfinity
        Select Case mode
            Case 1, 4, 7
                x = 1.05 * h / 15 - 0.88 * tb / 0.8 + 0.96 * tu / 0.4 - 0.23
                lo = 0.04 * h + 0.08
                hi = If(mode = 7, 0.08 * h + 0.44, 0.04 * h + 0.44)
                c1 = 0.36 : c2 = -0.29
            Case 2
                x = 2.25 * h / 15 - 0.88 * tb / 0.8 + 0.96 * tu / 0.4 - 0.96
                lo = 0.12 * h - 0.78 : hi = 0.12 * h - 0.24
                c1 = 0.36 : c2 = -0.2
            Case 3
                x = 2.25 * h / 15 - 0.88 * tb / 0.8 + 0.96 * tu / 0.4 - 0.76
                lo = 0.12 * h - 0.78 : hi = 0.12 * h - 0.04
                c1 = 0.31 : c2 = -0.1
            Case 9
                x = 2.4 * h / 15 - 0.88 * tb / 0.8 + 0.96 * tu / 0.4 - 0.97
                lo = 0.12 * h - 0.66 : hi = 0.12 * h - 0.17
                c1 = 0.35 : c2 = -0.2
            Case 6
                Need(p, 7, mode)
                Dim div As Double = If(p(5) = 0, 1000.0, 550.0)
                x = 2.97 * h / 8 - 0.88 * tb / 0.8 + 0.96 * tu / 0.4 + 0.32 * p(6) / div - 1.18
                lo = 0.35 * h - 0.47 : hi = 0.35 * h + 0.59
                c1 = 0.39 : c2 = -0.42
            Case 13
                Need(p, 6, mode)
                x = 1.09 * h / 15 - 0.88 * tb / 0.8 + 0.96 * tu / 0.4 - 0.03 * p(5) / 12650 - 0.34
                lo = 0.04 * h - 0.13 : hi = 0.04 * h + 0.39
                c1 = 0.31 : c2 = -0.08
            Case 11
                x = 0.43 * h / 15 + 1.33 * tb / 0.8 - 0.66 * tu / 0.4 + 0.32
                c1 = 0.36 : c2 = -0.29
            Case Else ' 14
                x = 1.63 * h / 15 + 0.87 * tb / 0.8 - 0.41 * tu / 0.4 - 0.018
                c1 = 0.35 : c2 = -0.2
        End Select
        Dim base As Double = Math.Min(Math.Max(x, lo), hi)
        If Not (base > 0) Then Throw StandIn.Malformed(Jsn, "filter plateau " & base.ToString(StandIn.Inv) & " not above 0")
        Dim gain As Func(Of Double, Double) = Function(f As Double) base / Math.Sqrt(1.0 + Math.Pow(f, 4))

        Dim af() As Double = Filter(a, dt, gain)
        Dim maxGal As Double = ShearColumn.PeakAbs(af)
        If Not (maxGal > 0) Then Throw StandIn.Malformed("wave_ans", "the filtered wave is all zero")
        Dim sum As Double = 0
        For Each v As Double In af
            sum += v * v
        Next
        Dim s As Double = Math.Sqrt(sum * dt / 0.01)
        Dim pr As Double = Math.Min(c1 * Math.Log(s / maxGal) + c2, 1.0)
        Dim ac As Double = pr * maxGal
        Dim ac2 As Double = aas * ac
        Dim kh As Double
        Select Case mode
            Case 1, 7, 11 : kh = 1.78 * (d / 10) ^ (-0.55) * (ac2 / 980) + 0.04
            Case 4 : kh = 1.78 * (d / 10) ^ (-0.55) * (ac / 980) + 0.04
            Case 2, 9 : kh = 1.91 * (d / 10) ^ (-0.69) * (ac2 / 980) + 0.03
            Case 3 : kh = 1.32 * (d / 10) ^ (-0.74) * (ac2 / 980) + 0.05
            Case 6 : kh = 1.4 * (d / 10) ^ (-0.86) * (ac2 / 980) + 0.06
            Case 13 : kh = 1.62 * (d / 10) ^ (-0.58) * (ac2 / 980) + 0.04
            Case Else : kh = ac2 / 980 ' 14
        End Select

        WriteFiltered(af, dt, gain)
        WriteSpectrum(a, af, dt)
        Dim rows As New List(Of String) From {N(kh)}
        ' type 4 also gives the second component, 0.65 times the kh of ac2
        If mode = 4 Then rows.Add(N(0.65 * (1.78 * (d / 10) ^ (-0.55) * (ac2 / 980) + 0.04)))
        rows.AddRange({N(base), N(maxGal), N(s), N(pr), N(ac), N(aas), N(ac2)})
        WriteLines("sek_kh.dat", rows.ToArray())
    End Sub

    ' Type 0 (gravity breakwater): parameters mm (mat 0/1), Dres (target residual deformation, cm), 1.0.
    Private Sub Breakwater(ByVal a() As Double, ByVal dt As Double, ByVal p As List(Of Double))
        Need(p, 3, 0)
        Dim c07, c09, c10, c12, c14 As Double
        If p(0) = 0 Then
            c07 = 0.44 : c09 = 0.0178 : c12 = 0.0095 : c10 = 0.0035 : c14 = 0.8174
        Else
            c07 = 0.52 : c09 = 0.0145 : c12 = 0.0074 : c10 = 0.022 : c14 = 0.8542
        End If
        Dim dres As Double = p(1)
        Dim fa As Double = c07 + c09 * dres
        Dim fb As Double = c12 * dres + c10
        If Not (fa > 0 AndAlso fb > 0) Then Throw StandIn.Malformed(Jsn, "gamma parameters not above 0")
        Dim dmax As Double = Math.Pow(fa * fb, fa) * Math.Exp(-fa)
        Dim gain As Func(Of Double, Double) = Function(f As Double) c14 * Math.Pow(f, fa) * Math.Exp(-f / fb) / dmax

        Dim af() As Double = Filter(a, dt, gain)
        WriteFiltered(af, dt, gain)
        WriteSpectrum(a, af, dt)
        Dim famax As Double = ShearColumn.PeakAbs(af)
        WriteLines("sek_kh.dat", N(famax / 980),
                   Cols(Max(a), Min(a), ShearColumn.PeakAbs(a)),
                   Cols(Max(af), Min(af), famax),
                   Cols(fa, fb),
                   N(dmax))
    End Sub

    ' Values in the columns 1-16, 17-36, 37-56 that the reader cuts.
    Private Function Cols(ByVal ParamArray v As Double()) As String
        Dim s As String = v(0).ToString("0.000000", StandIn.Inv).PadLeft(15).PadRight(16)
        For i As Integer = 1 To v.Length - 1
            s &= v(i).ToString("0.000000", StandIn.Inv).PadLeft(19).PadRight(20)
        Next
        Return s
    End Function

    Private Function Max(ByVal a() As Double) As Double
        Dim m As Double = Double.NegativeInfinity
        For Each v As Double In a
            m = Math.Max(m, v)
        Next
        Return m
    End Function

    Private Function Min(ByVal a() As Double) As Double
        Dim m As Double = Double.PositiveInfinity
        For Each v As Double In a
            m = Math.Min(m, v)
        Next
        Return m
    End Function

    ' SMAC_OUT: the wave as recorded by a damped SDOF accelerometer, f0 = 10 Hz, h = 0.7.
    Private Sub Smac(ByVal a() As Double, ByVal dt As Double)
        Const f0 As Double = 10.0, h0 As Double = 0.7
        Dim size As Integer = 2
        Do While size < 2 * a.Length
            size *= 2
        Loop
        Dim s() As Complex = Fourier.Transform(a, size)
        For k As Integer = 0 To s.Length - 1
            Dim r As Double = k / (size * dt) / f0
            s(k) /= New Complex(1.0 - r * r, 2.0 * h0 * r)
        Next
        Dim y() As Double = Fourier.InverseReal(s, size, a.Length)
        Dim sb As New StringBuilder()
        For i As Integer = 0 To y.Length - 1
            sb.Append((i * dt).ToString("0.000", StandIn.Inv)).Append(","c).Append(y(i).ToString("0.000000", StandIn.Inv)).Append(vbCrLf)
        Next
        IO.File.WriteAllText("SMAC_OUT", sb.ToString(), StandIn.ShiftJis())
    End Sub
End Module
