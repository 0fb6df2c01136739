' Event handlers of Form1 that tidy input fields, export result waves, draw and save waveform
' plots, and compute acceleration response spectra. smac_b2 writes the analysis wave file,
' optionally corrected by CalKh.exe. wave_read loads the output wave wave_ans into twav, and
' wave_disp and wave_in_bmp draw plots and save them as BMP files. ospe_cal detrends a wave and
' calls ospe_sa at 991 periods, filling dacs and, for Index 2, the seismic coefficient in dfil.
' State is shared through dwav, twav, dinf, dfil, dacs and dcnt, and files are opened by relative
' name after switching to DYN_PATH.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "上書き保存"
    Private Sub MenuItem_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_Save.Click, ToolStripButton3.Click
        save_Click()
    End Sub
#End Region

    Private Sub 照査用震度算出条件ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 照査用震度算出条件ToolStripMenuItem.Click
        ' The menu item reuses the toolbar button's Click handler, so both paths run the same
        ' code.
        Tsb_09.PerformClick()
    End Sub

#Region "入力欄（最初のクリックで全選択、数値欄は離れる時に書式を整える）"
    Private Sub Txt_0101_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Txt_0101.MouseDown, Txt_0102.MouseDown, Txt_0103.MouseDown, Txt_0104.MouseDown, Txt_0105.MouseDown, Txt_0106.MouseDown, Txt_0107.MouseDown, Txt_0108.MouseDown, Txt_0109.MouseDown, Txt_0110.MouseDown, Txt_0111.MouseDown, Txt_0112.MouseDown, Txt_0113.MouseDown, Txt_0114.MouseDown, Txt_0115.MouseDown, Txt_0116.MouseDown, Txt_0117.MouseDown, Txt_0118.MouseDown, Txt_0119.MouseDown, Txt_0120.MouseDown, Txt_0121.MouseDown, Txt_0122.MouseDown, Txt_0123.MouseDown, Txt_0124.MouseDown, Txt_0125.MouseDown, Txt_0126.MouseDown, Txt_0127.MouseDown, Txt_0128.MouseDown, Txt_0129.MouseDown, Txt_0130.MouseDown, Txt_0131.MouseDown, Txt_0132.MouseDown, Txt_0133.MouseDown, Txt_0134.MouseDown, Txt_0135.MouseDown, Txt_0136.MouseDown, Txt_0137.MouseDown, Txt_0138.MouseDown,
                                                                                                              Txt_0201.MouseDown, Txt_0202.MouseDown, Txt_0203.MouseDown, Txt_0204.MouseDown, Txt_0300.MouseDown, Txt_0301.MouseDown, Txt_0400.MouseDown, Txt_0401.MouseDown, Txt_0402.MouseDown,
                                                                                                              Txt_0503.MouseDown, Txt_0504.MouseDown, Txt_0505.MouseDown, Txt_0506.MouseDown, Txt_0507.MouseDown, Txt_d1501.MouseDown, Txt_d1502.MouseDown
        ' Select_Mode is shared with the LostFocus handlers: only the first click after entering a
        ' field selects everything, later clicks place the caret normally, and leaving the field
        ' resets the flag.
        Dim txt As TextBox
        txt = CType(sender, TextBox)

        If Select_Mode = False Then
            txt.SelectAll()
            Select_Mode = True
        End If
    End Sub

    ' 実数の入力欄
    Private Sub Txt_0101_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_0101.LostFocus, Txt_0102.LostFocus, Txt_0103.LostFocus, Txt_0104.LostFocus, Txt_0105.LostFocus, Txt_0106.LostFocus, Txt_0107.LostFocus, Txt_0108.LostFocus, Txt_0109.LostFocus, Txt_0110.LostFocus, Txt_0111.LostFocus, Txt_0112.LostFocus, Txt_0113.LostFocus, Txt_0114.LostFocus, Txt_0115.LostFocus, Txt_0116.LostFocus, Txt_0118.LostFocus, Txt_0119.LostFocus, Txt_0120.LostFocus, Txt_0121.LostFocus, Txt_0122.LostFocus, Txt_0124.LostFocus, Txt_0125.LostFocus, Txt_0126.LostFocus, Txt_0127.LostFocus, Txt_0128.LostFocus, Txt_0129.LostFocus, Txt_0131.LostFocus, Txt_0133.LostFocus, Txt_0134.LostFocus, Txt_0135.LostFocus, Txt_0136.LostFocus, Txt_0137.LostFocus, Txt_0138.LostFocus,
                                                                                          Txt_0201.LostFocus, Txt_0202.LostFocus, Txt_0203.LostFocus, Txt_0204.LostFocus, Txt_0300.LostFocus, Txt_0301.LostFocus, Txt_0400.LostFocus
        Dim txt As TextBox
        txt = CType(sender, TextBox)
        ' Val reads the leading number and Format rounds it to three decimals, so "1.23456"
        ' becomes "1.235" and non-numeric text becomes "0.000".
        txt.Text = Format(Val(txt.Text), "0.000")
        Select_Mode = False

        ' Label31 mirrors Txt_0131 and is refreshed on leaving any real-valued field, not only
        ' Txt_0131.
        Label31.Text = Txt_0131.Text & " ～"
    End Sub

    ' 整数の入力欄（書式はそのまま）
    Private Sub Txt_0117_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_0117.LostFocus, Txt_0123.LostFocus, Txt_0130.LostFocus, Txt_0132.LostFocus, Txt_0401.LostFocus, Txt_0402.LostFocus,
                                                                                          Txt_0503.LostFocus, Txt_0504.LostFocus, Txt_0505.LostFocus, Txt_0506.LostFocus, Txt_0507.LostFocus, Txt_d1501.LostFocus, Txt_d1502.LostFocus
        Select_Mode = False
    End Sub
