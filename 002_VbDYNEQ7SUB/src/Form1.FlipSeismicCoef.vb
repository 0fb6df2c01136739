' Event handlers that compute, display and read the inputs for seismic coefficients on the
' breakwater side of the program. Btn_0613 runs the calculation in stages. It swaps the shared
' data sets (shake_out then flip_in, undone by flip_out then shake_in), regenerates the response
' and runs CalKh.exe in DYN_PATH. It then reads kekks.csv and sek_kh.dat back into dfil_F and
' twav_F, and shows the results in text boxes and a dialog. Btn_0501 loads a ground-motion
' waveform into twav and clears FILTER_SW, which Btn_0614 requires before it reopens the detail
' dialog. The last two methods read one shear stress series into dat and redraw its plot.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '**********************************************
    Private Sub Btn_0613_Click(sender As System.Object, e As System.EventArgs) Handles Btn_0613.Click
        ' Every relative file name used below (JES00F40.PDT, CalKh.exe, kekks.csv, sek_kh.dat) is
        ' resolved against the current directory, so DYN_PATH must be current first.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        ' A negative type means no filter condition was chosen, so the handler stops before any
        ' shared state is touched.
        If dfil_F.tp < 0 Then
            MsgBox("フィルター条件が未設定です", MsgBoxStyle.Information, "確認")
            Exit Sub
        End If

        ' dinf.snd and dinf.kijyun are overwritten below and must be put back: snd at 47, kijyun
        ' at 48 and again at 235.
        Dim snd_sv As Integer = dinf.snd
        Dim ki_sv As Integer = dinf.kijyun

        '波形出力時のポインタセット
        '最初に耐震条件面からの応答で出力波を一旦作成しなおす
        Call shake_out()        'せん断データセット
        ' This swap must stay balanced with flip_out then shake_in (45-46). The error handler only
        ' repeats that restore when DATA_MODE is False.
        Call flip_in()          '防波堤データセット
        dinf.snd = 1
        ' Type 10 sets tp2 to 1 and type 14 sets tp2 to 2, and both set kijyun to 1. Any other
        ' type sets kijyun to 0 and leaves tp2 as it was.
        If dfil.tp = 10 Then
            dfil.tp2 = 1
            dinf.kijyun = 1
        ElseIf dfil.tp = 14 Then
            dfil.tp2 = 2
            dinf.kijyun = 1
        Else
            dinf.kijyun = 0
        End If
        ' Deleting the old file means cal_data_make2/3 never find a copy left over from an earlier
        ' run.
        If Dir("JES00F40.PDT") <> "" Then Kill("JES00F40.PDT")
        FLIP_SW = True
        Call cal_data_make2()
        Call cal_data_make3()
        ' Type 11 gets its coefficient directly from sek_kh_prn2 and shows it here. After the
        ' restore it exits at 50 without running CalKh.exe.
        If dfil.tp = 11 Then
            dfil.tp2 = 0
            dinf.kijyun = 1
            Call sek_kh_prn2()
            Txt_0604.Text = Format(dfil.snd, "0.000")
            MsgBox("照査用震度を算出しました", MsgBoxStyle.Information, "確認")
        End If
        FLIP_SW = False
        Call flip_out()         '防波堤データセット
        Call shake_in()         'せん断データセット
        dinf.snd = snd_sv
        dinf.kijyun = ki_sv

        If dfil_F.tp = 11 Then
            Exit Sub
        End If

        'ここからしたせん断の震度データをコピー
        Dim mgs As String
        Dim ddd1 As StreamReader
        mgs = "フィルター処理のパラメータ異常。地表面波形とフィルター係数を確認して下さい。"
        ' From here on, any runtime error jumps to ERR_STEP, which shows the current mgs. mgs is
        ' reassigned before each stage so the message names the stage that failed.
        On Error GoTo ERR_STEP
        ' A time step below 0.0001 or fewer than one sample counts as a parameter error.
        If twav_F.tim < 0.0001 Then GoTo ERR_STEP
        If twav_F.ws < 1 Then GoTo ERR_STEP

        mgs = "照査用設計震度の算出にて異常終了しました"
        ' The form stays disabled while CalKh.exe runs. The loop waits in 10 ms slices until the
        ' process exits, then reads its exit code.
        Me.Enabled = False
        Dim proc = System.Diagnostics.Process.Start("CalKh.exe")
        Do Until proc.HasExited = True
            proc.WaitForExit(10)
        Loop
        Dim stp = proc.ExitCode
        proc.Close()
        proc.Dispose()
        ' At this point the data sets were already restored at 45-46, so a nonzero exit only has
        ' to re-enable the form.
        If stp <> 0 Then
            Me.Enabled = True
            Activate()
            MsgBox("出力波形の処理にて異常終了しました。", MsgBoxStyle.Exclamation, "エラー")
            Exit Sub
        End If
        ' For the response spectrum types (6 and 12), FILTER_SW stays False until ospe_cal
        ' finishes at 177. Every other type marks results as available now, which Btn_0614 checks.
        If dfil_F.tp = 6 Or dfil_F.tp = 12 Then
            FILTER_SW = False
            '応答スぺ－クル計算の場合は，absのfilter出力は存在せず==>まだ生成されていない
        Else
            FILTER_SW = True
        End If

        '地表面加速度フーリエスペクトル
        mgs = "加速度フーリエスペクトル読込みにてエラーが発生しました。"
        Call fsp_read_F()
        If dfil_F.tp <> 6 And dfil_F.tp <> 12 Then

            Dim max_wav As Double
            max_wav = 0.0
            ' The array is sized 0..ws, and the loop fills indices 0..ws-1.
            ReDim twav_F.dat2(twav_F.ws)
            Dim DATA_fil As String
            Dim aa As String
            'fillter後の時刻歴データを配列に取り込む
            DATA_fil = "kekks.csv"
            mgs = "フィルター処理後の地表面加速度時刻歴読込みにてエラーが発生しました。"
            On Error GoTo ERR_STEP
            Dim data() As String
            ddd1 = My.Computer.FileSystem.OpenTextFileReader(DATA_fil, System.Text.Encoding.GetEncoding("shift_jis"))
            ' Exactly ws lines are read, and the second CSV column holds the acceleration. A short
            ' file makes ReadLine return Nothing, so Split fails and control goes to ERR_STEP.
            ' fil_max_wav keeps the signed peak: samples 3.0 and -5.0 give -5.0.
            For ii = 0 To twav_F.ws - 1
                aa = ddd1.ReadLine
                data = aa.Split(",")
                twav_F.dat2(ii) = Val(data(1))
                If max_wav < Math.Abs(twav_F.dat2(ii)) Then
                    max_wav = Math.Abs(twav_F.dat2(ii))
                    twav_F.fil_max_wav = twav_F.dat2(ii)
                End If
            Next
            ddd1.Close()


            '出力された震度情報を読み込む
            mgs = "照査用設計震度の読込みにてエラーが発生しました。"
            DATA_fil = "sek_kh.dat"
            On Error GoTo ERR_STEP
            ddd1 = My.Computer.FileSystem.OpenTextFileReader(DATA_fil, System.Text.Encoding.GetEncoding("shift_jis"))
            ' The layout of sek_kh.dat depends on the type. A nonzero type has one value per line:
            ' snd, then snd2 (type 4 only), then base, max_gal, s, p, ac, aas and ac2. Type 0 has
            ' snd, then three fixed-width lines, then d_max.
            If dfil_F.tp <> 0 Then
                aa = ddd1.ReadLine
                dfil_F.snd = Val(aa)
                If dfil_F.tp = 4 Then
                    aa = ddd1.ReadLine
                    dfil_F.snd2 = Val(aa)
                End If
                aa = ddd1.ReadLine
                dfil_F.base = Val(aa)
                aa = ddd1.ReadLine
                dfil_F.max_gal = Val(aa)
                aa = ddd1.ReadLine
                dfil_F.s = Val(aa)
                aa = ddd1.ReadLine
                dfil_F.p = Val(aa)
                aa = ddd1.ReadLine
                dfil_F.ac = Val(aa)
                aa = ddd1.ReadLine
                dfil_F.aas = Val(aa)
                aa = ddd1.ReadLine
                dfil_F.ac2 = Val(aa)
            Else

                aa = ddd1.ReadLine
                dfil_F.snd = Val(aa)
                aa = ddd1.ReadLine
                ' The fixed-width fields are characters 1-16, 17-36 and 37-56.
                dfil_F.n_fil_smax = Val(Mid(aa, 1, 16))
                dfil_F.n_fil_smin = Val(Mid(aa, 17, 20))
                dfil_F.n_fil_amax = Val(Mid(aa, 37, 20))
                aa = ddd1.ReadLine
                dfil_F.fil_smax = Val(Mid(aa, 1, 16))
                dfil_F.fil_smin = Val(Mid(aa, 17, 20))
                dfil_F.fil_amax = Val(Mid(aa, 37, 20))
                aa = ddd1.ReadLine
                dfil_F.fil_a = Val(Mid(aa, 1, 16))
                dfil_F.fil_b = Val(Mid(aa, 17, 20))
                aa = ddd1.ReadLine
                dfil_F.d_max = Val(aa)
            End If
            ddd1.Close()
        End If


        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        ' The data sets are swapped again for the spectrum calculation and the display, and are
        ' undone at 233-234.
        Call shake_out()
        Call flip_in()

        ' Spectrum types are computed here by ospe_cal(2), with the button hidden while it runs.
        ' If ospe_cal fails, ERR_STEP makes the button visible again.
        If dfil.tp = 6 Or dfil.tp = 12 Then
            If dfil.tp = 6 Then
                mgs = "桟橋用応答スペクトルの計算においてエラーが発生しました。固有周期と減衰定数を確認して下さい。"
            End If
            If dfil.tp = 12 Then
                mgs = "胸壁用応答スペクトルの計算においてエラーが発生しました。固有周期と減衰定数を確認して下さい。"
            End If
            Me.Enabled = False

            Btn_0613.Visible = False
            Call ospe_cal(2)
            Btn_0613.Visible = True
            FILTER_SW = True

        End If

        Me.Enabled = True
        Activate()

        ' This repeats the tp2/kijyun choice made at 24, because the restore at 48 undid kijyun.
        If dfil.tp = 10 Then
            dfil.tp2 = 1
            dinf.kijyun = 1
        ElseIf dfil.tp = 14 Then
            dfil.tp2 = 2
            dinf.kijyun = 1
        Else
            dinf.kijyun = 0
        End If
        ' FLIP_SW is True only while sek_kh_prn runs.
        FLIP_SW = True
        Call sek_kh_prn()
        FLIP_SW = False

        Txt_0604.Text = Format(dfil.snd, "##0.000")
        Txt_0605.Text = Format(dfil.snd1, "##0.000")
        Txt_0606.Text = Format(dfil.snd2, "##0.000")
        Txt_0603.Text = Format(twav.fil_max_wav, "0.000")

        If dfil.tp = 6 Or dfil.tp = 12 Then
            ' When sbs_sw is 1, the peak of dat3 is taken over periods inside [sbs1, sbs2], with
            ' the bounds put in order first: sbs1=0.5 and sbs2=0.2 give the range 0.2..0.5. Index
            ' 0 is skipped, and because tmp starts at 0 the result is never negative.
            If dfil.sbs_sw = 1 Then
                Dim sbs1 As Double, sbs2 As Double, tmp As Double
                Dim k As Long
                tmp = 0
                If dfil.sbs1 <= dfil.sbs2 Then
                    sbs1 = dfil.sbs1
                    sbs2 = dfil.sbs2
                Else
                    sbs1 = dfil.sbs2
                    sbs2 = dfil.sbs1
                End If
                For k = 1 To dacs.cnt - 1
                    If dacs.pit(k) > sbs2 Or dacs.pit(k) < sbs1 Then Continue For
                    If tmp < dacs.dat3(k) Then tmp = dacs.dat3(k)
                Next k
                Txt_0603.Text = Format(tmp, "0.000")

            Else
                Txt_0603.Text = Format(dfil.sb_gal, "0.000")
            End If
            Dim Dialog12f As New Dialog12
            Dialog12f.ShowDialog()
            Dialog12f.Dispose()
        Else
            Dim Dialog6f As New Dialog6
            Dialog6f.ShowDialog()
            Dialog6f.Dispose()
        End If


        Call flip_out()
        Call shake_in()
        ' dinf.snd was already restored at 47 and has not changed since, so only kijyun needs
        ' restoring here.
        dinf.kijyun = ki_sv

        FLIP_SW = False

        Exit Sub

