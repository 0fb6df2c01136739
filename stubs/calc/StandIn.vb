' Shared source of the calculation-chain stand-ins in stubs/ (AECDYNEQ.exe, modoki_f/_a/_s.exe,
' CalKh.exe, VIEWAEC2007.EXE), which stand in for the outside programs that the analysis program starts
' by name in its working folder: reading and writing the plain files they pass on, and the exit codes
' (0 done, 1 an input file missing, 2 an input file malformed).
Imports System.Globalization
Imports System.Text

''' <summary>A stand-in that cannot go on; Code is its exit code.</summary>
Public Class StandInException
    Inherits Exception
    Public ReadOnly Code As Integer
    Public Sub New(ByVal code As Integer, ByVal message As String)
        MyBase.New(message)
        Me.Code = code
    End Sub
End Class

Public Module StandIn
    Public Const ExitMissing As Integer = 1
    Public Const ExitMalformed As Integer = 2
    Public ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    Public Function ShiftJis() As Encoding
        Return Encoding.GetEncoding("shift_jis")
    End Function

    Public Function Utf8() As Encoding
        Return New UTF8Encoding(False)
    End Function

    ''' <summary>Runs body and turns its failure into an exit code with a message on stderr.</summary>
    Public Function Run(ByVal name As String, ByVal body As Action) As Integer
        Try
            body()
            Return 0
        Catch ex As StandInException
            Console.Error.WriteLine(name & ": " & ex.Message)
            Return ex.Code
        Catch ex As Exception
            Console.Error.WriteLine(name & ": " & ex.ToString())
            Return 3
        End Try
    End Function

    Public Function Malformed(ByVal file As String, ByVal what As String) As StandInException
        Return New StandInException(ExitMalformed, file & ": " & what)
    End Function

    ''' <summary>All lines of a file in the working folder; exit 1 when it is not there.</summary>
    Public Function ReadLines(ByVal file As String, ByVal enc As Encoding) As String()
        If Not IO.File.Exists(file) Then Throw New StandInException(ExitMissing, file & ": not found")
        Return IO.File.ReadAllLines(file, enc)
    End Function

    Public Function ToNumber(ByVal s As String, ByVal file As String) As Double
        Dim v As Double
        If Not Double.TryParse(s.Trim(), NumberStyles.Float, Inv, v) OrElse Double.IsNaN(v) OrElse Double.IsInfinity(v) Then
            Throw Malformed(file, "not a number: '" & s & "'")
        End If
        Return v
    End Function

    ''' <summary>The numbers of a line separated by commas, blanks or tabs.</summary>
    Public Function Numbers(ByVal line As String, ByVal file As String) As Double()
        Dim parts() As String = line.Split(New Char() {","c, " "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
        Dim v(parts.Length - 1) As Double
        For i As Integer = 0 To parts.Length - 1
            v(i) = ToNumber(parts(i), file)
        Next
        Return v
    End Function

    Public Function ToCount(ByVal v As Double, ByVal file As String) As Integer
        If v < 0 OrElse v <> Math.Floor(v) OrElse v > 10000000 Then Throw Malformed(file, "bad count " & v.ToString(Inv))
        Return CInt(v)
    End Function

    ''' <summary>v right-aligned in width characters with as many decimals (up to 4) as fit, at least one blank in front.</summary>
    Public Function Fit(ByVal v As Double, ByVal width As Integer) As String
        For d As Integer = 4 To 0 Step -1
            Dim s As String = v.ToString("F" & d, Inv)
            If s.Length < width Then Return s.PadLeft(width)
        Next
        Return v.ToString("0.00E+00", Inv).PadLeft(width)
    End Function

    ''' <summary>The output-wave file: " ws" and dt as "0.00", then one value (gal) a line.</summary>
    Public Sub WriteWave(ByVal file As String, ByVal values() As Double, ByVal dt As Double)
        Dim sb As New StringBuilder()
        sb.Append(" " & values.Length.ToString(Inv) & "         " & dt.ToString("0.00", Inv) & " ").Append(vbLf)
        For Each v As Double In values
            sb.Append(v.ToString("0.000000", Inv)).Append(vbLf)
        Next
        IO.File.WriteAllText(file, sb.ToString(), Utf8())
    End Sub

    ''' <summary>A wave as count, dt, then count values, in any mix of commas, blanks and lines.</summary>
    Public Function ReadWave(ByVal file As String, ByVal enc As Encoding, ByRef dt As Double) As Double()
        Dim tokens As New List(Of Double)
        For Each line As String In ReadLines(file, enc)
            tokens.AddRange(Numbers(line, file))
        Next
        If tokens.Count < 2 Then Throw Malformed(file, "no count and time step")
        Dim n As Integer = ToCount(tokens(0), file)
        If n < 1 Then Throw Malformed(file, "no samples")
        If tokens.Count < n + 2 Then Throw Malformed(file, "fewer than " & n & " samples")
        dt = tokens(1)
        Return tokens.GetRange(2, n).ToArray()
    End Function
End Module

''' <summary>
''' The histories the response solver leaves for the point programs (ACCEL, STRAS): a header
''' "NAME,points,samples,dt", one line "subLayer,pointNo,depth" per point (both numbers from 1, as
''' input.dat lists the points), then one line per time step with the values of every point, each point
''' having Width values.
''' </summary>
Public Class PointHistories
    Public ReadOnly Name As String
    Public ReadOnly Width As Integer
    Public Dt As Double
    Public Samples As Integer
    Public ReadOnly Layer As New List(Of Integer)
    Public ReadOnly Point As New List(Of Integer)
    Public ReadOnly Depth As New List(Of Double)
    Public ReadOnly Values As New List(Of Double()())

    Public Sub New(ByVal name As String, ByVal width As Integer)
        Me.Name = name : Me.Width = width
    End Sub

    Public Sub Add(ByVal layer As Integer, ByVal point As Integer, ByVal depth As Double, ByVal ParamArray histories As Double()())
        Me.Layer.Add(layer) : Me.Point.Add(point) : Me.Depth.Add(depth) : Values.Add(histories)
    End Sub

    Public Function IndexOf(ByVal layer As Integer, ByVal point As Integer) As Integer
        For i As Integer = 0 To Me.Layer.Count - 1
            If Me.Layer(i) = layer AndAlso Me.Point(i) = point Then Return i
        Next
        Throw Malformed(Name, "no point " & layer & "," & point)
    End Function

    Public Sub Save()
        Using w As New IO.StreamWriter(Name, False, StandIn.Utf8())
            w.NewLine = vbLf
            w.WriteLine(Name & "," & Layer.Count & "," & Samples & "," & Dt.ToString("R", StandIn.Inv))
            For i As Integer = 0 To Layer.Count - 1
                w.WriteLine(Layer(i) & "," & Point(i) & "," & Depth(i).ToString("R", StandIn.Inv))
            Next
            Dim sb As New StringBuilder()
            For t As Integer = 0 To Samples - 1
                sb.Length = 0
                For i As Integer = 0 To Layer.Count - 1
                    For j As Integer = 0 To Width - 1
                        If sb.Length > 0 Then sb.Append(","c)
                        sb.Append(Values(i)(j)(t).ToString("G7", StandIn.Inv))
                    Next
                Next
                w.WriteLine(sb.ToString())
            Next
        End Using
    End Sub

    Public Shared Function Load(ByVal name As String, ByVal width As Integer) As PointHistories
        Dim lines() As String = StandIn.ReadLines(name, StandIn.Utf8())
        Dim h As New PointHistories(name, width)
        If lines.Length < 1 Then Throw Malformed(name, "empty")
        Dim head() As String = lines(0).Split(","c)
        If head.Length <> 4 OrElse head(0) <> name Then Throw Malformed(name, "bad header")
        Dim p As Integer = StandIn.ToCount(StandIn.ToNumber(head(1), name), name)
        h.Samples = StandIn.ToCount(StandIn.ToNumber(head(2), name), name)
        h.Dt = StandIn.ToNumber(head(3), name)
        If lines.Length < 1 + p + h.Samples Then Throw Malformed(name, "short file")
        For i As Integer = 0 To p - 1
            Dim v() As Double = StandIn.Numbers(lines(1 + i), name)
            If v.Length <> 3 Then Throw Malformed(name, "bad point line " & (i + 1))
            Dim hist(width - 1)() As Double
            For j As Integer = 0 To width - 1
                ReDim hist(j)(h.Samples - 1)
            Next
            h.Add(CInt(v(0)), CInt(v(1)), v(2), hist)
        Next
        For t As Integer = 0 To h.Samples - 1
            Dim v() As Double = StandIn.Numbers(lines(1 + p + t), name)
            If v.Length <> p * width Then Throw Malformed(name, "bad time line " & (t + 1))
            For i As Integer = 0 To p - 1
                For j As Integer = 0 To width - 1
                    h.Values(i)(j)(t) = v(i * width + j)
                Next
            Next
        Next
        Return h
    End Function
End Class