#End Region

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        Txt_0138.Enabled = CheckBox2.Checked
        Label31.Enabled = CheckBox2.Checked
    End Sub

    ' 標高と出力波のタイプは「任意指定位置」を選んだ時だけ入力する
    Private Sub Opt_0108_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opt_0108.CheckedChanged
        Txt_0101.Enabled = Not Opt_0108.Checked
        Panel15.Enabled = Not Opt_0108.Checked
    End Sub

    '入力地震波の加速度応答スペクトル
    Private Sub Btn_0402_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_0402.Click
        Dim fmin, fmax As Double
        ' Hiding the button during ospe_cal keeps it from being clicked again while the spectrum
        ' loop's DoEvents lets other events run.
        Btn_0402.Visible = False
        fmin = 0.1 : fmax = Val(Txt_0402.Text)
        ' A maximum period of 0.1 s or less falls back to 10 s, the same rule ospe_cal applies to
        ' dinf.sp_max.
        If fmin >= fmax Then fmax = 10
        dinf.sp_min = fmin
        dinf.sp_max = fmax
        ' Txt_0134 shows the period actually used, rounded to a whole number.
        Txt_0134.Text = Format(fmax, "0")
        Call ospe_cal(0)
        Btn_0402.Visible = True
        Call ospe_disp(0)
        PrgBar_01.Value = 0
    End Sub

    '出力先フォルダの選択
    Private Sub Btn_0103_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_0103.Click
        FolderBrowserDialog1.SelectedPath = wave_fname.Text
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            wave_fname.Text = FolderBrowserDialog1.SelectedPath
        End If
        ' The relative file names used elsewhere in this form resolve against the current
        ' directory, so it is set back to DYN_PATH after the dialog.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
    End Sub

    '出力波形ファイルを名前を付けて保存
    Private Sub Btn_0502_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_0502.Click
        On Error GoTo err_nx

        SaveFileDialog2.InitialDirectory = ""
        SaveFileDialog2.FileName = "無題.txt"
        SaveFileDialog2.Filter = "波形ﾌｧｲﾙ(*.txt)|*.txt"

        If (SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.Cancel) Then
            Exit Sub
        End If
        ' Cancel leaves without touching the directory; otherwise DYN_PATH is made current so the
        ' relative name wave_ans refers to the analysis output there.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        Dim s As String
        s = SaveFileDialog2.FileName

        FileCopy("wave_ans", s)
        MsgBox(s & "を作成しました", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "確認")
        Exit Sub
