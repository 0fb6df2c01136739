' Stand-in for notepad.exe, the host's text editor that Dialog14 starts to show psi_list.txt or
' acc_list.txt. It hands the file it is given to the desktop opener (xdg-open) and ends with
' the opener's exit code (2 when no file is given).
Imports System.Diagnostics

Module Notepad
    Function Main(args As String()) As Integer
        If args.Length = 0 Then
            Console.Error.WriteLine("notepad: no file given")
            Return 2
        End If
        Dim opener As New ProcessStartInfo("xdg-open", """" & String.Join(" ", args).Replace("""", "\""") & """")
        opener.UseShellExecute = False
        Using p As Process = Process.Start(opener)
            p.WaitForExit()
            Return p.ExitCode
        End Using
    End Function
End Module