' The reader is closed if it was opened and the button is made visible again. The data sets are
' restored only when DATA_MODE is False, and DATA_MODE is then set to True.
ERR_STEP:
        If ddd1 IsNot Nothing Then ddd1.Close()
        Btn_0613.Visible = True
        MsgBox(mgs, MsgBoxStyle.Exclamation, "エラー")
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        If DATA_MODE = False Then
            Call flip_out()         '防波堤データセット
            Call shake_in()         'せん断データセット
            DATA_MODE = True
        End If
        FLIP_SW = False
        Me.Enabled = True
        Activate()
    End Sub
    '////////////////////////////////////////
    ' 震度詳細(桟橋)
    '////////////////////////////////////////
    Private Sub Btn_0614_Click(sender As System.Object, e As System.EventArgs) Handles Btn_0614.Click
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        ' FILTER_SW is set by a successful Btn_0613 run and cleared by Btn_0501 when a new wave is
        ' loaded.
        If FILTER_SW = False Then
            MsgBox("震度算出の計算を実施していません", MsgBoxStyle.Exclamation, "確認")
            Exit Sub
        End If
        ' Only the spectrum types swap the data sets around their dialog; Dialog6 is shown without
        ' a swap.
        If dfil_F.tp = 6 Or dfil_F.tp = 12 Then
            Call shake_out()
            Call flip_in()
            Dim Dialog6f As New Dialog12
            Dialog6f.ShowDialog()
            Dialog6f.Dispose()
            Call flip_out()
            Call shake_in()
        Else
            Dim Dialog6f As New Dialog6
            Dialog6f.ShowDialog()
            Dialog6f.Dispose()
        End If
    End Sub
    '==========================================
    '波形の読み込み
    Private Sub Btn_0501_Click(sender As System.Object, e As System.EventArgs) Handles Btn_0501.Click
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        Dim ddd1 As StreamReader
        Dim FNAME As String
        Dim poi As Integer
        Dim ii, i As Long

        'Pathの設定確認
        On Error GoTo ERR_STEP3
        ' The folder comes from the last file saved under RecentFile6, by scanning back to the
        ' last "\" and keeping the text up to it. For "C:\w\a.txt", ii becomes 5 and Left(10-5)
        ' gives "C:\w\". With no "\" at all, the result is empty.
        If GetSetting("Wdyn_xx3", "Recent Files", "RecentFile6", "") = "" Then
            Wave_path = DYN_PATH & "\WAVE_DATA"
        Else
            Wave_path = GetSetting("Wdyn_xx3", "Recent Files", "RecentFile6", "")
            poi = Len(Wave_path)
            For ii = 0 To poi - 1
                If "\" = Mid(Wave_path, poi - ii, 1) Then Exit For
            Next
            Wave_path = Strings.Left(Wave_path, poi - ii)
        End If
        ' OPEN-CommonDialog
        With OpenFileDialog3
            .FileName = "" ' 初期値
            .InitialDirectory = Wave_path
            .Filter = "すべてのファイル (*.*)|*.*" ' Filter
            Dim result As DialogResult = .ShowDialog()
            If result = Windows.Forms.DialogResult.Cancel Then Exit Sub
            Wave_path = OpenFileDialog3.FileName
        End With

        On Error GoTo 0
        Dim argLine As String = OpenFileDialog3.FileName

        On Error GoTo ERR_STEP
        poi = Len(argLine)
        For ii = 0 To poi - 1
            If "\" = Mid(argLine, poi - ii, 1) Then Exit For
        Next
        ' Right(argLine, ii) gives the text after the last "\". In the example above, ii=5 gives
        ' "a.txt".
        FNAME = Strings.Right(argLine, ii)
        dwav.title = FNAME
        lbl_title.Text = ""

        ddd1 = My.Computer.FileSystem.OpenTextFileReader(argLine, System.Text.Encoding.GetEncoding("shift_jis"))

        Dim max_wav As Double
        max_wav = 0.0
        Dim data As String
        Dim data1() As String
        Dim k As Integer
        k = 0

        data = ddd1.ReadLine
        ' The file format is a sample count in the first five characters, then two title lines,
        ' then one sample per line. More than 32768 samples is rejected unless FLIP_SW is True.
        twav.ws = Val(Mid(data, 1, 5))
        If twav.ws > 32768 And FLIP_SW = False Then GoTo ERR_STEP2
        ReDim twav.dat(twav.ws)
        data = ddd1.ReadLine 'ﾀｲﾄﾙ
        data = ddd1.ReadLine 'ﾀｲﾄﾙ

        For ii = 0 To twav.ws - 1
            data = ddd1.ReadLine
            data = Trim(data)
            ' Turning spaces into commas makes runs of spaces into empty tokens, which are
            ' skipped. k counts only the real tokens: token 0 is the time (taken from the first
            ' row only) and token 1 is the value, scaled by 100.
            data = data.Replace(" ", ",")
            data1 = data.Split(",")
            k = 0
            For i = 0 To data1.Count - 1
                If Not data1(i).Equals("") Then
                    If ii = 0 And k = 0 Then twav.tim = Val(data1(i))
                    If k = 1 Then
                        twav.dat(ii) = Val(data1(i)) * 100.0
                    End If
                    k = k + 1
                End If
            Next
            ' The peak time is tim*(ii+1): with tim 0.01 and the peak at ii=99, max_tim is 1.0.
            If max_wav < Math.Abs(twav.dat(ii)) Then
                max_wav = Math.Abs(twav.dat(ii))
                twav.max_tim = twav.tim * (ii + 1)
                twav.max_wav = twav.dat(ii)
            End If
        Next
        ddd1.Close()
        ' The path is remembered only after a complete read.
        SaveSetting("Wdyn_xx3", "Recent Files", "RecentFile6", OpenFileDialog3.FileName)
        Call cal_data_make3()

        FILTER_SW = False
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)

        'フーリエスペクトル======================================

        Dim g1 As Graphics
        g1 = Graphics.FromImage(Pic_出力地震波.Image)
        Call myPainting_出力地震波(g1)
        g1.Dispose()
        g1 = Graphics.FromImage(Pic_出力地震波軸値.Image)
        Call myPainting_出力地震波軸値(g1)
        g1.Dispose()

        ' The spectrum counts and grid are cleared so the plots drawn next do not show results
        ' from an earlier wave.
        dacs.cnt = 0
        dafs.cnt = 0
        Dim i1, i2 As Integer

        For i1 = 0 To AeC_GRID10.RowCount - 1
            AeC_GRID10.Rows(i1).HeaderCell.Value = ""
            For i2 = 0 To AeC_GRID10.ColumnCount - 1
                AeC_GRID10.Rows(i1).Cells(i2).Value = ""
            Next i2
        Next i1

        g1 = Graphics.FromImage(Pic_出力応答スペクトル.Image)
        Call myPainting_出力応答スペクトル(g1)
        g1.Dispose()
        g1 = Graphics.FromImage(Pic_出力応答スペクトル軸値.Image)
        Call myPainting_出力応答スペクトル軸値(g1)
        g1.Dispose()


        g1 = Graphics.FromImage(Pic_出力フーリエスペクトル.Image)
        Call myPainting_出力フーリエスペクトル(g1)
        g1.Dispose()
        g1 = Graphics.FromImage(Pic_出力フーリエスペクトル軸値.Image)
        Call myPainting_出力フーリエスペクトル軸値(g1)
        g1.Dispose()

        ' The load is accepted only when the time step is at least 0.001 and there is at least one
        ' sample. Otherwise execution falls through into ERR_STEP.
        If twav.tim >= 0.001 And twav.ws >= 1 Then
            ChDrive(DYN_PATH)
            ChDir(DYN_PATH)
            READ_SW = True
            Exit Sub
        End If