' Any failure, such as a missing wave_ans, ends here without a message after restoring the
' directory.
err_nx:
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
    End Sub

    'せん断応力時刻歴を名前を付けて保存（CSV）
    Private Sub Btn_d1501_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_d1501.Click
        Dim str As String
        Dim no As Integer
        Dim wv As Long
        Dim ofn As String
        Dim FOut As System.IO.StreamWriter

        ' Cancel also jumps to L0, where Err.Number is 0, so no message is shown and only the
        ' cleanup runs.
        On Error GoTo L0

        SaveFileDialog2.InitialDirectory = ""
        SaveFileDialog2.FileName = "無題.csv"
        SaveFileDialog2.Filter = "波形ﾌｧｲﾙ(*.csv)|*.csv"

        If SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            GoTo L0
        End If

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        ' 表示長さが未設定なら stras_read が既定値を入れて再表示するので、先に一度読ませておく
        If dcnt.cal_ns > 0 Then Call stras_read(1)
        ' One row per point: sts(no - 1) takes the data stras_read leaves in dat for point no, and
        ' each row is indexed by time step wv below.
        Dim sts(dcnt.cal_ns)() As Double
        For no = 1 To dcnt.cal_ns
            Call stras_read(no)
            sts(no - 1) = dat
        Next no

        ofn = SaveFileDialog2.FileName
        FOut = My.Computer.FileSystem.OpenTextFileWriter(ofn, False, System.Text.Encoding.GetEncoding("shift_jis"))

        FOut.WriteLine("せん断応力時刻歴")
        ' Each CSV line is the time twav.tim * wv with three decimals, followed by one column per
        ' point; with tim 0.01, row 5 starts with 0.050.
        For wv = 0 To twav.ws - 1
            str = Format(twav.tim * wv, "0.000")
            For no = 0 To dcnt.cal_ns - 1
                str = str & "," & Format(sts(no)(wv), "")
            Next no
            FOut.WriteLine(str)
        Next wv
        FOut.Close()

        MsgBox(ofn & "を作成しました", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Information, "確認")

        Exit Sub

