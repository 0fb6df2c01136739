' Each test starts a NoticeServer set up for its case (or none, so nothing listens), runs the test
' exe under mono in a child process with a scenario name, and checks the child's exit code and the
' lines the driver printed: window captions, grid rows, dialog captions and "message caption|text"
' lines. Run puts the stubs folder first on PATH and points OPENER_LOG at a temp file, so Opened
' can read back what the program handed to the desktop opener. The tests share that log file and
' the server's fixed listener prefix; xUnit runs classes of one collection one after another
' rather than side by side.
Imports System.Diagnostics

' The updater's jobs, each run from Module1.Main with its own input, in a process of its own
' (Driver.vb), against the update server of the settings file.
<Collection("AutoVerUp")>
Public Class AutoVerUpTests
    ''' <summary>
    ''' The test assembly's folder: the child's working directory, and where setup.log is written by
    ''' the setup run.
    ''' </summary>
    Private Shared ReadOnly Bin As String = AppDomain.CurrentDomain.BaseDirectory
    Private Shared ReadOnly OpenerLog As String = Path.Combine(Path.GetTempPath(), "autoverup-opener.log")

    ' runs the driver; returns its exit code and what it printed
    Private Shared Function Run(ByVal server As NoticeServer, ByVal ParamArray args() As String) As Tuple(Of Integer, String)
        ' Clears the previous test's opener log, so Opened only sees what this run opened.
        File.Delete(OpenerLog)
        ' The arguments are joined with single spaces and no quoting, so each one must be a single
        ' token.
        Dim info As New ProcessStartInfo("mono", "AutoVerUp.Tests.exe " & String.Join(" ", args)) With {
            .WorkingDirectory = Bin, .UseShellExecute = False, .RedirectStandardOutput = True}
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        info.EnvironmentVariables("OPENER_LOG") = OpenerLog
        ' The stubs folder is five levels above bin, and it goes ahead of the existing PATH so its
        ' programs are found first; ":" is the Unix path separator.
        info.EnvironmentVariables("PATH") = Path.GetFullPath(Path.Combine(Bin, "../../../../../stubs")) & ":" & info.EnvironmentVariables("PATH")
        Using p As Process = Process.Start(info)
            ' Reading stdout to its end before waiting keeps the child from blocking on a full
            ' pipe; ReadToEnd returns only once the child closes its output.
            Dim output As String = p.StandardOutput.ReadToEnd()
            ' A 60-second cap on the wait, checked as an assertion.
            Assert.True(p.WaitForExit(60000))
            Return Tuple.Create(p.ExitCode, output)
        End Using
    End Function

    ''' <summary>
    ''' Waits up to 3 s (30 × 100 ms) for the opener log to appear. It returns an empty string if
    ''' the log never appears, so a missing open shows up as a failed Contains check.
    ''' </summary>
    Private Shared Function Opened() As String
        For i As Integer = 1 To 30
            If File.Exists(OpenerLog) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return If(File.Exists(OpenerLog), File.ReadAllText(OpenerLog), "")
    End Function

    <Fact>
    Public Sub CheckWithNewerVersionOpensTheWindow()
        Using server As New NoticeServer() With {.Version = "7.2.0"}
            ' The server offers 7.2.0, newer than the program's 7.1.0 caption, so the notice
            ' window opens. "close" prints its caption and clicks Button2, and exit code 0 is
            ' expected.
            Dim r = Run(server, "close", "false")
            Assert.Contains("window 照査用震度算出  Ver7.1.0 のお知らせ", r.Item2) ' the window was up, and 閉じる ended it
            Assert.Equal(0, r.Item1)
        End Using
    End Sub

    <Fact>
    Public Sub CheckWithSameVersionEndsWithoutWindow()
        Using server As New NoticeServer() With {.Version = "7.1.0"}
            ' With the same version, "check" has no window to wait for. No "message" line may be
            ' printed, so no MessageBox came up at all.
            Dim r = Run(server, "check", "false")
            Assert.Equal(0, r.Item1)
            Assert.DoesNotContain("message", r.Item2)
        End Using
    End Sub

    <Fact>
    Public Sub CheckWithServerUnreachableShowsErrorAndEnds()
        ' No server is started, so the connection to the update server fails and only the error
        ' message box is expected.
        Dim r = Run(Nothing, "check", "false")
        Assert.Contains("message サーバー通信エラー|最新バージョン番号の取得ができませんでした.", r.Item2)
    End Sub

    ' without "false" the window opens; its notice fetch fails: the message, then the program ends with code 5
    <Fact>
    Public Sub WindowWithServerUnreachableShowsErrorAndEnds()
        Dim r = Run(Nothing, "check")
        Assert.Contains("message サーバー通信エラー|お知らせの取得ができませんでした.", r.Item2)
        Assert.Equal(5, r.Item1)
    End Sub

    <Fact>
    Public Sub WindowFillsBothListsAndRowsOpenTheirNotices()
        Using server As New NoticeServer()
            ' "lists" prints both grids, clicks DataGridView1 row 0 and the first code-2 row of
            ' DataGridView2 (closing and printing each Dialog1), clicks the code-5 row, then the
            ' link label.
            Dim r = Run(server, "lists")
            Dim lines As String() = r.Item2.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim page As String = "HTTP://127.0.0.1:18080/public/k19/rireki.htm#"
            Assert.Equal({"DataGridView1 2026/12/01|7.2.0|【重要】重要な修正|表示|未更新|" & page & "|1",
                          "DataGridView1 2026/10/01|7.0.0|機能追加|表示|更新済|" & page & "|0"},
                         lines.Where(Function(l) l.StartsWith("DataGridView1")).Select(Function(l) Text.RegularExpressions.Regex.Replace(l, "#\d+", "#")).ToArray())
            ' DataGridView2 is only counted; its one row checked by value is the code-5 row, which
            ' carries its own page URL.
            Assert.Equal(3, lines.Count(Function(l) l.StartsWith("DataGridView2")))
            Assert.Contains("DataGridView2 2026/11/01||セミナー案内|表示||HTTP://127.0.0.1:18080/seminar.htm|5", lines)
            ' Only the two rows that open Dialog1 print a "dialog" line; the code-5 row and the
            ' link hand their targets to the opener instead.
            Assert.Equal({"dialog 2026/12/01 のお知らせ Ver7.2.0", "dialog 2026/09/01 のお知らせ"},
                         lines.Where(Function(l) l.StartsWith("dialog")).ToArray())
            Dim urls As String = Opened()
            Assert.Contains("HTTP://127.0.0.1:18080/seminar.htm", urls)
            Assert.Contains("https://www.vendor-notice.example/", urls)
        End Using
    End Sub

    <Fact>
    Public Sub RefreshLoadsTheListsAnew()
        Using server As New NoticeServer()
            Dim lines As String() = Run(server, "refresh").Item2.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
            ' Column 1 of each DataGridView1 row is the version, so the refreshed list must again
            ' hold both page versions in page order.
            Assert.Equal({"7.2.0", "7.0.0"}, lines.Where(Function(l) l.StartsWith("DataGridView1")).Select(Function(l) l.Split("|"c)(1)).ToArray())
            Assert.Equal(3, lines.Count(Function(l) l.StartsWith("DataGridView2")))
        End Using
    End Sub

    <Fact>
    Public Sub ManualUpdateOpensTheNoticePageAndEndsWithCode3()
        Using server As New NoticeServer()
            Dim r = Run(server, "manual")
            ' Button3, answered Yes, ends the program with code 3 after giving the notice page to
            ' the opener.
            Assert.Equal(3, r.Item1)
            Assert.Contains("message 最新版へ更新|", r.Item2)
            Assert.Contains("HTTP://127.0.0.1:18080/public/k19/rireki.htm", Opened())
        End Using
    End Sub

    <Fact>
    Public Sub AutoUpdateDownloadsAndStartsTheSetupWithCode3()
        ' Deletes the log from an earlier run so the wait below can only find a fresh one.
        File.Delete(Path.Combine(Bin, "setup.log"))
        ' The served download is this test exe itself. When the updater starts it as UPDATE.exe
        ' with /SILENT, Driver.Main writes setup.log and exits.
        Using server As New NoticeServer() With {.Download = File.ReadAllBytes(Path.Combine(Bin, "AutoVerUp.Tests.exe"))}
            Dim r = Run(server, "auto")
            Assert.Equal(3, r.Item1)
            Assert.Contains("message 最新版へ更新|セットアップを開始します", r.Item2)
            ' Polls up to 10 s (100 × 100 ms), because the setup process runs on after the driver
            ' process has ended.
            For i As Integer = 1 To 100
                If File.Exists(Path.Combine(Bin, "setup.log")) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Equal("UPDATE.exe /SILENT", File.ReadAllText(Path.Combine(Bin, "setup.log")))
        End Using
    End Sub

    <Fact>
    Public Sub CancelStopsTheDownload()
        ' With SlowDownload the server never completes the body, so the download is still running
        ' when Button5 is clicked. The driver then prints "cancelled" with whether UPDATE.exe
        ' exists, and no message box may follow.
        Using server As New NoticeServer() With {.SlowDownload = True}
            Dim r = Run(server, "cancel")
            Assert.Contains("cancelled", r.Item2)
            Assert.DoesNotContain("message", r.Item2)
            Assert.Equal(0, r.Item1)
        End Using
    End Sub
End Class
