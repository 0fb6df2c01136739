' Stand-in for VIEWAEC2007.EXE, the outside report viewer and printer (a host program that cannot be
' had). It takes the report files it is given and writes each as plain text beside it (NAME.txt,
' decoded from Shift_JIS; headings, included forms and tag values one a line), instead of showing and
' printing them.
'   /PDTOPEN          the report set of the last calculation in the working folder: JES00000, JES00010,
'                     JES00020 (always written), JES00030, JES00040 (when written); or, when
'                     FLIP解析/FF.1 exists and JES00F10.PDT is the newer, the FLIP set JES00F10, JES00F20
'                     (always written), JES00F30, JES00F40
'   /PDTOPEN=FILE     that one report
' Exit 0 when done, 1 when a report that must be there is missing, 2 on other arguments.
Imports System.Text

Module VIEWAEC2007

    Function Main(ByVal args() As String) As Integer
        Return StandIn.Run("VIEWAEC2007", Sub() Show(args))
    End Function

    Private Sub Show(ByVal args() As String)
        If args.Length <> 1 OrElse Not args(0).StartsWith("/PDTOPEN", StringComparison.OrdinalIgnoreCase) Then
            Throw New StandInException(StandIn.ExitMalformed, "usage: /PDTOPEN or /PDTOPEN=FILE")
        End If
        If args(0).Length > "/PDTOPEN".Length Then
            If args(0)("/PDTOPEN".Length) <> "="c Then Throw New StandInException(StandIn.ExitMalformed, "usage: /PDTOPEN or /PDTOPEN=FILE")
            Convert(args(0).Substring("/PDTOPEN=".Length), True)
            Exit Sub
        End If
        Dim flip As Boolean = (IO.File.Exists(IO.Path.Combine("FLIP解析", "FF.1")) OrElse IO.File.Exists("FLIP解析\FF.1")) AndAlso
            IO.File.Exists("JES00F10.PDT") AndAlso
            (Not IO.File.Exists("JES00000.PDT") OrElse IO.File.GetLastWriteTimeUtc("JES00F10.PDT") > IO.File.GetLastWriteTimeUtc("JES00000.PDT"))
        If flip Then
            For Each n As String In {"JES00F10", "JES00F20"}
                Convert(n & ".PDT", True)
            Next
            For Each n As String In {"JES00F30", "JES00F40"}
                Convert(n & ".PDT", False)
            Next
        Else
            For Each n As String In {"JES00000", "JES00010", "JES00020"}
                Convert(n & ".PDT", True)
            Next
            For Each n As String In {"JES00030", "JES00040"}
                Convert(n & ".PDT", False)
            Next
        End If
    End Sub

    ' One report: the title, the stamp line, then "$M0/$M1/$N0 heading" as headings, "$0 FORM" as
    ' "[FORM]", "NN  value" as the value, and the other directives left out.
    Private Sub Convert(ByVal pdt As String, ByVal required As Boolean)
        If Not IO.File.Exists(pdt) Then
            If required Then Throw New StandInException(StandIn.ExitMissing, pdt & ": not found")
            Exit Sub
        End If
        Dim lines() As String = IO.File.ReadAllLines(pdt, StandIn.ShiftJis())
        Dim sb As New StringBuilder()
        For i As Integer = 0 To lines.Length - 1
            Dim l As String = lines(i).TrimEnd()
            If i < 2 Then
                sb.Append(l.Trim()).Append(vbLf)
            ElseIf l.StartsWith("$M") OrElse l.StartsWith("$N") Then
                sb.Append(vbLf).Append(l.Substring(Math.Min(3, l.Length)).Trim()).Append(vbLf)
            ElseIf l.StartsWith("$0") OrElse l.StartsWith("$1") Then
                sb.Append("[").Append(l.Substring(2).Trim()).Append("]").Append(vbLf)
            ElseIf l.StartsWith("$") Then
                ' $R, $H and the like only place things on the page
            ElseIf l.Length > 2 AndAlso Char.IsDigit(l(0)) AndAlso Char.IsDigit(l(1)) Then
                sb.Append("  ").Append(l.Substring(2).Trim()).Append(vbLf)
            Else
                sb.Append(l).Append(vbLf)
            End If
        Next
        IO.File.WriteAllText(IO.Path.ChangeExtension(pdt, ".txt"), sb.ToString(), StandIn.Utf8())
    End Sub
End Module
