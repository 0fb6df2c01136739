' FLIP解析ナビゲータ（Tab_06）：データ読込み～解析実行～結果表示～液状化～設計震度～変換・印刷。
' データは FLIP データファイル（3 層 + 基盤、標高 2.0～-8.0 m、節点 1～6 左列・7～12 右列）と
' 入力波（400 個、0.01 s、2.5 Hz 正弦 200 gal）をここで作り、画面のボタンとファイル選択から読む。
Public Class FlipTests
    ''' <summary>
    ''' Scratch folder for the generated FLIP data and wave files; Navigator creates it before
    ''' writing.
    ''' </summary>
    Private Shared ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "flip_tests")
    ''' <summary>
    ''' The FLIP data file is written in Shift-JIS, the same encoding the tests use to read the
    ''' program's Japanese outputs.
    ''' </summary>
    Private Shared ReadOnly Sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")
    ''' <summary>
    ''' Invariant culture keeps the decimal point a dot whatever the machine's locale.
    ''' </summary>
    Private Shared ReadOnly Inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture

    ''' <summary>
    ''' Builds a fixed-column line: each value is right-aligned in w characters, with doubles as
    ''' "0.00" and everything else via CStr. For example, C(5, 3, 1) gives "    3    1" and C(10,
    ''' 98.0) gives "     98.00". A value wider than w is not cut.
    ''' </summary>
    Private Shared Function C(ByVal w As Integer, ByVal ParamArray v() As Object) As String
        Dim s As String = ""
        For Each x As Object In v
            s &= If(TypeOf x Is Double, CDbl(x).ToString("0.00", Inv), CStr(x)).PadLeft(w)
        Next
        Return s
    End Function

    ''' FLIP データファイル（gma1 = 第 1 層の Gma）
    Private Shared Function FlipFile(ByVal gma1 As Double) As String
        ' The material block describes three soil materials with numbers 1–3, whose Gma comes from
        ' g(); only material 1 takes the parameter. The same block is appended again after the
        ' elements.
        Dim mate As New List(Of String) From {"MATE"}
        Dim g() As Double = {gma1, 76000.0, 125000.0}
        Dim r() As Double = {1.8, 1.9, 2.0}
        For m As Integer = 1 To 3
            mate.AddRange({C(5, m, 1), C(10, 98.0, g(m - 1)), C(10, r(m - 1)), C(10, 0.33), C(10, 0.0, 35.0)})
        Next
        ' Material 4 (type 7) carries 400.0, which later shows up as the base layer's Vs,
        ' dsou_F(3).vs.
        mate.AddRange({C(5, 4, 7), C(10, 0.0, 400.0, 2.0)})
        Dim L As New List(Of String) From {"1-D column", "HIST", "HIST" & C(16, 1), "# for 24", C(10, 1) & C(5, 3, 1)}
        L.AddRange(mate)
        L.Add("COOR")
        ' Twelve nodes in two columns: x is 0 for nodes 1–6 and 1 for nodes 7–12, and y = 2.0 -
        ' 2*((n-1) Mod 6). So node 1 sits at 2.0, node 4 at -4.0, node 6 at -8.0, and node 7 again
        ' at 2.0.
        For n As Integer = 1 To 12
            L.Add(C(5, n) & Space(5) & C(10, CDbl(If(n > 6, 1, 0)), 2.0 - 2 * ((n - 1) Mod 6)))
        Next
        L.AddRange({"", "ELEM", "#", C(5, 0, 0, 2)})
        Dim em() As Integer = {1, 1, 2, 2, 3}
        ' Element e joins nodes e, e+1, e+7 and e+6; element 1 is 1-2-8-7. Materials 1,1,2,2,3
        ' give the boundaries 2, -2, -6 and -8 that the tests expect.
        For e As Integer = 1 To 5
            L.Add(C(5, e, em(e - 1), e, e + 1, e + 7, e + 6))
        Next
        ' Element 6 uses material 4 and joins the two bottom nodes, 6 and 12.
        L.Add(C(5, 6, 4, 6, 12))
        L.AddRange(mate)
        ' The string "0.01" goes through CStr unchanged, so the time step keeps its exact text.
        ' The 400 steps match the wave file.
        L.AddRange({"#---ACCMAX-----ACCFA-NWRI------TMST------TMED-IFSW", C(10, 2.0, 1.0), "#", C(5, 400) & C(10, "0.01"), "LOOP" & C(10, 400), "NEXT", "END"})
        ' The Gma value is part of the file name (for example col40500.dat or col0.dat), so the
        ' normal and failing runs do not overwrite each other.
        Dim p As String = Path.Combine(Work, "col" & gma1.ToString(Inv) & ".dat")
        File.WriteAllLines(p, L, Sjis)
        Return p
    End Function

    ''' 入力波（簡易形式：件数 時間間隔 データ…）
    Private Shared Function WaveFile() As String
        ' The header gives the sample count and the step. With 2.5 Hz and 0.01 s, one period is 40
        ' samples, and i = 10 gives 200·sin(π/2) = 200.000, the peak the tests expect.
        Dim L As New List(Of String) From {"400 0.01"}
        For i As Integer = 1 To 400
            L.Add((200.0 * Math.Sin(2 * Math.PI * 2.5 * i * 0.01)).ToString("0.000", Inv))
        Next
        Dim p As String = Path.Combine(Work, "wave.txt")
        File.WriteAllLines(p, L)
        Return p
    End Function

    ''' 起動し、FLIP解析ナビゲータで プログラム選択・FLIP解析ファイル・入力波形 を読む
    Private Shared Function Navigator(ByVal gma1 As Double) As Form1
        ' The work folder must exist before FlipFile and WaveFile write into it.
        Directory.CreateDirectory(Work)
        Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
        f.Opt_0103.Checked = True
        f.Tsb_06.PerformClick()
        ' The FLIP executable has to be present under DYN_PATH; the assert message shows the path
        ' that was searched.
        Dim flip As String = Path.Combine(DYN_PATH, "FLIP解析", "FLIP.exe")
        Assert.True(File.Exists(flip), flip)
        ' The order matters: program first, then the data file (whose Dialog11 is closed), then
        ' the input wave (whose Dialog3 is closed).
        Ui.Run(Sub() f.Btn_0615.PerformClick(), FileStep(flip))
        Ui.Run(Sub() f.Btn_0601.PerformClick(), FileStep(FlipFile(gma1)), Close(Of Dialog11)())
        Ui.Run(Sub() f.Btn_0604.PerformClick(), FileStep(WaveFile()), Close(Of Dialog3)())
        Return f
    End Function

    ' プログラム選択、FLIP解析ファイル読込み（柱状図）、土層図、Vs の編集
    <Fact>
    Public Sub ChooseProgramReadFileEditVs()
        Dim f As Form1 = Navigator(40500.0)
        ' Leaving the tab and coming back must keep the chosen program, both in the text box and
        ' as the first line of EXE_NAME.DAT.
        f.Tsb_01.PerformClick()
        f.Tsb_06.PerformClick()
        Assert.Equal(Path.Combine(DYN_PATH, "FLIP解析", "FLIP.exe"), f.Txt_0608.Text)
        Assert.Equal(f.Txt_0608.Text, File.ReadAllLines(Path.Combine(DYN_PATH, "FLIP解析", "EXE_NAME.DAT"))(0))
        ' Four boundaries come from the node levels 2, -2, -6 and -8 of the generated file.
        Assert.Equal(4, dcnt_F.ds)
        Assert.Equal({2.0, -2.0, -6.0, -8.0}, Enumerable.Range(0, 4).Select(Function(i) dsou_F(i).hl))
        Assert.Equal(6, dsou_cnt_F)
        Assert.Equal(400.0, dsou_F(3).vs)
        Assert.Equal(17.6, dsou_F(0).ra)
        Assert.Equal(0.0, detc_F.wl)
        Assert.Equal(2.0, dinf.wv_lev_F)
        Ui.Run(Sub() f.Btn_0602.PerformClick(), Close(Of Dialog11)())
        ' A Vs typed into Dialog13 must reach both the layer data and column 6 of the main form's
        ' grid.
        Ui.Run(Sub() f.Btn_0603.PerformClick(),
               Close(Of Dialog13)(Sub(d) d.AeC_GRID3.Rows(0).Cells(0).Value = "150.000"))
        Assert.Equal(150.0, dsou_F(0).vs)
        Assert.Equal("150.000", f.AeC_GRID8.Rows(0).Cells(6).Value)
        f.Dispose()
    End Sub

    ' 入力波の読込みと表示（FLIP解析ファイルの最大値・件数・間隔と一致、警告なし）
    <Fact>
    Public Sub LoadAndShowInputWave()
        Dim f As Form1 = Navigator(40500.0)
        ' 400 samples with peak 200 match what WaveFile wrote.
        Assert.Equal(400, dcnt_F.ws)
        Assert.Equal(200.0, dwav_F.max_wav)
        Ui.Run(Sub() f.Btn_0606.PerformClick(),
               Close(Of Dialog3)(Sub(d)
                                     Assert.Equal("200", d.TextBox2.Text)
                                     Assert.Equal("400", d.TextBox1.Text)
                                     ' Label1 stays hidden, so the loaded wave raised no warning.
                                     Assert.False(d.Label1.Visible)
                                 End Sub))
        Assert.Equal("200", f.Txt_0601.Text)
        f.Dispose()
    End Sub

    ' 解析実行と結果表示（地表の最大加速度は ff.24 の波形と一致、τ ≒ Gma・γ）
    <Fact>
    Public Sub RunAndShowResults()
        Dim f As Form1 = Navigator(40500.0)
        Ui.Run(Sub() f.Btn_0607.PerformClick())
        ' The form must be enabled again once the run has finished.
        Assert.True(f.Enabled)
        Assert.Contains("STRS               1         3", File.ReadAllLines(Path.Combine(DYN_PATH, "FLIP解析", "FLIP_CAL.dat")))
        Assert.True(File.Exists(Path.Combine(DYN_PATH, "FLIP解析", "FF.1")))
        Assert.Equal(400, twav_F.ws)
        Assert.Equal(6, dsou_cnt_F)
        ' The surface wave's peak must match the first entry of ksokudo_F within ±0.1%.
        Assert.InRange(Math.Abs(twav_F.max_wav), ksokudo_F(0) * 0.999, ksokudo_F(0) * 1.001)
        Assert.InRange(ksokudo_F(0), 100.0, 2000.0)
        ' Shear stress must be close to Gma × strain / 100 within ±2%. For example, a strain of
        ' 0.01 gives 40500 × 0.0001 = 4.05.
        Assert.InRange(sendan_F(0), 40500.0 * hizumi_F(0) / 100 * 0.98, 40500.0 * hizumi_F(0) / 100 * 1.02)
        ' The displacement of the sixth point is exactly zero.
        Assert.Equal(0.0, sheni_F(5))
        ' The peak of the first stress time history equals the stored maximum to three decimals.
        Assert.Equal(sendan_F(0), Enumerable.Range(0, 400).Max(Function(i) Math.Abs(ssendan_F(0, i))), 3)
        Assert.Equal(Format(twav_F.max_wav, "0.000"), f.Txt_0602.Text)
        Assert.Contains("CALSTR_F.PZK", File.ReadAllText(Path.Combine(DYN_PATH, "JES00F20.PDT"), Sjis))
        Ui.Run(Sub() f.Btn_0608.PerformClick(),
               Close(Of Dialog4)(Sub(d)
                                     ' Dialog4 formats values as "##0.000", and its row 5, column
                                     ' 4 shows "-".
                                     Assert.Equal(Format(mslv_F(2), "##0.000"), d.AeC_GRID1.Rows(2).Cells(0).Value)
                                     Assert.Equal(Format(ksokudo_F(0), "##0.000"), d.AeC_GRID1.Rows(0).Cells(1).Value)
                                     Assert.Equal("-", d.AeC_GRID1.Rows(5).Cells(4).Value)
                                 End Sub))
        f.Dispose()
    End Sub

    ' 単重設定、土質設定（判定点 1 つ）、液状化の予測・判定（τmax は FLIP 解析結果の層から）
    <Fact>
    Public Sub UnitWeightSoilLiquefaction()
        Dim f As Form1 = Navigator(40500.0)
        Ui.Run(Sub() f.Btn_0607.PerformClick())
        ' Unit weight rs of the first layer is set to 8 in Dialog10.
        Ui.Run(Sub() f.Btn_0609.PerformClick(), Close(Of Dialog10)(Sub(d) d.AeC_GRID1.Rows(0).Cells(1).Value = "8.000"))
        Assert.Equal(8.0, dsou_F(0).rs)
        Ui.Run(Sub() f.Btn_0610.PerformClick(),
               Close(Of Dialog2)(Sub(d)
                                     ' One judgement point gets columns 0–4 filled, and
                                     ' AEC_RowCount = 1 makes it the only row counted, so ns
                                     ' becomes 1.
                                     For Each v In {(0, "3.000"), (1, "8.0"), (2, "10.000"), (3, "0.000"), (4, "する")}
                                         d.AeC_GRID5.Rows(0).Cells(v.Item1).Value = v.Item2
                                     Next
                                     d.AeC_GRID5.AEC_RowCount = 1
                                 End Sub))
        Assert.Equal(1, dcnt_F.ns)
        Ui.Run(Sub() f.Btn_0611.PerformClick(), Close(Of Dialog5)())
        ' The τmax of the point is taken from sendan_F(1), the second entry of the run result.
        Assert.Equal(sendan_F(1), deki_F(0).stm)
        Assert.True(File.Exists(Path.Combine(DYN_PATH, "JES00F30.PDT")))
        f.Dispose()
    End Sub

    ' フィルター設定、震度算出（CalKh）、処理波形表示
    <Fact>
    Public Sub FilterSeismicCoefficientProcessedWave()
        Dim f As Form1 = Navigator(40500.0)
        Ui.Run(Sub() f.Btn_0607.PerformClick())
        ' Dialog8 is opened and closed before the seismic-coefficient step.
        Ui.Run(Sub() f.Btn_0612.PerformClick(), Close(Of Dialog8)())
        Ui.Run(Sub() f.Btn_0613.PerformClick(), Close(Of Dialog6)())
        Assert.True(File.Exists(Path.Combine(DYN_PATH, "JES00F40.PDT")))
        ' The seismic coefficient shown after Btn_0613 must be positive.
        Assert.True(Val(f.Txt_0604.Text) > 0)
        Ui.Run(Sub() f.Btn_0614.PerformClick(), Close(Of Dialog6)())
        f.Dispose()
    End Sub

    ' FLIP の帳票一式の印刷、FLIP解析 → 等価線形解析 の変換
    <Fact>
    Public Sub PrintFlipReportsAndConvert()
        Dim f As Form1 = Navigator(40500.0)
        Ui.Run(Sub() f.Btn_0607.PerformClick())
        Ui.Run(Sub() f.Btn_0611.PerformClick(), Close(Of Dialog5)())
        ' 評価版では印刷メニューが使えないので、そのハンドラを直接呼ぶ
        Dim print = GetType(Form1).GetMethod("MenuItem_Print_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Ui.Run(Sub() print.Invoke(f, {f.MenuItem_Print, EventArgs.Empty}))
        Assert.Contains("(FLIP解析) 地震応答解析", File.ReadAllText(Path.Combine(DYN_PATH, "JES00F20.txt")))
        Assert.True(File.Exists(Path.Combine(DYN_PATH, "JES00F10.txt")))
        ' The conversion switches to the equivalent-linear mode (Opt_0101, keisan 0, Tab_02 shown)
        ' and copies the FLIP layers into dsou.
        f.Btn_0616.PerformClick()
        Assert.True(f.Opt_0101.Checked)
        Assert.Equal(0, dinf.keisan)
        Assert.True(f.Tab_02.Visible)
        Assert.Equal(4, dcnt.ds)
        Assert.Equal({2.0, -2.0, -6.0, -8.0}, Enumerable.Range(0, 4).Select(Function(i) dsou(i).hl))
        ' Each of the first three layers gets sb 2.0, and the base gets 0.
        Assert.Equal({2.0, 2.0, 2.0, 0.0}, Enumerable.Range(0, 4).Select(Function(i) dsou(i).sb))
        Assert.Equal(400.0, dsou(3).vs)
        ' The third boundary, -6 m, appears in the equivalent-linear grid with three decimals.
        Assert.Equal("-6.000", f.AeC_GRID3.Rows(2).Cells(0).Value)
        f.Dispose()
    End Sub

    ' FLIP解析の異常終了（Gma = 0 の層）：メッセージが出て、結果は読まない
    <Fact>
    Public Sub FailedRunReadsNoResult()
        Dim f As Form1 = Navigator(0.0)
        ' Both counts are cleared before the run, so anything a failed run read back would show up
        ' as a non-zero value.
        dsou_cnt_F = 0
        twav_F.ws = 0
        Ui.Messages.Clear()
        ' The error message box is answered OK.
        Ui.Run(Sub() f.Btn_0607.PerformClick(), Ui.Answer(DialogResult.OK))
        Assert.Contains(Ui.Messages, Function(m) m.Contains("FLIP解析にて異常終了しました"))
        Assert.True(f.Enabled)
        Assert.Equal(0, dsou_cnt_F)
        Assert.Equal(0, twav_F.ws)
        f.Dispose()
    End Sub
End Class
