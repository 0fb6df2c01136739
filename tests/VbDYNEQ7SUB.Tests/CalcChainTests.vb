' 計算の流れ：一括計算・液状化・フィルター処理・結果・印刷と、外部プログラム（stubs/ の代役）の異常終了。
' モデル：3 層 + 基盤（標高 0.0, -3.0, -7.0, -12.0 m、Vs 150/200/250/500 m/s、地下水位 -1.0 m）、
' 入力波：600 個、0.01 s、2 Hz 正弦にガウス包絡、最大 150 gal（開放基盤波 2E）。評価版なので計算はハンドラを直接呼ぶ。
Public Class CalcChainTests
    Implements IDisposable
    ''' <summary>
    ''' A fresh folder name per test object; xUnit makes a new instance for each test, and Dispose
    ''' deletes it with everything in it.
    ''' </summary>
    Private ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "i7_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Work)
        ' Ui.Messages is shared module state, so clearing it makes indexes such as Ui.Messages(2)
        ' count from this test's first message.
        Ui.Messages.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Work, True)
    End Sub

    ''' <summary>
    ''' Sets the cells from column 0 to the right, raising OnCellEndEdit after each one so the
    ''' grid's own end-of-edit handling runs as if the user had typed the value.
    ''' </summary>
    Private Shared Sub Cell(ByVal g As AEC_GRID, ByVal r As Integer, ByVal values As String())
        For c As Integer = 0 To values.Length - 1
            g.Rows(r).Cells(c).Value = values(c)
            Ui.Raise(g, "OnCellEndEdit", New DataGridViewCellEventArgs(c, r))
        Next
    End Sub

    ' 入力波ファイル（件数 時間間隔 データ…）
    Private Function WaveFile() As String
        ' Header line: the sample count, then the time step.
        Dim L As New List(Of String) From {"600 0.01"}
        For i As Integer = 0 To 599
            Dim t As Double = i * 0.01
            ' A 2 Hz sine under a Gaussian envelope centred at 3 s. Near t = 3.125 s the sine is 1
            ' and the envelope is about 0.989, giving roughly 148 gal. The value is written with
            ' four decimals in invariant culture, so the decimal mark is always a point.
            L.Add((150.0 * Math.Sin(2 * Math.PI * 2.0 * t) * Math.Exp(-((t - 3.0) / 1.2) ^ 2)).ToString("0.0000", Globalization.CultureInfo.InvariantCulture))
        Next
        Dim p As String = Path.Combine(Work, "input_wave.txt")
        File.WriteAllLines(p, L)
        Return p
    End Function

    ''' 起動してモデルを入力する（liquefaction: 液状化の判定と地震動波形の影響、kind: 構造形式の一覧 Cmb_0100 の番号、h: 照査条件の H）
    Private Function Model(Optional ByVal liquefaction As Boolean = False, Optional ByVal kind As Integer = 1, Optional ByVal h As String = "10.000") As Form1
        ' The evaluation-mode message that Form1_Load shows is answered with OK.
        Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
        f.Tsb_01.PerformClick()
        f.Chk_0101.Checked = liquefaction
        f.Chk_0105.Checked = liquefaction
        f.Chk_0102.Checked = True
        f.Tsb_02.PerformClick()
        '           標高     γt       γsat     Vs        モデル γ/γ0 α      β        K0     分割
        Cell(f.AeC_GRID3, 0, {"0.000", "18.000", "19.000", "150.000", "0", "0", "0", "0", "0.500", "0"})
        Cell(f.AeC_GRID3, 1, {"-3.000", "19.000", "19.000", "200.000", "1", "0", "0", "0", "0.500", "0"})
        Cell(f.AeC_GRID3, 2, {"-7.000", "19.000", "20.000", "250.000", "2", "0", "0", "0", "0.500", "0"})
        Cell(f.AeC_GRID3, 3, {"-12.000", "20.000", "20.000", "500.000", "0", "0", "0", "0", "0.500", "0"})
        f.Txt_0202.Text = "-1.000"
        If liquefaction Then
            f.Tsb_03.PerformClick()
            ' Three liquefaction points, which the Liquefaction test reads back as deki(0) to
            ' deki(2).
            Cell(f.AeC_GRID5, 0, {"1.500", "5", "25", "0", "する"})
            Cell(f.AeC_GRID5, 1, {"4.000", "8", "10", "0", "する"})
            Cell(f.AeC_GRID5, 2, {"5.500", "12", "5", "0", "する"})
        End If
        f.Tsb_04.PerformClick()
        f.Opb_0402.Checked = True
        ' Btn_0400 opens a file dialog, which FileStep points at the generated wave.
        Ui.Run(Sub() f.Btn_0400.PerformClick(), FileStep(WaveFile()))
        f.Tsb_09.PerformClick()
        f.Cmb_0100.SelectedIndex = kind
        ' The two rows of five fields get identical values, with h in Txt_0102 and Txt_0107;
        ' 12.000 is the value that the expected seismic coefficient formula uses.
        f.Txt_0102.Text = h : f.Txt_0103.Text = "0.800" : f.Txt_0104.Text = "0.400" : f.Txt_0105.Text = "12.000" : f.Txt_0106.Text = "1.000"
        f.Txt_0107.Text = h : f.Txt_0108.Text = "0.800" : f.Txt_0109.Text = "0.400" : f.Txt_0110.Text = "12.000" : f.Txt_0111.Text = "1.000"
        Return f
    End Function

    ''' 一括計算（保存確認には「いいえ」、結果の画面は閉じる）
    Private Shared Sub Calculate(ByVal f As Form1, ByVal ParamArray more() As Func(Of Boolean))
        ' Order matters: first the save confirmation is answered No, then the results window is
        ' closed, then any steps the caller adds.
        Dim steps As New List(Of Func(Of Boolean)) From {Ui.Answer(DialogResult.No), Close(Of Dialog1)()}
        steps.AddRange(more)
        Ui.Run(Sub() Handler(f, "実行ToolStripMenuItem_Click"), steps.ToArray())
    End Sub

    ' 一括計算：解析結果の画面（サブ層 5 = 地下水位で分割、基盤行は「-」）、帳票と BMP、出力地震波とスペクトル、照査用震度
    <Fact>
    Public Sub CalculateAll()
        Dim f As Form1 = Model()
        Calculate(f)
        Assert.True(f.Enabled)
        ' Five sub-layers: the water table splits the top layer.
        Assert.Equal(5, dsou_cnt)
        Assert.Equal({0.0, -1.0, -3.0, -7.0, -12.0}, soeplv.Take(5).Select(Function(v) Math.Round(v, 3)))
        ' The first modulus is γt/g·Vs² = 18 / 9.80665 × 150², about 41,298.
        Assert.Equal(18.0 / 9.80665 * 150 * 150, gousei0(0), 1)
        ' Row 4 is the base row, whose shear value is zero.
        Assert.Equal(0.0, sendan(4))
        Assert.InRange(ksokudo(0), 100.0, 1000.0)
        For Each n As String In {"JES00000", "JES00010", "JES00020", "JES00040"}
            Assert.True(File.Exists(InDyn(n & ".PDT")), n)
        Next
        For Each n As String In {"入力加速度波形.BMP", "地表面加速度波形1.BMP", "地表面加速度波形2.BMP", "加速度フーリエスペクトル1.BMP"}
            Assert.True(File.Exists(InDyn(n)), n)
        Next
        Assert.Equal(600, twav.ws)
        ' The seismic coefficient's first value matches the output wave's peak magnitude to two
        ' decimals.
        Assert.Equal(ksokudo(0), Math.Abs(twav.max_wav), 2)
        ' 300 spectrum points, half of the 600 samples.
        Assert.Equal(300, dafs.cnt)
        Assert.True(f.TabPage9.Visible)
        Assert.True(dfil.snd > 0.04)
        ' With H = 12, (12/10)^(-0.55) ≈ 0.905, so snd ≈ 1.610 × ac2/980 + 0.04; for example ac2 =
        ' 200 gives about 0.369.
        Assert.Equal(1.78 * (12.0 / 10) ^ (-0.55) * (dfil.ac2 / 980) + 0.04, dfil.snd, 6)
        Assert.Equal(Format(dfil.snd, "##0.000"), f.Txt_0500.Text)
        ' 出力波を名前を付けて保存（Btn_0502）：wave_ans の写し
        Dim saved As String = Path.Combine(Work, "out_wave.txt")
        ShowPage(f.Btn_0502)
        ' The file dialog comes first, then the program's completion message, answered OK.
        Ui.Run(Sub() f.Btn_0502.PerformClick(), FileStep(saved), Ui.Answer(DialogResult.OK))
        Assert.Equal(File.ReadAllBytes(InDyn("wave_ans")), File.ReadAllBytes(saved))
        f.Dispose()
    End Sub

    ' 液状化（Chk_0101/Chk_0105）：modoki_a・modoki_s の結果が液状化の画面に出て、せん断応力時刻歴は各点の最大値と合う
    <Fact>
    Public Sub Liquefaction()
        Dim f As Form1 = Model(liquefaction:=True)
        Calculate(f)
        ' One calculation point per row entered in AeC_GRID5.
        Assert.Equal(3, dcnt.cal_ns)
        Assert.True(File.Exists(InDyn("ACCEL.TXT")))
        Dim head() As String = File.ReadAllLines(InDyn("STRAS.TXT")).Take(3).ToArray()
        For i As Integer = 0 To 2
            ' Columns 13 to 24 of each of the first three STRAS.TXT lines, read with Val, must
            ' equal the stored maximum of that point.
            Assert.Equal(Val(Mid(head(i), 13, 12)), deki(i).stm)
            Assert.InRange(deki(i).stm, 0.5, 200.0)
            Assert.Equal(deki(i).stm, Math.Abs(deki(i).stm_r), 3)
            Assert.True(File.Exists(InDyn("せん断応力時刻歴" & Format(i + 1, "000") & "S.BMP")))
        Next
        ' The deepest point (5.5) must show a larger maximum than the shallowest (1.5).
        Assert.True(deki(2).stm > deki(0).stm)
        Assert.True(File.Exists(InDyn("JES00030.PDT")))
        f.Tsb_07.PerformClick()
        Assert.True(f.Tab_08.Visible)
        ' Index 1 picks the second point, which the label shows as "No.2".
        f.Cmb_d1501.SelectedIndex = 1
        Assert.Equal("No.2 せん断応力時刻歴", f.Label28.Text)
        ' せん断応力時刻歴を CSV で保存（Btn_d1501）：題の行と、時刻ごとに時刻と各点の値
        Dim csv As String = Path.Combine(Work, "stras.csv")
        ShowPage(f.Btn_d1501)
        Ui.Run(Sub() f.Btn_d1501.PerformClick(), FileStep(csv), Ui.Answer(DialogResult.OK))
        Dim rows() As String = File.ReadAllLines(csv, System.Text.Encoding.GetEncoding("shift_jis"))
        ' One title row plus one row per time step.
        Assert.Equal(twav.ws + 1, rows.Length)
        Assert.Equal("せん断応力時刻歴", rows(0))
        ' Time plus one value for each of the three points.
        Assert.Equal(4, rows(2).Split(","c).Length)
        ' rows(1) is the first time step, so the row after it starts at 0.010.
        Assert.StartsWith("0.010,", rows(2))
        f.Dispose()
    End Sub

    ' 出力波を読み込み（Btn_0500）、フィルター処理（ツールバー 9）：フィルター後の波形・フーリエスペクトル・照査用震度
    <Fact>
    Public Sub FilterTheOutputWave()
        Dim f As Form1 = Model()
        f.Tsb_05.PerformClick()
        ShowPage(f.Btn_0500)
        ' Loading through Btn_0500 replaces the output wave with the 600-sample file, with no
        ' calculation run.
        Ui.Run(Sub() f.Btn_0500.PerformClick(), FileStep(WaveFile()))
        Assert.Equal(600, twav.ws)
        ' The filter asks one question, answered No.
        Ui.Run(Sub() f.ToolStripButton9.PerformClick(), Ui.Answer(DialogResult.No))
        Assert.True(f.FILTER_SW)
        ' The filtered peak is the largest magnitude among the 600 filtered samples.
        Assert.Equal(dfil.max_gal, twav.dat2.Take(600).Max(Function(v) Math.Abs(v)), 3)
        Assert.InRange(dfil.max_gal, 1.0, Math.Abs(twav.max_wav))
        Assert.Equal(300, dafs.cnt)
        ' Filtering lowers the first spectrum value.
        Assert.True(dafs.dat2(0) < dafs.dat(0))
        Assert.Equal(1.78 * (12.0 / 10) ^ (-0.55) * (dfil.ac2 / 980) + 0.04, dfil.snd, 6)
        Assert.Equal(Format(dfil.snd, "##0.000"), f.Txt_0500.Text)
        Assert.True(File.Exists(InDyn("地表面加速度波形2.BMP")))
        f.Dispose()
    End Sub

    ' 任意指定位置の出力波（modoki_f）：標高 -3.0 m（サブ層 3 の上端）の E+F 波が出力地震波になり、地表面の波とは違う
    <Fact>
    Public Sub OutputWaveAtChosenLevel()
        Dim f As Form1 = Model()
        Calculate(f)
        ' The surface wave from the first calculation is copied before the second calculation
        ' overwrites twav.
        Dim surface() As Double = twav.dat.Take(600).ToArray()
        f.Tsb_01.PerformClick()
        f.Opt_0109.Checked = True
        f.Txt_0101.Text = "-3.000"
        Calculate(f)
        ' Choosing the level -3.0 m through Opt_0109 writes these three lines into mdat_f.dat.
        Assert.Equal({"A", "1", "3,1"}, File.ReadAllLines(InDyn("mdat_f.dat")))
        Assert.NotEqual(surface, twav.dat.Take(600))
        ' The new peak must be at least 1 and at most twice the surface peak.
        Assert.InRange(Math.Abs(twav.max_wav), 1.0, surface.Max(Function(v) Math.Abs(v)) * 2)
        f.Dispose()
    End Sub

    ' 引き戻し解析（Dialog19）：確認のメッセージ、照査用震度は省略して後で戻す、input.dat の指定行、チェックリストの解析方法
    <Fact>
    Public Sub PullBackAnalysis()
        Dim f As Form1 = Model()
        f.Tsb_01.PerformClick()
        f.Opt_0101.Checked = True
        ' Btn_0100 opens Dialog19, where Chk_0101 is ticked before OK_Button is clicked.
        Ui.Run(Sub() f.Btn_0100.PerformClick(), Close(Of Dialog19)(Sub(d) d.Chk_0101.Checked = True))
        Assert.Equal("基盤面位置-2E波（標準）", f.Opt_0108.Text)
        Ui.Run(Sub() Handler(f, "実行ToolStripMenuItem_Click"), Ui.Answer(DialogResult.No), Ui.Answer(DialogResult.OK), Close(Of Dialog1)())
        ' Index 2 is the third message after the evaluation message and the save confirmation.
        Assert.Equal("計算確認|この解析は引き戻し解析となります。また、引き戻し解析のため照査用震度の算出は省略します", Ui.Messages(2))
        Assert.Equal(1, dinf.snd)
        Assert.Contains("1, 0, 0", File.ReadAllLines(InDyn("input.dat")))
        Assert.Contains("◎解析方法                   SHAKE互換（引き戻し解析）", File.ReadAllLines(InDyn("chk_list.tmp"), System.Text.Encoding.GetEncoding("shift_jis")))
        f.Dispose()
    End Sub

    ' FLIP フォーマットの出力波（Btn_0501：件数の行、題 2 行、「時刻,値」で値は 100 倍）、スペクトルは次の計算まで空
    <Fact>
    Public Sub FlipFormatOutputWave()
        Dim f As Form1 = Model()
        Dim p As String = Path.Combine(Work, "flip_wave.txt")
        ' A padded count line, two title lines and 300 "time,value" rows at 0.02 s steps, with
        ' sin(i/10) written to four decimals.
        File.WriteAllLines(p, {"  300", "title", "title"}.Concat(Enumerable.Range(1, 300).Select(
            Function(i) (i * 0.02).ToString("0.00", Globalization.CultureInfo.InvariantCulture) & "," & Math.Sin(i / 10.0).ToString("0.0000", Globalization.CultureInfo.InvariantCulture))))
        f.Tsb_05.PerformClick()
        ShowPage(f.Btn_0501)
        Ui.Run(Sub() f.Btn_0501.PerformClick(), FileStep(p))
        Assert.True(f.READ_SW)
        Assert.Equal(300, twav.ws)
        Assert.Equal(0.02, twav.tim)
        ' Values are scaled by 100: the first is sin(0.1) × 100 ≈ 9.98 and the last is sin(30) ×
        ' 100 ≈ -98.80.
        Assert.Equal(Math.Sin(0.1) * 100.0, twav.dat(0), 2)
        Assert.Equal(Math.Sin(30.0) * 100.0, twav.dat(299), 2)
        ' At i = 110, sin(11.0) ≈ -0.99999 is written as -1.0000, so the peak magnitude is exactly
        ' 100.
        Assert.Equal(100.0, Math.Abs(twav.max_wav))
        ' Loading a wave leaves the spectrum empty until the next calculation.
        Assert.Equal(0, dafs.cnt)
        f.Dispose()
    End Sub

    ' 桟橋（tp 6）：応答スペクトルから照査用震度、Dialog12 のスペクトル、結果の画面から TRANS を保存
    <Fact>
    Public Sub ResultsSpectrumAndTransferFunction()
        Dim f As Form1 = Model(kind:=8)
        ' Txt_0131 is set to the period 0.5 that the check below looks up in the spectrum.
        f.Txt_0131.Text = "0.500" : f.Txt_0135.Text = "0.050"
        Calculate(f)
        Assert.Equal(0.5, dfil.sbs)
        ' snd is the spectrum value at the computed period within 0.0051 of 0.5, divided by 980.
        Assert.Equal(dacs.dat3(Array.FindIndex(dacs.pit, Function(t) Math.Abs(t - 0.5) < 0.0051)) / 980, dfil.snd, 2)
        Assert.Equal(Format(dfil.snd, "##0.000"), f.Txt_0500.Text)
        ShowPage(f.Btn_0504)
        Ui.Run(Sub() f.Btn_0504.PerformClick(), Close(Of Dialog12)())
        Assert.True(File.Exists(InDyn("加速度応答スペクトル3.BMP")))
        Dim saved As String = Path.Combine(Work, "trans.txt")
        File.Delete(saved)
        Ui.Run(Sub() Handler(f, "結果ToolStripMenuItem_Click"),
               Function()
                   Dim d As Dialog1 = Ui.Find(Of Dialog1)()
                   If d Is Nothing OrElse Not d.Visible Then Return False
                   ' Row 1 is the sub-layer at the water table, and row 4 is the base row, shown
                   ' as "-".
                   Assert.Equal("-1.000", d.AeC_GRID1.Rows(1).Cells(0).Value)
                   Assert.Equal("-", d.AeC_GRID1.Rows(4).Cells(4).Value)
                   ShowPage(d.Btn_Trans)
                   Ui.Run(Sub() d.Btn_Trans.PerformClick(), FileStep(saved), Ui.Answer(DialogResult.OK))
                   d.OK_Button.PerformClick()
                   Return True
               End Function)
        Assert.Equal(File.ReadAllText(InDyn("TRANS")), File.ReadAllText(saved))
        f.Dispose()
    End Sub

    ' 照査用震度の周期を範囲で指定し、その範囲に計算する周期（0.01 s 刻み）が一つもない：計算もスペクトルの画面も止まらない
    <Fact>
    Public Sub PeriodBandWithoutAnyPeriod()
        Dim f As Form1 = Model(kind:=8)
        ' With CheckBox2 ticked, periods from 0.505 to 0.508 are used. Calculated periods step by
        ' 0.01, so 0.50 and 0.51 both fall outside and none is inside.
        f.Txt_0131.Text = "0.505" : f.Txt_0138.Text = "0.508" : f.Txt_0135.Text = "0.050" : f.CheckBox2.Checked = True
        Calculate(f)
        Assert.Equal(0.0, dfil.snd)
        ShowPage(f.Btn_0504)
        Ui.Run(Sub() f.Btn_0504.PerformClick(), Close(Of Dialog12)())
        Assert.True(File.Exists(InDyn("加速度応答スペクトル3.BMP")))
        f.Dispose()
    End Sub

    ' 帳票印刷：計算後はビューアが帳票一式を受け取る（テキストにする）。未計算ならプログラムのメッセージ
    <Fact>
    Public Sub PrintReports()
        Dim f As Form1 = Model()
        Calculate(f)
        ' Deleting the text files first means their existence afterwards shows this print wrote
        ' them.
        For Each n As String In {"JES00000", "JES00010", "JES00020", "JES00040"}
            File.Delete(InDyn(n & ".txt"))
        Next
        Handler(f, "MenuItem_Print_Click")
        Assert.True(f.Enabled)
        Assert.Contains("照査用設計震度", File.ReadAllText(InDyn("JES00040.txt")))
        For Each n As String In {"JES00000", "JES00010", "JES00020"}
            Assert.True(File.Exists(InDyn(n & ".txt")), n)
        Next
        ' Without DYN_JKN.CAL the program treats the model as not calculated, so printing shows a
        ' message box instead.
        File.Delete(InDyn("DYN_JKN.CAL"))
        Ui.Run(Sub() Handler(f, "MenuItem_Print_Click"), Ui.Answer(DialogResult.OK))
        Assert.Contains(Ui.Messages, Function(m) m.Contains("未計算の為、印刷する帳票はありません。"))
        f.Dispose()
    End Sub

    ' 外部プログラムの異常終了（フィルターの高さ b が 0 以下になる H = 1 m の構造形式 tp 2、CalKh.exe が 2 で終わる）：
    ' メッセージが出て、その出力は読まない
    <Fact>
    Public Sub FailedOutsideProgramReadsNoOutput()
        Dim f As Form1 = Model(kind:=3, h:="1.000")
        ' An extra OK step answers the failure message that follows the results window.
        Calculate(f, Ui.Answer(DialogResult.OK))
        Assert.Contains(Ui.Messages, Function(m) m.Contains("出力波形の処理にて異常終了しました。"))
        Assert.True(f.Enabled)
        Assert.False(f.FILTER_SW)
        Assert.Equal(0, dafs.cnt)
        Assert.Equal("0.000", f.Txt_0500.Text)
        Assert.False(File.Exists(InDyn("sek_kh.dat")))
        f.Dispose()
    End Sub

    ' 応答解析の異常終了（密度 0 の層、AECDYNEQ.exe が 2 で終わる）：メッセージが出て、結果は読まない
    <Fact>
    Public Sub Solver_FailsOnZeroDensity_NoResultRead()
        Dim f As Form1 = Model()
        f.Tsb_02.PerformClick()
        ' Only the first three cells are overwritten, so the densities of row 1 become 0.
        Cell(f.AeC_GRID3, 1, {"-3.000", "0", "0"})
        ' dsou_cnt is shared module state, so resetting it shows that the failed run read no layer
        ' results.
        dsou_cnt = 0
        ' No Close(Of Dialog1) step is given: the results window is not expected, so the steps end
        ' after the failure message.
        Ui.Run(Sub() Handler(f, "実行ToolStripMenuItem_Click"), Ui.Answer(DialogResult.No), Ui.Answer(DialogResult.OK))
        Assert.Contains(Ui.Messages, Function(m) m.Contains("応答解析にて異常終了しました。"))
        Assert.True(f.Enabled)
        Assert.Equal(0, dsou_cnt)
        Assert.False(File.Exists(InDyn("SOEP_ANS")))
        f.Dispose()
    End Sub
End Class
