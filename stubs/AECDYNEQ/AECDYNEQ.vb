' Stand-in for AECDYNEQ.exe, the outside response-analysis engine that the program starts in its
' working folder after writing input.dat and wave (it cannot be had, and is not rebuilt here).
' This plain stand-in computes a LINEAR one-dimensional vertical shear-wave response of the layer
' column in input.dat (density, Vs, thickness; damping fixed at the value on line 2, or the value given
' after a "-1" model code; no strain-compatible iteration) to the motion in wave, with the shared
' ShearColumn model, and writes what the program reads after it:
'   TRANS     surface / outcrop-base amplification, 0.1-10 Hz (count, then frequency and ratio in
'             15-character fields)
'   SOEP_ANS  per sub-layer top: level offset, peak acceleration, displacement, displacement relative
'             to the base, and at mid-depth peak stress, strain (%), G0, G, damping, error (12-character
'             fields; the base record has only the first four)
'   wave_ans  the surface E+F motion, or the base 2E motion in a pull-back analysis
'   ACCEL     E+F and 2E histories at the points of the first depth block (for modoki_f / modoki_a)
'   STRAS     shear-stress histories at the points of the second depth block (for modoki_s)
Imports System.Text

Module AECDYNEQ

    Private Const InFile As String = "input.dat"
    Private Const WaveFile As String = "wave"

    Function Main() As Integer
        Return StandIn.Run("AECDYNEQ", AddressOf Analyse)
    End Function

    ' Line cursor over input.dat.
    Private Class Cursor
        Private ReadOnly lines() As String
        Private pos As Integer
        Sub New(ByVal lines() As String)
            Me.lines = lines
        End Sub
        Function NextLine() As String
            If pos >= lines.Length Then Throw StandIn.Malformed(InFile, "ends early (line " & (pos + 1) & ")")
            pos += 1
            Return lines(pos - 1)
        End Function
        Function NextNumbers(ByVal least As Integer) As Double()
            Dim v() As Double = StandIn.Numbers(NextLine(), InFile)
            If v.Length < least Then Throw StandIn.Malformed(InFile, "line " & pos & " has fewer than " & least & " values")
            Return v
        End Function
        Function NextCount() As Integer
            Return StandIn.ToCount(NextNumbers(1)(0), InFile)
        End Function
        Function Rest() As Boolean
            For i As Integer = pos To lines.Length - 1
                If lines(i).Trim() <> "" Then Return True
            Next
            Return False
        End Function
    End Class

    ' A depth block of input.dat: for each sub-layer a count line and, if not 0, a list of depths.
    Private Function ReadDepths(ByVal c As Cursor, ByVal ml As Integer) As List(Of Double())
        Dim all As New List(Of Double())
        For k As Integer = 0 To ml - 1
            Dim n As Integer = c.NextCount()
            If n = 0 Then
                all.Add(New Double() {})
            Else
                Dim d() As Double = c.NextNumbers(n)
                If d.Length <> n Then Throw StandIn.Malformed(InFile, "sub-layer " & (k + 1) & ": " & n & " depths expected")
                all.Add(d)
            End If
        Next
        Return all
    End Function

    Private Sub Analyse()
        Dim c As New Cursor(StandIn.ReadLines(InFile, StandIn.ShiftJis()))
        Dim title As String = c.NextLine().Trim()
        If Not (title.StartsWith("SHAKE") OrElse title.StartsWith("DYNEQ")) Then Throw StandIn.Malformed(InFile, "first line is not SHAKE or DYNEQ")
        Dim head() As Double = c.NextNumbers(9)
        Dim ml As Integer = StandIn.ToCount(head(0), InFile)
        Dim ggs As Integer = StandIn.ToCount(head(2), InFile)
        Dim nha As Integer = CInt(head(3))
        Dim withPoints As Boolean = head(5) = 1
        Dim withStress As Boolean = head(6) = 1
        Dim soilDamping As Double = head(8)
        If ml < 2 OrElse ml > 101 Then Throw StandIn.Malformed(InFile, "sub-layer count " & ml)
        Dim pullBack As Boolean = c.NextNumbers(3)(0) = 1
        Dim motion As InputMotion
        If pullBack Then
            motion = InputMotion.Surface
        ElseIf nha >= 1 AndAlso nha <= 4 Then
            motion = CType(nha, InputMotion)
        Else
            Throw StandIn.Malformed(InFile, "input wave type " & nha)
        End If

        Dim layers(ml - 1) As ShearLayer
        For k As Integer = 0 To ml - 1
            Dim v() As Double = c.NextNumbers(5)
            layers(k) = New ShearLayer(v(0), v(1), v(2), soilDamping)
            If Not (v(0) > 0 AndAlso v(1) > 0 AndAlso v(2) >= 0) Then Throw StandIn.Malformed(InFile, "sub-layer " & (k + 1) & ": density and Vs must be above 0")
        Next
        ' Model blocks: Rayleigh line, then a code and its lines. Only "-1" changes the damping here.
        For k As Integer = 0 To ml - 1
            c.NextNumbers(2)
            Dim code As Integer = CInt(c.NextNumbers(1)(0))
            Select Case code
                Case -1
                    layers(k).Damping = c.NextNumbers(1)(0)
                Case 4, 5, 7
                    c.NextLine()
                Case 6
                Case 0
                    Dim ms As Integer = c.NextCount()
                    For i As Integer = 1 To 3 * ms
                        c.NextNumbers(1)
                    Next
                Case Else
                    Throw StandIn.Malformed(InFile, "sub-layer " & (k + 1) & ": model code " & code)
            End Select
            If layers(k).Damping < 0 Then Throw StandIn.Malformed(InFile, "negative damping")
        Next
        For g As Integer = 1 To ggs
            Dim n As Integer = c.NextCount()
            For i As Integer = 1 To n
                c.NextLine()
            Next
        Next
        Dim points As List(Of Double()) = Nothing
        Dim stressPoints As List(Of Double()) = Nothing
        If withPoints Then points = ReadDepths(c, ml)
        If withStress Then stressPoints = ReadDepths(c, ml)
        c.NextNumbers(4)
        If c.Rest() Then Throw StandIn.Malformed(InFile, "lines after the spectrum line")

        ' The motion: count, time step, peak (m/s2), then the samples, scaled to that peak.
        Dim wl() As String = StandIn.ReadLines(WaveFile, StandIn.ShiftJis())
        If wl.Length < 1 Then Throw StandIn.Malformed(WaveFile, "empty")
        Dim wh() As Double = StandIn.Numbers(wl(0), WaveFile)
        If wh.Length < 3 Then Throw StandIn.Malformed(WaveFile, "header is not count,dt,peak")
        Dim ws As Integer = StandIn.ToCount(wh(0), WaveFile)
        Dim dt As Double = wh(1)
        If ws < 2 OrElse Not (dt > 0) Then Throw StandIn.Malformed(WaveFile, "count or time step")
        If wl.Length < ws + 1 Then Throw StandIn.Malformed(WaveFile, "fewer than " & ws & " samples")
        Dim acc(ws - 1) As Double
        For i As Integer = 0 To ws - 1
            acc(i) = StandIn.ToNumber(wl(i + 1), WaveFile)
        Next
        Dim peak As Double = ShearColumn.PeakAbs(acc)
        If wh(2) > 0 AndAlso peak > 0 Then
            Dim f As Double = wh(2) * 100.0 / peak
            For i As Integer = 0 To ws - 1
                acc(i) *= f
            Next
        End If

        Dim col As New ShearColumn(layers, acc, dt, motion)
        Dim baseIdx As Integer = ml - 1

        ' TRANS
        Dim sb As New StringBuilder()
        Const nf As Integer = 200
        sb.Append(nf.ToString().PadLeft(15)).Append(vbLf)
        For i As Integer = 0 To nf - 1
            Dim hz As Double = 0.1 * Math.Pow(100.0, i / (nf - 1.0))
            sb.Append(hz.ToString("F6", StandIn.Inv).PadLeft(15)).Append(col.Amplification(hz).ToString("F6", StandIn.Inv).PadLeft(15)).Append(vbLf)
        Next
        IO.File.WriteAllText("TRANS", sb.ToString(), StandIn.ShiftJis())

        ' SOEP_ANS
        sb.Length = 0
        sb.Append(ml.ToString()).Append(vbLf)
        Dim baseDisp() As Double = col.Displacement(baseIdx, 0)
        Dim depth As Double = 0
        For k As Integer = 0 To ml - 1
            Dim disp() As Double = col.Displacement(k, 0)
            Dim rel(ws - 1) As Double
            For i As Integer = 0 To ws - 1
                rel(i) = disp(i) - baseDisp(i)
            Next
            sb.Append(StandIn.Fit(-depth, 12)).Append(StandIn.Fit(ShearColumn.PeakAbs(col.Acceleration(k, 0)), 12))
            sb.Append(StandIn.Fit(ShearColumn.PeakAbs(disp), 12)).Append(StandIn.Fit(ShearColumn.PeakAbs(rel), 12))
            If k < baseIdx Then
                Dim zm As Double = layers(k).H / 2
                sb.Append(StandIn.Fit(ShearColumn.PeakAbs(col.Stress(k, zm)), 12))
                sb.Append(StandIn.Fit(ShearColumn.PeakAbs(col.Strain(k, zm)) * 100.0, 12))
                sb.Append(StandIn.Fit(layers(k).G0, 12)).Append(StandIn.Fit(layers(k).G0, 12))
                sb.Append(StandIn.Fit(layers(k).Damping, 12)).Append(StandIn.Fit(0, 12))
            End If
            sb.Append(vbLf)
            depth += layers(k).H
        Next
        IO.File.WriteAllText("SOEP_ANS", sb.ToString(), StandIn.Utf8())

        ' the output wave
        If pullBack Then
            StandIn.WriteWave("wave_ans", col.OutcropAcceleration(baseIdx, 0), dt)
        Else
            StandIn.WriteWave("wave_ans", col.Acceleration(0, 0), dt)
        End If

        ' histories at the listed points
        If IO.File.Exists("ACCEL") Then IO.File.Delete("ACCEL")
        If IO.File.Exists("STRAS") Then IO.File.Delete("STRAS")
        If points IsNot Nothing Then
            Dim h As New PointHistories("ACCEL", 2)
            h.Dt = dt : h.Samples = ws
            For k As Integer = 0 To ml - 1
                For j As Integer = 0 To points(k).Length - 1
                    CheckDepth(points(k)(j), layers, k)
                    h.Add(k + 1, j + 1, points(k)(j), col.Acceleration(k, points(k)(j)), col.OutcropAcceleration(k, points(k)(j)))
                Next
            Next
            h.Save()
        End If
        If stressPoints IsNot Nothing Then
            Dim h As New PointHistories("STRAS", 1)
            h.Dt = dt : h.Samples = ws
            For k As Integer = 0 To ml - 1
                For j As Integer = 0 To stressPoints(k).Length - 1
                    CheckDepth(stressPoints(k)(j), layers, k)
                    h.Add(k + 1, j + 1, stressPoints(k)(j), col.Stress(k, stressPoints(k)(j)))
                Next
            Next
            h.Save()
        End If
    End Sub

    Private Sub CheckDepth(ByVal z As Double, ByVal layers() As ShearLayer, ByVal k As Integer)
        If z < -0.000001 OrElse (k < layers.Length - 1 AndAlso z > layers(k).H + 0.000001) Then
            Throw StandIn.Malformed(InFile, "point depth " & z.ToString(StandIn.Inv) & " outside sub-layer " & (k + 1))
        End If
    End Sub
End Module
