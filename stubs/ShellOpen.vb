' Stand-in for Process.Start of a document or URL (the shell's "open"), compiled into the program:
' Mono 6.8's ShellExecute finds xdg-open but never starts it (mono/metadata/w32process-unix.c leaves
' ret False after the lookup), so on Linux the desktop opener is started here. Elsewhere it is
' Process.Start itself.
Module ShellOpenStandIn
    Public Function ShellOpen(ByVal target As String) As Process
        If Environment.OSVersion.Platform <> PlatformID.Unix Then Return Process.Start(target)
        Return Process.Start(New ProcessStartInfo("xdg-open", """" & target & """") With {.UseShellExecute = False})
    End Function
End Module
