' Shared source of the analysis stand-ins in stubs/ (compiled into AECDYNEQ.exe, CalKh.exe, the
' modoki_*.exe and FLIP.exe): the stand-ins' own plain replacement for the response engine's core, a
' LINEAR one-dimensional vertical shear-wave model of a layered soil column over an elastic
' half-space, solved in the frequency domain, and the discrete Fourier transform it uses.
'
' Model: layer m has density Rho (t/m3), shear-wave velocity Vs (m/s), thickness H (m) and a fixed
' damping ratio h; its complex modulus is G* = Rho*Vs^2*(1 + 2ih). In each layer the motion is an
' upward wave E and a downward wave F, u = E*exp(i(wt + k*z)) + F*exp(i(wt - k*z)), k* = w/Vs*, z
' measured down from the layer top. The surface is free (E1 = F1); displacement and stress are
' continuous at each interface. The last layer is the half-space (its H is not used). There is no
' strain-compatible iteration: the moduli and dampings given are used as they are.
' Units: acceleration in gal, displacement in cm, strain as a fraction, stress in kN/m2.
Imports System.Numerics

''' <summary>One layer of the column (the last one is the half-space).</summary>
Public Class ShearLayer
    Public Rho As Double
    Public Vs As Double
    Public H As Double
    Public Damping As Double

    Public Sub New(ByVal rho As Double, ByVal vs As Double, ByVal h As Double, ByVal damping As Double)
        Me.Rho = rho : Me.Vs = vs : Me.H = h : Me.Damping = damping
    End Sub

    ''' <summary>Small-strain shear modulus Rho*Vs^2 in kN/m2.</summary>
    Public ReadOnly Property G0 As Double
        Get
            Return Rho * Vs * Vs
        End Get
    End Property
End Class

