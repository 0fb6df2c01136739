' Stand-in for psi.exe, the outside program that the wave tools (Dialog9, Dialog14) start in
' DYN_PATH to get the velocity and its PSI value from an acceleration record.
' Reads psi_acc.txt ("N,dt", then N accelerations in gal), integrates the acceleration to
' velocity by the trapezoid rule from v=0, removes the mean of the velocity, and writes
' psi_vel.txt (N lines, cm/s) and psi.out (line 1: PSI = Sqrt(Σ v²·dt), cm/s^0.5).
' Ends with 1 when psi_acc.txt is missing and 2 when it is malformed, writing nothing then.
Imports System.Globalization
Imports System.IO
Imports System.Text

Module Psi
    Function Main() As Integer
        If Not File.Exists("psi_acc.txt") Then
            Console.Error.WriteLine("psi: psi_acc.txt not found")
            Return 1
        End If
        Dim inv As CultureInfo = CultureInfo.InvariantCulture
        Dim tokens As New List(Of String)
        For Each line As String In File.ReadAllLines("psi_acc.txt", Encoding.GetEncoding("shift_jis"))
            For Each t As String In line.Split(New Char() {","c, " "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                tokens.Add(t)
            Next
        Next
        Dim n As Integer
        Dim dt As Double
        If tokens.Count < 2 OrElse Not Integer.TryParse(tokens(0), NumberStyles.Integer, inv, n) _
            OrElse Not Double.TryParse(tokens(1), NumberStyles.Float, inv, dt) _
            OrElse n < 1 OrElse dt <= 0 OrElse tokens.Count < n + 2 Then
            Console.Error.WriteLine("psi: psi_acc.txt is malformed (N,dt then N values)")
            Return 2
        End If
        Dim acc(n - 1) As Double
        For i As Integer = 0 To n - 1
            If Not Double.TryParse(tokens(i + 2), NumberStyles.Float, inv, acc(i)) Then
                Console.Error.WriteLine("psi: sample " & (i + 1) & " is not a number")
                Return 2
            End If
        Next

        ' 台形積分で速度へ、平均を除去
        Dim vel(n - 1) As Double
        For i As Integer = 1 To n - 1
            vel(i) = vel(i - 1) + (acc(i - 1) + acc(i)) * 0.5 * dt
        Next
        Dim mean As Double = 0
        For i As Integer = 0 To n - 1
            mean += vel(i)
        Next
        mean /= n
        Dim sum As Double = 0
        Dim sb As New StringBuilder
        For i As Integer = 0 To n - 1
            vel(i) -= mean
            sum += vel(i) * vel(i) * dt
            sb.AppendLine(vel(i).ToString("0.00000000", inv))
        Next
        File.WriteAllText("psi_vel.txt", sb.ToString())
        File.WriteAllText("psi.out", Math.Sqrt(sum).ToString("0.000000", inv) & Environment.NewLine)
        Return 0
    End Function
End Module