ERR_STEP:
        If ddd1 IsNot Nothing Then ddd1.Close()
        MsgBox("波形ﾌｧｲﾙが読み込み出来ません。", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical, "異常終了")
' Both error paths end here, resetting the twav summary fields.
ERR_STEP1:
        twav.ws = 0
        twav.max_tim = 0.0
        twav.max_wav = 0.0
        twav.title = ""
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Exit Sub

ERR_STEP2:
        ' ERR_STEP2 closes the reader itself and then reuses the reset at ERR_STEP1.
        ddd1.Close()
        MsgBox("32768件以上の波形ﾌｧｲﾙは読み込み出来ません。", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical, "異常終了")
        GoTo ERR_STEP1

ERR_STEP3:
        ' ERR_STEP3 covers failures before a file is chosen, so only the current directory is
        ' restored.
        ChDrive(DYN_PATH)
        ChDir(DYN_PATH)
        Exit Sub
    End Sub

    Private Sub Chk_0300_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_0300.CheckedChanged
        ' Exactly one of the two pictures is visible at a time.
        If Chk_0300.Checked = True Then
            Pic_0302.Visible = True
            Pic_0303.Visible = False
        Else
            Pic_0302.Visible = False
            Pic_0303.Visible = True

        End If
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Pic_BMP.Image = Pic_防波堤マット有.Image
        Pic_BMP.Refresh()
    End Sub

    Private Sub Tab_08_Selecting(sender As System.Object, e As System.Windows.Forms.TabControlCancelEventArgs) Handles Tab_08.Selecting
        ' Tab index 1 cannot be selected unless Chk_0105 is checked.
        If e.TabPageIndex = 1 Then
            If Not Chk_0105.Checked Then
                e.Cancel = True
                MsgBox("地震動波形の影響を考慮した等価加速度の補正を行わない設定になっています", MsgBoxStyle.Information, "確認")
            End If
        End If
    End Sub


    Private Sub Cmb_d1501_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Cmb_d1501.SelectedIndexChanged
        Dim gmsg As String
        Dim no As Integer

        gmsg = ""
        ' pcnt is zeroed before the read so that peaks from an earlier selection are not listed.
        ' The list is built only when Opb_d1502 is checked and pcnt is above 0.
        pcnt = 0
        ' no is the numeric value of the selected item's text, not its index.
        no = Val(Cmb_d1501.Items.Item(Cmb_d1501.SelectedIndex))
        Call stras_read(no)
        Call stras_disp(no)

        'ラベル出力
        Label28.Text = "No." + no.ToString + " せん断応力時刻歴"

        If Opb_d1502.Checked And pcnt > 0 Then
            For i = 0 To pcnt - 1
                gmsg = gmsg + Format(i + 1, "") + " : " + Format(peek(i), "##0.000") + " kN/m2" + vbCrLf
            Next
            TextBox1.Text = gmsg
        End If


    End Sub

    '===================================
    ' せん断応力データの読み込み
    '===================================
    Private Sub stras_read(ByVal no As Integer)
        ' If the number is below 1 or no wave is loaded, dat is left unchanged.
        If no < 1 Or twav.ws = 0 Then Exit Sub
        ReDim dat(twav.ws)

        Dim dat1 As System.IO.StreamReader
        Dim dkeep, buf As String
        Dim i, j, k As Integer
        Dim tpp As Double

        If FLIP_SW = False Then
            dkeep = "STRAS.TXT"
            dat1 = My.Computer.FileSystem.OpenTextFileReader(dkeep, System.Text.Encoding.GetEncoding("UTF-8"))
            ' The first cal_ns lines of STRAS.TXT are header lines and are skipped.
            For i = 0 To dcnt.cal_ns - 1
                buf = dat1.ReadLine
            Next

            For ii = 0 To twav.ws - 1
                ' With more than 50 columns, each time step takes two lines. Numbers 1-50 come
                ' from the first line after a leading 12-character field: no=3 reads characters
                ' 37-48. Numbers above 50 come from the second line: no=52 gives k=1, which reads
                ' characters 13-24.
                If dcnt.cal_ns > 50 Then
                    If no > 50 Then
                        buf = dat1.ReadLine
                        buf = dat1.ReadLine
                        k = no - 51
                        buf = Mid(buf, 12 * k + 1, 12)
                        dat(ii) = Val(buf)
                    Else
                        buf = dat1.ReadLine
                        buf = Mid(buf, 12 * no + 1, 12)
                        dat(ii) = Val(buf)
                        buf = dat1.ReadLine
                    End If
                Else
                    buf = dat1.ReadLine
                    buf = Mid(buf, 12 * no + 1, 12)
                    dat(ii) = Val(buf)
                End If
            Next
            dat1.Close()
        Else
            ' The first i where the height difference exceeds 0.0001 selects the ssendan_F row. If
            ' there is none, i ends at dsou_cnt_F.
            For i = 0 To dsou_cnt_F - 1
                tpp = dsou_F(0).hl - deki_F(no - 1).snd - mslv_F(i + 1)
                If tpp > 0.0001 Then Exit For
            Next
            For ii = 0 To twav_F.ws - 1
                dat(ii) = ssendan_F(i, ii)
            Next
        End If

        ' An empty or zero entry is filled with the duration rounded up: 2000×0.01 gives 20, and
        ' 2001×0.01 gives 21.
        If Val(Txt_d1502.Text) = 0.0 Then
            Txt_d1502.Text = Format(Int(twav.ws * twav.tim + 0.999), "")
        End If
    End Sub
    '******************************
    ' せん断応力時刻歴描画
    '******************************
    Private Sub stras_disp(ByVal no As Integer)
        Dim g1 As Graphics
        ' Both the plot and its axis-value picture are redrawn from their backing images.
        g1 = Graphics.FromImage(Pic_せん断時刻歴.Image)
        Call myPainting_せん断時刻歴(g1)
        g1.Dispose()
        g1 = Graphics.FromImage(Pic_せん断時刻歴軸値.Image)
        Call myPainting_せん断時刻歴軸値(g1)
        g1.Dispose()

    End Sub

End Class