''' <summary>Where the given motion is known: in the half-space (E, E+F, 2E, F) or at the surface.</summary>
Public Enum InputMotion
    Incident = 1        ' E, the upward wave in the half-space
    WithinBase = 2      ' E+F at the top of the half-space
    Outcrop = 3         ' 2E, outcropping half-space
    Downward = 4        ' F
    Surface = 5         ' E+F at the ground surface (pull-back / deconvolution)
End Enum

''' <summary>
''' Linear response of a layered column to one acceleration record. The wave amplitudes of every layer
''' are kept per frequency, so any history (acceleration, displacement, strain, stress) at any depth can
''' be taken out afterwards.
''' </summary>
Public Class ShearColumn
    Public ReadOnly Layers As ShearLayer()
    Public ReadOnly Dt As Double
    Public ReadOnly Count As Integer
    Public ReadOnly FftSize As Integer
    Private ReadOnly vstar() As Complex
    Private ReadOnly amp_e()() As Complex
    Private ReadOnly amp_f()() As Complex

    ''' <summary>acc in gal, dt in s. The record is padded with zeros to at least twice its length.</summary>
    Public Sub New(ByVal layers As ShearLayer(), ByVal acc As Double(), ByVal dt As Double, ByVal motion As InputMotion)
        If layers Is Nothing OrElse layers.Length < 1 Then Throw New ArgumentException("no layers")
        If acc Is Nothing OrElse acc.Length < 1 Then Throw New ArgumentException("no samples")
        If Not (dt > 0) Then Throw New ArgumentException("time step must be positive")
        For Each l As ShearLayer In layers
            If Not (l.Rho > 0 AndAlso l.Vs > 0 AndAlso l.H >= 0 AndAlso l.Damping >= 0) Then
                Throw New ArgumentException("layer with density or Vs not above 0, or negative thickness or damping")
            End If
        Next
        Me.Layers = layers
        Me.Dt = dt
        Me.Count = acc.Length
        FftSize = 2
        Do While FftSize < 2 * acc.Length
            FftSize *= 2
        Loop

        Dim n As Integer = layers.Length
        ReDim vstar(n - 1)
        For m As Integer = 0 To n - 1
            vstar(m) = layers(m).Vs * Complex.Sqrt(New Complex(1.0, 2.0 * layers(m).Damping))
        Next

        Dim spec() As Complex = Fourier.Transform(acc, FftSize)
        Dim nh As Integer = FftSize \ 2
        ReDim amp_e(n - 1)
        ReDim amp_f(n - 1)
        For m As Integer = 0 To n - 1
            ReDim amp_e(m)(nh)
            ReDim amp_f(m)(nh)
        Next
        Dim e(n - 1) As Complex, f(n - 1) As Complex
        For k As Integer = 0 To nh
            Dim w As Double = 2.0 * Math.PI * k / (FftSize * dt)
            UnitAmplitudes(w, e, f)
            Dim scale As Complex = spec(k) / Reference(e(n - 1), f(n - 1), motion)
            For m As Integer = 0 To n - 1
                amp_e(m)(k) = e(m) * scale
                amp_f(m)(k) = f(m) * scale
            Next
        Next
    End Sub

    Private Shared Function Reference(ByVal eb As Complex, ByVal fb As Complex, ByVal motion As InputMotion) As Complex
        Select Case motion
            Case InputMotion.Incident : Return eb
            Case InputMotion.WithinBase : Return eb + fb
            Case InputMotion.Outcrop : Return 2.0 * eb
            Case InputMotion.Downward : Return fb
            Case Else : Return New Complex(2.0, 0.0)
        End Select
    End Function

    ''' <summary>Wave amplitudes of every layer at circular frequency w for E1 = F1 = 1.</summary>
    Private Sub UnitAmplitudes(ByVal w As Double, ByVal e() As Complex, ByVal f() As Complex)
        Dim n As Integer = Layers.Length
        e(0) = Complex.One : f(0) = Complex.One
        For m As Integer = 0 To n - 2
            Dim alpha As Complex = (Layers(m).Rho * vstar(m)) / (Layers(m + 1).Rho * vstar(m + 1))
            Dim ikh As Complex = Complex.ImaginaryOne * (w / vstar(m)) * Layers(m).H
            Dim up As Complex = e(m) * Complex.Exp(ikh)
            Dim down As Complex = f(m) * Complex.Exp(-ikh)
            e(m + 1) = 0.5 * (up * (1.0 + alpha) + down * (1.0 - alpha))
            f(m + 1) = 0.5 * (up * (1.0 - alpha) + down * (1.0 + alpha))
        Next
    End Sub

    ''' <summary>|surface motion / outcrop (2E) motion of the half-space| at frequency hz.</summary>
    Public Function Amplification(ByVal hz As Double) As Double
        Dim n As Integer = Layers.Length
        Dim e(n - 1) As Complex, f(n - 1) As Complex
        UnitAmplitudes(2.0 * Math.PI * hz, e, f)
        Return 1.0 / e(n - 1).Magnitude
    End Function

    ' Spectrum of a quantity at depth z (m below the top of layer m), built from the layer's waves.
    ' kind 0: E+F motion, 1: 2E motion, 2: slope du/dz (per m).
    Private Function LayerSpectrum(ByVal m As Integer, ByVal z As Double, ByVal kind As Integer) As Complex()
        If m < 0 OrElse m >= Layers.Length Then Throw New ArgumentOutOfRangeException("m")
        Dim nh As Integer = FftSize \ 2
        Dim s(nh) As Complex
        For k As Integer = 0 To nh
            Dim w As Double = 2.0 * Math.PI * k / (FftSize * Dt)
            Dim kstar As Complex = w / vstar(m)
            Dim up As Complex = amp_e(m)(k) * Complex.Exp(Complex.ImaginaryOne * kstar * z)
            Dim down As Complex = amp_f(m)(k) * Complex.Exp(-Complex.ImaginaryOne * kstar * z)
            Select Case kind
                Case 0 : s(k) = up + down
                Case 1 : s(k) = 2.0 * up
                Case Else : s(k) = Complex.ImaginaryOne * kstar * (up - down)
            End Select
        Next
        Return s
    End Function

    ' Acceleration spectrum (gal) to displacement spectrum (cm): divide by -w^2; the 0 Hz term is dropped.
    Private Sub ToDisplacement(ByVal s() As Complex)
        s(0) = Complex.Zero
        For k As Integer = 1 To s.Length - 1
            Dim w As Double = 2.0 * Math.PI * k / (FftSize * Dt)
            s(k) = -s(k) / (w * w)
        Next
    End Sub

    Private Function History(ByVal s() As Complex) As Double()
        Return Fourier.InverseReal(s, FftSize, Count)
    End Function

    ''' <summary>Acceleration (E+F) history in gal at z m below the top of layer m.</summary>
    Public Function Acceleration(ByVal m As Integer, ByVal z As Double) As Double()
        Return History(LayerSpectrum(m, z, 0))
    End Function

    ''' <summary>Outcrop (2E) acceleration history in gal at z m below the top of layer m.</summary>
    Public Function OutcropAcceleration(ByVal m As Integer, ByVal z As Double) As Double()
        Return History(LayerSpectrum(m, z, 1))
    End Function

    ''' <summary>Displacement history in cm at z m below the top of layer m.</summary>
    Public Function Displacement(ByVal m As Integer, ByVal z As Double) As Double()
        Dim s() As Complex = LayerSpectrum(m, z, 0)
        ToDisplacement(s)
        Return History(s)
    End Function

    ''' <summary>Shear strain history (fraction) at z m below the top of layer m.</summary>
    Public Function Strain(ByVal m As Integer, ByVal z As Double) As Double()
        Dim s() As Complex = LayerSpectrum(m, z, 2)
        ToDisplacement(s)
        ' cm per m -> fraction
        For k As Integer = 0 To s.Length - 1
            s(k) = s(k) * 0.01
        Next
        Return History(s)
    End Function

    ''' <summary>Shear stress history in kN/m2 (G* times strain) at z m below the top of layer m.</summary>
    Public Function Stress(ByVal m As Integer, ByVal z As Double) As Double()
        Dim s() As Complex = LayerSpectrum(m, z, 2)
        ToDisplacement(s)
        Dim gstar As Complex = Layers(m).Rho * vstar(m) * vstar(m)
        For k As Integer = 0 To s.Length - 1
            s(k) = s(k) * 0.01 * gstar
        Next
        Return History(s)
    End Function

    ''' <summary>Largest absolute value of a history.</summary>
    Public Shared Function PeakAbs(ByVal x() As Double) As Double
        Dim p As Double = 0.0
        For Each v As Double In x
            If Math.Abs(v) > p Then p = Math.Abs(v)
        Next
        Return p
    End Function
End Class

''' <summary>Discrete Fourier transform: radix-2 for powers of two, Bluestein's method for other lengths.</summary>
Public Module Fourier

    ''' <summary>X(k) = sum x(n) exp(-2 pi i k n / size), k = 0..size/2, x padded with zeros to size.</summary>
    Public Function Transform(ByVal x() As Double, ByVal size As Integer) As Complex()
        Dim a(size - 1) As Complex
        For i As Integer = 0 To Math.Min(x.Length, size) - 1
            a(i) = New Complex(x(i), 0.0)
        Next
        Dft(a, False)
        Dim half(size \ 2) As Complex
        Array.Copy(a, half, size \ 2 + 1)
        Return half
    End Function

    ''' <summary>The first count samples of the real signal whose half spectrum (0..size/2) is given.</summary>
    Public Function InverseReal(ByVal half() As Complex, ByVal size As Integer, ByVal count As Integer) As Double()
        Dim a(size - 1) As Complex
        For k As Integer = 0 To size \ 2
            a(k) = half(k)
            If k > 0 AndAlso k < size - k Then a(size - k) = Complex.Conjugate(half(k))
        Next
        If size Mod 2 = 0 Then a(size \ 2) = New Complex(half(size \ 2).Real, 0.0)
        a(0) = New Complex(half(0).Real, 0.0)
        Dft(a, True)
        Dim y(count - 1) As Double
        For i As Integer = 0 To Math.Min(count, size) - 1
            y(i) = a(i).Real / size
        Next
        Return y
    End Function

    ''' <summary>In-place DFT of any length (inverse: exponent sign +, not scaled).</summary>
    Public Sub Dft(ByVal a() As Complex, ByVal inverse As Boolean)
        Dim n As Integer = a.Length
        If n <= 1 Then Exit Sub
        If (n And (n - 1)) = 0 Then
            Radix2(a, inverse)
        Else
            Bluestein(a, inverse)
        End If
    End Sub

    Private Sub Radix2(ByVal a() As Complex, ByVal inverse As Boolean)
        Dim n As Integer = a.Length
        Dim j As Integer = 0
        For i As Integer = 1 To n - 1
            Dim bit As Integer = n >> 1
            Do While (j And bit) <> 0
                j = j Xor bit
                bit >>= 1
            Loop
            j = j Or bit
            If i < j Then
                Dim t As Complex = a(i) : a(i) = a(j) : a(j) = t
            End If
        Next
        Dim len As Integer = 2
        Do While len <= n
            Dim ang As Double = 2.0 * Math.PI / len * If(inverse, 1.0, -1.0)
            Dim wl As New Complex(Math.Cos(ang), Math.Sin(ang))
            For i As Integer = 0 To n - 1 Step len
                Dim w As Complex = Complex.One
                For k As Integer = 0 To len \ 2 - 1
                    Dim u As Complex = a(i + k)
                    Dim v As Complex = a(i + k + len \ 2) * w
                    a(i + k) = u + v
                    a(i + k + len \ 2) = u - v
                    w *= wl
                Next
            Next
            len <<= 1
        Loop
    End Sub

    Private Sub Bluestein(ByVal a() As Complex, ByVal inverse As Boolean)
        Dim n As Integer = a.Length
        Dim m As Integer = 1
        Do While m < 2 * n - 1
            m <<= 1
        Loop
        Dim sgn As Double = If(inverse, 1.0, -1.0)
        Dim chirp(n - 1) As Complex
        For k As Integer = 0 To n - 1
            ' k*k mod 2n keeps the angle exact for long records
            Dim kk As Long = (CLng(k) * k) Mod (2L * n)
            Dim ang As Double = sgn * Math.PI * kk / n
            chirp(k) = New Complex(Math.Cos(ang), Math.Sin(ang))
        Next
        Dim x(m - 1) As Complex, y(m - 1) As Complex
        For k As Integer = 0 To n - 1
            x(k) = a(k) * chirp(k)
        Next
        y(0) = Complex.Conjugate(chirp(0))
        For k As Integer = 1 To n - 1
            y(k) = Complex.Conjugate(chirp(k))
            y(m - k) = y(k)
        Next
        Radix2(x, False)
        Radix2(y, False)
        For k As Integer = 0 To m - 1
            x(k) *= y(k)
        Next
        Radix2(x, True)
        For k As Integer = 0 To n - 1
            a(k) = x(k) / m * chirp(k)
        Next
    End Sub
End Module
