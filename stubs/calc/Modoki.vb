' Stand-in for the outside point programs modoki_f.exe, modoki_a.exe and modoki_s.exe, which the
' program starts after the response engine to take histories out at the points that mdat_f.dat,
' mdat_a.dat and mdat_s.dat name (one source; the program's own file name says which one it is):
'   modoki_f  mdat_f.dat ("A" for E+F or "E" for 2E, "1", "subLayer,pointNo") + ACCEL
'             -> wave_ans, the motion at the chosen level, overwriting the surface wave
'   modoki_a  mdat_a.dat ("A", count, "subLayer,pointNo,..." lines) + ACCEL -> ACCEL.TXT, peak E+F
'             accelerations (gal)
'   modoki_s  mdat_s.dat ("S", count, same lines) + STRAS -> STRAS.TXT, peak shear stress (kN/m2)
' ACCEL.TXT and STRAS.TXT: one line per point with the point number in characters 1-12 and the peak
' absolute value in 13-24, then one line per time step with the time in characters 1-12 and point n in
' characters 12n+1 to 12n+12 (points 51 on go to a second line, starting at character 1).
Imports System.Text

Module Modoki

    Function Main() As Integer
        Dim kind As String = IO.Path.GetFileNameWithoutExtension(Reflection.Assembly.GetEntryAssembly().Location)
        Return StandIn.Run(kind, Sub() Extract(kind.Substring(kind.Length - 1)))
    End Function

    ' The (subLayer, pointNo) pairs of an mdat file whose first line is one of marks.
    Private Function ReadPairs(ByVal file As String, ByVal marks As String, ByRef mark As String) As List(Of Integer())
        Dim lines() As String = StandIn.ReadLines(file, StandIn.ShiftJis())
        If lines.Length < 2 Then Throw StandIn.Malformed(file, "no mark and count")
        mark = lines(0).Trim()
        If mark.Length <> 1 OrElse Not marks.Contains(mark) Then Throw StandIn.Malformed(file, "mark '" & mark & "'")
        Dim n As Integer = StandIn.ToCount(StandIn.ToNumber(lines(1), file), file)
        Dim pairs As New List(Of Integer())
        For i As Integer = 2 To lines.Length - 1
            Dim v() As Double = StandIn.Numbers(lines(i), file)
            If v.Length Mod 2 <> 0 Then Throw StandIn.Malformed(file, "odd number of values on line " & (i + 1))
            For j As Integer = 0 To v.Length - 1 Step 2
                pairs.Add(New Integer() {CInt(v(j)), CInt(v(j + 1))})
            Next
        Next
        If pairs.Count <> n OrElse n < 1 Then Throw StandIn.Malformed(file, n & " points announced, " & pairs.Count & " listed")
        Return pairs
    End Function

    Private Sub Extract(ByVal kind As String)
        Dim mark As String = ""
        Select Case kind
            Case "f"
                Dim pairs As List(Of Integer()) = ReadPairs("mdat_f.dat", "AE", mark)
                Dim h As PointHistories = PointHistories.Load("ACCEL", 2)
                Dim i As Integer = h.IndexOf(pairs(0)(0), pairs(0)(1))
                StandIn.WriteWave("wave_ans", h.Values(i)(If(mark = "A", 0, 1)), h.Dt)
            Case "a"
                Dim pairs As List(Of Integer()) = ReadPairs("mdat_a.dat", "A", mark)
                WritePeaks("ACCEL.TXT", PointHistories.Load("ACCEL", 2), pairs)
            Case "s"
                Dim pairs As List(Of Integer()) = ReadPairs("mdat_s.dat", "S", mark)
                WritePeaks("STRAS.TXT", PointHistories.Load("STRAS", 1), pairs)
            Case Else
                Throw New StandInException(StandIn.ExitMalformed, "unknown program name")
        End Select
    End Sub

    Private Sub WritePeaks(ByVal file As String, ByVal h As PointHistories, ByVal pairs As List(Of Integer()))
        Dim sel As New List(Of Double())
        For Each p As Integer() In pairs
            sel.Add(h.Values(h.IndexOf(p(0), p(1)))(0))
        Next
        Dim sb As New StringBuilder()
        For n As Integer = 0 To sel.Count - 1
            sb.Append((n + 1).ToString().PadLeft(12)).Append(StandIn.Fit(ShearColumn.PeakAbs(sel(n)), 12)).Append(vbLf)
        Next
        For t As Integer = 0 To h.Samples - 1
            sb.Append(StandIn.Fit((t + 1) * h.Dt, 12))
            For n As Integer = 0 To sel.Count - 1
                If n = 50 Then sb.Append(vbLf)
                sb.Append(StandIn.Fit(sel(n)(t), 12))
            Next
            sb.Append(vbLf)
        Next
        IO.File.WriteAllText(file, sb.ToString(), StandIn.Utf8())
    End Sub
End Module