L0:     If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Exclamation, "確認")
        ' FOut is Nothing when the failure happened before the file was opened.
        If FOut IsNot Nothing Then FOut.Close()
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
    End Sub

    '*******************************************************************************
    'サブルーチン名：wave_read()
    '機能　　　　　：出力波形ファイル（wave_ans）を twav に読み込む
    '*******************************************************************************
    Private Sub wave_read()
        Dim sr As StreamReader = Nothing
        Dim tok() As String
        Dim i As Long
        Dim xmax As Double

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        On Error GoTo Read_Error

        sr = My.Computer.FileSystem.OpenTextFileReader("wave_ans", System.Text.Encoding.GetEncoding("shift_jis"))
        ' 1行目：データ数と時間間隔（時間間隔は解析に使った dwav.tim2 を優先する）
        tok = sr.ReadLine().Split(New Char() {" "c, ","c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
        twav.ws = Val(tok(0))
        twav.tim = Val(tok(1))
        If dwav.tim2 > 0 Then twav.tim = dwav.tim2
        ' ReDim makes ws + 1 elements, and only 0 to ws - 1 are filled; dat2 is allocated but not
        ' filled here.
        ReDim twav.dat(twav.ws)
        ReDim twav.dat2(twav.ws)
        twav.max_wav = 0 : twav.max_tim = 0 : twav.fil_max_wav = 0
        xmax = 0
        ' Only a strictly larger magnitude replaces the peak, so ties keep the earliest sample;
        ' max_tim counts from one step, so with tim 0.01 a peak at i = 99 gives 1.00.
        For i = 0 To twav.ws - 1
            twav.dat(i) = Val(sr.ReadLine())
            If xmax < Math.Abs(twav.dat(i)) Then
                xmax = Math.Abs(twav.dat(i))
                twav.max_tim = twav.tim * (i + 1)
                twav.max_wav = twav.dat(i)
            End If
        Next i
        sr.Close()
        Exit Sub

Read_Error:
        If sr IsNot Nothing Then sr.Close()
        MsgBox("出力波形ﾌｧｲﾙが読み込み出来ません。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "異常終了")
        ' On a read failure ws is zeroed, so ospe_cal's n < 1 check skips the spectrum for the
        ' output wave.
        twav.ws = 0 : twav.max_tim = 0 : twav.max_wav = 0
    End Sub

    '*******************************************************************************
    'サブルーチン名：wave_disp(Index)
    '機能　　　　　：0 = 入力地震波、1 = 出力地震波を表示する
    '備考　　　　　：1 は 地表面加速度波形1.BMP（フィルター処理後は 2）も保存する
    '*******************************************************************************
    Private Sub wave_disp(ByVal Index As Integer)
        Dim g As Graphics

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        ' For Index 0 only the plot and axis images are drawn; wave_in_bmp does the compositing
        ' and saving for the input wave.
        If Index = 0 Then
            g = Graphics.FromImage(Pic_入力地震波.Image)
            Call myPainting_入力地震波(g)
            g = Graphics.FromImage(Pic_入力地震波軸値.Image)
            Call myPainting_入力地震波軸値(g)
        Else
            g = Graphics.FromImage(Pic_出力地震波.Image)
            Call myPainting_出力地震波(g)
            g = Graphics.FromImage(Pic_出力地震波軸値.Image)
            Call myPainting_出力地震波軸値(g)
            ' The waveform image is pasted into the axis image at offset (54, 36), and the axis
            ' picture is the one saved, so the BMP holds both the axes and the curve.
            g.DrawImage(Pic_出力地震波.Image, New Point(54, 36))
            Call Pic_出力地震波軸値.Refresh()
            ' The BMP name follows FILTER_SW, so filtered and unfiltered plots are kept as
            ' separate files in DYN_PATH.
            If FILTER_SW = False Then
                Pic_出力地震波軸値.Image.Save("地表面加速度波形1.BMP", Imaging.ImageFormat.Bmp)
            Else
                Pic_出力地震波軸値.Image.Save("地表面加速度波形2.BMP", Imaging.ImageFormat.Bmp)
            End If
        End If
        g.Dispose()
    End Sub

    '*******************************************************************************
    'サブルーチン名：wave_in_bmp()
    '機能　　　　　：入力地震波を 入力加速度波形.BMP に保存する
    '*******************************************************************************
    Private Sub wave_in_bmp()
        Dim g As Graphics

        ' wave_disp(0) draws both images and switches to DYN_PATH, which the relative BMP name
        ' below depends on.
        Call wave_disp(0)
        g = Graphics.FromImage(Pic_入力地震波軸値.Image)
        g.DrawImage(Pic_入力地震波.Image, New Point(54, 36))
        Call Pic_入力地震波軸値.Refresh()
        Pic_入力地震波軸値.Image.Save("入力加速度波形.BMP", Imaging.ImageFormat.Bmp)
        g.Dispose()
    End Sub

    '*******************************************************************************
    'サブルーチン名：ospe_cal(Index)
    '機能　　　　　：加速度応答スペクトル（周期 0.1～sp_max 秒、991点）を dacs に求める
    '備考　　　　　：0 = 入力地震波 → dat1、1 = 出力地震波 → dat2（減衰定数 sp_gst）
    '　　　　　　　　2 = 出力地震波 → dat3（減衰定数 横桟橋 sbg / 胸壁 khg）と照査用震度 snd
    '*******************************************************************************
    Private Sub ospe_cal(ByVal Index As Integer)
        Dim i, n As Long
        Dim wav() As Double
        Dim spe(990) As Double
        Dim dt, h, kw, tmax, dp, max_w, max_d As Double
        Dim pbar As ProgressBar

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        If Index = 0 Then
            n = dcnt.ws : dt = dwav.tim : h = dinf.sp_gst
            ReDim wav(n)
            kw = 1.0
            ' When max_sw is 1 the input wave is scaled so its peak equals dwav.max; for example,
            ' max 300 and max_wav -150 give kw 2. A zero max_wav leaves the wave unscaled.
            If dwav.max_sw = 1 And Math.Abs(dwav.max_wav) > 0 Then kw = dwav.max / Math.Abs(dwav.max_wav)
            For i = 0 To n - 1
                wav(i) = dwav.dat(i) * kw
            Next i
            ' SMAC-B2 補正をした時は補正後の波形（SMAC_OUT の2項目）
            If dinf.smac_b2 = 1 And Dir("SMAC_OUT") <> "" Then
                Dim sr As StreamReader = My.Computer.FileSystem.OpenTextFileReader("SMAC_OUT", System.Text.Encoding.GetEncoding("shift_jis"))
                For i = 0 To n - 1
                    ' The second comma field of each SMAC_OUT line replaces the sample, so the
                    ' file needs at least n lines.
                    wav(i) = Val(sr.ReadLine().Split(","c)(1))
                Next i
                sr.Close()
            End If
        Else
            n = twav.ws : dt = twav.tim
            ReDim wav(n)
            For i = 0 To n - 1
                wav(i) = twav.dat(i)
            Next i
            h = dinf.sp_gst
            If Index = 2 Then
                ' For Index 2 the damping comes from dfil: sbg when tp is 6, khg otherwise.
                If dfil.tp = 6 Then h = dfil.sbg Else h = dfil.khg
            End If
        End If
        ' An empty wave leaves dacs unchanged.
        If n < 1 Then Exit Sub

        ' ベースライン補正（最小二乗の直線を除き、元の最大値に合わせる）
        max_w = 0
        For i = 0 To n - 1
            If Math.Abs(wav(i)) > max_w Then max_w = Math.Abs(wav(i))
        Next i
        ' The least-squares line has slope sum_k = Σ(t - mean t)(a - mean a) / Σ(t - mean t)² and
        ' intercept mean a - slope × mean t, and it is subtracted sample by sample. With a single
        ' sample the fit is skipped, because the denominator would be zero.
        If n > 1 Then
            Dim a4, b4, sum_w, sum_x, sum_k As Double
            sum_w = 0
            For i = 0 To n - 1
                sum_w = sum_w + i * dt
            Next i
            a4 = sum_w / n
            sum_w = 0
            For i = 0 To n - 1
                sum_w = sum_w + wav(i)
            Next i
            b4 = sum_w / n
            sum_w = 0 : sum_x = 0
            For i = 0 To n - 1
                sum_w = sum_w + (i * dt - a4) * (wav(i) - b4)
                sum_x = sum_x + (i * dt - a4) * (i * dt - a4)
            Next i
            sum_k = sum_w / sum_x
            sum_w = b4 - sum_k * a4
            For i = 0 To n - 1
                wav(i) = wav(i) - sum_w - sum_k * i * dt
            Next i
        End If
        max_d = 0
        For i = 0 To n - 1
            If Math.Abs(wav(i)) > max_d Then max_d = Math.Abs(wav(i))
        Next i
        ' Rescaling restores the original peak. A wave that is a pure straight line, such as 0, 1,
        ' 2 with dt 1, is reduced to zeros, and the 0.0001 guard skips the division.
        If max_d > 0.0001 Then
            For i = 0 To n - 1
                wav(i) = (max_w / max_d) * wav(i)
            Next i
        End If

        ' 進捗表示：処理状況(Form3)表示中はその進捗バー
        pbar = PrgBar_02
        ' PrgBar_01 is used for the input wave and PrgBar_02 for the output; a visible Form3 takes
        ' precedence over both.
        If Index = 0 Then pbar = PrgBar_01
        For Each f As Form In Application.OpenForms
            If TypeOf f Is Form3 AndAlso f.Visible Then
                pbar = CType(f, Form3).PrgBar_04
                pbar.Visible = True
            End If
        Next
        pbar.Minimum = 0
        pbar.Maximum = 991
        pbar.Value = 0

        tmax = dinf.sp_max
        If 0.1 >= tmax Then tmax = 10
        ' Periods run from 0.1 s to tmax in 990 equal steps; with tmax 10, dp is 0.01 and pit(990)
        ' is 10.0.
        dp = (tmax - 0.1) / 990
        ReDim dacs.pit(990)
        For i = 0 To 990
            dacs.pit(i) = 0.1 + i * dp
            spe(i) = ospe_sa(wav, n, dt, dacs.pit(i), h)
            pbar.Value = i + 1
            pbar.Refresh()
            ' DoEvents keeps the window responsive and the bar repainted, but it also lets other
            ' handlers run mid-calculation.
            System.Windows.Forms.Application.DoEvents()
        Next i
        dacs.cnt = 991

        If Index = 0 Then
            ' spe is a new array on each call, so the three spectra never share storage.
            dacs.dat1 = spe
        ElseIf Index = 1 Then
            dacs.dat2 = spe
        Else
            dacs.dat3 = spe
            dacs.gst = h
            ' 照査用震度：構造物の固有周期の応答値（範囲指定時は範囲内の最大値）/ 980
            If dfil.sbs_sw = 1 Then
                Dim t1, t2 As Double
                ' The range bounds are accepted in either order; if no grid period falls inside,
                ' sb_gal stays 0.
                If dfil.sbs1 <= dfil.sbs2 Then
                    t1 = dfil.sbs1 : t2 = dfil.sbs2
                Else
                    t1 = dfil.sbs2 : t2 = dfil.sbs1
                End If
                dfil.sb_gal = 0
                For i = 0 To 990
                    If dacs.pit(i) >= t1 And dacs.pit(i) <= t2 And dfil.sb_gal < spe(i) Then dfil.sb_gal = spe(i)
                Next i
            Else
                ' Without a range, the response is computed at the exact period sbs instead of
                ' being read off the grid.
                dfil.sb_gal = ospe_sa(wav, n, dt, dfil.sbs, h)
            End If
            ' Dividing by 980 turns the response in gal into a coefficient; 490 gal gives 0.5.
            dfil.snd = dfil.sb_gal / 980
            dfil.snd1 = 0
            dfil.snd2 = 0
        End If
    End Sub

    ' 周期 t、減衰定数 h の1質点系の最大絶対加速度（線形加速度法 γ=1/6、Dialog16 と同じ）
    Private Function ospe_sa(ByVal wav() As Double, ByVal n As Long, ByVal dt As Double, ByVal t As Double, ByVal h As Double) As Double
        Dim s, s0, s1, s2, sa, u1, u2, e1 As Double
        Dim k As Long

        ' s is the circular frequency 2π/t, so t must be nonzero, and s2 is the constant divisor
        ' of the implicit acceleration update. s0, s1 and u1 track relative acceleration, velocity
        ' and displacement, initialised from the first ground sample. Each step predicts velocity
        ' sa and displacement u2, solves for the new acceleration, then corrects velocity and
        ' displacement. The result is the largest absolute sum of relative and ground
        ' acceleration, step 0 included.
        s = 2 * PAI / t
        s2 = 1 + h * s * dt + (s * dt) ^ 2 / 6
        s0 = (2 * h * s * dt - 1) * wav(0)
        s1 = -1 * wav(0) * dt
        u1 = 0
        e1 = Math.Abs(s0 + wav(0))
        For k = 1 To n - 1
            sa = s1 + (s0 * dt) / 2
            u2 = u1 + (s1 * dt) + ((s0 * dt ^ 2) / 3)
            s0 = -1 * (wav(k) + (2 * h * s * sa) + s ^ 2 * u2) / s2
            s1 = sa + (s0 * dt) / 2
            u1 = u2 + ((s0 * dt ^ 2) / 6)
            If e1 < Math.Abs(s0 + wav(k)) Then e1 = Math.Abs(s0 + wav(k))
        Next k
        Return e1
    End Function

    '*******************************************************************************
    'サブルーチン名：smac_b2()
    '機能　　　　　：入力地震波の SMAC-B2 相当補正（CalKh.exe モード 99）
    '備考　　　　　：補正後の波形で解析用の wave ファイルを作る（cal_data_make は作らない）
    '　　　　　　　　CalKh.exe が異常終了した時は補正前の波形で作る
    '*******************************************************************************
    Private Sub smac_b2()
        Dim i As Long
        Dim n As Long = dcnt.ws
        Dim wav(n), sm(n) As Double
        Dim kw, peak As Double
        Dim ret As Integer = -1

        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        kw = 1.0
        If dwav.max_sw = 1 And Math.Abs(dwav.max_wav) > 0 Then kw = dwav.max / Math.Abs(dwav.max_wav)
        For i = 0 To n - 1
            wav(i) = dwav.dat(i) * kw
        Next i

        Try
            With My.Computer.FileSystem.OpenTextFileWriter("jsn_dat.jsn", False, New System.Text.UTF8Encoding(False))
                .WriteLine(dwav.tim)
                .WriteLine("99,1")
                .Close()
            End With
            With My.Computer.FileSystem.OpenTextFileWriter("wave_in", False, System.Text.Encoding.GetEncoding("shift_jis"))
                .WriteLine(n.ToString + "," + dwav.tim.ToString)
                For i = 0 To n - 1
                    .WriteLine(Format(wav(i), "#######0.00000000"))
                Next i
                .Close()
            End With

            ' The form stays disabled while the loop polls every 10 ms for the process to exit.
            Me.Enabled = False
            Dim p As System.Diagnostics.Process = System.Diagnostics.Process.Start("CalKh.exe")
            Do
                If p.HasExited Then
                    ret = p.ExitCode
                    p.Close()
                    p.Dispose()
                    Exit Do
                End If
                p.WaitForExit(10)
            Loop
            Me.Enabled = True
            Me.Activate()

            ' Only exit code 0 lets the corrected SMAC_OUT samples replace the scaled input wave.
            If ret = 0 Then
                With My.Computer.FileSystem.OpenTextFileReader("SMAC_OUT", System.Text.Encoding.GetEncoding("shift_jis"))
                    For i = 0 To n - 1
                        sm(i) = Val(.ReadLine().Split(","c)(1))
                    Next i
                    .Close()
                End With
                wav = sm
            End If
        Catch ex As Exception
            ' Any exception, such as a missing CalKh.exe or a short SMAC_OUT, is handled like a
            ' failed run.
            ret = -1
        End Try
        ' Enabling the form again here covers the case where an exception skipped the earlier
        ' line.
        Me.Enabled = True

        If ret <> 0 Then
            ' Deleting SMAC_OUT makes ospe_cal's existence check fall back to the uncorrected
            ' input wave.
            MsgBox("SMAC相当フィルタの処理にて異常終了しました。", MsgBoxStyle.Exclamation, "エラー")
            ' 補正前の波形で続ける（表示とスペクトルも補正前）
            If Dir("SMAC_OUT") <> "" Then Kill("SMAC_OUT")
        End If

        peak = 0
        For i = 0 To n - 1
            If peak < Math.Abs(wav(i)) Then peak = Math.Abs(wav(i))
        Next i
        ' The header takes the peak of the wave actually written, scaled by 0.01, so a peak of 350
        ' gives 3.5. cal_data_make writes wave only when dinf.smac_b2 is 0, so otherwise this file
        ' stays in place.
        Dim sw As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter("wave", False, System.Text.Encoding.GetEncoding("shift_jis"))
        sw.WriteLine(n.ToString & "," & dwav.tim.ToString & "," & Math.Abs(peak * 0.01).ToString)
        For i = 0 To n - 1
            sw.WriteLine(Format(wav(i), "###0.0000000000"))
        Next i
        sw.Close()
    End Sub

End Class
