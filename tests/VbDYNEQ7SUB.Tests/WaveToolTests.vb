' Drives each wave tool dialog through load, compute, save and print, checking results against
' sine waves whose response is known. Each Fact passes the name of a private Shared job to Fresh,
' which runs it in a new AppDomain. There, RunJob creates the work folder, sets the system path,
' initialises dinf and the NS, EW and AS wave stores, then invokes the job by reflection.
' Exceptions inside that domain come back as domain data and are asserted in Fresh.
' Loader_RejectsCountZero alone runs in the test's own domain after normal startup.
Imports System.Reflection
Imports Vb_DYNEQ7_SUB.My

' 波形ツール：SMAC-B2フィルタ、速度のPSI値、2成分合成波-角度補正、加速度応答スペクトル、加速度フーリエスペクトル。
' 波形ファイル（件数,時間間隔 と 600 個、0.01 s、1 Hz 正弦）をここで作り、画面のボタンとファイル選択から読む。
' 計算ボタンはハンドラの先頭で評価版（SP_MODE = -1）を判定する。起動（Form1_Load）がライセンスを判定して
' 評価版にするので、計算の試験はその判定の後ろから始める：起動を通っていない新しい AppDomain で、起動が
' 行うデータの初期化（dinf 他の Init）だけをして画面を開く（Fresh）。SP_MODE には触れない。
Public Class WaveToolTests
    ''' <summary>
    ''' The same folder is used by every job and by Loader_RejectsCountZero, and it is created again
    ''' inside each AppDomain.
    ''' </summary>
    Private Shared ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "wave_tool_tests")
    Private Shared ReadOnly Sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")

    ''' job を新しい AppDomain（起動もライセンス判定もまだ）で行う
    Private Shared Sub Fresh(ByVal job As String)
        Application.DoEvents()      ' X への接続はこちらで先に開く（新しい AppDomain で最初に開くと Mono では失敗することがある）
        ' The new domain reuses the current setup information, so it resolves the same assemblies,
        ' while its shared fields start untouched because startup has never run there.
        Dim d As AppDomain = AppDomain.CreateDomain(job, Nothing, AppDomain.CurrentDomain.SetupInformation)
        Try
            ' The job name travels as domain data because DoCallBack only accepts a parameterless
            ' delegate.
            d.SetData("job", job)
            d.DoCallBack(AddressOf RunJob)
            ' A non-empty error slot fails the test and shows the full exception text from inside
            ' the domain.
            Assert.True(d.GetData("error") Is Nothing, CStr(d.GetData("error")))
        Finally
            ' Unloading in Finally drops the domain's shared state even when the job fails, so no
            ' job sees another job's wave data.
            AppDomain.Unload(d)
        End Try
    End Sub

    Private Shared Sub RunJob()
        Dim here As AppDomain = AppDomain.CurrentDomain
        Try
            Directory.CreateDirectory(Work)
            MyApplication.Set_SysPath()
            dinf.Init() : dwav_NS.Init() : dwav_EW.Init() : dwav_AS.Init()
            ' Jobs are found as non-public Shared methods by name, so they must stay Private
            ' Shared and parameterless; NameOf at the callers keeps the names in step.
            GetType(WaveToolTests).GetMethod(CStr(here.GetData("job")), BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, Nothing)
        Catch ex As TargetInvocationException
            here.SetData("error", ex.InnerException.ToString())
        Catch ex As Exception
            here.SetData("error", ex.ToString())
        End Try
    End Sub

    ''' 波形ファイル：count 個、0.01 s、amp·sin(2π·1Hz·t)
    Private Shared Function WaveFile(ByVal name As String, ByVal amp As Double, Optional ByVal count As Integer = 600) As String
        ' For count 600 the header is 600,0.01 and sample i is amp·sin(2π·i·0.01), which gives six
        ' 1 Hz cycles; at i = 25 the value equals amp, and at i = 50 it is 0.
        Dim L As New List(Of String) From {count & ",0.01"}
        For i As Integer = 0 To count - 1
            L.Add((amp * Math.Sin(2 * Math.PI * i * 0.01)).ToString("0.00000000", Globalization.CultureInfo.InvariantCulture))
        Next
        Dim p As String = Path.Combine(Work, name)
        File.WriteAllLines(p, L)
        Return p
    End Function

    ''' ボタンを押す（steps はそこで開く画面への応答）
    Private Shared Sub Press(ByVal b As Button, ByVal ParamArray steps() As Func(Of Boolean))
        Ui.Run(Sub() b.PerformClick(), steps)
    End Sub

    ''' 名前を付けて保存（保存先を選び、作成の確認に OK）して、その行を返す
    Private Shared Function Save(ByVal b As Button, ByVal name As String) As String()
        Dim p As String = Path.Combine(Work, name)
        ' The file is deleted first so that the returned lines cannot come from an earlier run.
        File.Delete(p)
        Press(b, FileStep(p), Ui.Answer(DialogResult.OK))
        Return File.ReadAllLines(p, Sjis)
    End Function

    ''' 印刷：帳票の代役（VIEWAEC2007.EXE）が WAVE_EDIT.PDT を受け取り、テキストにした行
    Private Shared Function Print(ByVal b As Button) As String()
        ' As in Save, the old text is removed so that only this press can produce it.
        File.Delete(InDyn("WAVE_EDIT.txt"))
        Press(b)
        Return File.ReadAllLines(InDyn("WAVE_EDIT.txt"))
    End Function

    ' SMAC-B2フィルタ：読込、CalKh.exe（モード 99）で補正、補正後の波形を描いて保存、印刷
    <Fact>
    Public Sub Dialog7_SmacB2()
        Fresh(NameOf(Smac))
    End Sub

    Private Shared Sub Smac()
        Dim d As New Dialog7
        d.Show()
        Press(d.Button1, FileStep(WaveFile("acc.txt", 100.0)))
        File.Delete(InDyn("補正後の波形.BMP"))
        Press(d.Btn_0601)
        Dim smac() As String = File.ReadAllLines(InDyn("SMAC_OUT2"))
        Assert.Equal(600, smac.Length)
        ' 代役の計器フィルタ（10 Hz、h 0.7）は 1 Hz をほぼそのまま通す
        Assert.InRange(Math.Abs(dwav_AS.max_wav), 95.0, 105.0)
        Assert.True(File.Exists(InDyn("補正後の波形.BMP")))
        Dim saved() As String = Save(d.Button2, "smac.txt")
        Assert.Equal(601, saved.Length)
        Assert.Equal("600,0.01", saved(0))
        Assert.Equal(Val(smac(300).Split(","c)(1)), Val(saved(301)), 6)
        Assert.Contains(Print(d.Print), Function(l) l.Contains("SMAC-B2相当フィルター"))
        Press(d.OK_Button)
        ' The count covers only messages raised in this AppDomain, since its shared state started
        ' empty.
        Assert.Equal(1, Ui.Messages.Count)
    End Sub

    ' 速度のPSI値：読込、psi.exe で速度と PSI、保存、印刷
    <Fact>
    Public Sub Dialog9_VelocityPsi()
        Fresh(NameOf(Psi))
    End Sub

    Private Shared Sub Psi()
        Dim d As New Dialog9
        d.Show()
        Press(d.Button1, FileStep(WaveFile("acc.txt", 100.0)))
        Press(d.Btn_0601)
        ' v = 15.915(1-cos2πt) から平均を除くと振幅 15.915 の余弦、PSI = √(15.915²·0.5·6 s) = 27.57
        Assert.Equal(100 / (2 * Math.PI) * Math.Sqrt(3.0), dwav_AS.max, 1)
        Assert.Equal(100 / (2 * Math.PI), Math.Abs(dwav_AS.max_wav), 1)
        Dim saved() As String = Save(d.Button2, "vel.txt")
        Assert.Equal(601, saved.Length)
        Assert.Equal("600,0.01", saved(0))
        Assert.Equal(dwav_AS.dat(300), Val(saved(301)), 6)
        Assert.Contains(Print(d.Print), Function(l) l.Contains("速度のPSI値：" & Format(dwav_AS.max, "")))
        Press(d.OK_Button)
        Assert.Equal(1, Ui.Messages.Count)
    End Sub

    ' 2成分合成波-角度補正：NS（100 gal）と EW（50 gal）、角度 90 度、加速度最大の角度、PSI 最大の角度、保存、印刷、詳細。
    '    件数の違う EW はメッセージを出して NS を消す。
    <Fact>
    Public Sub Dialog14_AngleCorrection()
        Fresh(NameOf(Angle))
    End Sub

    Private Shared Sub Angle()
        ' The ':' separator is the Unix form; putting Stubs first makes programs there win over
        ' others of the same name for anything this domain starts.
        Environment.SetEnvironmentVariable("PATH", Stubs & ":" & Environment.GetEnvironmentVariable("PATH"))
        Environment.SetEnvironmentVariable("OPENER_LOG", Path.Combine(Work, "opener.log"))
        ' A leftover log would end the wait after Button1 at once, so it is removed here.
        File.Delete(Path.Combine(Work, "opener.log"))
        Dim d As New Dialog14
        d.Show()
        Press(d.Btn_007, FileStep(WaveFile("ns.txt", 100.0)))
        ' EW with 500 samples against NS with 600 clears NS; loading NS again then mismatches the
        ' 500-sample EW and clears EW, so the messages sit at fixed indexes 0 and 1.
        Press(d.Btn_006, FileStep(WaveFile("ew500.txt", 50.0, 500)), Ui.Answer(DialogResult.OK))
        Assert.Equal("注意|2成分の波形時間が異なります。NS波を初期化しました。", Ui.Messages(0))
        Press(d.Btn_007, FileStep(WaveFile("ns.txt", 100.0)), Ui.Answer(DialogResult.OK))
        Assert.Equal("注意|2成分の波形時間が異なります。EW波を初期化しました。", Ui.Messages(1))
        Press(d.Btn_006, FileStep(WaveFile("ew.txt", 50.0)))
        ' 補正の前の保存は、メッセージだけでファイルを作らない
        Press(d.Btn_002, Ui.Answer(DialogResult.OK))
        Assert.Equal("名前を付けて保存|未計算の為、保存する波形はありません。", Ui.Messages(2))
        ' 角度 90 度：EW そのもの
        d.txt_rad.Text = "90"
        Press(d.Btn_004)
        Assert.Equal(50.0, Math.Abs(dwav_AS.max_wav), 3)
        Dim saved() As String = Save(d.Btn_002, "as90.txt")
        Assert.Equal(601, saved.Length)
        Assert.Equal(dwav_EW.dat(25), Val(saved(26)), 6)
        ' 加速度最大：atan(50/100) = 26.6 度、最大 √(100²+50²) = 111.803
        Press(d.Btn_005)
        Assert.Equal("26.6", dwav_AS.title)
        Assert.Equal(Math.Sqrt(12500.0), Math.Abs(dwav_AS.max_wav), 3)
        Dim acc() As String = File.ReadAllLines(InDyn("acc_list.txt"))
        ' There is one line per degree from 0 to 179, and at 0 degrees the maximum equals the NS
        ' amplitude, 100.000.
        Assert.Equal(180, acc.Length)
        Assert.Equal("0,100.000", acc(0))
        Dim polar() As String = File.ReadAllLines(InDyn("WAVE_360.PZK"))
        ' This counts the lines after the marker line in WAVE_360.PZK.
        Assert.Equal(72, polar.Length - 1 - Array.IndexOf(polar, "D 72 0 5 0xFF0000 0 0 1"))
        ' PSI 最大：psi.exe を 0～179 度と最大の角度で 181 回、1 度刻みで 27 度
        Press(d.Btn_003, Ui.Answer(DialogResult.OK))
        Assert.Contains("(最大方向:27度)", Ui.Messages.Last())
        Assert.Equal("27", dwav_AS.title)
        Dim list() As String = File.ReadAllLines(InDyn("psi_list.txt"))
        Assert.Equal(180, list.Length)
        Assert.Equal("27," & Format(dwav_AS.max, "0.0"), list(27))
        Assert.Contains(Print(d.Print), Function(l) l.Contains("速度のPSI値が最大となるN軸角度補正：27度"))
        ' 詳細：メモ帳（代役）がデスクトップの opener に psi_list.txt を渡す
        Press(d.Button1)
        Dim log As String = Path.Combine(Work, "opener.log")
        ' The log may not exist yet when Button1 returns, so it is polled 100 times at 100 ms,
        ' about 10 s; if it never appears, ReadAllText fails the test.
        For i As Integer = 1 To 100
            If File.Exists(log) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal(InDyn("psi_list.txt"), File.ReadAllText(log).Trim())
        Press(d.Btn_001)
        Assert.Equal(5, Ui.Messages.Count)
    End Sub

    ' 加速度応答スペクトル：読込、画面の中で計算（h 0.05）、保存、印刷
    <Fact>
    Public Sub Dialog16_ResponseSpectrum()
        Fresh(NameOf(Spectrum))
    End Sub

    Private Shared Sub Spectrum()
        Dim d As New Dialog16
        d.Show()
        Press(d.Button3, FileStep(WaveFile("acc.txt", 100.0)))
        Press(d.Btn_0601)
        ' 周期 0.1 + i·0.01 s（600 件のとき 600 周期）、0.1 s ではほぼ最大加速度、1 Hz の正弦には周期 1 s 付近で共振
        Dim saved() As String = Save(d.Button2, "spectrum.txt")
        ' The file holds two header lines, then one line per period.
        Assert.Equal(2 + 600, saved.Length)
        Assert.Equal("減衰定数=0.05", saved(1))
        Dim rows = saved.Skip(2).Select(Function(l) l.Split(","c).Select(Function(v) Val(v)).ToArray()).ToArray()
        Assert.Equal(0.1, rows(0)(0), 6)
        ' At 0.1 s, far below the 1 s period of the input, the response stays close to the 100 gal
        ' input.
        Assert.InRange(rows(0)(1), 95.0, 115.0)
        Dim peak = rows.OrderByDescending(Function(r) r(1)).First()
        Assert.InRange(peak(0), 0.95, 1.05)
        Assert.True(peak(1) > 500.0)
        Assert.Contains(Print(d.Print), Function(l) l.Contains("加速度応答スペクトル"))
        ' 32768 件を超える波形は読まず、その後の計算は何もしない（前の波形の配列で件数だけ大きいまま計算しない）
        Dim big As String = Path.Combine(Work, "big.txt")
        ' A header count of 40000 exceeds 32768, so the file is refused before its data lines
        ' matter.
        File.WriteAllLines(big, {"40000,0.01", "1.0", "2.0"})
        Press(d.Button3, FileStep(big), Ui.Answer(DialogResult.OK))
        Assert.Equal("異常終了|32768件以上の波形ﾌｧｲﾙは読み込み出来ません。", Ui.Messages.Last())
        Press(d.Btn_0601)
        Press(d.Button1)
        Assert.Equal(2, Ui.Messages.Count)
    End Sub

    ' 加速度フーリエスペクトル：読込、CalKh.exe（モード -1）、保存、印刷
    <Fact>
    Public Sub Dialog20_FourierSpectrum()
        Fresh(NameOf(Fourier))
    End Sub

    Private Shared Sub Fourier()
        Dim d As New Dialog20
        d.Show()
        Press(d.Button3, FileStep(WaveFile("acc.txt", 100.0)))
        Press(d.Btn_0601)
        ' N/2 = 300 点、1 Hz（k = 6）で |Σa·e^-iωt|·dt = 100·600/2·0.01 = 300 gal·s
        Dim saved() As String = Save(d.Button2, "fourier.txt")
        Assert.Equal("加速度フーリエスペクトル", saved(0))
        Assert.Equal(1 + 300, saved.Length)
        Dim peak = saved.Skip(1).Select(Function(l) l.Split(","c).Select(Function(v) Val(v)).ToArray()).OrderByDescending(Function(r) r(1)).First()
        Assert.Equal(1.0, peak(0), 6)
        Assert.Equal(300.0, peak(1), 1)
        Assert.Contains(Print(d.Print), Function(l) l.Contains("加速度フーリエスペクトル"))
        Press(d.Button1)
        Assert.Equal(1, Ui.Messages.Count)
    End Sub

    ' 読込：件数 0 の波形ファイルは「読み込み出来ません」（起動した評価版のまま）
    <Fact>
    Public Sub Loader_RejectsCountZero()
        ' This test does not pass through RunJob, which is otherwise where Work gets created.
        Directory.CreateDirectory(Work)
        Ui.Messages.Clear()
        Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
        Dim p As String = Path.Combine(Work, "count0.txt")
        File.WriteAllLines(p, {"0,0.01", "1.0", "2.0"})
        Dim d As New Dialog9
        d.Show()
        Press(d.Button1, FileStep(p), Ui.Answer(DialogResult.OK))
        Assert.Equal("異常終了|波形ﾌｧｲﾙが読み込み出来ません。", Ui.Messages.Last())
        d.Close()
        f.Dispose()
    End Sub
End Class
