' Sets the program folder and version before the splash screen appears, then at startup may run an
' external updater and stop the application when it reports exit code 3. OnInitialize calls
' Set_SysPath before the base initialization, so SystemVer is filled before the splash form reads
' it. VerCheck needs that order too, because it starts the updater by a relative name.
Namespace My
    ' 次のイベントは MyApplication に対して利用できます:
    ' Startup:アプリケーションが開始されたとき、スタートアップ フォームが作成される前に発生します。
    Partial Friend Class MyApplication

        ' スプラッシュ表示の前に、プログラムのパスとバージョンを設定
        Protected Overrides Function OnInitialize(ByVal commandLineArgs As System.Collections.ObjectModel.ReadOnlyCollection(Of String)) As Boolean
            Call Set_SysPath()
            Return MyBase.OnInitialize(commandLineArgs)
        End Function

        ' 新しいバージョンの確認（終了コード 3 で終了）
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' Cancelling here ends the application before the startup form is created.
            If VerCheck() = False Then e.Cancel = True
        End Sub

        ' DYN_PATH = プログラムのフォルダ（カレントディレクトリにする）、SystemVer = SYSVER.DAT の1行目
        Friend Shared Sub Set_SysPath()
            DYN_PATH = System.IO.Path.GetDirectoryName(GetType(MyApplication).Assembly.Location)
            ' Changing the current directory makes the relative names "SYSVER.DAT" and
            ' "AutoVerUp.exe" resolve inside the program folder.
            ChDir(DYN_PATH)
            If System.IO.File.Exists("SYSVER.DAT") Then
                Using sr As New System.IO.StreamReader("SYSVER.DAT", System.Text.Encoding.GetEncoding("Shift_JIS"))
                    SystemVer = sr.ReadLine()
                End Using
            End If
        End Sub

        ' 起動時のバージョンチェック（Form1_Closed で保存した VerCheckFlag）  False:終了する
        Friend Shared Function VerCheck() As Boolean
            ' The default "False" means the updater is not run until a value has been stored.
            g_VerCheckFlag = CBool(GetSetting("Wdyn_xx3", "Settings", "VerCheckFlag", "False"))
            If g_VerCheckFlag = True Then
                Dim p As Process = Diagnostics.Process.Start("AutoVerUp.exe", "false")
                ' Startup blocks until the updater process exits.
                p.WaitForExit()
                Dim ret As Integer = p.ExitCode
                p.Dispose()
                ' Only exit code 3 stops the application; any other code lets startup continue.
                If ret = 3 Then Return False
            End If
            Return True
        End Function
    End Class
End Namespace
