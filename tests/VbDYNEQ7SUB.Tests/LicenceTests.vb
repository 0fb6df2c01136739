' ライセンス：評価版での起動、Web認証の拒否、ユーザー登録、認証回避、ヘルプメニュー、終了。
' 認証サーバー（stubs/AECLicense2）とプロテクトキー（stubs/native/AECHSP32.c）の代役は常に拒否する。
Public Class LicenceTests
    Implements IDisposable

    ''' <summary>
    ''' The exe, AECPRO.KEY and NetKey.DAT all live in this folder.
    ''' </summary>
    Private Shared ReadOnly Bin As String = AppDomain.CurrentDomain.BaseDirectory
    Private Const RegKey As String = "Software\GARDENIA Applications\GARDENIALicense2"
    Private Const Serial As String = "CIQ86J0Z5X29"     ' 12桁、key_tbl の文字だけ

    ''' <summary>
    ''' Files from an earlier test are removed first, and the captured messages are cleared, so that
    ''' every test starts without a key.
    ''' </summary>
    Public Sub New()
        Dispose()
        Ui.Messages.Clear()
    End Sub

    ''' <summary>
    ''' xUnit creates an instance per test and disposes it afterwards, so both files are deleted
    ''' after each test as well. File.Delete does not throw when a file is absent.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(Path.Combine(Bin, "AECPRO.KEY"))
        File.Delete(Path.Combine(Bin, "NetKey.DAT"))
    End Sub

    ' 別プロセス（AutoVerUp.exe）の画面に Enter を押す。xdotool は日本語の題名を探せないので、
    ' その画面にある ASCII の名前の窓（window）で探す
    Private Shared Function PressEnterWhen(ByVal window As String) As Threading.Tasks.Task(Of Boolean)
        ' xdotool runs on the thread pool so the caller can meanwhile trigger the window. --sync
        ' waits until a visible window with a matching name appears, then it waits 2 s and sends
        ' Return. The result is True only if xdotool exits with 0 within 60 s; otherwise it is
        ' killed and the result is False.
        Return Threading.Tasks.Task.Run(
            Function()
                Using x As Process = Process.Start(New ProcessStartInfo("xdotool", "search --sync --onlyvisible --name """ & window & """ sleep 2 key Return") With {.UseShellExecute = False})
                    If x.WaitForExit(60000) Then Return x.ExitCode = 0
                    x.Kill()
                    Return False
                End Using
            End Function)
    End Function

    ' VbDYNEQ7SUB.exe を別プロセスで起動し、画面を script（bash、xdotool）で操作する。終了コード、終わらなければ -1
    Private Shared Function RunProgram(ByVal script As String) As Integer
        ' The program runs under mono from Bin, and the bash script drives its windows. Closing
        ' stdin ends the script input so bash can finish. The script gets up to 60 s, and the
        ' program another 30 s to exit; a program that does not exit is killed and gives -1.
        Using p As Process = Process.Start(New ProcessStartInfo("mono", "VbDYNEQ7SUB.exe") With {.UseShellExecute = False, .WorkingDirectory = Bin})
            Using x As Process = Process.Start(New ProcessStartInfo("bash", "-s") With {.UseShellExecute = False, .RedirectStandardInput = True})
                x.StandardInput.Write(script)
                x.StandardInput.Close()
                x.WaitForExit(60000)
            End Using
            If p.WaitForExit(30000) Then Return p.ExitCode
            p.Kill()
            Return -1
        End Using
    End Function

    ' AutoVerUp の画面で手動更新を押し、確認に Enter（はい）。日本語の名前は探せないので、見えている窓の名前を比べる
    Private Const ManualUpdate As String = "xdotool search --sync --onlyvisible --name vendor-notice > /dev/null; sleep 1" & vbLf &
        "for w in $(xdotool search --onlyvisible --name .); do" & vbLf &
        "  [ ""$(xdotool getwindowname $w)"" = 手動更新 ] && xdotool mousemove --window $w 20 10 click 1 && sleep 2 && xdotool key Return" & vbLf &
        "done" & vbLf

    ' 開いている画面 T で action を行う
    Private Shared Function [On](Of T As Form)(ByVal action As Action(Of T)) As Func(Of Boolean)
        ' Same look-up as in DialogTests; here the action goes through Ui.Act and its result is
        ' returned. The name is bracketed because On is a VB keyword.
        Return Function()
                   Dim d As T = Ui.Find(Of T)()
                   If d Is Nothing OrElse Not d.Visible Then Return False
                   Return Ui.Act(Sub() action(d))()
               End Function
    End Function

    ' AECPRO.KEY なし：評価版メッセージ、保存・印刷・履歴・計算が無効、他は使える
    <Fact>
    Public Sub StartWithoutKey_EvaluationModeDisablesSaveCalcPrint()
        Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
        ' SP_MODE -1 is the evaluation mode, and the first message is the evaluation notice,
        ' answered by the Ui.Answer given to App.Start.
        Assert.Equal(-1, SP_MODE)
        Assert.StartsWith("評価版|", Ui.Messages(0))
        ' The item name is passed as the failure message, so a failing assert shows which item is
        ' still enabled.
        For Each item As ToolStripItem In {f.MenuItem_Save, f.MenuItem_SaveAs, f.MenuItem_Print, f.MenuItem_RecentFile00,
                                           f.MenuItem_RecentFile04, f.計算ToolStripMenuItem, f.ToolStripButton3, f.ToolStripButton4, f.ToolStripButton5}
            Assert.False(item.Enabled, item.Name)
        Next
        Assert.True(f.MenuItem_New.Enabled)
        Assert.True(f.MenuItem_Open.Enabled)
        f.Dispose()
    End Sub

    ' Web認証の KEY とレジストリの利用者情報：login1 が拒否して評価版
    <Fact>
    Public Sub StartWithWebKey_ServerRefusesAndEvaluationModeStays()
        ' The second line, "2", is what NetMode takes below.
        File.WriteAllLines(Path.Combine(Bin, "AECPRO.KEY"), {"0123456789AB", "2", "0"})
        ' The registry values are read at start into g_UserID and g_PDC; PDC is stored as a DWord.
        Using k As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(RegKey & "\Wdyn_xxx")
            k.SetValue("UID", "user01")
            k.SetValue("PDC", 6, Microsoft.Win32.RegistryValueKind.DWord)
        End Using
        Try
            ' Two answers: one for the licence-authentication message and one for the evaluation
            ' notice that follows the refusal.
            Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK), Ui.Answer(DialogResult.OK))
            Assert.Equal("user01", g_UserID)
            Assert.Equal(6, g_PDC)
            Assert.Equal(2, NetMode)
            Assert.StartsWith("ライセンス認証|", Ui.Messages(0))
            Assert.StartsWith("評価版|", Ui.Messages(1))
            Assert.Equal(-1, SP_MODE)
            Assert.False(f.MenuItem_Save.Enabled)
            f.Dispose()
        Finally
            ' The subkey is removed even if an assert failed, so it cannot leak into later tests.
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(RegKey & "\Wdyn_xxx")
        End Try
    End Sub

    ' バージョン情報 → ユーザー登録（正しい形のシリアル、ID、パスワード）：サーバーが拒否し、KEY はモード -1。
    ' シリアルの行は描かれ、OK の後 Form1 はまた使える
    <Fact>
    Public Sub About_RegistrationRefusedWritesKeyInEvaluationMode()
        Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
        Dim version As String = "", shown As String = "", ink As Integer
        ' The steps run in order: the version is read and registration opened; the form is filled
        ' in mode 3 and confirmed; the two messages are answered; back in the About box, the
        ' serial label is read and its ink counted before OK.
        Ui.Run(Sub() f.MenuItem_HelpV.PerformClick(),
               [On](Of frmAbout)(Sub(a)
                                     version = a.LabelVersion.Text
                                     a.Bt_Srial.PerformClick()
                                 End Sub),
               [On](Of FrmSrial)(Sub(s)
                                     s.RdoMode3.Checked = True
                                     s.txtName.Text = "利用者" : s.txtID.Text = "user01" : s.txtPass.Text = "secret"
                                     s.TxtSrial.Text = Serial
                                     s.OK_Button.PerformClick()
                                 End Sub),
               Ui.Answer(DialogResult.OK), Ui.Answer(DialogResult.OK),
               [On](Of frmAbout)(Sub(a)
                                     shown = a.LabelSrial.Text
                                     ink = App.Ink(a.LabelSrial, a.LabelSrial.ClientRectangle)
                                     a.Bt_OK.PerformClick()
                                 End Sub))
        Assert.Contains(SystemVer, version)
        Assert.Contains(Serial, shown)
        Assert.StartsWith("ライセンス認証|", Ui.Messages(1))
        Assert.StartsWith("評価版|", Ui.Messages(2))
        Assert.Equal(-1, SP_MODE)
        ' After the refusal, the KEY file is still written, with -1 on its second line.
        Assert.Equal("-1", File.ReadAllLines(Path.Combine(Bin, "AECPRO.KEY"))(1))
        Assert.False(f.計算ToolStripMenuItem.Enabled)
        Assert.True(ink > 20, "the serial line is not drawn")
        ' The main form must be usable again after the About box is closed.
        Assert.True(f.Enabled, "Form1 stays disabled after the About box")
        f.Dispose()
    End Sub

    ' ユーザー登録の入力エラー：利用者名なし、形の違うシリアル（funChkSrial）→ メッセージ、KEY は書かない
    <Fact>
    Public Sub Registration_EmptyNameAndMalformedSerialAreRefused()
        Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
        Ui.Run(Sub() f.MenuItem_HelpV.PerformClick(),
               [On](Of frmAbout)(Sub(a) a.Bt_Srial.PerformClick()),
               [On](Of FrmSrial)(Sub(s)
                                     s.RdoMode3.Checked = True
                                     ' An empty user name gives the first input error (message 1;
                                     ' message 0 is the startup notice).
                                     s.txtName.Text = "" : s.txtID.Text = "user01" : s.txtPass.Text = "secret"
                                     s.TxtSrial.Text = Serial
                                     s.OK_Button.PerformClick()
                                 End Sub),
               Ui.Answer(DialogResult.OK),
               [On](Of FrmSrial)(Sub(s)
                                     s.txtName.Text = "利用者"
                                     ' This serial has 11 characters, one short of 12, and gives
                                     ' the second input error.
                                     s.TxtSrial.Text = "CIQ86J0Z5X2"
                                     s.OK_Button.PerformClick()
                                 End Sub),
               Ui.Answer(DialogResult.OK),
               [On](Of FrmSrial)(Sub(s) s.Cancel_Button.PerformClick()),
               [On](Of frmAbout)(Sub(a) a.Bt_OK.PerformClick()))
        Assert.StartsWith("入力エラー|利用者名", Ui.Messages(1))
        Assert.StartsWith("入力エラー|シリアル番号が正しくありません", Ui.Messages(2))
        ' Neither error may write a key file.
        Assert.False(File.Exists(Path.Combine(Bin, "AECPRO.KEY")))
        Assert.Equal(-1, SP_MODE)
        f.Dispose()
    End Sub

    ' 認証回避：NetKey.DAT なし → メッセージ、あり → NetKey_Check が拒否（SP_MODE -1、KEY は書かない）
    <Fact>
    Public Sub Avoid_WithoutOrWithNetKeyIsRefused()
        Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
        Ui.Run(Sub() f.MenuItem_HelpV.PerformClick(),
               [On](Of frmAbout)(Sub(a) a.Bt_Srial.PerformClick()),
               [On](Of FrmSrial)(Sub(s)
                                     ' The first Avoid runs while NetKey.DAT is absent.
                                     s.TxtSrial.Text = Serial
                                     s.Avoid.PerformClick()
                                 End Sub),
               Ui.Answer(DialogResult.OK), Ui.Answer(DialogResult.OK),
               [On](Of FrmSrial)(Sub(s)
                                     ' The file is written while the dialog is open, so the second
                                     ' Avoid finds it but refuses its content.
                                     File.WriteAllText(Path.Combine(Bin, "NetKey.DAT"), "0")
                                     s.Avoid.PerformClick()
                                 End Sub),
               Ui.Answer(DialogResult.OK), Ui.Answer(DialogResult.OK),
               [On](Of FrmSrial)(Sub(s) s.Cancel_Button.PerformClick()),
               [On](Of frmAbout)(Sub(a) a.Bt_OK.PerformClick()))
        ' Messages 2 and 4 are the statuses of the two attempts; each attempt produces two
        ' messages, and both are answered OK.
        Assert.Equal("ステータス|認証を回避する情報がありません。", Ui.Messages(2))
        Assert.Equal("ステータス|認証を回避する情報が正しくありません。", Ui.Messages(4))
        Assert.Equal(-1, SP_MODE)
        Assert.False(File.Exists(Path.Combine(Bin, "AECPRO.KEY")))
        f.Dispose()
    End Sub

    ' ヘルプ：操作説明.pdf は exe の横にある。最新バージョンの確認は AutoVerUp.exe を起動し、
    ' 通知サーバーがないので AutoVerUp は通信エラーを出して終わる（終了コード 3 以外）→ プログラムは続く
    <Fact>
    Public Sub HelpMenu_UpdateRunsAutoVerUpAndProgramGoesOn()
        Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
        Assert.True(File.Exists(Path.Combine(DYN_PATH, "操作説明.pdf")))
        ' The Enter task starts before the click, so it is already waiting when the AutoVerUp
        ' window appears.
        Dim press As Threading.Tasks.Task(Of Boolean) = PressEnterWhen("vendor-notice")
        f.MenuItem_Update.PerformClick()
        Assert.True(press.Result)
        ' The program must go on after AutoVerUp ends with a code other than 3.
        Assert.False(f.IsDisposed)
        f.Dispose()
    End Sub

    ' ヘルプ：操作説明、よくあるご質問、ユーザーページ、更新履歴（AutoVerUp.inf の 7 行目）と
    ' バージョン情報のリンクがデスクトップの opener（stubs/xdg-open）に渡る
    <Fact>
    Public Sub HelpMenu_LinksReachTheOpener()
        Dim log As String = Path.Combine(Bin, "opener.log")
        File.Delete(log)
        ' The Stubs folder is put first on PATH so its opener is found, and OPENER_LOG tells it
        ' where to write each link it gets.
        Environment.SetEnvironmentVariable("PATH", Stubs & ":" & Environment.GetEnvironmentVariable("PATH"))
        Environment.SetEnvironmentVariable("OPENER_LOG", log)
        Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
        Ui.Run(Sub()
                   f.MenuItem_HelpM.PerformClick()
                   f.よくあるご質問ToolStripMenuItem.PerformClick()
                   f.MenuItem_UserPage.PerformClick()
                   f.MenuItem_RevRec.PerformClick()
                   f.MenuItem_HelpV.PerformClick()
               End Sub,
               [On](Of frmAbout)(Sub(a)
                                     ' The link TextBox is clicked by raising its OnClick handler.
                                     Ui.Raise(a.TextBox4, "OnClick", EventArgs.Empty)
                                     a.Bt_OK.PerformClick()
                                 End Sub))
        ' The opener runs as separate processes, so the log is polled every 100 ms, for up to 10
        ' s, until it has five lines.
        For i As Integer = 1 To 100
            If File.Exists(log) AndAlso File.ReadAllLines(log).Length = 5 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' The links must open without any message beyond the startup notice.
        Assert.Single(Ui.Messages)
        ' Ordinal sorting makes the check independent of the order in which the links were opened.
        Assert.Equal({"HTTP://127.0.0.1:18080/public/k19/rireki.htm", "https://license.vendor.example/user/login.jsp",
                      "https://www.sample.example/", "https://www.vendor.example/public/k19/faq.htm", "操作説明.pdf"},
                     File.ReadAllLines(log).OrderBy(Function(l) l, StringComparer.Ordinal))
        f.Dispose()
    End Sub

    ' AutoVerUp の終了コード 3（新しい版があり手動更新を選ぶ）でプログラムは終わる：最新バージョンの確認から、
    ' また起動時のチェックから（このときは Form1 を出さない）
    <Fact>
    Public Sub UpdateChosenInAutoVerUp_EndsTheProgram()
        Environment.SetEnvironmentVariable("PATH", Stubs & ":" & Environment.GetEnvironmentVariable("PATH"))
        ' The notice server runs for both program runs.
        Using server As New NoticeServer()
            ' First run: the startup OK is pressed, Alt+H then U opens the update check, and
            ' ManualUpdate chooses the manual update; the program must then exit with 0.
            Assert.Equal(0, RunProgram("xdotool search --sync --onlyvisible --name ""^OK$"" sleep 2 key Return; sleep 2; xdotool key alt+h sleep 1 key u" & vbLf & ManualUpdate))
            ' With the flag True, the check runs at start-up, so the second script only has to
            ' choose the manual update.
            SaveSetting("Wdyn_xx3", "Settings", "VerCheckFlag", "True")
            Try
                Assert.Equal(0, RunProgram(ManualUpdate))
            Finally
                ' The flag is reset even on failure so the other tests start without the start-up
                ' check.
                SaveSetting("Wdyn_xx3", "Settings", "VerCheckFlag", "False")
            End Try
        End Using
    End Sub

    ' システムの終了：評価版では保存確認なしで閉じ、起動時チェックの設定を保存、次の起動で読む
    <Fact>
    Public Sub Exit_ClosesWithoutQuestionAndKeepsVersionCheckSetting()
        ' A known starting value for the start-up check flag.
        SaveSetting("Wdyn_xx3", "Settings", "VerCheckFlag", "False")
        Try
            Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
            Assert.False(f.MenuItem_NewVer.Checked)
            f.MenuItem_NewVer.PerformClick()
            Ui.Run(Sub() f.MenuItem_Exit.PerformClick())
            Assert.True(f.IsDisposed)
            ' Only the startup notice is recorded, so closing asked no save question.
            Assert.Single(Ui.Messages)
            Assert.Equal("True", GetSetting("Wdyn_xx3", "Settings", "VerCheckFlag"))
            ' 次の起動：AutoVerUp.exe false が動く（通知サーバーなし → 通信エラー）
            Dim press As Threading.Tasks.Task(Of Boolean) = PressEnterWhen("^OK$")
            f = App.Start(Ui.Answer(DialogResult.OK))
            Assert.True(press.Result)
            ' The saved flag is read back on the next start.
            Assert.True(f.MenuItem_NewVer.Checked)
            f.Dispose()
        Finally
            SaveSetting("Wdyn_xx3", "Settings", "VerCheckFlag", "False")
        End Try
    End Sub
End Class
